''' <summary>
''' Adds a user from the wizard's fields once frmAddUser.ValidEntry accepts them and returns the ID
''' in nID. It then saves the default configuration and closes with OK; rejected entries leave the
''' form open.
''' </summary>
Public Class frmWizard

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim nID As Long
        If frmAddUser.ValidEntry(CConfig.CUser, txtUserName, txtUserID, txtPassword, txtReEnterPassword, nID) Then
            Dim user As New UserConfig(True)
            user.UserName = txtUserName.Text.Trim
            user.UserID = nID
            user.UserPass = txtPassword.Text
            user.UserTemplatePath = ""  ' the user's own folder under AppPath\Templates
            CConfig.CUser.Add(user)
            SystemConfig.SaveDefaultConfiguration()
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
