' Collects the user's contact details, writes them with host and program identifiers to a
' line-based .sdf file, then encrypts that file in place. Load fills the fields from
' CConfig.ukData. OK checks the fields, asks for a path, writes and encrypts the file, and records
' the final path in KeyFile. The entered fields are then copied back into the user key data.
Option Strict On
Option Explicit On

Imports System.Net
Imports System.IO
Imports System.ComponentModel

Public Class frmCreateKey

	''' <summary>
	''' Prefills the save dialog, and after a successful save holds the path of the encrypted file.
	''' </summary>
	Public Property KeyFile() As String = ""


	Private Sub frmCreateKey_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
		' Cancelling the event stops the standard help cursor, so the topic opens directly.
		e.Cancel = True
		DisplayHelp.ShowHelp("Config_CreateKey")
	End Sub


	Private Sub frmCreateKey_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		With CConfig.ukData
			txtAddress.Text = .UserAddress
			txtCity.Text = .UserCity
			txtCountry.Text = .UserCountry
			txtEmail.Text = .UserEmail
			txtPhone.Text = .UserTelephone
			txtState.Text = .UserState
			txtZip.Text = .UserZip
		End With
	End Sub


	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		Me.DialogResult = Windows.Forms.DialogResult.Cancel
	End Sub


	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
		Dim ctl As Control
		Dim strFile As String = ""
		Dim sw As StreamWriter


		' Check if all textboxes are completed
		For Each ctl In gbxCreateKey.Controls
			' Only text boxes placed directly in the group box are checked, and the first empty
			' one stops the save.
			If TypeOf ctl Is TextBox AndAlso ctl.Text.Length = 0 Then
				MessageBox.Show("Please complete all fields before proceeding.", "Incomplete fields", _
								MessageBoxButtons.OK, MessageBoxIcon.Error)
				Exit Sub
			End If
		Next ctl

		' Let user define file name and extension
		With SaveFileDialog1
			.FileName = _KeyFile
			If .ShowDialog = Windows.Forms.DialogResult.OK Then
				strFile = .FileName
			End If
		End With

		' If the save dialog is cancelled, strFile stays empty, nothing is written and the form
		' stays open.
		If strFile.Length > 0 Then
			Try
				' Make sure extension is .sdf
				If Not String.Equals(Path.GetExtension(strFile), ".sdf", StringComparison.OrdinalIgnoreCase) Then strFile = String.Concat(strFile, ".sdf")

				' Create text file
				sw = New StreamWriter(strFile, False)
				Using sw
					With sw
						.WriteLine("GXSECUREIMPORT")
						' Uses the first address the host lookup returns; an empty list throws and
						' is handled by the Catch.
						.WriteLine(Dns.GetHostEntry(Dns.GetHostName).AddressList(0).ToString)
						.WriteLine("2000")
						' Strings.Right returns the whole code when it is shorter than 10
						' characters.
						.WriteLine(Strings.Right(Registration.StringCode(GDHelper.GetProgramID), 10))
						.WriteLine(CCurrent.UserName)
						.WriteLine(txtAddress.Text)
						.WriteLine(txtCity.Text)
						.WriteLine(txtState.Text)
						.WriteLine(txtCountry.Text)
						.WriteLine(txtZip.Text)
						.WriteLine(txtPhone.Text)
						.WriteLine(txtEmail.Text)
						.WriteLine("Gear Dictate User")
						' Closing here flushes the text to disk before the encryptor reads the
						' file.
						.Close()
					End With
				End Using

				' encrypt and overwrite
				With Xcrypt1
					.StreamInput = strFile
					.StreamOutput = String.Concat(strFile, ".enc")
					.Validate = "cb"
					.Key = "<ENCRYPTION_KEY>"
					.StreamEncrypt()
					' The plain file is replaced only when the encrypted output exists, so the key
					' file keeps the name the user chose.
					If File.Exists(.StreamOutput) Then
						If File.Exists(.StreamInput) Then File.Delete(.StreamInput)
						File.Move(.StreamOutput, .StreamInput)
					End If
					_KeyFile = .StreamInput
				End With

				' Setting DialogResult closes the modal form and tells the caller that a key file
				' was made.
				Me.DialogResult = Windows.Forms.DialogResult.OK
			Catch ex As Exception
				ApplicationTrace.ToLog("CreateKey: " & ex.Message)
				MessageBox.Show("The key file could not be created.", "Create key", _
								MessageBoxButtons.OK, MessageBoxIcon.Error)
			Finally
				' Runs even when writing or encryption failed, so the fields still become defaults;
				' the dialog closes with OK only when the key file was created.
				Dim uk As SystemConfig.UserKeyData = CConfig.ukData
				With uk
					.UserAddress = txtAddress.Text
					.UserCity = txtCity.Text
					.UserCountry = txtCountry.Text
					.UserEmail = txtEmail.Text
					.UserState = txtState.Text
					.UserTelephone = txtPhone.Text
					.UserZip = txtZip.Text
				End With
			End Try
		End If
	End Sub

End Class
