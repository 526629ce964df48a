' Wraps the Win32 CopyFileEx call through P/Invoke. A CopyProgressData object holds the source,
' destination, managed callback and state, and adapts the native nine-argument progress routine to
' the shorter CopyFileCallback. The public CopyFile calls the private one and turns its Boolean
' into the destination's full path or an empty string.
Imports Microsoft.VisualBasic
Imports System
Imports System.Runtime.InteropServices
Imports System.IO

Partial Public Class CCopyFileEx
    ''' <summary>
    ''' Matches the native progress routine signature; its Integer result is what Windows reads to
    ''' decide whether the copy continues.
    ''' </summary>
    Private Delegate Function CopyProgressRoutine( _
       ByVal totalFileSize As Long, _
       ByVal totalBytesTransferred As Long, _
       ByVal streamSize As Long, _
       ByVal streamBytesTransferred As Long, _
       ByVal streamNumber As Integer, _
       ByVal callbackReason As Integer, _
       ByVal sourceFile As IntPtr, _
       ByVal destinationFile As IntPtr, _
       ByVal data As IntPtr) As Integer
    ''' <summary>
    ''' SetLastError keeps the Win32 error code available through Marshal.GetLastWin32Error after a
    ''' False return, and pbCancel is passed by reference as the native cancel flag.
    ''' </summary>
    <DllImport("Kernel32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    <System.Security.SuppressUnmanagedCodeSecurity()> _
    Private Shared Function CopyFileEx( _
       ByVal lpExistingFileName As String, _
       ByVal lpNewFileName As String, _
       ByVal lpProgressRoutine As CopyProgressRoutine, _
       ByVal lpData As IntPtr, ByRef pbCancel As Boolean, _
       ByVal dwCopyFlags As Integer) As Boolean

    End Function

    Private Class CopyProgressData

        Private _source As System.IO.FileInfo = Nothing
        Private _destination As System.IO.FileInfo = Nothing
        Private _callback As CopyFileCallback = Nothing
        Private _state As Object = Nothing

        Public Sub New(ByVal source As System.IO.FileInfo, _
           ByVal destination As System.IO.FileInfo, _
           ByVal callback As CopyFileCallback, _
           ByVal state As Object)

            _source = source
            _destination = destination
            _callback = callback
            _state = state
        End Sub

        ''' <summary>
        ''' Only the total size and bytes transferred are forwarded. Stream numbers, the callback
        ''' reason and the handles are dropped, and the callback's action is returned as this
        ''' Integer.
        ''' </summary>
        Public Function CallbackHandler( _
           ByVal totalFileSize As Long, _
           ByVal totalBytesTransferred As Long, _
           ByVal streamSize As Long, _
           ByVal streamBytesTransferred As Long, _
           ByVal streamNumber As Integer, _
           ByVal callbackReason As Integer, _
           ByVal sourceFile As IntPtr, _
           ByVal destinationFile As IntPtr, _
           ByVal data As IntPtr) As Integer
            Return _callback(_source, _destination, _state, _
               totalFileSize, totalBytesTransferred)
        End Function

    End Class


    Private Function CopyFile(ByVal source As System.IO.FileInfo, ByVal destination As System.IO.FileInfo, _
       ByVal options As CopyFileOptions, ByVal callback As CopyFileCallback, ByVal state As Object) As Boolean
        Dim cancel As Boolean = False
        Dim progress As CopyProgressRoutine = Nothing
        ' Without a callback, progress stays Nothing and the copy runs without progress reports.
        If callback IsNot Nothing Then progress = AddressOf New CopyProgressData(source, destination, callback, state).CallbackHandler
        ' The options value is passed as the dwCopyFlags bits. lpData is zero because state
        ' travels inside the CopyProgressData instance instead.
        Return CopyFileEx(source.FullName, destination.FullName, progress, IntPtr.Zero, cancel, CInt(options))
    End Function

    Public Function CopyFile(ByVal source As System.IO.FileInfo, _
       ByVal destination As System.IO.FileInfo, _
       ByVal options As CopyFileOptions, _
       ByVal callback As CopyFileCallback) As String
        ' Example: a successful copy to D:\out.wav returns "D:\out.wav", and a failed copy returns
        ' "".
        Return If(MyClass.CopyFile(source, destination, options, callback, Nothing), destination.FullName, "")
    End Function

End Class
