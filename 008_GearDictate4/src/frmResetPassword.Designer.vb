<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResetPassword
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
        Me.txtVerification = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtReEnterPassword = New System.Windows.Forms.TextBox
        Me.lblVerify = New System.Windows.Forms.Label
        Me.lblNewPassword = New System.Windows.Forms.Label
        Me.lblReEnterPassword = New System.Windows.Forms.Label
        Me.btnVerify = New System.Windows.Forms.Button
        Me.btnChange = New System.Windows.Forms.Button
        Me.gbxPassword = New System.Windows.Forms.GroupBox
        Me.panelVerify = New System.Windows.Forms.Panel
        Me.gbxPassword.SuspendLayout()
        Me.panelVerify.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtVerification
        '
        Me.txtVerification.Location = New System.Drawing.Point(219, 12)
        Me.txtVerification.MaxLength = 50
        Me.txtVerification.Name = "txtVerification"
        Me.txtVerification.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtVerification.Size = New System.Drawing.Size(147, 21)
        Me.txtVerification.TabIndex = 0
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(161, 18)
        Me.txtPassword.MaxLength = 50
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(147, 21)
        Me.txtPassword.TabIndex = 1
        '
        'txtReEnterPassword
        '
        Me.txtReEnterPassword.Location = New System.Drawing.Point(161, 45)
        Me.txtReEnterPassword.MaxLength = 50
        Me.txtReEnterPassword.Name = "txtReEnterPassword"
        Me.txtReEnterPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtReEnterPassword.Size = New System.Drawing.Size(147, 21)
        Me.txtReEnterPassword.TabIndex = 2
        '
        'lblVerify
        '
        Me.lblVerify.AutoSize = True
        Me.lblVerify.Location = New System.Drawing.Point(12, 9)
        Me.lblVerify.Name = "lblVerify"
        Me.lblVerify.Size = New System.Drawing.Size(201, 26)
        Me.lblVerify.TabIndex = 3
        Me.lblVerify.Text = "To change your password, please" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "first enter your original" & _
            " password."
        '
        'lblNewPassword
        '
        Me.lblNewPassword.AutoSize = True
        Me.lblNewPassword.Location = New System.Drawing.Point(12, 21)
        Me.lblNewPassword.Name = "lblNewPassword"
        Me.lblNewPassword.Size = New System.Drawing.Size(89, 13)
        Me.lblNewPassword.TabIndex = 4
        Me.lblNewPassword.Text = "New Password"
        '
        'lblReEnterPassword
        '
        Me.lblReEnterPassword.AutoSize = True
        Me.lblReEnterPassword.Location = New System.Drawing.Point(12, 48)
        Me.lblReEnterPassword.Name = "lblReEnterPassword"
        Me.lblReEnterPassword.Size = New System.Drawing.Size(143, 13)
        Me.lblReEnterPassword.TabIndex = 5
        Me.lblReEnterPassword.Text = "Re-enter New Password"
        '
        'btnVerify
        '
        Me.btnVerify.Location = New System.Drawing.Point(378, 10)
        Me.btnVerify.Name = "btnVerify"
        Me.btnVerify.Size = New System.Drawing.Size(75, 23)
        Me.btnVerify.TabIndex = 6
        Me.btnVerify.Text = "&Verify"
        Me.btnVerify.UseVisualStyleBackColor = True
        '
        'btnChange
        '
        Me.btnChange.Location = New System.Drawing.Point(326, 43)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(127, 23)
        Me.btnChange.TabIndex = 7
        Me.btnChange.Text = "&Change Password"
        Me.btnChange.UseVisualStyleBackColor = True
        '
        'gbxPassword
        '
        Me.gbxPassword.Controls.Add(Me.txtPassword)
        Me.gbxPassword.Controls.Add(Me.btnChange)
        Me.gbxPassword.Controls.Add(Me.txtReEnterPassword)
        Me.gbxPassword.Controls.Add(Me.lblNewPassword)
        Me.gbxPassword.Controls.Add(Me.lblReEnterPassword)
        Me.gbxPassword.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.gbxPassword.Location = New System.Drawing.Point(0, 38)
        Me.gbxPassword.Name = "gbxPassword"
        Me.gbxPassword.Size = New System.Drawing.Size(470, 80)
        Me.gbxPassword.TabIndex = 8
        Me.gbxPassword.TabStop = False
        Me.gbxPassword.Visible = False
        '
        'panelVerify
        '
        Me.panelVerify.Controls.Add(Me.lblVerify)
        Me.panelVerify.Controls.Add(Me.txtVerification)
        Me.panelVerify.Controls.Add(Me.btnVerify)
        Me.panelVerify.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelVerify.Location = New System.Drawing.Point(0, 0)
        Me.panelVerify.MaximumSize = New System.Drawing.Size(470, 46)
        Me.panelVerify.MinimumSize = New System.Drawing.Size(470, 46)
        Me.panelVerify.Name = "panelVerify"
        Me.panelVerify.Size = New System.Drawing.Size(470, 46)
        Me.panelVerify.TabIndex = 10
        '
        'frmResetPassword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(470, 118)
        Me.Controls.Add(Me.panelVerify)
        Me.Controls.Add(Me.gbxPassword)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(476, 1)
        Me.Name = "frmResetPassword"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reset Password"
        Me.gbxPassword.ResumeLayout(False)
        Me.gbxPassword.PerformLayout()
        Me.panelVerify.ResumeLayout(False)
        Me.panelVerify.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtVerification As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtReEnterPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblVerify As System.Windows.Forms.Label
    Friend WithEvents lblNewPassword As System.Windows.Forms.Label
    Friend WithEvents lblReEnterPassword As System.Windows.Forms.Label
    Friend WithEvents btnVerify As System.Windows.Forms.Button
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents gbxPassword As System.Windows.Forms.GroupBox
    Friend WithEvents panelVerify As System.Windows.Forms.Panel
End Class
