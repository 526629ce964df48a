Public Class frmDialog

    ''' <summary>The template's name, without folder or extension.</summary>
    Public ReadOnly Property FileNormal() As String
        Get
            Return txtName.Text.Trim
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim sSafe As String = FileNormal
        ' The name becomes a file name in the user's template folder.
        If FileNormal.Length = 0 OrElse FileNormal <> Configuration.GetDiskSafeNameString(sSafe) Then
            MessageBox.Show("Please enter a template name without the characters \ / : * ? "" < > |", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtName.Focus()
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
