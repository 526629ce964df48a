Public Class frmUpdater

    ''' <summary>The updater program (GearDictateUpdater), which the build places beside this one.</summary>
    Private Const szUpdater As String = "GearDictateUpdater.exe"

    Private Sub frmUpdater_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        TopMost = CConfig.bTopMost
    End Sub

    ''' <summary>
    ''' Starts the updater and answers OK, on which the caller closes this program. If the updater
    ''' cannot be started the answer is Cancel and this program goes on.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Try
            Dim psi As New ProcessStartInfo(IO.Path.Combine(AppPath, szUpdater))
            psi.UseShellExecute = False
            psi.WorkingDirectory = AppPath
            Process.Start(psi)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ApplicationTrace.ToLog("frmUpdater: " & ex.Message)
            MessageBox.Show("The updater could not be started: " & ex.Message, "GearDictate 4 Update", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Try
    End Sub

End Class
