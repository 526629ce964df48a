' Declares the types for a file copy with progress: a copy delegate returning a string, a progress
' callback that answers with an action, and combinable option flags.
Imports System.IO

Public Delegate Function CopyDelegate(ByVal source As FileInfo, ByVal destination As FileInfo, ByVal options As CopyFileOptions, ByVal callback As CopyFileCallback) As String
Public Enum CopyFileCallbackAction
    [Continue]
    Cancel
    [Stop]
    Quiet
End Enum
<Flags()> _
Public Enum CopyFileOptions
    None = 0
    FailIfDestinationExists = 1
    Restartable = 2
    AllowDecryptedDestination = 8
    ''' <summary>
    ''' All is 11, the OR of 1, 2 and 8.
    ''' </summary>
    All = 11
End Enum
Public Delegate Function CopyFileCallback(ByVal source As FileInfo, ByVal destination As FileInfo, _
       ByVal state As Object, ByVal totalFileSize As Long, _
       ByVal totalBytesTransferred As Long) As CopyFileCallbackAction
