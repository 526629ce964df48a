' Records, plays and navigates an audio note kept beside the current file. On load it derives the
' note path from CurrentFile with a .nte extension, creates an empty wave file if none exists, and
' opens it through MM. Every transport action (play, record, step or held seek, jump to start or
' end) first calls StopNoteAudio, which halts audio, cancels seeking and re-enables the buttons.
' Timer1 polls MM during play or record to move the bar and counters, and stops everything once MM
' reports the stop mode; Timer2 repeats seeks while a seek is held. Recording and saving are
' allowed only for notes under AppPath\InProcess\, and Save or Cancel end the session.
Imports System.Drawing.Drawing2D

Public Class frmAudioNote
    ''' <summary>
    ''' Set True at the start of FormClosing so that cmdSave and cmdCancel, when clicked from the
    ''' closing handler, do not call Close again; InitializeVariables sets it back to False on Load.
    ''' </summary>
    Public IsClosing As Boolean = False

    ''' <summary>
    ''' Values are compared with MM.Mode; only the Record and Stop members are tested in this form.
    ''' </summary>
    Private Enum Mode
        VBmciModeNotOpen = 524
        VBmciModeStop = 525
        VBmciModePlay = 526
        VBmciModeRecord = 527
        VBmciModeSeek = 528
        VBmciModePause = 528
        VBmciModeReady = 530
    End Enum

    Private NoteFile As String = String.Empty
    ''' <summary>
    ''' Seek step in seconds for Timer2, restarted at CCurrent.AudioSeekInt by Forward or Rewind.
    ''' With ProportionalRewind and AudioSeekInt 2, successive ticks move 2, 3, 4 seconds and so on.
    ''' </summary>
    Private PropSeek As Double = 0
    ''' <summary>
    ''' Direction of the held seek for Timer2; StopNoteAudio clears both and Forward or Rewind sets
    ''' one, so they are not both set through these paths.
    ''' </summary>
    Private SeekFF As Boolean = False
    Private SeekRew As Boolean = False
    ''' <summary>
    ''' Both colours are read once when the form is built and feed gradientPaint and the playback
    ''' bar's start colour.
    ''' </summary>
    Private LowerColor As Color = CConfig.ColorScheme.CurrentColorScheme(CConfig.bRotateColor).LowerColor
    Private UpperColor As Color = CConfig.ColorScheme.CurrentColorScheme(CConfig.bRotateColor).UpperColor

    Private Sub frmAudioNote_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Useful on forced close
        'Do we close with pending notes?
        IsClosing = True

        ' Kill the timers 
        Me.Timer1.Enabled = False
        ' Timers and audio are stopped before any prompt so no Tick handler touches MM while the
        ' save choice is made.
        Me.Timer2.Enabled = False

        ' Close up the sound
        StopNoteAudio(True)

        ' Closes not started by the user skip the prompt and leave the note file as it is.
        If Not e.CloseReason = CloseReason.UserClosing Then Exit Sub

        ' Save note prompt
        If cmdSave.Enabled And MM.FileName.Length > 0 And NoteFileInProcess() Then

            ' An empty recording is discarded without asking; because IsClosing is already True,
            ' the clicked handler does not close the form again.
            If MM.Length = 0 Then
                cmdCancel.PerformClick()
            Else
                If MessageBox.Show("Do you want to save the note you just recorded?", "Save Audio Note", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    cmdSave.PerformClick()
                Else
                    cmdCancel.PerformClick()
                End If
            End If

        End If

    End Sub

    Private Sub frmAudioNote_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Center on frmMain if visible
        If My.Forms.frmMain.Visible = True Then
            ' Centres on frmMain: with Top 100, Height 600 and a 200-high form, Top = 100 + 300 -
            ' 100 = 300; the next lines keep a 10-pixel margin inside the working area.
            Me.Top = CInt(My.Forms.frmMain.Top + (My.Forms.frmMain.Height / 2) - (Me.Height / 2))
            If (Me.Top + Me.Height) >= My.Computer.Screen.WorkingArea.Bottom Then Me.Top = My.Computer.Screen.WorkingArea.Bottom - Me.Height - 10
            If Me.Top < 10 Then Me.Top = 10
            Me.Left = CInt(My.Forms.frmMain.Left + (My.Forms.frmMain.Width / 2) - (Me.Width / 2))
            ' The right-edge check uses MaximumSize.Width rather than the current width.
            If (Me.Left + Me.MaximumSize.Width) >= My.Computer.Screen.WorkingArea.Right Then Me.Left = My.Computer.Screen.WorkingArea.Right - Me.MaximumSize.Width - 10
            If Me.Left < 10 Then Me.Left = 10
        Else
            Me.Left = CInt(My.Computer.Screen.WorkingArea.Width / 2 - Me.Width / 2)
            Me.Top = CInt(My.Computer.Screen.WorkingArea.Height / 2 - Me.Height / 2)
        End If

        InitializeVariables()

        ' Get the file name
        NoteFile = IO.Path.ChangeExtension(CurrentFile, ".nte")

        If Not IO.File.Exists(NoteFile) Then
            ' Writes an empty wave file using a default WaveFormat; the Boolean result is not
            ' checked.
            CreateNoteAudioFile()
        End If

        'Configure buttons based to the Note file In Process
        If NoteFileInProcess() = False Then
            cmdCancel.Enabled = False
            cmdSave.Enabled = False
        End If

        ' Set the media player properties accordingly
        With MM
            .FileName = ""
            .FileName = NoteFile
            .Notify = False
            .Wait = True
            .Shareable = False
            .DeviceType = "WaveAudio"
            .TimeFormat = 0
            .Command = "Open"
        End With

        ' Set the progress bar
        With Me.GearPlaybackBar1
            .StartColor = Me.UpperColor
            .Position = 0
        End With

        ' Shows position and length, as computed by DisplayCounters, before any playback.
        Me.gbxProgress.Text = DisplayCounters()
        Me.GearPlaybackBar1.Select()
    End Sub

    ''' <summary>
    ''' Fills the whole sender with a vertical UpperColor-to-LowerColor gradient; the size check is
    ''' needed because LinearGradientBrush throws on an empty rectangle.
    ''' </summary>
    Private Sub gradientPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim ctl As Control = DirectCast(sender, Control)

        'Only bother computing the gradients if there is enough room.
        If ctl.Height > 0 And ctl.Width > 0 Then
            Dim r As Rectangle = New Rectangle(0, 0, ctl.Width, ctl.Height)

            Using b As LinearGradientBrush = New LinearGradientBrush(r, UpperColor, LowerColor, LinearGradientMode.Vertical)
                'Fill the client with the gradient.
                e.Graphics.FillRectangle(b, r)
            End Using
        End If

    End Sub

    Private Sub moveForm(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles titleLabel.MouseDown, titleStrip.MouseDown
        ' Only single left presses pass; the press is handed, through a built message, to the
        ' form's default window procedure after the strip's mouse capture is released.
        If e.Button = Windows.Forms.MouseButtons.Left And e.Clicks <> 2 Then
            titleStrip.Capture = False
            Dim m As Message = Message.Create(Me.Handle, &HA1, New IntPtr(2), IntPtr.Zero)
            Me.DefWndProc(m)
        End If

    End Sub

    'PLAYBACK FUNCTIONS
    Private Function DisplayCounters() As String
        ' Treats Position and Length as milliseconds: Position 75500 gives 1 minute and 15
        ' seconds, Length 125000 gives 2 and 5.
        Return Format(Int(MM.Position / 1000 / 60), "000:") & Format(Int((MM.Position / 1000) Mod 60), "00") _
        & " / " & Format(Int(MM.Length / 1000 / 60), "000:") & Format(Int((MM.Length / 1000) Mod 60), "00")
    End Function

    ''' <summary>
    ''' Moves the bar to Position as a whole percent of Length, e.g. 30000 of 120000 gives 25.
    ''' Outside recording the bar and counters are redrawn only when that percent changes.
    ''' </summary>
    Private Sub UpdatePlayback()

        Dim oldbarposition As Double = GearPlaybackBar1.Position
        Dim barposition As Double = 0
        Dim bRecording As Boolean = (MM.Mode = Mode.VBmciModeRecord)

        If MM.Length > 0 Then barposition = CInt(MM.Position / MM.Length * 100)

        ' While recording a zero percent is shown as a full bar.
        If bRecording And barposition = 0 Then barposition = 100

        ' During recording the redraw happens on every call so the growing counters stay current.
        If bRecording Or Not oldbarposition = barposition Then
            GearPlaybackBar1.Position = barposition

            gbxProgress.Text = DisplayCounters()
        End If

    End Sub

    ''' <summary>
    ''' Pressing the bar stops playback and any held seek before the user drags it.
    ''' </summary>
    Private Sub GearPlaybackBar1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GearPlaybackBar1.MouseDown
        Timer1.Enabled = False
        StopNoteAudio(True)

        UpdatePlayback()
    End Sub

    Private Function GearPlaybackBar1_OnUserPositionChange(ByVal percent As Double) As Boolean Handles GearPlaybackBar1.OnUserPositionChange
        'Convert the percentage to position in ms
        MM.To = CInt(MM.Length * (percent / 100))

        MM.Command = "Seek"

        gbxProgress.Text = DisplayCounters()

        Return True
    End Function

    ''' <summary>
    ''' Any nonzero MM.Error stops MM, reports and logs the message, then runs Cancel, which deletes
    ''' the note file and closes the form unless it is already closing.
    ''' </summary>
    Private Sub MM_StatusUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MM.StatusUpdate

        ' Something went wrong...
        If MM.Error <> 0 Then
            Dim sMsg As String = "Unexpected error occurred with Audio Note: " & MM.ErrorMessage

            ' Toast playback
            MM.Notify = False
            MM.Command = "Stop"

            ' Make sure user knows.
            MessageBox.Show(sMsg & vbNewLine & vbNewLine & "Please contact Technical Support.", _
            "Record Audio Note", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ApplicationTrace.ToLog(sMsg)
            cmdCancel.PerformClick()
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Update progress bar : timer1 is always on except when recording
        UpdatePlayback()

        ' Update indicator
        Me.lblRecording.Visible = (MM.Mode = Mode.VBmciModeRecord)
        If Me.lblRecording.Visible Then Me.lblRecording.ForeColor = Color.Red

        ' Turn it all off if finished
        If MM.Mode = Mode.VBmciModeStop Then StopNoteAudio()

    End Sub

    ' Fast forward or rewind
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Each tick seeks PropSeek seconds in the held direction, clamped to 0..Length. PropSeek
        ' grows after the target is computed, so a larger step takes effect only on the next tick,
        ' in either direction.
        Dim pos As Integer

        If SeekFF Then
            pos = CInt(MM.Position + PropSeek * 1000)

            If CCurrent.AudioCueType = UserConfig.enumCueType.ProportionalRewind Then PropSeek += CCurrent.AudioSeekInt * 0.5
            If pos > MM.Length Then pos = MM.Length

            MM.To = pos
            MM.Command = "Seek"

        ElseIf SeekRew Then
            pos = CInt(MM.Position - PropSeek * 1000)

            If CCurrent.AudioCueType = UserConfig.enumCueType.ProportionalRewind Then PropSeek += CCurrent.AudioSeekInt * 0.5
            If pos < 0 Then pos = 0

            MM.To = pos
            MM.Command = "Seek"

        End If

        UpdatePlayback()
    End Sub

    ''' <summary>
    ''' Stops audio first; Close then runs FormClosing, which may offer to save.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click, btnAudioNote.DoubleClick, mnuClose.Click
        StopNoteAudio(True)
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        DisplayHelp.ShowHelp("Help_DictationNote")
    End Sub

    ''' <summary>
    ''' Discards the note: deletes NoteFile even outside InProcess, logs only when auditing is on,
    ''' and skips Close when called from FormClosing.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        With MM
            .Wait = True
            .Command = "Close"
            .FileName = ""
        End With
        If My.Computer.FileSystem.FileExists(NoteFile) Then
            My.Computer.FileSystem.DeleteFile(NoteFile)
            If CConfig.bAudit Then
                ApplicationTrace.ToLog("Removing Audio note: " & NoteFile)
            End If
        End If

        If Not Me.IsClosing Then Me.Close()

    End Sub

    ''' <summary>
    ''' Saves only notes in InProcess. The working directory is set to Temp around Save and Close,
    ''' then set to AppPath, not to whatever it was before.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        'Make certain that the file is in the proper folder.
        If NoteFileInProcess() Then
            With MM

                If .Length > 0 Then
                    'Command to Save Audio Note
                    My.Computer.FileSystem.CurrentDirectory = My.Computer.FileSystem.SpecialDirectories.Temp
                    .Wait = True
                    .Command = "Save"
                    .Wait = True
                    .Command = "Close"
                    My.Computer.FileSystem.CurrentDirectory = AppPath

                    If CConfig.bAudit Then
                        ApplicationTrace.ToLog("Saving/Overwriting Audio Note: " & .FileName)
                    End If

                    .FileName = ""
                Else
                    ' No audio .. pointless to save
                    MessageBox.Show( _
                        "The current note contains no audio and will not be saved!", "No audio", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' An empty note is closed and its file deleted; FileName is cleared only when
                    ' the file existed.
                    .Command = "Close"

                    If IO.File.Exists(.FileName) Then
                        IO.File.Delete(.FileName)
                        .FileName = ""
                    End If
                End If

            End With
        End If

        If Not Me.IsClosing Then Me.Close()

    End Sub

    ''' <summary>
    ''' Takes one immediate 1-second step, clamped to Length: Position 59500 with Length 60000 gives
    ''' 60000. StopNoteAudio has just cleared SeekFF, so PropSeek restarts at AudioSeekInt each
    ''' time.
    ''' </summary>
    Private Sub Forward()

        StopNoteAudio()

        If MM.Position <= MM.Length - 1000 Then
            MM.To = MM.Position + 1000
        Else
            MM.To = MM.Length
        End If

        ' seek forward
        MM.Command = "Seek"

        If Not SeekFF Then PropSeek = CCurrent.AudioSeekInt
        SeekFF = True

        ' Update progress bar
        UpdatePlayback()

        ' Unless the cue type is SingleRewind, Timer2 keeps seeking until something calls
        ' StopNoteAudio, such as the button's MouseUp.
        If CCurrent.AudioCueType <> UserConfig.enumCueType.SingleRewind Then Me.Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Seeks to the start; UpdateInterval is zeroed only when MM still reports play after the stop.
    ''' </summary>
    Private Sub Home()
        StopNoteAudio()

        With MM
            .To = 0
            .Wait = True
            .Command = "Seek"
            If .Mode = Mode.VBmciModePlay Then .UpdateInterval = 0
        End With

        ' Update progress bar
        UpdatePlayback()
    End Sub

    ''' <summary>
    ''' Plays only when there is audio; otherwise the pressed image set on MouseDown is restored.
    ''' The disabled Play button marks active playback for StopNoteAudio.
    ''' </summary>
    Private Sub Play()

        StopNoteAudio(True)

        If MM.Length > 0 Then
            'Set the update interval . 
            MM.UpdateInterval = 500

            MM.Command = "Play"
            Timer1.Enabled = True
            pbxPlay.Enabled = False
        Else
            Me.SetPanelImage(pbxPlay, False)
        End If
    End Sub

    ''' <summary>
    ''' Recording is refused outside InProcess. Like Play, the disabled Record button marks the
    ''' active state that StopNoteAudio undoes.
    ''' </summary>
    Private Sub Record()

        StopNoteAudio(True)

        'Check to see if the startup is in progress correctly.
        If NoteFileInProcess() Then
            'Set the media player properties to NOT Wait until a recording is complete.
            MM.Wait = False

            'Set the update interval
            MM.UpdateInterval = 500

            'Begin recording.
            MM.Command = "Record"
            Me.pbxRecord.Enabled = False

            'Update indicator
            Timer1.Enabled = True
        Else
            Me.SetPanelImage(pbxRecord, False)
        End If

    End Sub

    ' REWIND
    Private Sub Rewind()
        ' Mirror of Forward: one 1-second step back, clamped at 0, then a repeating seek unless
        ' the cue type is SingleRewind.
        StopNoteAudio()

        If MM.Position >= 1000 Then
            MM.To = MM.Position - 1000
        Else
            MM.To = 0
        End If

        ' seek backward
        MM.Command = "Seek"

        If Not SeekRew Then PropSeek = CCurrent.AudioSeekInt
        SeekRew = True

        ' Update progress bar  
        UpdatePlayback()

        If CCurrent.AudioCueType <> UserConfig.enumCueType.SingleRewind Then Me.Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Seeks to Length with UpdateInterval zeroed.
    ''' </summary>
    Private Sub ToEnd()
        StopNoteAudio()

        With MM
            .To = .Length
            .Wait = True
            .UpdateInterval = 0
            .Command = "Seek"
        End With

        UpdatePlayback()
    End Sub

    ' BEGIN BUTTON ACTIONS
    Private Sub pbxPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxPause.Click
        StopNoteAudio(True)
    End Sub

    Private Sub pbxPlay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxPlay.Click
        Play()
    End Sub

    Private Sub pbxRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxRecord.Click
        Record()
    End Sub

    Private Sub pbxForward_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxForwardNote.MouseDown
        Dim bToEnd As Boolean

        ' The second press of a double click is ignored so it does not start another seek; a right
        ' press jumps to the end instead of stepping.
        If e.Clicks > 1 Then Exit Sub
        SetPanelImage(pbxForwardNote, True)

        bToEnd = e.Button = Windows.Forms.MouseButtons.Right
        If bToEnd Then ToEnd() Else Forward()
    End Sub

    Private Sub pbxPause_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxPause.MouseDown
        If e.Clicks > 1 Then Exit Sub
        SetPanelImage(pbxPause, True)
    End Sub

    Private Sub pbxPlay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxPlay.MouseDown
        If e.Clicks > 1 Then Exit Sub
        SetPanelImage(pbxPlay, True)
    End Sub

    Private Sub pbxRecord_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxRecord.MouseDown
        If e.Clicks > 1 Then Exit Sub
        SetPanelImage(pbxRecord, True)
    End Sub

    Private Sub pbxRewind_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxRewindNote.MouseDown
        Dim bHome As Boolean

        ' A right press jumps to the start instead of stepping back.
        If e.Clicks > 1 Then Exit Sub
        SetPanelImage(pbxRewindNote, True)
        bHome = e.Button = Windows.Forms.MouseButtons.Right
        If bHome Then Home() Else Rewind()
    End Sub

    Private Sub pbxForward_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxForwardNote.MouseUp
        ' Releasing ends the held seek and restores both seek buttons' images.
        StopNoteAudio(True)
    End Sub

    Private Sub pbxPause_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxPause.MouseUp
        SetPanelImage(pbxPause, False)
    End Sub

    Private Sub pbxRewind_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxRewindNote.MouseUp
        StopNoteAudio(True)
    End Sub

    ''' <summary>
    ''' Does nothing while MM.DeviceID is 0. Mapped forward and rewind start Timer2 with no MouseUp
    ''' to follow, so they repeat until another action calls StopNoteAudio; mpcNext saves the note.
    ''' </summary>
    Friend Sub DoMappedFunction(ByVal iMM As Integer)
        If MM.DeviceID = 0 Then Exit Sub

        Select Case iMM
            Case MapConstants.mpcEnd
                ToEnd()
            Case MapConstants.mpcFF
                SetPanelImage(pbxForwardNote, True)
                Forward()
            Case MapConstants.mpcHome
                Home()
            Case MapConstants.mpcNext
                cmdSave.PerformClick()
            Case MapConstants.mpcPause
                SetPanelImage(pbxPause, True)
                StopNoteAudio(True)
                SetPanelImage(pbxPause, False)
            Case MapConstants.mpcPlay
                SetPanelImage(pbxPlay, True)
                Play()
            Case MapConstants.mpcRecord
                SetPanelImage(pbxRecord, True)
                Record()
            Case MapConstants.mpcRewind
                SetPanelImage(pbxRewindNote, True)
                Rewind()
        End Select
    End Sub

    Private Function CreateNoteAudioFile() As Boolean
        Return New CreateWaveFile(NoteFile).CreateWave(New WaveFormat)

    End Function

    Private Sub InitializeVariables()
        'Do we close with pending notes?
        IsClosing = False

        PropSeek = 0
        SeekFF = False
        SeekRew = False
    End Sub

    ''' <summary>
    ''' With AppPath C:\App the prefix is c:\app\inprocess\, so C:\App\InProcess\a.nte matches and
    ''' C:\App\Done\a.nte does not.
    ''' </summary>
    Private Function NoteFileInProcess() As Boolean
        ' Both sides are lower-cased, so the folder match ignores case; "/" (Mono's separator) reads as "\".
        Return NoteFile.Replace("/"c, "\"c).ToLower.StartsWith( _
        LCase((AppPath + "\InProcess\").Replace("/"c, "\"c)))
    End Function

    Private Sub SetPanelImage(ByVal pbxControl As PictureBox, _
                             ByVal isMouseDown As Boolean)
        ' Builds a resource name from the control name without "pbx", ending in _b when pressed
        ' and _a when released: pbxForwardNote pressed gives slim_forwardnote_b. An unknown name
        ' returns Nothing and clears the image.
        Dim sb As New System.Text.StringBuilder
        sb.Append("slim_")
        sb.Append(pbxControl.Name.ToLower.Replace("pbx", ""))
        sb.Append("_")
        If isMouseDown Then

            sb.Append("b")

        Else

            sb.Append("a")

        End If

        With pbxControl
            .Image = CType(My.Resources.ResourceManager.GetObject(sb.ToString), Image)

            ' Refresh repaints the picture at once rather than on the next paint cycle.
            .Refresh()
        End With


    End Sub

#Region "Sound"

    ' If there is audio stop it.. set variables and timer.
    Private Sub StopNoteAudio(Optional ByVal bResetSeek As Boolean = False)
        ' Stop the seek
        If Me.Timer2.Enabled Then Me.Timer2.Enabled = False
        ' Clearing the flags makes the next Forward or Rewind restart PropSeek at AudioSeekInt.
        SeekRew = False
        SeekFF = False

        ' Stop the audio and wait
        With MM
            .Wait = True
            .Command = "Stop"
        End With

        ' Some controls reset
        If bResetSeek Then
            ' Without bResetSeek the seek images stay pressed; Forward and Rewind call it that way
            ' while their button is held down.
            SetPanelImage(pbxRewindNote, False)
            SetPanelImage(pbxForwardNote, False)
        End If

        ' A disabled Play or Record button means that action was started, so its image is restored
        ' and it is enabled again.
        If pbxPlay.Enabled = False Then
            SetPanelImage(pbxPlay, False)
            pbxPlay.Enabled = True
        End If

        If pbxRecord.Enabled = False Then

            SetPanelImage(pbxRecord, False)
            pbxRecord.Enabled = True

        End If

        ' Timers off
        If Me.Timer1.Enabled Then Me.Timer1.Enabled = False

        ' Display indicator
        Me.lblRecording.Visible = False
    End Sub

#End Region

End Class
