' STAND-IN for the USB dongle vendor's SmartDongle class (a device driver API).
' There is no dongle on this machine: every Read and Write answers that no key is present.
' It grants nothing, in no setting.
Public Class SmartDongle

    Public Enum SmartDnglError
        UskOk = 0
        UskNoKeyPresent = 1
    End Enum

    Public Function Write(ByVal fileId As Long, ByVal fileInfo As Long, ByVal sMod As Short, ByVal data As Byte(), ByVal length As Integer) As SmartDnglError
        Return SmartDnglError.UskNoKeyPresent
    End Function

    Public Function Read(ByVal fileId As Long, ByVal fileInfo As Long, ByVal sMod As Short, ByVal data As Byte(), ByVal length As Integer) As SmartDnglError
        Return SmartDnglError.UskNoKeyPresent
    End Function

    Public Shared Function GetErrorString(ByVal code As SmartDnglError) As String
        If code = SmartDnglError.UskOk Then Return "No error."
        Return "No USB key is present."
    End Function

End Class
