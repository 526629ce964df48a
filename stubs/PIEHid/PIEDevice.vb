' STAND-IN for PIEHidDotNet, P.I. Engineering's HID library through which USB foot pedals are read
' (no registry serves it for Mono). There is no USB pedal here. When the environment variable
' GD_STUB_PEDAL names a text file, one pedal is shown. Every line appended to the file later is
' one pedal state by name (Left, Center, Right or Special, then Down or Up: "CenterDown"), handed
' to the data callback on the device's own thread as a 2-byte report: byte 0 the report id (0),
' byte 1 the pedals held (bit 0 left, bit 1 center, bit 2 right, bit 3 special).
Imports System.Threading

Namespace PIEHidDotNet

    Public Interface PIEDataHandler
        Sub HandlePIEHidData(ByVal data As Byte(), ByVal sourceDevice As PIEDevice, ByVal [error] As Integer)
    End Interface

    Public Class PIEDevice

        Private Shared ReadOnly PedalNames As String() = {"Left", "Center", "Right", "Special"}

        Private ReadOnly _path As String
        Private _handler As PIEDataHandler
        Private _reader As Thread
        Private _open As Boolean

        Private Sub New(ByVal path As String)
            _path = path
        End Sub

        Public Shared Function EnumeratePIE() As PIEDevice()
            Dim path As String = Environment.GetEnvironmentVariable("GD_STUB_PEDAL")
            If String.IsNullOrEmpty(path) OrElse Not File.Exists(path) Then Return New PIEDevice() {}
            Return New PIEDevice() {New PIEDevice(path)}
        End Function

        ''' <summary>Opens the device; 0 when it succeeded.</summary>
        Public Function SetupInterface() As Integer
            If Not File.Exists(_path) Then Return 1
            _open = True
            _reader = New Thread(AddressOf ReadLoop) With {.IsBackground = True, .Name = "PIEHid stand-in"}
            _reader.Start(CompleteLines(_path).Length)
            Return 0
        End Function

        Public Sub SetDataCallback(ByVal handler As PIEDataHandler)
            _handler = handler
        End Sub

        Public Sub CloseInterface()
            _open = False
        End Sub

        Private Sub ReadLoop(ByVal linesRead As Object)
            Dim done As Integer = CInt(linesRead)
            Dim pedals As Byte = 0
            While _open
                Thread.Sleep(50)
                Try
                    Dim lines As String() = CompleteLines(_path)
                    While done < lines.Length AndAlso _open
                        Dim name As String = lines(done)
                        done += 1
                        For bit As Integer = 0 To 3
                            If String.Equals(name, PedalNames(bit) & "Down", StringComparison.OrdinalIgnoreCase) Then pedals = pedals Or CByte(1 << bit)
                            If String.Equals(name, PedalNames(bit) & "Up", StringComparison.OrdinalIgnoreCase) Then pedals = pedals And Not CByte(1 << bit)
                        Next
                        If _handler IsNot Nothing Then _handler.HandlePIEHidData(New Byte() {0, pedals}, Me, 0)
                    End While
                Catch ex As IOException
                    ' The file is missing or being replaced: looked at again next time.
                End Try
            End While
        End Sub

    End Class

End Namespace
