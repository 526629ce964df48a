<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFootPedalTester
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFootPedalTester))
        Me.pbxSpecial = New System.Windows.Forms.PictureBox
        Me.pbxLeft = New System.Windows.Forms.PictureBox
        Me.pbxMiddle = New System.Windows.Forms.PictureBox
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.pbxRight = New System.Windows.Forms.PictureBox
        Me.btnCancelTest = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        CType(Me.pbxSpecial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMiddle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.pbxRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbxSpecial
        '
        Me.pbxSpecial.BackColor = System.Drawing.Color.Gray
        Me.pbxSpecial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbxSpecial.Location = New System.Drawing.Point(3, 3)
        Me.pbxSpecial.Name = "pbxSpecial"
        Me.pbxSpecial.Size = New System.Drawing.Size(104, 104)
        Me.pbxSpecial.TabIndex = 1
        Me.pbxSpecial.TabStop = False
        '
        'pbxLeft
        '
        Me.pbxLeft.BackColor = System.Drawing.Color.Gray
        Me.pbxLeft.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbxLeft.Location = New System.Drawing.Point(113, 3)
        Me.pbxLeft.Name = "pbxLeft"
        Me.pbxLeft.Size = New System.Drawing.Size(104, 104)
        Me.pbxLeft.TabIndex = 2
        Me.pbxLeft.TabStop = False
        '
        'pbxMiddle
        '
        Me.pbxMiddle.BackColor = System.Drawing.Color.Gray
        Me.pbxMiddle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbxMiddle.Location = New System.Drawing.Point(223, 3)
        Me.pbxMiddle.Name = "pbxMiddle"
        Me.pbxMiddle.Size = New System.Drawing.Size(104, 104)
        Me.pbxMiddle.TabIndex = 3
        Me.pbxMiddle.TabStop = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Black
        Me.FlowLayoutPanel1.Controls.Add(Me.pbxSpecial)
        Me.FlowLayoutPanel1.Controls.Add(Me.pbxLeft)
        Me.FlowLayoutPanel1.Controls.Add(Me.pbxMiddle)
        Me.FlowLayoutPanel1.Controls.Add(Me.pbxRight)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(14, 12)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(440, 110)
        Me.FlowLayoutPanel1.TabIndex = 4
        Me.FlowLayoutPanel1.WrapContents = False
        '
        'pbxRight
        '
        Me.pbxRight.BackColor = System.Drawing.Color.Gray
        Me.pbxRight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbxRight.Location = New System.Drawing.Point(333, 3)
        Me.pbxRight.Name = "pbxRight"
        Me.pbxRight.Size = New System.Drawing.Size(104, 104)
        Me.pbxRight.TabIndex = 4
        Me.pbxRight.TabStop = False
        '
        'btnCancelTest
        '
        Me.btnCancelTest.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelTest.Location = New System.Drawing.Point(14, 137)
        Me.btnCancelTest.Name = "btnCancelTest"
        Me.btnCancelTest.Size = New System.Drawing.Size(87, 23)
        Me.btnCancelTest.TabIndex = 5
        Me.btnCancelTest.Text = "&Close"
        Me.btnCancelTest.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(124, 142)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(176, 13)
        Me.lblStatus.TabIndex = 6
        Me.lblStatus.Text = "Test Results Will Appear Here"
        '
        'frmFootPedalTester
        '
        Me.AcceptButton = Me.btnCancelTest
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(466, 168)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnCancelTest)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(476, 200)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(370, 200)
        Me.Name = "frmFootPedalTester"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Foot Pedal Tester"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.pbxSpecial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMiddle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.pbxRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbxSpecial As System.Windows.Forms.PictureBox
    Friend WithEvents pbxLeft As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMiddle As System.Windows.Forms.PictureBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnCancelTest As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents pbxRight As System.Windows.Forms.PictureBox
End Class
