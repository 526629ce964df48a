Imports System.Reflection
Imports System.Threading
Imports GearDictate4

''' <summary>Recording, playing, notes and demographics as the main window drives them.</summary>
Public Class RecordTests

    ' Dictations here are 11025 Hz 16-bit mono, the program's default: 22050 bytes a second.
    Private Shared Function Tone(ByVal ms As Integer) As Byte()
        ' Length rounds down to whole 16-bit samples. For 250 ms: 250*22050\1000 = 5512, \2*2 =
        ' 5512 bytes. For 1000 ms it is 22050 bytes.
        Dim data((ms * 22050 \ 1000 \ 2) * 2 - 1) As Byte
        For i As Integer = 0 To data.Length \ 2 - 1
            ' Sample i is sin(0.25i + 0.1) scaled by 20000, so the first sample is about 1996, not
            ' 0, and no tone byte pair is zero at the start. It is stored low byte first.
            Dim v As Short = CShort(Math.Sin(i * 0.25 + 0.1) * 20000)
            data(2 * i) = CByte(v And &HFF) : data(2 * i + 1) = CByte((v >> 8) And &HFF)
        Next
        Return data
    End Function

    Private Shared Function WriteWave(ByVal file As String, ByVal data As Byte()) As String
        ' The tone is wrapped as an 11025 Hz, 16-bit, one-channel wave file by the converter
        ' tests' helper.
        IO.File.WriteAllBytes(file, ConverterTests.WaveBytes(11025, 16, 1, data))
        Return file
    End Function

    ''' <summary>The data chunk of a wave file.</summary>
    Private Shared Function DataOf(ByVal file As String) As Byte()
        Dim b As Byte() = IO.File.ReadAllBytes(file)
        ' The walk starts at offset 12, past the RIFF id, size and WAVE id. Each chunk is a 4-byte
        ' id plus a 4-byte little-endian size, so the next chunk starts at p + 8 + size.
        Dim p As Integer = 12
        While Text.Encoding.ASCII.GetString(b, p, 4) <> "data"
            p += 8 + BitConverter.ToInt32(b, p + 4)
        End While
        ' Returns exactly the number of bytes the data chunk declares, starting after its 8-byte
        ' header.
        Return b.Skip(p + 8).Take(BitConverter.ToInt32(b, p + 4)).ToArray()
    End Function

    ''' <summary>Opens on the main window's StudioControl1 a dictation of user "ann" in a fresh program folder, as one
    ''' opened from the folder list (with Mono's separators): a new one, or one holding audio.
    ''' The microphone gives the tone of micMs, then silence.</summary>
    Private Shared Function Open(ByVal main As frmMain, ByVal micMs As Integer, Optional ByVal audio As Byte() = Nothing) As frmMain
        Dim app As String = StartTests.NewAppPath()
        ' The variable points at a wave of the tone, or is removed when micMs is 0. Recording then
        ' reads that tone, or silence.
        Environment.SetEnvironmentVariable("GD_STUB_MIC", If(micMs > 0, WriteWave(Path.Combine(app, "mic.wav"), Tone(micMs)), Nothing))
        ' The shared user, dictation data and current file are all replaced before the control is
        ' initialized. This way nothing carries over from an earlier test.
        CCurrent = New UserConfig(True) With {.UserName = "ann"}
        CData = New DictationData()
        ' CreateDirectory makes InProcess/ann under the fresh folder, and its FullName becomes the
        ' folder of d.wav.
        CurrentFile = Path.Combine(Directory.CreateDirectory(Path.Combine(app, "InProcess", "ann")).FullName, "d.wav")
        main.StudioControl1.InitializeControl()
        If audio Is Nothing Then
            Assert.True(main.StudioControl1.NewDictation())
        Else
            ' The audio is written to CurrentFile itself before being opened, so
            ' DataOf(CurrentFile) later reads the dictation being edited.
            Assert.True(main.StudioControl1.OpenDictation(WriteWave(CurrentFile, audio)))
        End If
        Return main
    End Function

    Private Shared Sub Wait(ByVal ms As Integer)
        ' The wait pumps the message loop every 10 ms instead of blocking. Form timers, recording
        ' callbacks and the dialog timer of WithDialogs keep running meanwhile.
        Dim until As Date = Now.AddMilliseconds(ms)
        While Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    Private Shared Sub RecordFor(ByVal studio As StudioControl, ByVal ms As Integer)
        studio.Record()
        Wait(ms)
        studio.Pause()
    End Sub

    Private Shared Sub Click(ByVal studio As StudioControl, ByVal x As Integer, ByVal y As Integer)
        ' OnMouseClick is protected on Control, so reflection calls it as a single left click at
        ' (x, y).
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(studio, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ''' <summary>The user's press of a panel button of the main window (pbxPlay, pbxForward ...), held ms:
    ''' its MouseDown, Click and MouseUp handlers in the order Windows calls them.</summary>
    Private Shared Sub Press(ByVal main As frmMain, ByVal button As String, Optional ByVal ms As Integer = 0, Optional ByVal mouse As MouseButtons = MouseButtons.Left)
        ' One set of arguments at (5, 5) serves all three handlers. The ms between MouseDown and
        ' Click is the hold time that continuous seeking counts.
        Dim e As New MouseEventArgs(mouse, 1, 5, 5, 0)
        Invoke(main, button & "_MouseDown", main, e)
        Wait(ms)
        Invoke(main, button & "_Click", main, e)
        Invoke(main, button & "_MouseUp", main, e)
    End Sub

    ''' <summary>The main window's default instance.</summary>
    Private Shared Function MainForm() As frmMain
        ' Unlike the New frmMain in the Using blocks, this default instance is not disposed by the
        ' tests that use it.
        Return GearDictate4.My.MyProject.Forms.frmMain
    End Function

    ''' <summary>Runs act while a timer answers each message box (recording its caption) and hands
    ''' each other modal dialog once to drive; one still open 3 s later is cancelled.</summary>
    Private Shared Function WithDialogs(ByVal answer As DialogResult, ByVal drive As Action(Of Form), ByVal act As Action) As List(Of String)
        ' captions keeps message-box captions in the order answered. driven maps each modal form
        ' already handed to drive to when it was first seen.
        Dim captions As New List(Of String), driven As New Dictionary(Of Form, Date)
        ' A Windows Forms timer ticks on the UI thread, so it only fires while act pumps messages:
        ' inside a modal dialog's own loop or inside Wait.
        Using t As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                       If Not f.Visible Then Continue For
                                       ' Setting DialogResult on a modally shown form closes it
                                       ' with that result.
                                       If f.GetType().Name = "MessageBoxForm" Then
                                           captions.Add(f.Text) : f.DialogResult = answer
                                       ElseIf drive IsNot Nothing AndAlso f.Modal AndAlso Not driven.ContainsKey(f) Then
                                           driven(f) = Now
                                           drive(f)
                                       ElseIf driven.ContainsKey(f) AndAlso Now > driven(f).AddSeconds(3) Then
                                           ' A driven form still open after 3 s is cancelled and
                                           ' noted as "left open: name", so the caption assertions
                                           ' fail instead of the test hanging.
                                           captions.Add("left open: " & f.Name) : f.DialogResult = DialogResult.Cancel
                                       End If
                                   Next
                               End Sub
            t.Start()
            ' The timer is disposed when act returns, so dialogs opened afterwards get no answer.
            act()
        End Using
        Return captions
    End Function

    <Fact>
    Public Sub RecordPauseResumeAndSilenceDetection()
        Using main As frmMain = Open(New frmMain, 600)
            Dim sc As StudioControl = main.StudioControl1
            ' 300 ms of the tone, the hardware Pause holds the recording (the rest of the tone is not kept), Record resumes: 200 ms of silence
            Press(main, "pbxRecord")
            ' A new dictation starts in overwrite mode, as the label shows.
            Wait(300)
            Assert.Equal("Record (Overwrite)", main.lblActivity.Text)
            Invoke(main, "DoHardwareFunction", CInt(MapConstants.mpcPause), True)
            Assert.Equal("Paused Recording", main.lblActivity.Text)
            ' During the 400 ms pause the microphone's 600 ms tone runs out, so the resumed 200 ms
            ' are silence.
            Wait(400)
            Invoke(main, "DoHardwareFunction", CInt(MapConstants.mpcRecord), True)
            Wait(200)
            Press(main, "pbxPause")
            Assert.Equal(StudioControl.enumAudioMode.Idle, sc.Mode)
            Assert.Equal("Pause", main.lblActivity.Text)
            Dim kept As Byte() = DataOf(CurrentFile)
            ' About 22 bytes a millisecond: 8800 to 14300 bytes covers roughly 300 ms of tone plus
            ' 200 ms of silence, with timing slack.
            Assert.InRange(kept.Length, 400 * 22, 650 * 22)
            ' The kept recording must begin with the tone's first samples exactly.
            Assert.Equal(Tone(250), kept.Take(Tone(250).Length))
            ' From 400 ms of bytes onward only zeros may follow, so the tone after the pause was
            ' not written.
            Assert.True(kept.Skip(Tone(400).Length).All(Function(b) b = 0))
            Assert.Equal(sc.Length, sc.Position)

            ' voice-activated, as the user's options set it: after 200 ms of silence nothing more is written
            CCurrent.EnableSilenceDetection = True
            CCurrent.SilenceMinLength = 200
            ' SetUpDefaults is invoked after changing the options so the main window takes up the
            ' new silence settings.
            Invoke(main, "SetUpDefaults")
            Press(main, "pbxRecord")
            Wait(700)
            Assert.Equal("Silence Detected", GearDictate4.My.MyProject.Forms.frmOnScreenDisplay.lblTitle.Text)
            Press(main, "pbxPause")
            ' The growth of 2200 to 6600 bytes, far less than the 700 ms waited, shows writing
            ' stopped after about SilenceMinLength.
            Assert.InRange(DataOf(CurrentFile).Length - kept.Length, 100 * 22, 300 * 22)
        End Using
    End Sub

    <Fact>
    Public Sub MaximumLengthStopsTheRecording()
        Using main As frmMain = Open(New frmMain, 0)
            Dim studio As StudioControl = main.StudioControl1
            ' The assertion reads MaxDictationSize as milliseconds: 300 ms gives 300*22050\1000 =
            ' 6615, rounded to 6614 bytes.
            CCurrent.MaxDictationSize = 300
            CCurrent.EnforceMaxSize = True
            Dim asked As List(Of String) = WithDialogs(DialogResult.OK, Nothing,
                Sub()
                    studio.Record()
                    Wait(700)
                    Assert.Equal(StudioControl.enumAudioMode.Idle, studio.Mode)
                    Assert.Equal((300 * 22050 \ 1000 \ 2) * 2, DataOf(CurrentFile).Length)
                    ' A Record at the maximum is refused at once with a second "Maximum Size
                    ' Reached" box, and the mode stays Idle.
                    studio.Record()
                    Assert.Equal(StudioControl.enumAudioMode.Idle, studio.Mode)
                End Sub)
            Assert.Equal({"Maximum Size Reached", "Maximum Size Reached"}, asked)
        End Using
    End Sub

    <Fact>
    Public Sub InsertOverwriteAndAppendRules()
        ' The base is 1000 ms of tone, 22050 bytes.
        Dim base As Byte() = Tone(1000)
        Using main As frmMain = Open(New frmMain, 0, base)
            Dim studio As StudioControl = main.StudioControl1
            ' insert at 500 ms: the recording goes in, all of the rest is kept after it
            studio.SeekTo(500)
            ' The first toggle turns the default overwrite mode into insert.
            studio.RecordModeToggle()
            RecordFor(studio, 200)
            ' 500 ms is 11025 bytes, rounded down to the whole sample at 11024.
            Dim at As Integer = 11024, now As Byte() = DataOf(CurrentFile)
            Dim added As Integer = now.Length - base.Length
            Assert.InRange(added, 100 * 22, 400 * 22)
            Assert.Equal(base.Take(at), now.Take(at))
            ' With no microphone tone the inserted bytes are all zero. The base's tail follows
            ' them, shifted by added.
            Assert.True(now.Skip(at).Take(added).All(Function(b) b = 0))
            Assert.Equal(base.Skip(at), now.Skip(at + added))
            ' After recording, Position sits at the end of the inserted part: (11024 +
            ' added)*1000\22050 ms.
            Assert.Equal((at + added) * 1000 \ 22050, studio.Position)

            ' overwrite at 100 ms: that span is replaced, the length stays
            studio.RecordModeToggle()
            Assert.Equal(IAudioComponent.recordTargetMode.RecordOverwrite, studio.CurrentRecordMode)
            studio.SeekTo(100)
            Dim before As Byte() = now
            RecordFor(studio, 200)
            now = DataOf(CurrentFile)
            Assert.Equal(before.Length, now.Length)
            ' 100 ms is 2205 bytes, rounded down to 2204. span is the distance from there to the
            ' new position in whole samples.
            Dim from As Integer = 2204, span As Integer = ((studio.Position - 100) * 22050 \ 1000 \ 2) * 2
            Assert.InRange(span, 100 * 22, 400 * 22)
            Assert.Equal(before.Take(from), now.Take(from))
            ' 44 bytes (about 1 ms) are left unchecked on each side of the span's end, because
            ' Position is whole milliseconds.
            Assert.True(now.Skip(from).Take(span - 44).All(Function(b) b = 0))
            Assert.Equal(before.Skip(from + span + 44), now.Skip(from + span + 44))

            ' append from the start: it goes at the end
            studio.AppendModeToggle()
            ' In append mode the seek to 0 does not set where recording goes: it lands after all
            ' existing audio, and Position ends at Length.
            studio.SeekTo(0)
            before = now
            RecordFor(studio, 200)
            now = DataOf(CurrentFile)
            Assert.True(now.Length > before.Length)
            Assert.Equal(before, now.Take(before.Length))
            Assert.Equal(studio.Length, studio.Position)
        End Using
    End Sub

    <Fact>
    Public Sub PlayPauseSeekModesHomeEndAndClick()
        Using main As frmMain = Open(New frmMain, 0, Tone(5000))
            Dim sc As StudioControl = main.StudioControl1
            Press(main, "pbxPlay")
            Wait(300)
            Assert.Equal(StudioControl.enumAudioMode.Play, sc.Mode)
            Assert.Equal("Play", main.lblActivity.Text)
            ' After 300 ms of play, Position must lie between 200 and 600 ms.
            Assert.InRange(sc.Position, 200, 600)
            Press(main, "pbxPause")
            Assert.Equal("Pause", main.lblActivity.Text)
            Dim stopped As Integer = sc.Position
            ' Pause stops playback: Position does not move over the next 150 ms.
            Wait(150)
            Assert.Equal(stopped, sc.Position)

            ' single: one step of AudioSeekInt seconds per press
            CCurrent.AudioCueType = UserConfig.enumCueType.SingleRewind
            ' AudioSeekInt is in seconds: each single press moves 1000 ms.
            CCurrent.AudioSeekInt = 1
            Press(main, "pbxForward")
            Assert.Equal(stopped + 1000, sc.Position)
            Press(main, "pbxRewind")
            Assert.Equal(stopped, sc.Position)

            ' continuous: a step at the press and one each 500 ms while it is held; proportional steps grow.
            ' A right click on Rewind goes to the start, on Forward to the end.
            CCurrent.AudioCueType = UserConfig.enumCueType.ContinuousRewind
            Press(main, "pbxRewind", 0, MouseButtons.Right)
            ' Held 650 ms from 0 after the right-click rewind: one step at the press and one at
            ' 500 ms give 2000.
            Press(main, "pbxForward", 650)
            Assert.Equal(2000, sc.Position)
            CCurrent.AudioCueType = UserConfig.enumCueType.ProportionalRewind
            Press(main, "pbxRewind", 0, MouseButtons.Right)
            ' The same hold in proportional mode totals 2500 ms, since its steps grow. Neither
            ' mode starts playback.
            Press(main, "pbxForward", 650)
            Assert.Equal(2500, sc.Position)
            Assert.Equal(StudioControl.enumAudioMode.Idle, sc.Mode)

            Press(main, "pbxForward", 0, MouseButtons.Right)
            Assert.Equal(5000, sc.Position)
            Assert.Equal("At End", main.lblActivity.Text)
            Press(main, "pbxRewind", 0, MouseButtons.Right)
            Assert.Equal(0, sc.Position)
            Assert.Equal("At Start", main.lblActivity.Text)
            ' The middle pixel, (width-1)\2, maps to about half of the 5000 ms dictation.
            Click(sc, (sc.ClientSize.Width - 1) \ 2, 30)
            Assert.InRange(sc.Position, 2480, 2510)
        End Using
    End Sub

    <Fact>
    Public Sub PriorityDeleteMarkAndRecordMode()
        Using main As frmMain = Open(New frmMain, 0, Tone(1000))
            Dim sc As StudioControl = main.StudioControl1
            ' Each click flips the dictation's priority flag.
            Invoke(main, "btnPriority_Click", main, EventArgs.Empty)
            Assert.True(CData.bPriority)
            Invoke(main, "btnPriority_Click", main, EventArgs.Empty)
            Assert.False(CData.bPriority)

            ' the button takes turns between overwrite and insert; append mode (from the user's options) and protected mode refuse it
            Dim toggle = Sub() Invoke(main, "btnToggleRecordMode_Click", main, EventArgs.Empty)
            ' The first toggle from overwrite gives Insert.
            toggle()
            Assert.Equal("Insert", main.lblRecordMode.Text)
            CCurrent.AppendMode = True
            Invoke(main, "SetUpDefaults")
            Assert.Equal("Append", main.lblRecordMode.Text)
            ' Both refusals show a message box, in append mode and in protected mode, and the
            ' label stays Insert.
            Dim asked As List(Of String) = WithDialogs(DialogResult.OK, Nothing,
                Sub()
                    toggle()
                    CCurrent.AppendMode = False
                    CCurrent.ProtectedMode = True
                    Invoke(main, "SetUpDefaults")
                    toggle()
                End Sub)
            Assert.Equal({"Append Mode", "Protected Mode"}, asked)
            Assert.Equal("Insert", main.lblRecordMode.Text)

            ' two marks, then Yes deletes the audio between them
            sc.SeekTo(200)
            Invoke(main, "btnSetDeleteMark_Click", main, EventArgs.Empty)
            sc.SeekTo(700)
            ' The second mark asks "Delete Marks", and Yes removes the audio between the two
            ' marks.
            asked = WithDialogs(DialogResult.Yes, Nothing, Sub() Invoke(main, "btnSetDeleteMark_Click", main, EventArgs.Empty))
            Assert.Equal({"Delete Marks"}, asked)
            Dim base As Byte() = Tone(1000)
            ' 200 ms is 4410 bytes and 700 ms is 15435, rounded to 15434. What remains is the base
            ' without that span, with Position back at the first mark.
            Assert.Equal(base.Take(4410).Concat(base.Skip(15434)), DataOf(CurrentFile))
            Assert.Equal(200, sc.Position)
        End Using
    End Sub

    <Fact>
    Public Sub TextNoteAtThePositionWithItsMarkerKeptOnSave()
        ' The default instance is used here, and it stays undisposed.
        Dim main As frmMain = Open(MainForm(), 0, Tone(3000))
        Dim sc As StudioControl = main.StudioControl1
        sc.SeekTo(2000)
        ' Insert Text: the note dialog, typed and OK'd, stores the note at the position
        WithDialogs(DialogResult.OK, Sub(f)
                                         DirectCast(f, frmTextNote).txtNote.Text = "Check the labs"
                                         DirectCast(f, frmTextNote).btnOK.PerformClick()
                                     End Sub, Sub() Invoke(main, "ShowTextNote", sc.CurrentWavePosition, -1, False))
        Assert.Equal(1, CData.Count)
        ' CData lists note positions by index: a single note at 2000 ms.
        Assert.Equal(2000, CData(0))

        ' a click on its marker opens it with its text
        Dim opened As String = Nothing, x As Integer = CInt(2000L * (sc.ClientSize.Width - 1) \ 3000)
        sc.SeekTo(0)
        WithDialogs(DialogResult.Cancel, Sub(f)
                                             opened = DirectCast(f, frmTextNote).txtNote.Text
                                             DirectCast(f, frmTextNote).btnCancel.PerformClick()
                                         End Sub, Sub() Click(sc, x, 5))
        Assert.Equal("Check the labs", opened)

        ' saved with the dictation and back when it is opened again
        sc.SafeCloseAudio()
        Assert.True(CData.WriteToFile(CurrentFile, False))
        Dim read As New DictationData()
        Assert.True(read.ReadFromFile(CurrentFile))
        Assert.Equal(2000, read(0))
        Assert.Equal("Check the labs", read.NoteText(0))
        Assert.True(sc.OpenDictation(CurrentFile))
        ' The stored note does not change the audio length read back: still 3000 ms.
        Assert.Equal(3000, sc.Length)
        sc.SafeCloseAudio()
    End Sub

    <Fact>
    Public Sub AudioNoteRecordedByTheHardwareKeysSavedAndCancelled()
        Dim main As frmMain = Open(MainForm(), 600)
        ' The audio note is kept beside the dictation under the same name with the .nte extension.
        Dim nte As String = Path.ChangeExtension(CurrentFile, ".nte")
        Dim key = Sub(f As Integer) Invoke(main, "DoHardwareFunction", f, True)
        Dim paused, recorded, played As Integer

        ' Record Dictation Note: the keys record, stop, record a second take, go to the start, play and save
        Dim asked As List(Of String) = WithDialogs(DialogResult.No, Sub(f)
                                                                        Dim note As frmAudioNote = DirectCast(f, frmAudioNote)
                                                                        key(MapConstants.mpcRecord)
                                                                        Wait(400)
                                                                        key(MapConstants.mpcPause)
                                                                        paused = note.MM.Position
                                                                        key(MapConstants.mpcRecord)
                                                                        Wait(400)
                                                                        key(MapConstants.mpcPause)
                                                                        recorded = note.MM.Length
                                                                        key(MapConstants.mpcHome)
                                                                        key(MapConstants.mpcPlay)
                                                                        Wait(200)
                                                                        played = note.MM.Position
                                                                        ' Next ends the note and saves it, closing the
                                                                        ' dialog.
                                                                        key(MapConstants.mpcNext)
                                                                    End Sub, Sub() Invoke(main, "RecordAudioNote"))
        Assert.Empty(asked)
        Assert.InRange(paused, 300, 500)
        Assert.InRange(recorded - paused, 300, 500)
        Assert.InRange(played, 100, 400)
        ' both takes, the first intact up to the pause and the second (the tone again) from there
        Dim saved As Byte() = DataOf(nte), at As Integer = (paused * 22050 \ 1000 \ 2) * 2
        ' The saved length may differ from the recorded milliseconds by at most 50 bytes, about 2
        ' ms.
        Assert.InRange(saved.Length, recorded * 22050 \ 1000 - 50, recorded * 22050 \ 1000 + 50)
        Assert.Equal(Tone(600).Take(at), saved.Take(at))
        ' The second take starts the microphone tone over, so from at the note again begins with
        ' the tone's first 250 ms.
        Assert.Equal(Tone(250), saved.Skip(at).Take(Tone(250).Length))

        ' opened again it holds the note; Cancel deletes it
        Dim again As Integer
        asked = WithDialogs(DialogResult.No, Sub(f)
                                                 again = DirectCast(f, frmAudioNote).MM.Length
                                                 DirectCast(f, frmAudioNote).cmdCancel.PerformClick()
                                             End Sub, Sub() Invoke(main, "RecordAudioNote"))
        Assert.Empty(asked)
        ' Reopened, the note's length equals its saved bytes in ms, and Cancel removes the .nte
        ' file.
        Assert.Equal(saved.Length * 1000 \ 22050, again)
        Assert.False(IO.File.Exists(nte))
        main.StudioControl1.SafeCloseAudio()
    End Sub

    ''' <summary>The user's demographics: Report ID required, Work Type forced to its pick list, Account numeric only.</summary>
    Private Shared Sub SetDemographics()
        ' Single throws unless exactly one field has the ID. The summary gives SUB, WK and ACC's
        ' roles.
        CCurrent = New UserConfig(True) With {.UserName = "ann"}
        Dim setup As List(Of DemographicConfig) = CCurrent.DemographicSetup
        setup.Single(Function(d) d.ID = "SUB").Enabled = True
        setup.Single(Function(d) d.ID = "SUB").Required = True
        ' The report ID field gets a spoken prompt: 100 ms of tone written under the program
        ' folder.
        setup.Single(Function(d) d.ID = "SUB").PromptPath = WriteWave(Path.Combine(AppPath, "prompt.wav"), Tone(100))
        With setup.Single(Function(d) d.ID = "WK")
            .Enabled = True
            .ForceToPickList = True
            ' Each pick-list item pairs a code with a text. Work Type stores the code, so picking
            ' Memo stores "20".
            .PickList.Add(New DemographicConfig.PickListItem("10", "Letter"))
            .PickList.Add(New DemographicConfig.PickListItem("20", "Memo"))
        End With
        setup.Single(Function(d) d.ID = "ACC").Enabled = True
        setup.Single(Function(d) d.ID = "ACC").NumericOnly = True
    End Sub

    <Fact>
    Public Sub DemographicsEnteredAndEditedNameTheDictationAndAreKept()
        Dim main As frmMain = MainForm()
        Dim app As String = StartTests.NewAppPath()
        SetDemographics()
        ' The mask builds file names from the user, report ID and work type, so "ann", "4711" and
        ' "20" give ann-4711-20.
        CConfig.szFileMapping = "<User Name>-<Report ID>-<WorkType>"
        Invoke(main, "ResetCurrentDictation")
        ' A required field makes entry required for the reset dictation.
        Assert.True(CData.EntryRequired)

        ' frmInput prompts each enabled field: a barcode gives the report ID, the list the work type
        WithDialogs(DialogResult.OK, Sub(f)
                                         Dim input As frmInput = DirectCast(f, frmInput)
                                         ' The characters arrive as a barcode would type them.
                                         ' Index 1 picks Memo, and "35" goes to the numeric
                                         ' account.
                                         input.SendCharBuffer("4711")
                                         input.itemList.SelectedIndex = 1
                                         input.SendCharBuffer("35")
                                     End Sub, Sub() Invoke(main, "ProcessDemographics", False))
        Assert.Equal({"4711", "20", "35"}, {CData.DefSubject, CData.DefWorkType, CData.DefAccount})
        Invoke(main, "GetCurrentFileName")
        ' Backslashes become slashes before GetFileName, so the name is found with either
        ' separator.
        Assert.StartsWith("ann-4711-20", Path.GetFileName(CurrentFile.Replace("\"c, "/"c)))

        ' kept in the dictation's data
        Directory.CreateDirectory(Path.Combine(app, "InProcess", "ann"))
        Assert.True(main.StudioControl1.NewDictation())
        RecordFor(main.StudioControl1, 150)

        ' Edit Demographics shows them; OK renames the dictation by the mask
        Dim shown As String = Nothing
        WithDialogs(DialogResult.OK, Sub(f)
                                         Dim demo As frmDemographics = DirectCast(f, frmDemographics)
                                         shown = demo.txtReportID.Text
                                         demo.txtReportID.Text = "99"
                                         demo.cmdOK.PerformClick()
                                     End Sub, Sub() Invoke(main, "btnDemo_Click", main.mnuDemo, EventArgs.Empty))
        Assert.Equal("4711", shown)
        ' SafeCloseAudio returns the closed file's path. The only file in the folder has the new
        ' name, so the dictation was renamed, not copied.
        Dim named As String = Path.GetFileName(main.StudioControl1.SafeCloseAudio().Replace("\"c, "/"c))
        Assert.StartsWith("ann-99-20", named)
        Assert.Equal({named}, Directory.GetFiles(Path.Combine(app, "InProcess", "ann")).Select(Function(p) Path.GetFileName(p)))
        Assert.True(CData.WriteToFile(CurrentFile, False))
        Dim read As New DictationData()
        Assert.True(read.ReadFromFile(CurrentFile))
        ' All three values, including the edited report ID, come back from the file.
        Assert.Equal({"99", "20", "35"}, {read.DefSubject, read.DefWorkType, read.DefAccount})
    End Sub

    <Fact>
    Public Sub InputRefusesEmptyRequiredOffListAndLettersInNumericFields()
        MainForm()
        StartTests.NewAppPath()
        SetDemographics()
        With CCurrent.DemographicSetup.Single(Function(d) d.ID = "ACC")
            ' A default as long as MaxLength is shown selected, but never taken: the account stays
            ' "-1".
            .DefaultValue = "77"                        ' as long as the field: shown, not taken
            .MaxLength = 2
        End With
        ' "-1" in each field shows that nothing was stored yet.
        CData = New DictationData With {.DefSubject = "-1", .DefWorkType = "-1", .DefAccount = "-1"}
        Using input As New frmInput()
            input.Show()
            ' press returns Handled: True means the key was refused.
            Dim press = Function(c As Char) As Boolean
                            Dim e As New KeyPressEventArgs(c)
                            Invoke(input, "valueInput_KeyPress", input.valueInput, e)
                            Return e.Handled
                        End Function
            Dim asked As List(Of String) = WithDialogs(DialogResult.OK, Nothing,
                Sub()
                    input.valueInput.Text = "000"
                    ' "000" in the required report ID is refused with "Mandatory Demographic", and
                    ' the subject stays unset.
                    input.Done.PerformClick()           ' required: all zeros is empty
                    Assert.Equal("-1", CData.DefSubject)
                    Assert.False(press("a"c))           ' letters go into a field that is not numeric only
                    input.valueInput.Text = "R7"
                    input.Done.PerformClick()
                    input.valueInput.Text = "30"
                    ' An off-list code under a forced pick list is refused with "Invalid
                    ' Demographic".
                    input.Done.PerformClick()           ' forced pick list: 30 is not on it
                    Assert.Equal("-1", CData.DefWorkType)
                    input.valueInput.Text = "10"
                    input.Done.PerformClick()
                    ' In the numeric-only account field a letter is refused and a digit is
                    ' accepted.
                    Assert.True(press("a"c))            ' numeric only
                    Assert.False(press("5"c))
                End Sub)
            Assert.Equal({"Mandatory Demographic", "Invalid Demographic"}, asked)
            Assert.Equal({"R7", "10", "-1"}, {CData.DefSubject, CData.DefWorkType, CData.DefAccount})
            Assert.Equal("77", input.valueInput.SelectedText)
        End Using
    End Sub

    <Fact>
    Public Sub PickListRefusesADuplicateEntry()
        StartTests.NewAppPath()
        Using pick As New frmPickList()
            pick.Show()
            Dim asked As List(Of String) = WithDialogs(DialogResult.OK, Nothing,
                Sub()
                    ' "30 " with a trailing space counts as "30". Both it and the last "30" are
                    ' refused, each with a "Pick List Edit" box, leaving 30 and 40.
                    For Each entry As String In {"30", "30 ", "40", "30"}
                        pick.txtCode.Text = entry
                        pick.btnPush.PerformClick()
                    Next
                End Sub)
            Assert.Equal({"Pick List Edit", "Pick List Edit"}, asked)
            Assert.Equal({"30", "40"}, pick.DemoPickList.Select(Function(p) p.PickListCode))
        End Using
    End Sub

End Class
