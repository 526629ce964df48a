' STAND-IN for the Windows MCI multimedia ActiveX (AxMCI.AxMMControl, MCI32.OCX) on frmAudioNote, which
' plays and records wave files through the sound card. There is no COM and no sound card here: a plain
' hidden control working on a PCM wave file in memory, with only the members frmAudioNote uses.
' Open reads the file, Record inserts the microphone stand-in's input at Position, Play advances
' Position in real time (no sound), Seek moves to To, Save writes the file, Close drops it.
' Times are in milliseconds (TimeFormat 0).
Imports System.ComponentModel
Imports SoundCardStandIn

Namespace AxMCI

    Public Class AxMMControl
        Inherits Control
        Implements ISupportInitialize

        ' MCI mode numbers (MCI_MODE_NOT_READY .. MCI_MODE_OPEN are 524 .. 530).
        Private Const ModeNotReady As Integer = 524, ModeStop As Integer = 525, ModePlay As Integer = 526, ModeRecord As Integer = 527
        Private Const ErrFileNotFound As Integer = 275, ErrInvalidFile As Integer = 296, ErrUnrecognized As Integer = 261

        ''' <summary>Raised on the UI thread every UpdateInterval ms while a file is open.</summary>
        Public Event StatusUpdate(ByVal sender As Object, ByVal e As EventArgs)

        ''' <summary>The ActiveX's saved state from the form's resources; ignored.</summary>
        Public Property OcxState As AxHost.State
        Public Property FileName As String = ""
        ''' <summary>
        ''' Notify is cleared after each command, but this stub never raises a Done event, unlike
        ''' the real control.
        ''' </summary>
        Public Property Notify As Boolean
        Public Property Wait As Boolean
        Public Property Shareable As Boolean
        ''' <summary>
        ''' DeviceType and Shareable are stored but never read here: every Open works on a PCM wave
        ''' file, unlike the real control, which opens the device DeviceType names.
        ''' </summary>
        Public Property DeviceType As String = ""
        ''' <summary>
        ''' TimeFormat is stored but never read: To, Position and Length here are always
        ''' milliseconds, unlike the real control, where TimeFormat sets the units.
        ''' </summary>
        Public Property TimeFormat As Integer
        Public Property [To] As Integer
        Public ReadOnly Property [Error] As Integer
        Public ReadOnly Property ErrorMessage As String = ""
        Public ReadOnly Property DeviceID As Integer

        Private WithEvents _timer As New Timer()
        Private WithEvents _mic As MicrophoneStandIn
        Private _mode As Integer = ModeNotReady
        Private _command As String = ""
        Private _rate As Integer, _bits As Short, _channels As Short
        Private _audio As Byte() = New Byte() {}
        Private _recorded As New MemoryStream()
        Private _position As Integer, _interval As Integer
        Private ReadOnly _clock As New System.Diagnostics.Stopwatch()

        Public Property UpdateInterval As Integer
            Get
                Return _interval
            End Get
            Set(ByVal value As Integer)
                _interval = value
                If value > 0 Then _timer.Interval = value
                _timer.Enabled = value > 0 AndAlso _DeviceID <> 0
            End Set
        End Property

        Public ReadOnly Property Mode As Integer
            Get
                If _mode = ModePlay AndAlso _position + _clock.ElapsedMilliseconds >= Length Then
                    _position = Length
                    _clock.Reset()
                    _mode = ModeStop
                End If
                Return _mode
            End Get
        End Property

        Public ReadOnly Property Position As Integer
            Get
                If Mode = ModePlay Then Return CInt(_position + _clock.ElapsedMilliseconds)
                If _mode = ModeRecord Then Return _position + ToMs(RecordedCount)
                Return _position
            End Get
        End Property

        Public ReadOnly Property Length As Integer
            Get
                Return ToMs(_audio.Length + If(_mode = ModeRecord, RecordedCount, 0))
            End Get
        End Property

        ''' <summary>Setting a command runs it: Open, Seek, Play, Record, Stop, Save or Close.</summary>
        Public Property Command As String
            Get
                Return _command
            End Get
            Set(ByVal value As String)
                _command = value
                _Error = 0 : _ErrorMessage = ""
                Select Case value.ToLowerInvariant()
                    Case "open" : OpenFile()
                    Case "close"
                        StopDevice()
                        _audio = New Byte() {} : _position = 0 : _DeviceID = 0 : _mode = ModeNotReady
                        _timer.Enabled = False
                    Case "stop" : If _DeviceID <> 0 Then StopDevice()
                    Case "seek"
                        If _DeviceID <> 0 Then StopDevice() : _position = Math.Max(0, Math.Min([To], Length))
                    Case "play"
                        ' Play only starts a clock and nothing is heard, unlike the real control,
                        ' which plays through the sound card.
                        If _DeviceID <> 0 Then StopDevice() : _mode = ModePlay : _clock.Restart()
                    Case "record"
                        If _DeviceID <> 0 Then
                            StopDevice()
                            _recorded.SetLength(0)
                            _mic = New MicrophoneStandIn(_rate, _bits, _channels)
                            _mode = ModeRecord
                            _mic.Start()
                        End If
                    Case "save" : If _DeviceID <> 0 Then StopDevice() : SaveFile()
                    ' Commands the real control accepts, such as Pause, Prev, Next, Back, Step,
                    ' Eject and Sound, end here with error 261 in this stub.
                    Case Else : SetError(ErrUnrecognized, "The specified command was not recognized.")
                End Select
                ' As with MCI, Wait and Notify hold for one command only.
                _Wait = False : _Notify = False
            End Set
        End Property

        Private ReadOnly Property RecordedCount As Integer
            Get
                SyncLock _recorded
                    Return CInt(_recorded.Length)
                End SyncLock
            End Get
        End Property

        Private Function ToMs(ByVal bytes As Long) As Integer
            If _rate = 0 Then Return 0
            Return CInt(bytes * 1000 \ (CLng(_rate) * _channels * (_bits \ 8)))
        End Function

        Private Function ToBytes(ByVal ms As Integer) As Integer
            Dim align As Integer = _channels * (_bits \ 8)
            Return Math.Min(_audio.Length, (CInt(CLng(ms) * _rate * align \ 1000) \ align) * align)
        End Function

        ''' <summary>Ends playing (keeping the reached position) or recording (inserting the input at the position).</summary>
        Private Sub StopDevice()
            If _mode = ModePlay Then
                _position = Position
            ElseIf _mode = ModeRecord Then
                _mic.Dispose()
                _mic = Nothing
                Dim at As Integer = ToBytes(_position)
                Dim input As Byte()
                SyncLock _recorded
                    input = _recorded.ToArray()
                End SyncLock
                Dim merged(_audio.Length + input.Length - 1) As Byte
                Array.Copy(_audio, merged, at)
                Array.Copy(input, 0, merged, at, input.Length)
                Array.Copy(_audio, at, merged, at + input.Length, _audio.Length - at)
                _audio = merged
                _position += ToMs(input.Length)
            End If
            _clock.Reset()
            _mode = ModeStop
        End Sub

        Private Sub _mic_DataAvailable(ByVal buffer As Byte(), ByVal count As Integer) Handles _mic.DataAvailable
            SyncLock _recorded
                _recorded.Write(buffer, 0, count)
            End SyncLock
        End Sub

        Private Sub OpenFile()
            StopDevice()
            If Not File.Exists(FileName) Then SetError(ErrFileNotFound, "Cannot find the specified file.") : Return
            Dim tag As Integer = 0
            Dim audio As Byte() = MicrophoneStandIn.ReadWave(FileName, tag, _rate, _bits, _channels)
            If tag <> 1 OrElse audio Is Nothing OrElse (_bits <> 8 AndAlso _bits <> 16) OrElse _channels < 1 Then
                _rate = 0
                SetError(ErrInvalidFile, "The specified file cannot be played on the specified MCI device.")
                Return
            End If
            _audio = audio
            _position = 0
            _DeviceID = 1
            _mode = ModeStop
            _timer.Enabled = UpdateInterval > 0
        End Sub

        Private Sub SaveFile()
            Dim align As Short = CShort(_channels * (_bits \ 8))
            Using w As New BinaryWriter(File.Create(FileName))
                w.Write(System.Text.Encoding.ASCII.GetBytes("RIFF"))
                w.Write(36 + _audio.Length + (_audio.Length And 1))
                w.Write(System.Text.Encoding.ASCII.GetBytes("WAVEfmt "))
                w.Write(16) : w.Write(CShort(1)) : w.Write(_channels) : w.Write(_rate) : w.Write(_rate * align) : w.Write(align) : w.Write(_bits)
                w.Write(System.Text.Encoding.ASCII.GetBytes("data"))
                w.Write(_audio.Length)
                w.Write(_audio)
                If (_audio.Length And 1) = 1 Then w.Write(CByte(0))
            End Using
        End Sub

        Private Sub SetError(ByVal code As Integer, ByVal message As String)
            _Error = code
            _ErrorMessage = message
        End Sub

        Private Sub _timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
            RaiseEvent StatusUpdate(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If _mic IsNot Nothing Then _mic.Dispose()
                _timer.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
