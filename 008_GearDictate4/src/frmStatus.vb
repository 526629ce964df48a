Public Class frmStatus

    ''' <summary>What becomes of the open dictation; None means the user cancelled.</summary>
    Public Enum DictationDisposition
        None
        Closed
        SaveAsOpen
        Delete
    End Enum

    Private _status As DictationDisposition = DictationDisposition.None

    ''' <summary>
    ''' Asks whether to complete, leave open or erase the open dictation. Erase is offered only
    ''' when bAllowDelete is True.
    ''' </summary>
    Public Shared Function GetStatus(ByVal bAllowDelete As Boolean) As DictationDisposition
        Using frm As New frmStatus
            frm.btnErase.Enabled = bAllowDelete
            frm.TopMost = CConfig.bTopMost
            frm.ShowDialog()
            Return frm._status
        End Using
    End Function

    Private Sub btnStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnComplete.Click, btnLeaveOpen.Click, btnErase.Click
        If sender Is btnComplete Then
            _status = DictationDisposition.Closed
        ElseIf sender Is btnLeaveOpen Then
            _status = DictationDisposition.SaveAsOpen
        Else
            _status = DictationDisposition.Delete
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
