Public Class frmTransfer

    ''' <summary>
    ''' Each showing starts at Boundry -1 (abort), so closing the dialog in any other way than
    ''' 'Send' aborts, unless the caller set Boundry itself before closing it.
    ''' </summary>
    Private Sub frmTransfer_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        Boundry = -1
        lstRoutes.Items.Clear()
        lstRoutes.Items.AddRange(GDHelper.Routes)
        If lstRoutes.Items.Count > 0 Then lstRoutes.SelectedIndex = 0
        TopMost = CConfig.bTopMost
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, lstRoutes.DoubleClick
        If lstRoutes.SelectedIndex < 0 Then Exit Sub
        ' Routes are numbered from 1.
        Boundry = lstRoutes.SelectedIndex + 1
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Boundry = -1
        Me.Close()
    End Sub

End Class
