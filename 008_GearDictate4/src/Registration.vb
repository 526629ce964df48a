Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The licence: the dongle (HASP), or while there is none the demo's trial period. Also the
''' encoding of stored secrets.
''' </summary>
Module Registration
    Public Const TrialDays As Integer = 30
    Private Const szTrialFile As String = "\GearDictate.trial"
    Private ReadOnly CodeKey As Byte() = Encoding.ASCII.GetBytes("GearDictate4")

    ''' <summary>Why the last dongle check failed ("OK" when it passed).</summary>
    Public HASPMessage As String = ""

    ''' <summary>True only when the dongle holds the program's key.</summary>
    Public Function ReadHASP() As Boolean
        Try
            Dim hasp As New Velvavan.HASP.cHASP
            ReadHASP = hasp.ReadUSBKey("GearDictate4", "0x0001", "0x0001")
            HASPMessage = hasp.Message
        Catch ex As Exception
            HASPMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True while the demo may go on: TrialDays from the first demo start. The start and the last
    ''' use (UTC) are kept encoded, with a check code, in AppPath. A changed file, a file missing
    ''' once users exist, or a clock set back ends the trial for good.
    ''' </summary>
    Public Function CheckRegInfo() As Boolean
        Dim sFile As String = AppPath & szTrialFile
        Dim dNow As Date = Date.UtcNow
        Dim dStart As Date = dNow, dLast As Date = dNow
        Dim bOK As Boolean
        Try
            If File.Exists(sFile) Then
                Dim parts() As String = Decode(File.ReadAllText(sFile)).Split("|"c)
                If parts.Length <> 3 OrElse parts(2) <> StringCode(parts(0) & "|" & parts(1)) Then Return False
                dStart = New Date(CLng(parts(0)))
                dLast = New Date(CLng(parts(1)))
            ElseIf CConfig.CUser.Count > 0 Then
                Return False
            End If
            bOK = dNow >= dLast.AddHours(-1) AndAlso dNow < dStart.AddDays(TrialDays)
            dLast = If(bOK, If(dNow > dLast, dNow, dLast), Date.MaxValue)
            Dim sData As String = dStart.Ticks & "|" & dLast.Ticks
            File.WriteAllText(sFile, Encode(sData & "|" & StringCode(sData)))
            Return bOK
        Catch ex As Exception
            ApplicationTrace.ToLog("CheckRegInfo: " & ex.Message)
            Return False
        End Try
    End Function

    Public Function Encode(ByVal sValue As String) As String
        If String.IsNullOrEmpty(sValue) Then Return ""
        Return Convert.ToBase64String(Scramble(Encoding.UTF8.GetBytes(sValue)))
    End Function

    ''' <summary>Reverses Encode; text that Encode did not make gives "".</summary>
    Public Function Decode(ByVal sValue As String) As String
        If String.IsNullOrEmpty(sValue) Then Return ""
        Try
            Return Encoding.UTF8.GetString(Scramble(Convert.FromBase64String(sValue.Trim)))
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>A check code of sValue: 64 hex digits.</summary>
    Public Function StringCode(ByVal sValue As String) As String
        Using sha As SHA256 = SHA256.Create()
            Return BitConverter.ToString(sha.ComputeHash(Scramble(Encoding.UTF8.GetBytes(sValue)))).Replace("-", "")
        End Using
    End Function

    Private Function Scramble(ByVal b() As Byte) As Byte()
        For i As Integer = 0 To b.Length - 1
            b(i) = b(i) Xor CodeKey(i Mod CodeKey.Length)
        Next
        Return b
    End Function
End Module
