' STAND-IN for the XCRYPT ActiveX (AxXCRYPTLib.AxXcrypt over 007's XCRYPTLib), the file encryption
' control on frmCreateKey. There is no COM here: a plain hidden control that encrypts StreamInput into
' StreamOutput with AES, its key derived from Key by Rfc2898DeriveBytes. The output is the salt (16
' bytes), the IV (16 bytes) and the cipher text.
Imports System.ComponentModel
Imports System.Security.Cryptography

Namespace AxXCRYPTLib

    Public Class AxXcrypt
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>The ActiveX's saved state from the form's resources; ignored.</summary>
        Public Property OcxState As AxHost.State
        Public Property StreamInput As String = ""
        Public Property StreamOutput As String = ""
        ''' <summary>Held as given; the stand-in does not use it.</summary>
        Public Property Validate As String = ""
        Public Property Key As String = ""

        ''' <summary>Encrypts the file StreamInput into StreamOutput; False when either cannot be used.</summary>
        Public Function StreamEncrypt() As Boolean
            Try
                Dim salt(15) As Byte
                Using rng As New RNGCryptoServiceProvider()
                    rng.GetBytes(salt)
                End Using
                Using derive As New Rfc2898DeriveBytes(Key, salt, 10000), aes As Aes = Aes.Create()
                    aes.Key = derive.GetBytes(32)
                    aes.GenerateIV()
                    Using input As FileStream = File.OpenRead(StreamInput), output As FileStream = File.Create(StreamOutput)
                        output.Write(salt, 0, salt.Length)
                        output.Write(aes.IV, 0, aes.IV.Length)
                        Using crypto As New CryptoStream(output, aes.CreateEncryptor(), CryptoStreamMode.Write)
                            input.CopyTo(crypto)
                        End Using
                    End Using
                End Using
                Return True
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException OrElse TypeOf ex Is ArgumentException
                Return False
            End Try
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
