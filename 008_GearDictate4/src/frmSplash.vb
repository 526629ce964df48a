Public Class frmSplash

    ''' <summary>
    ''' Shows what the start is doing and how far it is, in percent (0 to 100).
    ''' </summary>
    Public Sub UpdateSplash(ByVal sStatus As String, ByVal iProgress As Integer)
        lblStatus.Text = sStatus
        pbProgress.Value = Math.Max(0, Math.Min(100, iProgress))
        Me.Refresh()
    End Sub

End Class
