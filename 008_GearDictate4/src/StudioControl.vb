Imports System.IO
Imports System.Text
Imports AudioEnginesStandIn

''' <summary>
''' The recorder and player of the main window: records through the recording engine into a temp
''' file and merges it into the dictation at the position (insert, overwrite or append), plays
''' through the playback engine, and draws the wave with its progress and text-note markers.
''' </summary>
Public Class StudioControl
    Implements IAudioComponent

    Public Enum enumAudioMode
        Idle
        Play
        Record
        Seek
        Merge
    End Enum

    ''' <summary>A PCM wave file's format and where its data chunk lies.</summary>
    Private Class WaveInfo
        Friend Format As WaveFormat
        Friend DataOffset As Long
        Friend DataLength As Long
        Friend FactOffset As Long
    End Class

    Public Event SetEndDisplay()
    Public Event SetErrorDisplay()
    Public Event SetFFDisplay()
    Public Event SetHomeDisplay()
    Public Event SetMaximumDisplay()
    Public Event SetPauseDisplay()
    Public Event SetPlayDisplay()
    Public Event SetRewindDisplay()
    Public Event SetHelpDisplay()
    Public Event SetRecordPrompt()
    Public Event SetRecordPaused()
    Public Event SetRecordResumed()
    Public Event SetRecordStarted()
    Public Event SetRecordStopped()
    Public Event SetPriorityDisplay(ByVal priority As Boolean)
    Public Event SetRecordModeDisplay(ByVal mode As IAudioComponent.recordTargetMode)
    Public Event SetTextNoteDisplay(ByVal NoteIndex As Integer, ByVal XPosition As Integer, ByVal LowerArrow As Boolean)
    Public Event SilenceDetected(ByVal IsSilent As Boolean)
    Public Event ContextInsertTemplateClicked(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ContextInsertTextBookmarkClicked(ByVal sender As Object, ByVal e As EventArgs)

    ' Without a user maximum a dictation may hold 8 hours, the most the configuration offers.
    Private Const HARDMAXSIZE As Integer = 8 * 60 * 60 * 1000
    ' One wave display peak per 50 ms of audio.
    Private Const PEAKMS As Integer = 50

    Private WithEvents _recorder As New AudioSoundRecorder
    Private ReadOnly _player As New AudioDjStudio
    ' Guards the recording state and the peaks, which the recorder's thread changes.
    Private ReadOnly _lock As New Object

    Private _fileName As String = String.Empty
    Private _format As New WaveFormat
    Private _dataBytes As Long
    Private _position As Integer
    Private _mode As enumAudioMode = enumAudioMode.Idle
    Private _recordMode As IAudioComponent.recordTargetMode = IAudioComponent.recordTargetMode.RecordOverwrite
    ' The mode that leaving append mode returns to.
    Private _lastRecordMode As IAudioComponent.recordTargetMode = IAudioComponent.recordTargetMode.RecordOverwrite
    Private _inProcess As Boolean
    Private _inArchive As Boolean
    Private _slimMode As Boolean
    Private _progressColor As Color = Color.SteelBlue
    Private _recordingVolume As Short = 50
    Private _playerVolume As Short = 50
    Private _outputEnabled As Boolean = True
    Private _peaks As New List(Of Byte)
    Private _deleteMark As Integer = -1
    Private _pressRefused As Boolean

    ' recording: _recAt is the byte position in the data where the recording goes
    Private _recFile As String = String.Empty
    Private _recStream As FileStream
    Private _recAt As Long
    Private _recBytes As Long
    Private _recPaused As Boolean
    Private _maxReached As Boolean
    Private _maxShown As Boolean

    ' silence detection
    Private _silenceOn As Boolean
    Private _silenceThreshold As Short
    Private _silenceMinLength As Integer
    Private _silentMs As Integer
    Private _isSilent As Boolean
    Private _silenceChanged As Boolean

    ' continuous and proportional rewind / fast forward
    Private _seekDirection As Integer
    Private _seekTicks As Integer

    Public Sub New()
        InitializeComponent()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
    End Sub

#Region " Properties "

    Public Property ApplicationPath() As String = String.Empty

    ''' <summary>The open audio file, "" when none.</summary>
    Public ReadOnly Property FileName() As String Implements IAudioComponent.FileName
        Get
            Return _fileName
        End Get
    End Property

    ''' <summary>Length in ms, growing while recording.</summary>
    Public ReadOnly Property Length() As Integer Implements IAudioComponent.Length
        Get
            If _mode = enumAudioMode.Record Then
                If _recordMode = IAudioComponent.recordTargetMode.RecordOverwrite Then Return ToMs(Math.Max(_dataBytes, _recAt + _recBytes))
                Return ToMs(_dataBytes + _recBytes)
            End If
            Return ToMs(_dataBytes)
        End Get
    End Property

    ''' <summary>Position in ms.</summary>
    Public ReadOnly Property Position() As Integer Implements IAudioComponent.Position
        Get
            Select Case _mode
                Case enumAudioMode.Play
                    Return _player.Position
                Case enumAudioMode.Record
                    Return ToMs(_recAt + _recBytes)
                Case Else
                    Return _position
            End Select
        End Get
    End Property

    Public ReadOnly Property CurrentBytePosition() As Integer Implements IAudioComponent.CurrentBytePosition
        Get
            Return CInt(GetBytePosByTime(Position))
        End Get
    End Property

    Public ReadOnly Property Mode() As enumAudioMode
        Get
            Return _mode
        End Get
    End Property

    Public ReadOnly Property CurrentRecordMode() As IAudioComponent.recordTargetMode Implements IAudioComponent.CurrentRecordMode
        Get
            Return _recordMode
        End Get
    End Property

    ''' <summary>True while an editable dictation is open.</summary>
    Public ReadOnly Property InProcess() As Boolean
        Get
            Return _inProcess
        End Get
    End Property

    ''' <summary>True while a dictation from the archive is open (play only).</summary>
    Public ReadOnly Property InArchive() As Boolean
        Get
            Return _inArchive
        End Get
    End Property

    ''' <summary>The x pixel of the play cursor.</summary>
    Public ReadOnly Property CurrentWavePosition() As Integer
        Get
            Return ToX(Position)
        End Get
    End Property

    ''' <summary>The longest dictation in ms: the user's maximum, or 8 hours without one.</summary>
    Public ReadOnly Property MaxDictationSize() As Integer
        Get
            If CCurrent.MaxDictationSize > 0 Then Return CCurrent.MaxDictationSize
            Return HARDMAXSIZE
        End Get
    End Property

    Public Property RecordingVolume() As Short
        Get
            Return _recordingVolume
        End Get
        Set(ByVal value As Short)
            _recordingVolume = value
            If value >= 0 Then _recorder.Volume = value
        End Set
    End Property

    Public Property PlayerVolume() As Short
        Get
            Return _playerVolume
        End Get
        Set(ByVal value As Short)
            _playerVolume = value
            If value >= 0 Then _player.Volume = value
        End Set
    End Property

    Public Property ProgressBarColor() As Color
        Get
            Return _progressColor
        End Get
        Set(ByVal value As Color)
            _progressColor = value
            Invalidate()
        End Set
    End Property

    ''' <summary>In slim mode only the progress is drawn.</summary>
    Public Property InSlimMode() As Boolean
        Get
            Return _slimMode
        End Get
        Set(ByVal value As Boolean)
            _slimMode = value
            Invalidate()
        End Set
    End Property

    Public ReadOnly Property DisplayPlayerSpectrum() As PlayerSpectrumDisplay
        Get
            Return _player.DisplaySpectrum
        End Get
    End Property

    Public ReadOnly Property DisplayRecordingSpectrum() As SpectrumDisplay
        Get
            Return _recorder.DisplaySpectrum
        End Get
    End Property

#End Region

#Region " Set up and files "

    ''' <summary>Opens the recording and playback devices; a failure is an ArgumentNullException
    ''' named after the engine.</summary>
    Public Sub InitializeControl()
        If Not _recorder.InitRecordingDevice() Then Throw New ArgumentNullException("AudioSoundRecorder")
        If Not _player.InitPlayer() Then Throw New ArgumentNullException("AudioDjStudio")
        tmrDisplay.Enabled = True
        RaiseEvent SetRecordModeDisplay(_recordMode)
    End Sub

    ''' <summary>Fills RecordingFormats with the formats the recording device offers.</summary>
    Public Sub GetRecordingFormats()
        RecordingFormats.Clear()
        For i As Integer = 0 To _recorder.GetFormatsCount() - 1
            RecordingFormats.Add(New RecordingFormat(CShort(i), _recorder.GetFormatDescription(i)))
        Next
    End Sub

    ''' <summary>Creates the empty dictation CurrentFile in CData.Format and opens it.</summary>
    Public Function NewDictation() As Boolean
        SafeCloseAudio()
        If Not New CreateWaveFile(CurrentFile).CreateWave(CData.Format) Then Return False
        If Not OpenAudio(CurrentFile) Then Return False
        RaiseEvent SetHomeDisplay()
        Return True
    End Function

    Public Function OpenDictation(ByVal audioFile As String) As Boolean
        If Not OpenAudio(audioFile) Then Return False
        RaiseEvent SetHomeDisplay()
        Return True
    End Function

    ''' <summary>Opens a PCM wave file at its start; one in the archive is opened for playing only.</summary>
    Public Function OpenAudio(ByVal audioFile As String) As Boolean Implements IAudioComponent.OpenAudio
        SafeCloseAudio()
        Dim info As WaveInfo = ReadWaveInfo(audioFile)
        If info Is Nothing OrElse Not _player.LoadSound(audioFile) Then Return False
        _fileName = audioFile
        _format = info.Format
        _dataBytes = info.DataLength
        _position = 0
        _deleteMark = -1
        Dim archive As String = CConfig.szArchive.Replace("\"c, "/"c).TrimEnd("/"c).ToLower & "/"
        _inArchive = audioFile.Replace("\"c, "/"c).ToLower.StartsWith(archive)
        _inProcess = Not _inArchive
        WaveformAnalyze()
        Return True
    End Function

    ''' <summary>Stops whatever runs, closes the audio and returns the closed file ("" when none).</summary>
    Public Function SafeCloseAudio() As String Implements IAudioComponent.SafeCloseAudio
        Dim closed As String = _fileName
        Pause()
        _player.CloseSound()
        _fileName = String.Empty
        _dataBytes = 0
        _position = 0
        _inProcess = False
        _inArchive = False
        _deleteMark = -1
        SyncLock _lock
            _peaks.Clear()
        End SyncLock
        Invalidate()
        Return closed
    End Function

    Public Sub CloseAudio() Implements IAudioComponent.CloseAudio
        SafeCloseAudio()
    End Sub

    Public Sub ResetControl()
        SafeCloseAudio()
    End Sub

    ''' <summary>Renames the open dictation, with its .nte and .xml, to CurrentFile.</summary>
    Public Function RenameOpenDictation() As Boolean
        If _fileName.Length = 0 Then Return False
        If CurrentFile = _fileName Then Return True
        Pause()
        _player.CloseSound()
        Try
            Dim oldName As String = _fileName
            File.Move(oldName, CurrentFile)
            _fileName = CurrentFile
            For Each ext As String In New String() {".nte", ".xml"}
                If File.Exists(Path.ChangeExtension(oldName, ext)) Then File.Move(Path.ChangeExtension(oldName, ext), Path.ChangeExtension(CurrentFile, ext))
            Next
            Return True
        Catch ex As Exception
            ApplicationTrace.ToLog("RenameOpenDictation: " & ex.Message)
            Return False
        Finally
            _player.LoadSound(_fileName)
        End Try
    End Function

    ''' <summary>Deletes the control's temp wave files (GUID names in the temp folder) made before the date.</summary>
    Public Sub CleanUpTempFiles(ByVal before As Date)
        For Each f As String In Directory.GetFiles(Path.GetTempPath, "????????-????-????-????-????????????.wav")
            If File.GetCreationTime(f) < before AndAlso f <> _recFile Then
                Try
                    File.Delete(f)
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    ''' <summary>Inserts a wave file's audio (same format) at the position, or at the end in append mode.</summary>
    Public Function InsertAudioFromFile(ByVal audioFile As String) As Boolean
        If Not _inProcess OrElse _mode = enumAudioMode.Merge Then Return False
        Pause()
        Dim info As WaveInfo = ReadWaveInfo(audioFile)
        If info Is Nothing OrElse Not info.Format.Equals(_format) Then Return False
        Dim at As Long = _dataBytes
        If _recordMode <> IAudioComponent.recordTargetMode.RecordAppend Then at = GetBytePosByTime(_position)
        If Not SpliceAudio(at, 0, audioFile, info.DataOffset, info.DataLength) Then Return False
        _position = ToMs(at + info.DataLength)
        Return True
    End Function

    ''' <summary>The first call marks the position; the second offers to delete the audio between the marks.</summary>
    Public Sub SetDeleteMark()
        If Not _inProcess OrElse _mode = enumAudioMode.Merge Then Return
        Pause()
        If _deleteMark < 0 Then
            _deleteMark = _position
        Else
            Dim a As Integer = Math.Min(_deleteMark, _position), z As Integer = Math.Max(_deleteMark, _position)
            _deleteMark = -1
            If z > a AndAlso MessageBox.Show(String.Format("Delete the {0:0.0} seconds of audio between the delete marks?", (z - a) / 1000), "Delete Marks", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim at As Long = GetBytePosByTime(a)
                If SpliceAudio(at, GetBytePosByTime(z) - at, Nothing, 0, 0) Then _position = a
            End If
        End If
        Invalidate()
    End Sub

    Public Sub TogglePriority()
        CData.bPriority = Not CData.bPriority
        RaiseEvent SetPriorityDisplay(CData.bPriority)
    End Sub

    ''' <summary>Releases (False) or takes back (True) the playback device.</summary>
    Public Sub EnableSpeechMikeOutput(ByVal enable As Boolean)
        If enable Then
            If _fileName.Length > 0 Then _player.LoadSound(_fileName)
        Else
            Pause()
            _player.CloseSound()
        End If
        _outputEnabled = enable
    End Sub

    ''' <summary>False drops a hardware press while audio is being merged, and the release that belongs to it.</summary>
    Public Function CheckValidAudio(ByVal bRelease As Boolean) As Boolean
        If Not bRelease Then _pressRefused = (_mode = enumAudioMode.Merge)
        Return Not _pressRefused AndAlso _mode <> enumAudioMode.Merge
    End Function

    Public Sub ChangeSilenceDetection(ByVal enabled As Boolean, ByVal threshold As Short, ByVal minLength As Integer)
        SyncLock _lock
            _silenceOn = enabled
            _silenceThreshold = threshold
            _silenceMinLength = minLength
            If Not enabled AndAlso _isSilent Then
                _isSilent = False
                _silenceChanged = True
            End If
        End SyncLock
    End Sub

#End Region

#Region " Transport "

    Public Sub Play() Implements IAudioComponent.Play
        If _mode = enumAudioMode.Play OrElse _mode = enumAudioMode.Merge OrElse Not _outputEnabled Then Return
        If _mode = enumAudioMode.Record Then StopRecording()
        StopPlayback()
        If _fileName.Length = 0 OrElse _position >= Length Then
            RaiseEvent SetEndDisplay()
            Return
        End If
        _player.SeekSound(_position)
        If Not _player.PlaySound() Then Throw New ArgumentNullException("AudioDjStudio")
        _mode = enumAudioMode.Play
        RaiseEvent SetPlayDisplay()
    End Sub

    ''' <summary>Stops playing, seeking or recording.</summary>
    Public Sub Pause() Implements IAudioComponent.Pause
        Select Case _mode
            Case enumAudioMode.Record
                StopRecording()
            Case enumAudioMode.Play, enumAudioMode.Seek
                StopPlayback()
                RaiseEvent SetPauseDisplay()
        End Select
    End Sub

    ''' <summary>Records at the position (the end in append mode) in the current record mode.</summary>
    Public Sub Record() Implements IAudioComponent.Record
        If Not _inProcess OrElse _mode = enumAudioMode.Record OrElse _mode = enumAudioMode.Merge Then Return
        StopPlayback()
        If _dataBytes >= GetBytePosByTime(MaxDictationSize) AndAlso MaxEnforced() Then
            RaiseEvent SetMaximumDisplay()
            RaiseEvent SetPauseDisplay()
            Return
        End If
        RaiseEvent SetRecordPrompt()
        _recFile = NewTempFile()
        If Not New CreateWaveFile(_recFile).CreateWave(_format) Then
            RaiseEvent SetErrorDisplay()
            RaiseEvent SetPauseDisplay()
            Return
        End If
        _player.CloseSound()
        SyncLock _lock
            _recStream = New FileStream(_recFile, FileMode.Append, FileAccess.Write, FileShare.Read)
            If _recordMode = IAudioComponent.recordTargetMode.RecordAppend OrElse _position >= Length Then
                _recAt = _dataBytes
            Else
                _recAt = GetBytePosByTime(_position)
            End If
            _recBytes = 0
            _recPaused = False
            _maxReached = False
            _maxShown = False
            _silentMs = 0
            _isSilent = False
            _silenceChanged = False
            _mode = enumAudioMode.Record
        End SyncLock
        If Not _recorder.StartRecording(_format.nSamplesPerSec, _format.wBitsPerSample, _format.nChannels) Then
            StopRecording()
            Throw New ArgumentNullException("AudioSoundRecorder")
        End If
        RaiseEvent SetRecordStarted()
    End Sub

    ''' <summary>Pauses a running recording; False when there is none.</summary>
    Public Function RecordPause() As Boolean
        If _mode <> enumAudioMode.Record OrElse _recPaused Then Return False
        _recPaused = True
        RaiseEvent SetRecordPaused()
        Return True
    End Function

    ''' <summary>Resumes a paused recording; False when there is none.</summary>
    Public Function RecordResume() As Boolean
        If _mode <> enumAudioMode.Record OrElse Not _recPaused Then Return False
        _recPaused = False
        RaiseEvent SetRecordResumed()
        Return True
    End Function

    Public Sub ToggleRecordPause() Implements IAudioComponent.ToggleRecordPause
        If Not RecordPause() Then RecordResume()
    End Sub

    ''' <summary>Insert and overwrite take turns; from append it goes to insert.</summary>
    Public Sub RecordModeToggle() Implements IAudioComponent.RecordModeToggle
        If _recordMode = IAudioComponent.recordTargetMode.RecordInsert Then
            SetRecordMode(IAudioComponent.recordTargetMode.RecordOverwrite)
        Else
            SetRecordMode(IAudioComponent.recordTargetMode.RecordInsert)
        End If
    End Sub

    ''' <summary>Into append mode, or back to the mode before it.</summary>
    Public Sub AppendModeToggle()
        If _recordMode = IAudioComponent.recordTargetMode.RecordAppend Then
            SetRecordMode(_lastRecordMode)
        Else
            _lastRecordMode = _recordMode
            SetRecordMode(IAudioComponent.recordTargetMode.RecordAppend)
        End If
    End Sub

    Public Sub Home() Implements IAudioComponent.Home
        If _fileName.Length = 0 OrElse _mode = enumAudioMode.Merge Then Return
        If _mode = enumAudioMode.Record Then StopRecording()
        If _mode = enumAudioMode.Seek Then StopPlayback()
        SeekTo(0)
        RaiseEvent SetHomeDisplay()
        If _mode = enumAudioMode.Play Then RaiseEvent SetPlayDisplay()
    End Sub

    Public Sub ToEnd() Implements IAudioComponent.ToEnd
        If _fileName.Length = 0 OrElse _mode = enumAudioMode.Merge Then Return
        If _mode = enumAudioMode.Record Then StopRecording()
        StopPlayback()
        SeekTo(Length)
        RaiseEvent SetEndDisplay()
    End Sub

    ''' <summary>Rewinds value ms, or without a value as the user's settings say: one step, or
    ''' continuous / proportional until Pause or Play.</summary>
    Public Sub Rewind(Optional ByVal value As Integer = 0) Implements IAudioComponent.Rewind
        StartSeek(-1, value)
    End Sub

    ''' <summary>Fast-forwards like Rewind.</summary>
    Public Sub FF(Optional ByVal value As Integer = 0) Implements IAudioComponent.FF
        StartSeek(1, value)
    End Sub

    Public Sub SeekTo(ByVal value As Integer) Implements IAudioComponent.SeekTo
        If _mode = enumAudioMode.Record OrElse _mode = enumAudioMode.Merge Then Return
        _position = Math.Max(0, Math.Min(Length, value))
        If _mode = enumAudioMode.Play Then _player.SeekSound(_position)
        Invalidate()
    End Sub

    Public Sub SeekToBytePosition(ByVal value As Integer) Implements IAudioComponent.SeekToBytePosition
        If _format.nAvgBytesPerSec > 0 Then SeekTo(CInt(CLng(value) * 1000 \ _format.nAvgBytesPerSec))
    End Sub

    ''' <summary>The byte offset in the audio data of a position in ms, on a sample frame.</summary>
    Public Function GetBytePosByTime(ByVal Position As Integer) As Long Implements IAudioComponent.GetBytePosByTime
        Dim align As Integer = Math.Max(1, CInt(_format.nBlockAlign))
        Return (CLng(Position) * _format.nAvgBytesPerSec \ 1000 \ align) * align
    End Function

#End Region

#Region " Wave display "

    ''' <summary>Reads the peaks of the open file for the wave display.</summary>
    Public Sub WaveformAnalyze()
        Dim peaks As New List(Of Byte)
        Dim info As WaveInfo = Nothing
        If _fileName.Length > 0 Then info = ReadWaveInfo(_fileName)
        If info IsNot Nothing Then
            Dim buffer(BytesPerPeak() - 1) As Byte
            Using fs As New FileStream(_fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                fs.Seek(info.DataOffset, SeekOrigin.Begin)
                Dim left As Long = info.DataLength
                Do While left > 0
                    Dim n As Integer = fs.Read(buffer, 0, CInt(Math.Min(buffer.Length, left)))
                    If n <= 0 Then Exit Do
                    peaks.Add(CByte(PeakOf(buffer, 0, n) * 255 \ 32768))
                    left -= n
                Loop
            End Using
        End If
        SyncLock _lock
            _peaks = peaks
        End SyncLock
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        Dim w As Integer = ClientSize.Width, h As Integer = ClientSize.Height
        If w < 2 OrElse h < 2 Then Return
        Dim cursorX As Integer = CurrentWavePosition
        Using b As New SolidBrush(_progressColor)
            g.FillRectangle(b, 0, 0, cursorX, h)
        End Using
        If Not _slimMode Then
            SyncLock _lock
                Dim n As Integer = _peaks.Count
                If n > 0 Then
                    For c As Integer = 0 To w - 1
                        Dim a As Integer = CInt(CLng(c) * n \ w)
                        Dim z As Integer = Math.Min(n, Math.Max(a + 1, CInt(CLng(c + 1) * n \ w)))
                        Dim p As Integer = 0
                        For i As Integer = a To z - 1
                            p = Math.Max(p, _peaks(i))
                        Next
                        Dim half As Integer = p * (h \ 2) \ 255
                        g.DrawLine(Pens.Silver, c, h \ 2 - half, c, h \ 2 + half)
                    Next
                End If
            End SyncLock
            If CData IsNot Nothing AndAlso Length > 0 Then
                For i As Integer = 0 To CData.Count - 1
                    Dim x As Integer = ToX(CData(i))
                    g.FillPolygon(Brushes.Yellow, New Point() {New Point(x - 4, 0), New Point(x + 4, 0), New Point(x, 6)})
                    g.DrawLine(Pens.Yellow, x, 0, x, h)
                Next
            End If
            If _deleteMark >= 0 Then g.DrawLine(Pens.Red, ToX(_deleteMark), 0, ToX(_deleteMark), h)
        End If
        g.DrawLine(Pens.White, cursorX, 0, cursorX, h)
    End Sub

    ''' <summary>A click shows help in help mode, opens a text note on its marker, or seeks.</summary>
    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        If Cursor = Cursors.Help Then
            RaiseEvent SetHelpDisplay()
            Return
        End If
        If e.Button <> MouseButtons.Left OrElse Length = 0 Then Return
        If CData IsNot Nothing AndAlso Not _slimMode Then
            For i As Integer = 0 To CData.Count - 1
                Dim x As Integer = ToX(CData(i))
                If Math.Abs(e.X - x) <= 3 Then
                    RaiseEvent SetTextNoteDisplay(i, x, e.Y > ClientSize.Height \ 2)
                    Return
                End If
            Next
        End If
        SeekTo(CInt(CLng(e.X) * Length \ Math.Max(1, ClientSize.Width - 1)))
    End Sub

    Private Sub ctxMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxMenu.Opening
        If Cursor = Cursors.Help Then RaiseEvent SetHelpDisplay()
        e.Cancel = Cursor = Cursors.Help OrElse Not _inProcess
    End Sub

    Private Sub mnuInsertTemplate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuInsertTemplate.Click
        RaiseEvent ContextInsertTemplateClicked(sender, e)
    End Sub

    Private Sub mnuInsertTextBookmark_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuInsertTextBookmark.Click
        RaiseEvent ContextInsertTextBookmarkClicked(sender, e)
    End Sub

#End Region

#Region " Private "

    ''' <summary>Follows the playing, recording and seeking on the UI thread.</summary>
    Private Sub tmrDisplay_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrDisplay.Tick
        Select Case _mode
            Case enumAudioMode.Play
                If Not _player.IsPlaying Then
                    StopPlayback()
                    RaiseEvent SetEndDisplay()
                End If
            Case enumAudioMode.Record
                Dim silenceChanged As Boolean
                SyncLock _lock
                    silenceChanged = _silenceChanged
                    _silenceChanged = False
                End SyncLock
                If silenceChanged Then RaiseEvent SilenceDetected(_isSilent)
                If _maxReached AndAlso Not _maxShown Then
                    _maxShown = True
                    If MaxEnforced() Then StopRecording()
                    RaiseEvent SetMaximumDisplay()
                End If
        End Select
        If _mode <> enumAudioMode.Idle Then Invalidate()
    End Sub

    Private Sub tmrSeek_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrSeek.Tick
        _seekTicks += 1
        MoveBy(_seekDirection * SeekStep())
    End Sub

    Private Sub StartSeek(ByVal direction As Integer, ByVal value As Integer)
        If _fileName.Length = 0 OrElse _mode = enumAudioMode.Merge Then Return
        If _mode = enumAudioMode.Record Then StopRecording()
        If value > 0 OrElse CCurrent.AudioCueType = UserConfig.enumCueType.SingleRewind Then
            If _mode = enumAudioMode.Seek Then StopPlayback()
            If value <= 0 Then value = Math.Max(1, CCurrent.AudioSeekInt) * 1000
            MoveBy(direction * value)
        Else
            StopPlayback()
            _mode = enumAudioMode.Seek
            _seekDirection = direction
            _seekTicks = 0
            MoveBy(direction * SeekStep())
            tmrSeek.Enabled = (_mode = enumAudioMode.Seek)
        End If
    End Sub

    ''' <summary>The step of a continuous seek; a proportional one grows with each tick.</summary>
    Private Function SeekStep() As Integer
        Dim stepMs As Double = Math.Max(1, CCurrent.AudioSeekInt) * 1000
        If CCurrent.AudioCueType = UserConfig.enumCueType.ProportionalRewind Then stepMs *= 1 + dAcceleration * _seekTicks
        Return CInt(stepMs)
    End Function

    ''' <summary>Moves the position and shows it; a seek ends at the start or the end.</summary>
    Private Sub MoveBy(ByVal ms As Integer)
        Dim target As Integer = Math.Max(0, Math.Min(Length, Position + ms))
        SeekTo(target)
        If ms < 0 Then RaiseEvent SetRewindDisplay() Else RaiseEvent SetFFDisplay()
        If _mode <> enumAudioMode.Play AndAlso (target = 0 OrElse target = Length) Then
            StopPlayback()
            If target = 0 Then RaiseEvent SetHomeDisplay() Else RaiseEvent SetEndDisplay()
        End If
    End Sub

    ''' <summary>Ends playing or seeking, keeping the position.</summary>
    Private Sub StopPlayback()
        tmrSeek.Enabled = False
        If _mode = enumAudioMode.Play Then
            _position = _player.Position
            _player.PauseSound()
        End If
        If _mode = enumAudioMode.Play OrElse _mode = enumAudioMode.Seek Then _mode = enumAudioMode.Idle
    End Sub

    Private Sub SetRecordMode(ByVal mode As IAudioComponent.recordTargetMode)
        If _mode = enumAudioMode.Record Then StopRecording()
        _recordMode = mode
        RaiseEvent SetRecordModeDisplay(mode)
    End Sub

    ''' <summary>Stops the recorder and merges the recording into the dictation.</summary>
    Private Sub StopRecording()
        _recorder.StopRecording()
        SyncLock _lock
            _recStream.Close()
            _recStream = Nothing
        End SyncLock
        Dim cut As Long = 0
        If _recordMode = IAudioComponent.recordTargetMode.RecordOverwrite Then cut = _recBytes
        Dim rec As WaveInfo = ReadWaveInfo(_recFile)
        If _recBytes > 0 AndAlso rec IsNot Nothing Then
            SpliceAudio(_recAt, cut, _recFile, rec.DataOffset, _recBytes)
        Else
            _mode = enumAudioMode.Idle
            _player.LoadSound(_fileName)
        End If
        _position = ToMs(_recAt + _recBytes)
        File.Delete(_recFile)
        _recFile = String.Empty
        _isSilent = False
        RaiseEvent SetRecordStopped()
        RaiseEvent SetPauseDisplay()
    End Sub

    ''' <summary>Takes the recorder's samples (on its thread): skips them after SilenceMinLength of
    ''' silence, keeps to the maximum size and writes them to the recording's temp file.</summary>
    Private Sub _recorder_RecordedData(ByVal buffer As Byte(), ByVal count As Integer) Handles _recorder.RecordedData
        SyncLock _lock
            If _recStream Is Nothing OrElse _recPaused Then Return
            If _silenceOn Then
                If PeakOf(buffer, 0, count) < _silenceThreshold Then
                    _silentMs += ToMs(count)
                    If _silentMs >= _silenceMinLength Then
                        If Not _isSilent Then
                            _isSilent = True
                            _silenceChanged = True
                        End If
                        Return
                    End If
                Else
                    _silentMs = 0
                    If _isSilent Then
                        _isSilent = False
                        _silenceChanged = True
                    End If
                End If
            End If
            Dim total As Long = _dataBytes + _recBytes + count
            If _recordMode = IAudioComponent.recordTargetMode.RecordOverwrite Then total = Math.Max(_dataBytes, _recAt + _recBytes + count)
            Dim maxBytes As Long = GetBytePosByTime(MaxDictationSize)
            If total >= maxBytes Then
                _maxReached = True
                If MaxEnforced() Then count = CInt(Math.Max(0, count - (total - maxBytes)))
            End If
            If count <= 0 Then Return
            _recStream.Write(buffer, 0, count)
            ' the wave display follows the recording
            Dim per As Integer = BytesPerPeak()
            For off As Integer = 0 To count - 1 Step per
                Dim p As Byte = CByte(PeakOf(buffer, off, Math.Min(per, count - off)) * 255 \ 32768)
                Dim i As Integer = CInt((_recAt + _recBytes + off) \ per)
                If _recordMode = IAudioComponent.recordTargetMode.RecordOverwrite AndAlso i < _peaks.Count Then
                    _peaks(i) = p
                Else
                    _peaks.Insert(Math.Min(i, _peaks.Count), p)
                End If
            Next
            _recBytes += count
        End SyncLock
    End Sub

    ''' <summary>Rebuilds the dictation with cutBytes of its data at atByte replaced by srcLength bytes
    ''' of source from srcOffset; the chunks after the data chunk are kept.</summary>
    Private Function SpliceAudio(ByVal atByte As Long, ByVal cutBytes As Long, ByVal source As String, ByVal srcOffset As Long, ByVal srcLength As Long) As Boolean
        Dim info As WaveInfo = ReadWaveInfo(_fileName)
        If info Is Nothing Then Return False
        Dim target As String = NewTempFile()
        _mode = enumAudioMode.Merge
        _player.CloseSound()
        Try
            atByte = Math.Min(atByte, info.DataLength)
            cutBytes = Math.Min(cutBytes, info.DataLength - atByte)
            Dim newLength As Long = info.DataLength - cutBytes + srcLength
            Using inp As New FileStream(_fileName, FileMode.Open, FileAccess.Read), outp As New FileStream(target, FileMode.Create)
                CopyBytes(inp, outp, info.DataOffset + atByte)
                If srcLength > 0 Then
                    Using src As New FileStream(source, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                        src.Seek(srcOffset, SeekOrigin.Begin)
                        CopyBytes(src, outp, srcLength)
                    End Using
                End If
                inp.Seek(cutBytes, SeekOrigin.Current)
                CopyBytes(inp, outp, info.DataLength - atByte - cutBytes)
                If (newLength And 1) = 1 Then outp.WriteByte(0)
                inp.Seek(info.DataOffset + info.DataLength + (info.DataLength And 1), SeekOrigin.Begin)
                CopyBytes(inp, outp, inp.Length - inp.Position)
                Dim w As New BinaryWriter(outp)
                outp.Seek(info.DataOffset - 4, SeekOrigin.Begin)
                w.Write(CUInt(newLength))
                If info.FactOffset > 0 Then
                    outp.Seek(info.FactOffset, SeekOrigin.Begin)
                    w.Write(CUInt(newLength \ Math.Max(1, CInt(info.Format.nBlockAlign))))
                End If
                outp.Seek(4, SeekOrigin.Begin)
                w.Write(CUInt(outp.Length - 8))
                w.Flush()
            End Using
            File.Copy(target, _fileName, True)
            _dataBytes = newLength
            Return True
        Catch ex As Exception
            ApplicationTrace.ToLog("SpliceAudio: " & ex.Message)
            RaiseEvent SetErrorDisplay()
            Return False
        Finally
            File.Delete(target)
            _mode = enumAudioMode.Idle
            _player.LoadSound(_fileName)
            WaveformAnalyze()
        End Try
    End Function

    ''' <summary>Finds the format and the data chunk of a PCM wave file; Nothing when it is not one.</summary>
    Private Shared Function ReadWaveInfo(ByVal audioFile As String) As WaveInfo
        Try
            Using fs As New FileStream(audioFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), br As New BinaryReader(fs)
                If fs.Length < 12 OrElse Encoding.ASCII.GetString(br.ReadBytes(4)) <> "RIFF" Then Return Nothing
                fs.Seek(12, SeekOrigin.Begin)
                Dim info As New WaveInfo
                Do While fs.Position + 8 <= fs.Length
                    Dim id As String = Encoding.ASCII.GetString(br.ReadBytes(4))
                    Dim size As Long = br.ReadUInt32()
                    Dim start As Long = fs.Position
                    Select Case id
                        Case "fmt "
                            info.Format = New WaveFormat
                            With info.Format
                                .wFormatTag = br.ReadInt16()
                                .nChannels = br.ReadInt16()
                                .nSamplesPerSec = br.ReadInt32()
                                .nAvgBytesPerSec = br.ReadInt32()
                                .nBlockAlign = br.ReadInt16()
                                .wBitsPerSample = br.ReadInt16()
                                .cbSize = 0
                                If size >= 18 Then .cbSize = br.ReadInt16()
                            End With
                            If info.Format.wFormatTag <> 1 Then Return Nothing
                        Case "fact"
                            info.FactOffset = start
                        Case "data"
                            If info.Format Is Nothing Then Return Nothing
                            info.DataOffset = start
                            info.DataLength = Math.Min(size, fs.Length - start)
                            Return info
                    End Select
                    fs.Seek(start + size + (size And 1), SeekOrigin.Begin)
                Loop
            End Using
        Catch ex As Exception
            ApplicationTrace.ToLog("ReadWaveInfo: " & ex.Message)
        End Try
        Return Nothing
    End Function

    Private Shared Sub CopyBytes(ByVal source As Stream, ByVal target As Stream, ByVal count As Long)
        Dim buffer(65535) As Byte
        Do While count > 0
            Dim n As Integer = source.Read(buffer, 0, CInt(Math.Min(buffer.Length, count)))
            If n <= 0 Then Exit Do
            target.Write(buffer, 0, n)
            count -= n
        Loop
    End Sub

    ''' <summary>A GUID-named wave file in the temp folder (the name CleanUpTempFiles looks for).</summary>
    Private Shared Function NewTempFile() As String
        Return Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".wav")
    End Function

    ''' <summary>The highest sample of a block, as a 16-bit value.</summary>
    Private Function PeakOf(ByVal buffer As Byte(), ByVal start As Integer, ByVal count As Integer) As Integer
        Dim peak As Integer = 0
        If _format.wBitsPerSample = 8 Then
            For i As Integer = start To start + count - 1
                peak = Math.Max(peak, Math.Abs((CInt(buffer(i)) - 128) << 8))
            Next
        Else
            For i As Integer = start To start + count - 2 Step 2
                peak = Math.Max(peak, Math.Abs(CInt(BitConverter.ToInt16(buffer, i))))
            Next
        End If
        Return Math.Min(peak, 32767)
    End Function

    Private Function BytesPerPeak() As Integer
        Dim align As Integer = Math.Max(1, CInt(_format.nBlockAlign))
        Return Math.Max(align, (_format.nAvgBytesPerSec * PEAKMS \ 1000 \ align) * align)
    End Function

    Private Function ToMs(ByVal bytes As Long) As Integer
        If _format.nAvgBytesPerSec <= 0 Then Return 0
        Return CInt(bytes * 1000 \ _format.nAvgBytesPerSec)
    End Function

    Private Function ToX(ByVal ms As Integer) As Integer
        Dim len As Integer = Length
        If len <= 0 Then Return 0
        Return CInt(CLng(Math.Min(ms, len)) * (ClientSize.Width - 1) \ len)
    End Function

    ''' <summary>Without a user maximum, or with it enforced, reaching the maximum stops recording.</summary>
    Private Shared Function MaxEnforced() As Boolean
        Return CCurrent.MaxDictationSize = 0 OrElse CCurrent.EnforceMaxSize
    End Function

    Private Sub ReleaseEngines()
        tmrDisplay.Enabled = False
        tmrSeek.Enabled = False
        If _mode = enumAudioMode.Record Then StopRecording()
        _recorder.Dispose()
        _player.Dispose()
    End Sub

#End Region

End Class
