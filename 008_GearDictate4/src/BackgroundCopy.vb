''' <summary>
''' Tracks one asynchronous file copy. CopyFinished is the completion callback: it takes the
''' CopyDelegate from the result's AsyncState, calls EndInvoke to get the destination path and
''' raises BackgroundCopyCompleted only when that path is non-empty. CopyProgress answers Cancel
''' once CancelCopy has set the flag, and CancelCopy then blocks on the wait handle until the copy
''' ends.
''' </summary>
Public Class BackgroundCopy
    Private _AsyncResult As IAsyncResult = Nothing
    Private _Cancel As Boolean = False
    Private _CopyClass As CCopyFileEx = Nothing
    Private _CopyOp As CopyDelegate = Nothing
    Private _CopyProgress As CopyFileCallback = Nothing
    Private _DestFile As String = ""
    Private _IsBusy As Boolean = False

    Public Event BackgroundCopyCompleted()

    Public ReadOnly Property DestinationFile() As String
        Get
            Return _DestFile
        End Get
    End Property

    Public Sub CancelCopy()
        _Cancel = True
        _AsyncResult.AsyncWaitHandle.WaitOne()
    End Sub

    Private Sub CopyFinished(ByVal iAr As IAsyncResult)

        Dim oDel As CopyDelegate = CType(iAr.AsyncState, CopyDelegate)
        _DestFile = oDel.EndInvoke(iAr)
        If _DestFile.Length > 0 Then RaiseEvent BackgroundCopyCompleted()
    End Sub

    Private Function CopyProgress(ByVal source As System.IO.FileInfo, ByVal destination As System.IO.FileInfo, ByVal state As Object, ByVal size As Long, ByVal sofar As Long) As CopyFileCallbackAction

        If (_Cancel = True) Then Return CopyFileCallbackAction.Cancel
    End Function
End Class
