Public Class frmWizard

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim sName As String = txtUserName.Text.Trim
        Dim sSafe As String = sName
        Dim nID As Long

        ' The user name names the user's folders, so it must be a valid file name.
        If sName.Length = 0 OrElse sName <> Configuration.GetDiskSafeNameString(sSafe) Then
            MessageBox.Show("Please enter a user name without the characters \ / : * ? "" < > |", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtUserName.Focus()
        ElseIf Not Long.TryParse(txtUserID.Text, nID) OrElse nID < 1 Then
            MessageBox.Show("The user ID must be a number above 0.", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtUserID.Focus()
        ElseIf txtPassword.Text <> txtReEnterPassword.Text Then
            MessageBox.Show("Your passwords do not match!", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtPassword.Focus()
        Else
            Dim user As New UserConfig(True)
            user.UserName = sName
            user.UserID = nID
            user.UserPass = txtPassword.Text
            user.UserTemplatePath = ""  ' the user's own folder under AppPath\Templates
            CConfig.CUser.Add(user)
            SystemConfig.SaveDefaultConfiguration()
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
