' STAND-IN for the Philips SpeechMike SDK (SpMikeCtrl, a COM component driving the SpeechMike
' device). There is no SpeechMike here. When the environment variable GD_STUB_SPEECHMIKE names a
' text file, one device is shown: the file's first line is its model, the LFH number (also given
' as its ProductID). Every line appended later is one button event by its spmControlDeviceEvent
' name, raised as SPMEventButton on the thread that activated the control (the COM control's
' events arrive on the UI thread too). Removing the file raises SPMEventDeviceDisconnected; the
' device is shown again when the file comes back. DisplayState keeps the LED state set and
' prints it to the standard output, where the device would light it.
Namespace SpMikeCtrl

    Public Enum spmControlDeviceEvent
        SPMCDE_SYSTEM_EVENT_DEVICE_CHANGED
        SPMCDE_REC_DN
        SPMCDE_REC_UP
        SPMCDE_STOP_DN
        SPMCDE_STOP_UP
        SPMCDE_PLAY_DN
        SPMCDE_PLAY_UP
        SPMCDE_PAUSE_DN
        SPMCDE_PAUSE_UP
        SPMCDE_FORWARD_DN
        SPMCDE_FORWARD_UP
        SPMCDE_BACKWARD_DN
        SPMCDE_BACKWARD_UP
        SPMCDE_SCAN_FORWARD_DN
        SPMCDE_SCAN_BACKWARD_DN
        SPMCDE_F1_BUTTON_DN
        SPMCDE_F1_BUTTON_UP
        SPMCDE_FUNC1_DN
        SPMCDE_FUNC1_UP
        SPMCDE_FUNC2_DN
        SPMCDE_FUNC2_UP
        SPMCDE_FUNC3_DN
        SPMCDE_FUNC3_UP
        SPMCDE_FUNC4_DN
        SPMCDE_FUNC4_UP
        SPMCDE_INSERT_DN
        SPMCDE_INSERT_UP
        SPMCDE_INSTRUCTION_DN
        SPMCDE_INSTRUCTION_UP
        SPMCDE_DEVICE_DOCKED
        SPMCDE_DEVICE_UNDOCKED
        SPMCDE_MIC_ACTIVE
        SPMCDE_MIC_INACTIVE
        SPMCDE_PHONE_ANSWERED
        SPMCDE_PHONE_HUNGUP
        SPMCDE_PHONE_HUNGUP_ALT
        SPMCDE_PHONE_STARDOWN
        SPMCDE_PHONE_ANGULAR_UP_DN
        SPMCDE_PHONE_ANGULAR_DOWN_UP_DN
        SPMCDE_PHONE_KEY_DN
        SPMCDE_PHONE_KEY_0_9_STAR_ANGULARUP_ANGULARDOWN_EVENT_DN
        SPMCDE_PHONE_KEY_0_DN
        SPMCDE_PHONE_KEY_1_DN
        SPMCDE_PHONE_KEY_2_DN
        SPMCDE_PHONE_KEY_3_DN
        SPMCDE_PHONE_KEY_4_DN
        SPMCDE_PHONE_KEY_5_DN
        SPMCDE_PHONE_KEY_6_DN
        SPMCDE_PHONE_KEY_7_DN
        SPMCDE_PHONE_KEY_8_DN
        SPMCDE_PHONE_KEY_9_DN
        SPMCDE_PHONE_KEY_STAR_DN
        SPMCDE_PHONE_KEY_BRACKET_DN
        SPMCDE_PHONE_KEY_BRACKET_DOWN_DN
        SPMCDE_PHONE_PHONE_BACK_LIGHT_DN
        SPMCE_LED_ON_OFF
    End Enum

    Public Enum spmDisplayState
        DS_STOP
        DS_REC_INS
        DS_REC_OVER
        DS_STOP_REC_INS
        DS_STOP_REC_OVER
    End Enum

    Public Class CSpmDeviceInfo
        Public Property ProductID As Integer
        Public Property InstanceID As Integer
        Public Property DeviceTypeName As String
        Public Property LFHNumber As Integer
        Public Property FirmwareVersion As String
    End Class

    Public Class SpeechMikeControl

        Public Event SPMEventButton(ByVal lDeviceID As Integer, ByVal EventId As spmControlDeviceEvent)
        Public Event SPMEventDeviceDisconnected(ByVal lDeviceID As Integer)

        Private ReadOnly _path As String = Environment.GetEnvironmentVariable("GD_STUB_SPEECHMIKE")
        Private _device As CSpmDeviceInfo
        Private _connected As Boolean
        Private _linesRead As Integer
        Private _polling As Boolean
        Private _timer As Timer
        Private ReadOnly _displayStates As New Dictionary(Of Integer, spmDisplayState)

        Public Sub Initialize(ByVal bAutoReconnect As Boolean)
            Poll()
        End Sub

        Public Sub Activate()
            If _timer Is Nothing Then
                _timer = New Timer With {.Interval = 100}
                AddHandler _timer.Tick, AddressOf Poll
            End If
            _timer.Start()
        End Sub

        Public Sub Deactivate()
            If _timer IsNot Nothing Then _timer.Stop()
        End Sub

        Public Sub Deinitialize()
            If _timer IsNot Nothing Then _timer.Dispose()
            _timer = Nothing
        End Sub

        Public Function NumberOfDevices(Optional ByVal deviceClass As Integer = 0) As Integer
            Return If(_connected, 1, 0)
        End Function

        Public Function DeviceInfo(ByVal index As Integer) As CSpmDeviceInfo
            If Not _connected OrElse index <> 0 Then Throw New ArgumentOutOfRangeException("index")
            Return _device
        End Function

        Public Function DeviceInfoFromId(ByVal id As Integer) As CSpmDeviceInfo
            If Not _connected OrElse _device.InstanceID <> id Then Throw New ArgumentException("No SpeechMike has this id.", "id")
            Return _device
        End Function

        Public Sub DisplayState(ByVal id As Integer, ByVal state As spmDisplayState)
            _displayStates(DeviceInfoFromId(id).InstanceID) = state
            Console.WriteLine("SpeechMike LED: " & state.ToString())
        End Sub

        ''' <summary>The LED state last set for the device (DS_STOP before any).</summary>
        Public Function DisplayState(ByVal id As Integer) As spmDisplayState
            Dim state As spmDisplayState
            _displayStates.TryGetValue(id, state)
            Return state
        End Function

        Private Sub Poll()
            ' A handler showing a message box lets the timer tick again inside this call.
            If _polling OrElse String.IsNullOrEmpty(_path) Then Return
            _polling = True
            Try
                If Not File.Exists(_path) Then
                    If _connected Then
                        _connected = False
                        RaiseEvent SPMEventDeviceDisconnected(_device.InstanceID)
                    End If
                    Return
                End If
                Dim lines As String() = CompleteLines(_path)
                If Not _connected Then
                    If lines.Length = 0 Then Return
                    Dim lfh As Integer
                    Integer.TryParse(lines(0), lfh)
                    _device = New CSpmDeviceInfo With {.InstanceID = 1, .ProductID = lfh, .LFHNumber = lfh,
                        .DeviceTypeName = "SpeechMike LFH " & lfh, .FirmwareVersion = "stand-in"}
                    _linesRead = lines.Length
                    _connected = True
                    Return
                End If
                While _linesRead < lines.Length
                    Dim name As String = lines(_linesRead)
                    _linesRead += 1
                    Dim buttonEvent As spmControlDeviceEvent
                    If [Enum].TryParse(name, True, buttonEvent) Then RaiseEvent SPMEventButton(_device.InstanceID, buttonEvent)
                End While
            Catch ex As IOException
                ' The file is being replaced: looked at again on the next tick.
            Finally
                _polling = False
            End Try
        End Sub

    End Class

    ''' <summary>The COM coclass name; the program creates either.</summary>
    Public Class SpeechMikeControlClass
        Inherits SpeechMikeControl
    End Class

End Namespace
