Option Explicit On

Imports System.Text
Imports System.Security.Cryptography
Imports System.IO
''' <summary>
''' Stores a secret on a USB dongle and checks it, both through SmartDongle. WriteUSBKey encrypts
''' the ASCII secret with 128-bit Rijndael, writes it to the dongle location given by two hex
''' strings, reads it back and compares the decrypted bytes. ReadUSBKey reads that location and
''' compares its decryption with a given secret. Both methods must set the cipher up identically, or
''' stored data will not match. Each returns True or False and leaves any failure text in _Message,
''' which Message reports.
''' </summary>
Public Class cHASP

    ''' <summary>
    ''' Cleared at the start of each call, so it only describes the most recent failure.
    ''' </summary>
    Private _Message As String = ""

    Public Function WriteUSBKey(ByVal mysecret As String, ByVal tp1 As String, ByVal tp2 As String) As Boolean

        Dim myUsk As New SmartDongle

        Dim myEncoding As ASCIIEncoding


        Dim myOptions As String
        Dim myKeySize As Int32
        Dim myBlockSize As Int32

        Dim myPwd As String
        Dim myFileInfo As Long
        Dim myFileId As Long
        Dim myCode As SmartDongle.SmartDnglError
        Dim mySMod As Short
        Dim myEncrypted As Byte()
        Dim myDecrypted As Byte()

        Dim myRijn As Rijndael
        Dim myKey, myIV As Byte()
        Dim myEncryptor, myDecryptor As ICryptoTransform

        _Message = ""

        ' Only a lowercase "0x" prefix is removed, e.g. "0x1A2B" becomes "1A2B" and parses to
        ' 6699. Parse failures throw out of the method, since only CryptographicException is
        ' caught.
        tp1 = Replace(tp1, "0x", "", , , CompareMethod.Binary)
        tp2 = Replace(tp2, "0x", "", , , CompareMethod.Binary)

        myFileId = Int64.Parse(UCase(tp1), Globalization.NumberStyles.AllowHexSpecifier)
        myFileInfo = Int64.Parse(UCase(tp2), Globalization.NumberStyles.AllowHexSpecifier)


        myPwd = mysecret
        ' Its ASCII bytes are the 128-bit key, so it must be exactly 16 ASCII characters.
        myOptions = "YOUR-16-CHAR-KEY"
        myKeySize = 128
        myBlockSize = 128

        Try

            myRijn = Rijndael.Create()
            myRijn.KeySize = myKeySize
            myRijn.BlockSize = myBlockSize
            myRijn.Mode = CipherMode.ECB
            ' Zero padding pads the output to a multiple of 16 bytes, e.g. a 20-byte secret
            ' encrypts to 32 bytes. Decryption does not strip it, which is why later checks
            ' compare only the secret's length.
            myRijn.Padding = PaddingMode.Zeros

            myEncoding = New ASCIIEncoding()
            myKey = myEncoding.GetBytes(myOptions)
            myIV = myKey

            myEncryptor = myRijn.CreateEncryptor(myKey, myIV)
            myDecryptor = myRijn.CreateDecryptor(myKey, myIV)

            myDecrypted = myEncoding.GetBytes(myPwd)

            myEncrypted = myEncryptor.TransformFinalBlock(myDecrypted, 0, myDecrypted.Length)

        Catch e As System.Security.Cryptography.CryptographicException
            _Message = e.Message
            Return False
        End Try

        mySMod = 0

        ' Any result other than UskOk is turned into text by GetErrorString and ends the method.
        myCode = myUsk.Write(myFileId, myFileInfo, mySMod, myEncrypted, myEncrypted.Length)
        If myCode <> SmartDongle.SmartDnglError.UskOk Then
            _Message = SmartDongle.GetErrorString(myCode)
            Return False
        End If

        Dim i As Integer
        Dim myDecryptedFileData() As Byte
        ' Sized to the encrypted length so the full written block is read back for verification.
        Dim myReadData(myEncrypted.Length - 1) As Byte

        myCode = myUsk.Read(myFileId, myFileInfo, mySMod, myReadData, myReadData.Length)
        If myCode <> SmartDongle.SmartDnglError.UskOk Then
            _Message = SmartDongle.GetErrorString(myCode)
            Return False
        End If

        Try
            myDecryptedFileData = myDecryptor.TransformFinalBlock(myReadData, 0, myReadData.Length)
        Catch e As System.Security.Cryptography.CryptographicException
            _Message = e.Message
            Return False
        End Try

        ' Exit For leaves i below the length at the first mismatch. A full match ends with i equal
        ' to the length, which the next line tests.
        For i = 0 To myDecrypted.Length - 1
            If (myDecryptedFileData(i) <> myDecrypted(i)) Then Exit For
        Next

        If i = myDecrypted.Length Then Return True
        _Message = "Failed to write to HASP"
        Return False

    End Function


    Public Function ReadUSBKey(ByVal mySecret As String, ByVal tp1 As String, ByVal tp2 As String) As Boolean

        Dim myUsk As New SmartDongle

        Dim myEncoding As ASCIIEncoding = New ASCIIEncoding()
        _Message = ""

        tp1 = Replace(tp1, "0x", "", , , CompareMethod.Binary)
        tp2 = Replace(tp2, "0x", "", , , CompareMethod.Binary)

        Dim myFileId As Long = Int64.Parse(UCase(tp1), Globalization.NumberStyles.AllowHexSpecifier)
        Dim myFileInfo As Long = Int64.Parse(UCase(tp2), Globalization.NumberStyles.AllowHexSpecifier)

        Dim myPwd As Byte() = myEncoding.GetBytes(mySecret)

        Dim myOptions As String

        Dim myKeySize As Int32
        Dim myBlockSize As Int32
        Dim myEncrypted(0) As Byte

        Dim myCode As SmartDongle.SmartDnglError
        Dim mySMod As Short

        Dim myDecryptedFileData() As Byte
        Dim myReadData() As Byte

        Dim myRijn As Rijndael
        Dim myKey, myIV As Byte()
        Dim myDecryptor As ICryptoTransform

        myOptions = "YOUR-16-CHAR-KEY"

        myKeySize = 128
        myBlockSize = 128

        ' A zero-length read probes the dongle. With an empty secret, the probe alone decides the
        ' result. With a non-empty secret, a failed probe does not stop the method, and the later
        ' read reports any error.
        myCode = myUsk.Read(myFileId, myFileInfo, 0, myEncrypted, 0)
        If (myCode <> SmartDongle.SmartDnglError.UskOk) Then
            If mySecret = "" Then
                _Message = SmartDongle.GetErrorString(myCode)
                Return False
            End If
        ElseIf (mySecret = "") Then
            Return True
        End If

        Try
            myRijn = Rijndael.Create()
            myRijn.KeySize = myKeySize
            myRijn.BlockSize = myBlockSize
            myRijn.Mode = CipherMode.ECB
            myRijn.Padding = PaddingMode.Zeros

            myKey = myEncoding.GetBytes(myOptions)
            myIV = myKey


            myDecryptor = myRijn.CreateDecryptor(myKey, myIV)
        Catch e As System.Security.Cryptography.CryptographicException
            _Message = e.Message
            Return False
        End Try

        ' Rounds the secret up to whole 16-byte blocks to match the zero-padded data written
        ' earlier. For example, 20 characters gives 1, then the remainder makes it 2, so 32 bytes
        ' are read. The character count equals the byte count because ASCII uses one byte per
        ' character.
        Dim mySize As Int32 = mySecret.Length / (myBlockSize / 8)
        If ((mySecret.Length Mod (myBlockSize / 8)) > 0) Then mySize = mySize + 1

        ReDim myReadData(mySize * (myBlockSize / 8) - 1)

        mySMod = 0
        myCode = myUsk.Read(myFileId, myFileInfo, mySMod, myReadData, myReadData.Length)
        If (myCode <> SmartDongle.SmartDnglError.UskOk) Then
            _Message = SmartDongle.GetErrorString(myCode)
            Return False
        End If

        Try

            myDecryptedFileData = myDecryptor.TransformFinalBlock(myReadData, 0, myReadData.Length)

        Catch e As System.Security.Cryptography.CryptographicException
            _Message = e.Message
            Return False
        End Try

        Dim i As Integer
        ' Only the secret's own bytes are compared, so the trailing zero padding is ignored.
        For i = 0 To myPwd.Length - 1
            If (myDecryptedFileData(i) <> myPwd(i)) Then Exit For
        Next

        If (i = myPwd.Length) Then Return True

        _Message = "Failed to read from HASP"
        Return False

    End Function

    ''' <summary>
    ''' Returns "OK" when the last call recorded no failure text.
    ''' </summary>
    Public ReadOnly Property Message() As String
        Get
            If _Message.Length = 0 Then
                Return "OK"
            Else
                Return _Message
            End If

        End Get
    End Property

End Class
