<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StudioControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                ReleaseEngines()
                If components IsNot Nothing Then components.Dispose()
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
        Me.ctxMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuInsertTemplate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInsertTextBookmark = New System.Windows.Forms.ToolStripMenuItem
        Me.tmrDisplay = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSeek = New System.Windows.Forms.Timer(Me.components)
        Me.ctxMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctxMenu
        '
        Me.ctxMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInsertTemplate, Me.mnuInsertTextBookmark})
        Me.ctxMenu.Name = "ctxMenu"
        Me.ctxMenu.Size = New System.Drawing.Size(190, 48)
        '
        'mnuInsertTemplate
        '
        Me.mnuInsertTemplate.Name = "mnuInsertTemplate"
        Me.mnuInsertTemplate.Size = New System.Drawing.Size(189, 22)
        Me.mnuInsertTemplate.Text = "Insert Template"
        '
        'mnuInsertTextBookmark
        '
        Me.mnuInsertTextBookmark.Name = "mnuInsertTextBookmark"
        Me.mnuInsertTextBookmark.Size = New System.Drawing.Size(189, 22)
        Me.mnuInsertTextBookmark.Text = "Insert Text Bookmark"
        '
        'tmrDisplay
        '
        Me.tmrDisplay.Interval = 100
        '
        'tmrSeek
        '
        Me.tmrSeek.Interval = 500
        '
        'StudioControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ContextMenuStrip = Me.ctxMenu
        Me.DoubleBuffered = True
        Me.Name = "StudioControl"
        Me.Size = New System.Drawing.Size(562, 61)
        Me.ctxMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctxMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuInsertTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsertTextBookmark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrDisplay As System.Windows.Forms.Timer
    Friend WithEvents tmrSeek As System.Windows.Forms.Timer

End Class
