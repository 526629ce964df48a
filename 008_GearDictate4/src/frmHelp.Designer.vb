<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHelp))
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnOpen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSize = New System.Windows.Forms.ToolStripDropDownButton
        Me.mnuLargest = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLarger = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMedium = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSmaller = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSmallest = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnTop = New System.Windows.Forms.ToolStripButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.AllowNavigation = False
        Me.WebBrowser1.AllowWebBrowserDrop = False
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 25)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(409, 514)
        Me.WebBrowser1.TabIndex = 0
        Me.WebBrowser1.WebBrowserShortcutsEnabled = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.CanOverflow = False
        Me.ToolStrip1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnOpen, Me.ToolStripSeparator1, Me.btnPrint, Me.ToolStripSeparator2, Me.btnSize, Me.ToolStripSeparator3, Me.btnTop})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(409, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.TabStop = True
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnOpen
        '
        Me.btnOpen.Image = CType(resources.GetObject("btnOpen.Image"), System.Drawing.Image)
        Me.btnOpen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(101, 22)
        Me.btnOpen.Text = "Open Manual"
        Me.btnOpen.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnPrint
        '
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(53, 22)
        Me.btnPrint.Text = "Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnSize
        '
        Me.btnSize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLargest, Me.mnuLarger, Me.mnuMedium, Me.mnuSmaller, Me.mnuSmallest})
        Me.btnSize.Image = CType(resources.GetObject("btnSize.Image"), System.Drawing.Image)
        Me.btnSize.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSize.Name = "btnSize"
        Me.btnSize.Size = New System.Drawing.Size(60, 22)
        Me.btnSize.Text = "Size"
        Me.btnSize.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'mnuLargest
        '
        Me.mnuLargest.Name = "mnuLargest"
        Me.mnuLargest.Size = New System.Drawing.Size(123, 22)
        Me.mnuLargest.Tag = "x-large"
        Me.mnuLargest.Text = "Largest"
        '
        'mnuLarger
        '
        Me.mnuLarger.Name = "mnuLarger"
        Me.mnuLarger.Size = New System.Drawing.Size(123, 22)
        Me.mnuLarger.Tag = "large"
        Me.mnuLarger.Text = "Larger"
        '
        'mnuMedium
        '
        Me.mnuMedium.Checked = True
        Me.mnuMedium.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuMedium.Name = "mnuMedium"
        Me.mnuMedium.Size = New System.Drawing.Size(123, 22)
        Me.mnuMedium.Tag = "medium"
        Me.mnuMedium.Text = "Medium"
        '
        'mnuSmaller
        '
        Me.mnuSmaller.Name = "mnuSmaller"
        Me.mnuSmaller.Size = New System.Drawing.Size(123, 22)
        Me.mnuSmaller.Tag = "small"
        Me.mnuSmaller.Text = "Smaller"
        '
        'mnuSmallest
        '
        Me.mnuSmallest.Name = "mnuSmallest"
        Me.mnuSmallest.Size = New System.Drawing.Size(123, 22)
        Me.mnuSmallest.Tag = "x-small"
        Me.mnuSmallest.Text = "Smallest"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnTop
        '
        Me.btnTop.CheckOnClick = True
        Me.btnTop.Image = CType(resources.GetObject("btnTop.Image"), System.Drawing.Image)
        Me.btnTop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnTop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTop.Name = "btnTop"
        Me.btnTop.Size = New System.Drawing.Size(78, 22)
        Me.btnTop.Text = "Top Most"
        Me.btnTop.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "PushpinHS.png")
        Me.ImageList1.Images.SetKeyName(1, "PushpinPushedHS.png")
        '
        'frmHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ClientSize = New System.Drawing.Size(409, 539)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(328, 300)
        Me.Name = "frmHelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GearDictate 4 Help"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSize As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuLargest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTop As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuLarger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMedium As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSmaller As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSmallest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
