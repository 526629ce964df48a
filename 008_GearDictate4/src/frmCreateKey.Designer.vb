<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateKey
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreateKey))
		Me.gbxCreateKey = New System.Windows.Forms.GroupBox()
		Me.lblEmailAddress = New System.Windows.Forms.Label()
		Me.lblTelephoneNumber = New System.Windows.Forms.Label()
		Me.txtEmail = New System.Windows.Forms.TextBox()
		Me.lblZip = New System.Windows.Forms.Label()
		Me.lblCountry = New System.Windows.Forms.Label()
		Me.lblState = New System.Windows.Forms.Label()
		Me.lblCity = New System.Windows.Forms.Label()
		Me.lblFullStreetAddress = New System.Windows.Forms.Label()
		Me.txtCountry = New System.Windows.Forms.TextBox()
		Me.txtZip = New System.Windows.Forms.TextBox()
		Me.txtPhone = New System.Windows.Forms.TextBox()
		Me.txtState = New System.Windows.Forms.TextBox()
		Me.txtCity = New System.Windows.Forms.TextBox()
		Me.txtAddress = New System.Windows.Forms.TextBox()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.btnOK = New System.Windows.Forms.Button()
		Me.Xcrypt1 = New AxXCRYPTLib.AxXcrypt()
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
		Me.gbxCreateKey.SuspendLayout()
		CType(Me.Xcrypt1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'gbxCreateKey
		'
		Me.gbxCreateKey.Controls.Add(Me.lblEmailAddress)
		Me.gbxCreateKey.Controls.Add(Me.lblTelephoneNumber)
		Me.gbxCreateKey.Controls.Add(Me.txtEmail)
		Me.gbxCreateKey.Controls.Add(Me.lblZip)
		Me.gbxCreateKey.Controls.Add(Me.lblCountry)
		Me.gbxCreateKey.Controls.Add(Me.lblState)
		Me.gbxCreateKey.Controls.Add(Me.lblCity)
		Me.gbxCreateKey.Controls.Add(Me.lblFullStreetAddress)
		Me.gbxCreateKey.Controls.Add(Me.txtCountry)
		Me.gbxCreateKey.Controls.Add(Me.txtZip)
		Me.gbxCreateKey.Controls.Add(Me.txtPhone)
		Me.gbxCreateKey.Controls.Add(Me.txtState)
		Me.gbxCreateKey.Controls.Add(Me.txtCity)
		Me.gbxCreateKey.Controls.Add(Me.txtAddress)
		Me.gbxCreateKey.Dock = System.Windows.Forms.DockStyle.Top
		Me.gbxCreateKey.Location = New System.Drawing.Point(0, 0)
		Me.gbxCreateKey.Name = "gbxCreateKey"
		Me.gbxCreateKey.Size = New System.Drawing.Size(401, 188)
		Me.gbxCreateKey.TabIndex = 0
		Me.gbxCreateKey.TabStop = False
		'
		'lblEmailAddress
		'
		Me.lblEmailAddress.AutoSize = True
		Me.lblEmailAddress.Location = New System.Drawing.Point(12, 155)
		Me.lblEmailAddress.Name = "lblEmailAddress"
		Me.lblEmailAddress.Size = New System.Drawing.Size(88, 13)
		Me.lblEmailAddress.TabIndex = 13
		Me.lblEmailAddress.Text = "Email Address"
		'
		'lblTelephoneNumber
		'
		Me.lblTelephoneNumber.AutoSize = True
		Me.lblTelephoneNumber.Location = New System.Drawing.Point(12, 128)
		Me.lblTelephoneNumber.Name = "lblTelephoneNumber"
		Me.lblTelephoneNumber.Size = New System.Drawing.Size(115, 13)
		Me.lblTelephoneNumber.TabIndex = 12
		Me.lblTelephoneNumber.Text = "Telephone Number"
		'
		'txtEmail
		'
		Me.txtEmail.Location = New System.Drawing.Point(133, 152)
		Me.txtEmail.Name = "txtEmail"
		Me.txtEmail.Size = New System.Drawing.Size(136, 21)
		Me.txtEmail.TabIndex = 6
		'
		'lblZip
		'
		Me.lblZip.AutoSize = True
		Me.lblZip.Location = New System.Drawing.Point(12, 101)
		Me.lblZip.Name = "lblZip"
		Me.lblZip.Size = New System.Drawing.Size(98, 13)
		Me.lblZip.TabIndex = 10
		Me.lblZip.Text = "Zip/Postal Code"
		'
		'lblCountry
		'
		Me.lblCountry.AutoSize = True
		Me.lblCountry.Location = New System.Drawing.Point(244, 74)
		Me.lblCountry.Name = "lblCountry"
		Me.lblCountry.Size = New System.Drawing.Size(53, 13)
		Me.lblCountry.TabIndex = 9
		Me.lblCountry.Text = "Country"
		'
		'lblState
		'
		Me.lblState.AutoSize = True
		Me.lblState.Location = New System.Drawing.Point(12, 74)
		Me.lblState.Name = "lblState"
		Me.lblState.Size = New System.Drawing.Size(37, 13)
		Me.lblState.TabIndex = 8
		Me.lblState.Text = "State"
		'
		'lblCity
		'
		Me.lblCity.AutoSize = True
		Me.lblCity.Location = New System.Drawing.Point(12, 47)
		Me.lblCity.Name = "lblCity"
		Me.lblCity.Size = New System.Drawing.Size(30, 13)
		Me.lblCity.TabIndex = 7
		Me.lblCity.Text = "City"
		'
		'lblFullStreetAddress
		'
		Me.lblFullStreetAddress.AutoSize = True
		Me.lblFullStreetAddress.Location = New System.Drawing.Point(12, 20)
		Me.lblFullStreetAddress.Name = "lblFullStreetAddress"
		Me.lblFullStreetAddress.Size = New System.Drawing.Size(115, 13)
		Me.lblFullStreetAddress.TabIndex = 6
		Me.lblFullStreetAddress.Text = "Full Street Address"
		'
		'txtCountry
		'
		Me.txtCountry.Location = New System.Drawing.Point(303, 71)
		Me.txtCountry.Name = "txtCountry"
		Me.txtCountry.Size = New System.Drawing.Size(75, 21)
		Me.txtCountry.TabIndex = 3
		'
		'txtZip
		'
		Me.txtZip.Location = New System.Drawing.Point(133, 98)
		Me.txtZip.Name = "txtZip"
		Me.txtZip.Size = New System.Drawing.Size(136, 21)
		Me.txtZip.TabIndex = 4
		'
		'txtPhone
		'
		Me.txtPhone.Location = New System.Drawing.Point(133, 125)
		Me.txtPhone.Name = "txtPhone"
		Me.txtPhone.Size = New System.Drawing.Size(136, 21)
		Me.txtPhone.TabIndex = 5
		'
		'txtState
		'
		Me.txtState.Location = New System.Drawing.Point(133, 71)
		Me.txtState.MaxLength = 2
		Me.txtState.Name = "txtState"
		Me.txtState.Size = New System.Drawing.Size(47, 21)
		Me.txtState.TabIndex = 2
		'
		'txtCity
		'
		Me.txtCity.Location = New System.Drawing.Point(133, 44)
		Me.txtCity.Name = "txtCity"
		Me.txtCity.Size = New System.Drawing.Size(245, 21)
		Me.txtCity.TabIndex = 1
		'
		'txtAddress
		'
		Me.txtAddress.Location = New System.Drawing.Point(133, 17)
		Me.txtAddress.Name = "txtAddress"
		Me.txtAddress.Size = New System.Drawing.Size(245, 21)
		Me.txtAddress.TabIndex = 0
		'
		'btnCancel
		'
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Location = New System.Drawing.Point(12, 198)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(75, 23)
		Me.btnCancel.TabIndex = 2
		Me.btnCancel.Text = "&Cancel"
		Me.btnCancel.UseVisualStyleBackColor = True
		'
		'btnOK
		'
		Me.btnOK.Location = New System.Drawing.Point(314, 198)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(75, 23)
		Me.btnOK.TabIndex = 1
		Me.btnOK.Text = "&OK"
		Me.btnOK.UseVisualStyleBackColor = True
		'
		'Xcrypt1
		'
		Me.Xcrypt1.Enabled = True
		Me.Xcrypt1.Location = New System.Drawing.Point(153, 198)
		Me.Xcrypt1.Name = "Xcrypt1"
		Me.Xcrypt1.OcxState = CType(resources.GetObject("Xcrypt1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Xcrypt1.Size = New System.Drawing.Size(100, 23)
		Me.Xcrypt1.TabIndex = 3
		Me.Xcrypt1.Visible = False
		'
		'SaveFileDialog1
		'
		Me.SaveFileDialog1.Filter = "Secure Server Definition (*.sdf)|*.sdf"
		Me.SaveFileDialog1.RestoreDirectory = True
		Me.SaveFileDialog1.Title = "Export Definition File"
		'
		'frmCreateKey
		'
		Me.AcceptButton = Me.btnOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(401, 233)
		Me.Controls.Add(Me.Xcrypt1)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.gbxCreateKey)
		Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.HelpButton = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCreateKey"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Create Encryption Key"
		Me.gbxCreateKey.ResumeLayout(False)
		Me.gbxCreateKey.PerformLayout()
		CType(Me.Xcrypt1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents gbxCreateKey As System.Windows.Forms.GroupBox
	Friend WithEvents lblFullStreetAddress As System.Windows.Forms.Label
	Friend WithEvents txtCountry As System.Windows.Forms.TextBox
	Friend WithEvents txtZip As System.Windows.Forms.TextBox
	Friend WithEvents txtPhone As System.Windows.Forms.TextBox
	Friend WithEvents txtState As System.Windows.Forms.TextBox
	Friend WithEvents txtCity As System.Windows.Forms.TextBox
	Friend WithEvents txtAddress As System.Windows.Forms.TextBox
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents lblEmailAddress As System.Windows.Forms.Label
	Friend WithEvents lblTelephoneNumber As System.Windows.Forms.Label
	Friend WithEvents txtEmail As System.Windows.Forms.TextBox
	Friend WithEvents lblZip As System.Windows.Forms.Label
	Friend WithEvents lblCountry As System.Windows.Forms.Label
	Friend WithEvents lblState As System.Windows.Forms.Label
	Friend WithEvents lblCity As System.Windows.Forms.Label
	Friend WithEvents Xcrypt1 As AxXCRYPTLib.AxXcrypt
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
