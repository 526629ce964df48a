Imports System.IO.Ports
Imports System.Threading
Imports PIEHidDotNet

''' <summary>
''' Listens to a foot pedal and raises PedalChange, on the device's own thread (not the UI thread),
''' each time a pedal goes down or up. Types 1, 2 and 5 are USB pedals read through PIEHidDotNet
''' (byte 1 of a report holds the pedals); types 3 and 4 are serial pedals on COM comPort at 9600
''' 8N1, each byte received holding the pedals. Pedal bits: 0 left, 1 center, 2 right, 3 special.
''' Types 6 and 7 are Philips controls read through the SpeechMike SDK: no device here.
''' </summary>
Public Class FootPedalListener
    Implements IDisposable, PIEDataHandler

    ''' <summary>Each Up state follows its Down state.</summary>
    Public Enum PedalStates
        CenterDown
        CenterUp
        LeftDown
        LeftUp
        RightDown
        RightUp
        SpecialDown
        SpecialUp
        ' No pedal raises these: frmFootPedalTester names the Philips 2330's special button by them.
        SpecialDoubleDown
        SpecialDoubleUp
    End Enum

    Public Event PedalChange(ByVal value As PedalStates)

    Private Shared ReadOnly DownStates As PedalStates() = {PedalStates.LeftDown, PedalStates.CenterDown, PedalStates.RightDown, PedalStates.SpecialDown}

    Private _usbPedal As PIEDevice
    Private _serialPort As SerialPort
    Private _pedals As Integer
    Private _deviceInitialized As Boolean

    Public Sub New(ByVal pedalType As Integer, ByVal comPort As Integer)
        Try
            Select Case pedalType
                Case 1, 2, 5
                    Dim devices As PIEDevice() = PIEDevice.EnumeratePIE()
                    If devices.Length > 0 AndAlso devices(0).SetupInterface() = 0 Then
                        _usbPedal = devices(0)
                        _usbPedal.SetDataCallback(Me)
                        _deviceInitialized = True
                    End If
                Case 3, 4
                    _serialPort = New SerialPort("COM" & comPort, 9600, Parity.None, 8, StopBits.One)
                    _serialPort.Open()
                    Dim reader As New Thread(AddressOf ReadSerial) With {.IsBackground = True}
                    reader.Start()
                    _deviceInitialized = True
            End Select
        Catch ex As Exception
            ToLog("Foot pedal type " & pedalType & " not opened: " & ex.Message)
        End Try
    End Sub

    Public ReadOnly Property DeviceInitialized As Boolean
        Get
            Return _deviceInitialized
        End Get
    End Property

    Private Sub HandlePIEHidData(ByVal data As Byte(), ByVal sourceDevice As PIEDevice, ByVal [error] As Integer) Implements PIEDataHandler.HandlePIEHidData
        If [error] = 0 AndAlso data.Length > 1 Then SetPedals(data(1))
    End Sub

    ' Mono's SerialPort raises no DataReceived, so a thread reads; closing the port ends it.
    Private Sub ReadSerial()
        Try
            Do
                Dim value As Integer = _serialPort.ReadByte()
                If value < 0 Then Exit Do
                SetPedals(value)
            Loop
        Catch
        End Try
    End Sub

    Private Sub SetPedals(ByVal pedals As Integer)
        Dim changed As Integer = (pedals Xor _pedals) And &HF
        _pedals = pedals
        For bit As Integer = 0 To 3
            If (changed And (1 << bit)) <> 0 Then
                RaiseEvent PedalChange(If((pedals And (1 << bit)) <> 0, DownStates(bit), DownStates(bit) + 1))
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _usbPedal IsNot Nothing Then _usbPedal.CloseInterface()
        If _serialPort IsNot Nothing Then _serialPort.Close()
        _usbPedal = Nothing
        _deviceInitialized = False
    End Sub

End Class
