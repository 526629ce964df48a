''' <summary>
''' Offers the configured users in a list, preselecting the current one, or the first entry when the
''' current user is not found, and puts focus in the password box once the form is shown. A matching
''' password makes the chosen user current and closes the form with OK.
''' </summary>
Public Class frmLogin

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        For Each user As UserConfig In CConfig.CUser
            cmbUser.Items.Add(user)
        Next
        ' The current user is offered first; users are matched by UserGuid.
        cmbUser.SelectedIndex = Math.Max(0, CConfig.CUser.IndexOf(CCurrent))
        TopMost = CConfig.bTopMost
    End Sub

    Private Sub frmLogin_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtPassword.Focus()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim user As UserConfig = TryCast(cmbUser.SelectedItem, UserConfig)
        ' With no selection the click does nothing and the form stays open.
        If user Is Nothing Then Exit Sub

        If txtPassword.Text = user.UserPass Then
            CCurrent = user
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            ' DialogResult is left unset here, so the form stays open for another attempt.
            MessageBox.Show("The password is incorrect.  Please enter it again.", "Invalid Password", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPassword.Text = ""
            txtPassword.Focus()
        End If
    End Sub

End Class
