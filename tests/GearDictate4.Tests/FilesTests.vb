Imports System.Reflection
Imports System.Threading
Imports GearDictate4

''' <summary>Dictation files from the main window, and the data kept in them.</summary>
Public Class FilesTests

    Private Shared ReadOnly Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>A main window (not shown) for user "ann" in a fresh program folder, on the demo trial.</summary>
    Private Shared Function Main(Optional ByVal mask As String = "<User Name>-<Report ID>") As frmMain
        ' Each call gives a fresh program folder and sets the file name mask. It makes "ann" (ID
        ' 1) the current user with an empty template path, creates the default folders, clears the
        ' routes and resets Boundry before building the window.
        StartTests.NewAppPath()
        CConfig.szFileMapping = mask
        CCurrent = New UserConfig(True) With {.UserName = "ann", .UserID = 1}
        CCurrent.UserTemplatePath = ""
        Configuration.CreateDefFolders()
        CData = New DictationData
        GDHelper.GetRoutes(Nothing)
        Boundry = 0
        Dim f As New frmMain
        ' IsDemo can only be set after construction, by reflection.
        GetType(frmMain).GetField("IsDemo", Hidden).SetValue(f, True)
        Return f
    End Function

    ''' <summary>Records about ms milliseconds (silence from the microphone stand-in).</summary>
    Private Shared Sub Record(ByVal f As frmMain, ByVal ms As Integer)
        ' Length is read first so only the newly recorded part counts. The test fails if Pump
        ' returns False before ms more are recorded. Pause, not stop, keeps the dictation open.
        Dim from As Integer = f.StudioControl1.Length
        f.StudioControl1.Record()
        Assert.True(Pump(Function() f.StudioControl1.Length >= from + ms, 10))
        f.StudioControl1.Pause()
    End Sub

    ''' <summary>Answers the next dialog that act handles (a modal dialog pumps this timer).</summary>
    Private Shared Sub Answer(ByVal act As Func(Of Form, Boolean))
        ' A modal dialog runs its own message loop, so this timer keeps ticking while the code
        ' under test blocks in ShowDialog. Every 100 ms it offers each visible form to act.
        Dim t As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' OpenForms is copied with ToList because a click can close a form
                               ' and change the collection during the loop.
                               For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If frm.Visible AndAlso act(frm) Then
                                       ' The timer is disposed after the first form that act
                                       ' handles, so one Answer answers one dialog. If no form is
                                       ' ever handled, it keeps ticking.
                                       t.Dispose()
                                       Return
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    Private Shared Function Click(ByVal text As String) As Func(Of Form, Boolean)
        Return Function(frm)
                   ' Returning False when the form has no such button lets the timer try again on
                   ' the next tick.
                   Dim b As Button = FindButton(frm, text)
                   If b Is Nothing Then Return False
                   b.PerformClick()
                   Return True
               End Function
    End Function

    Private Shared Function InProcess(ByVal name As String) As String
        ' In-process files sit in a per-user folder, here the one for ann.
        Return AppPath & "\InProcess\ann\" & name
    End Function

    <Fact>
    Public Sub NewAsksAboutTheOpenDictationAndNamesTheNextByTheMask()
        Using f As frmMain = Main("<User Name>-<Report ID>-<Priority>")
            CCurrent.DemographicSetup.First(Function(d) d.ID = "SUB").DefaultValue = "42"
            Invoke(f, "NewDictation")
            Dim first As String = f.StudioControl1.FileName
            ' The mask is "<User Name>-<Report ID>-<Priority>", with a subject default of 42 and
            ' no priority. Names therefore match ann-42-NP-n-m.wav, and the group captures the
            ' last number.
            Dim named As String = "\\InProcess\\ann\\ann-42-NP-\d+-(\d+)\.wav$"
            Assert.Matches(named, first)
            Record(f, 300)
            ' Answering "Leave Open" keeps the first dictation on disk with its data, and btnNew
            ' then opens a second one under a different name.
            Answer(Click("Leave Open"))
            Invoke(f, "btnNew_Click", f, EventArgs.Empty)
            Dim kept As New DictationData
            Assert.True(kept.ReadFromFile(first))
            Assert.Equal("42", kept.DefSubject)
            Dim second As String = f.StudioControl1.FileName
            Assert.NotEqual(first, second)
            Assert.Matches(named, second)

            ' seq is the last number of the second name. Increasing the job number renames that
            ' file: its last number becomes seq+1, the number before it 1, and no file is left
            ' under the old name.
            Dim seq As Integer = CInt(Text.RegularExpressions.Regex.Match(second, named).Groups(1).Value)
            Answer(Click("Yes"))
            Invoke(f, "mnuIncreaseJobNumber_Click", f, EventArgs.Empty)
            Assert.Equal(InProcess("ann-42-NP-1-" & (seq + 1) & ".wav"), f.StudioControl1.FileName)
            Assert.True(File.Exists(f.StudioControl1.FileName))
            Assert.False(File.Exists(second))
        End Using
    End Sub

    <Fact>
    Public Sub SaveAsOpenThenOpenIncompleteReopensItAtItsData()
        Using f As frmMain = Main()
            Invoke(f, "NewDictation")
            CData.DefSubject = "77"
            CData.bPriority = True
            Record(f, 400)
            CData.AddTextNote("check the dose", 200)
            Dim saved As String = f.StudioControl1.FileName
            ' Leave Open saves the dictation and opens a new one, so the file name changes and the
            ' subject is back to "0".
            Invoke(f, "btnLeaveOpen_Click", f, EventArgs.Empty)
            Assert.NotEqual(saved, f.StudioControl1.FileName)
            Assert.Equal("0", CData.DefSubject)

            Answer(Function(frm)
                       If TypeOf frm IsNot frmOpenFile Then Return False
                       Dim tree As TreeView = frm.Controls.Find("TreeView1", True).OfType(Of TreeView).Single
                       ' The saved file is picked from the first root node's children by its file
                       ' name.
                       tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = Path.GetFileName(saved))
                       FindButton(frm, "OK").PerformClick()
                       Return True
                   End Function)
            ' Reopening must restore the file and its in-process state. The length must lie within
            ' 400 to 700, and the subject, priority flag and the one note at position 200 must
            ' come back.
            Invoke(f, "OpenDictation", False)
            Assert.Equal(saved, f.StudioControl1.FileName)
            Assert.True(f.StudioControl1.InProcess)
            Assert.InRange(f.StudioControl1.Length, 400, 700)
            Assert.Equal("77", CData.DefSubject)
            Assert.True(CData.bPriority)
            Assert.Equal(1, CData.Count)
            Assert.Equal("check the dose", CData.NoteText(0))
            Assert.Equal(200, CData(0))
        End Using
    End Sub

    <Fact>
    Public Sub SaveAsCompletesTheDictationUnderTheChosenNameAndStartsANewOne()
        Using f As frmMain = Main()
            Invoke(f, "NewDictation")
            CData.DefSubject = "77"
            Record(f, 400)
            Dim open As String = f.StudioControl1.FileName
            ' Mono's SaveFileDialog is a managed form: type the name and press Save
            Answer(Function(frm)
                       If frm.Text <> "Save As..." Then Return False
                       ' The file name box is the only drop-down combo box, and "kept" becomes
                       ' kept.wav in ann's in-process folder.
                       frm.Controls.OfType(Of ComboBox).Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = "kept"
                       FindButton(frm, "Save").PerformClick()
                       Return True
                   End Function)
            Invoke(f, "mnuSaveAs_Click", f, EventArgs.Empty)
            Dim kept As New DictationData
            Assert.True(kept.ReadFromFile(InProcess("kept.wav")))
            Assert.Equal("77", kept.DefSubject)
            Assert.True(kept.bComplete)
            ' 11025 * 2 * 4 / 10 is 8820, the bytes of 0.4 s of 16-bit mono at 11025 Hz, so the
            ' recording went into the saved file.
            Assert.True(New FileInfo(InProcess("kept.wav")).Length > 11025 * 2 * 4 / 10)
            ' Save As marks the file complete under the new name, removes the open file and starts
            ' an empty dictation.
            Assert.False(File.Exists(open))
            Assert.True(f.StudioControl1.InProcess)
            Assert.Equal(0, f.StudioControl1.Length)
            Assert.NotEqual(InProcess("kept.wav"), f.StudioControl1.FileName)
        End Using
    End Sub

    <Fact>
    Public Sub CompleteConvertsOnTheSingleRouteAndTheReviewBringsBackItsDemographics()
        Using f As frmMain = Main()
            ' One route plus bSingleRouteNoDialog completes without the route dialog and converts
            ' to 8 kHz, 8-bit.
            GDHelper.GetRoutes(New String() {"Transcription"})
            CConfig.bSingleRouteNoDialog = True
            CConfig.bConvert = True
            CConfig.bOutputDemo = True
            CConfig.ConvertFormat = New WaveFormat(8000, 8)
            Invoke(f, "NewDictation")
            CData.DefSubject = "427"
            Record(f, 400)
            Dim name As String = Path.GetFileName(f.StudioControl1.FileName)
            Invoke(f, "pbxComplete_MouseDown", f, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            ' Completed files take the route's number as a name prefix: "1" for the only route
            ' here, "2" for the second route in the route dialog test.
            Dim done As String = AppPath & "\Complete\1" & name
            ' Conversion finishes later, so the test waits for both the wave file and its .xml.
            Assert.True(Pump(Function() File.Exists(done) AndAlso File.Exists(Path.ChangeExtension(done, ".xml")), 10))
            Assert.False(File.Exists(InProcess(name)))
            Assert.True(f.StudioControl1.InProcess)
            Assert.NotEqual(InProcess(name), f.StudioControl1.FileName)

            ' Reopening the completed file must show the converted format, the stored subject and
            ' the completion flag.
            Invoke(f, "OpenDictation", True, done)
            Assert.Equal("PCM, 8.000kHz, 8 Bit, Mono", f.lblType.Text)
            Assert.Equal("427", CData.DefSubject)
            Assert.True(CData.bComplete)
            Assert.InRange(f.StudioControl1.Length, 400, 700)
        End Using
    End Sub

    <Fact>
    Public Sub RouteDialogSendsOnTheChosenRouteAndItsCancelKeepsTheDictation()
        Using f As frmMain = Main()
            GDHelper.GetRoutes(New String() {"One", "Two"})
            Invoke(f, "NewDictation")
            Record(f, 300)
            Dim open As String = f.StudioControl1.FileName
            Dim complete As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
            ' Cancelling the route dialog leaves the same file open and in process.
            Answer(Click("Cancel"))
            Invoke(f, "pbxComplete_MouseDown", f, complete)
            Assert.Equal(open, f.StudioControl1.FileName)
            Assert.True(f.StudioControl1.InProcess)

            Answer(Function(frm)
                       If TypeOf frm IsNot frmTransfer Then Return False
                       ' Choosing the second route puts the file into Complete as "2" followed by
                       ' its name.
                       DirectCast(frm, frmTransfer).lstRoutes.SelectedIndex = 1
                       FindButton(frm, "Send").PerformClick()
                       Return True
                   End Function)
            Invoke(f, "pbxComplete_MouseDown", f, complete)
            Assert.True(File.Exists(AppPath & "\Complete\2" & Path.GetFileName(open)))
            Assert.False(File.Exists(open))
        End Using
    End Sub

    <Fact>
    Public Sub WithoutARouteTheCompletedFilesGoToTheArchiveUnderAFreeName()
        Using f As frmMain = Main()
            Dim source As String = InProcess("ann-5-1.wav")
            Directory.CreateDirectory(Path.GetDirectoryName(source))
            ' The setup is a 100-byte data block after the 44-byte header, note and xml
            ' companions, and an older archive file under the same name.
            File.WriteAllBytes(source, ConverterTests.WaveBytes(11025, 16, 1, New Byte(99) {}))
            File.WriteAllText(Path.ChangeExtension(source, ".nte"), "note")
            File.WriteAllText(Path.ChangeExtension(source, ".xml"), "<x/>")
            File.WriteAllText(CConfig.szArchive & "\ann-5-1.wav", "older")
            ' With no routes, calling ConvertFailure directly sends the files to the archive.
            Invoke(f, "ConvertFailure", source, "", CShort(-1), 0)
            ' Because ann-5-1.wav is taken, the moved file gets an R after its name, and exactly
            ' one such file must exist. Its byte count is unchanged, the companions follow, and
            ' the older file stays untouched.
            Dim moved As String = Directory.GetFiles(CConfig.szArchive, "ann-5-1R*.wav").Single
            Assert.Equal(100 + 44, New FileInfo(moved).Length)
            Assert.True(File.Exists(Path.ChangeExtension(moved, ".nte")))
            Assert.True(File.Exists(Path.ChangeExtension(moved, ".xml")))
            Assert.Equal("older", File.ReadAllText(CConfig.szArchive & "\ann-5-1.wav"))
            Assert.Empty(Directory.GetFiles(AppPath & "\InProcess\ann"))
        End Using
    End Sub

    <Fact>
    Public Sub EraseMovesTheDictationToTheArchive()
        Using f As frmMain = Main()
            Invoke(f, "NewDictation")
            Record(f, 300)
            Dim open As String = f.StudioControl1.FileName
            Answer(Click("Yes"))
            ' A right-button press on Complete erases the dictation, and the "Yes" answer confirms
            ' it.
            Invoke(f, "pbxComplete_MouseDown", f, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
            ' 11025 * 2 * 3 / 10 is 6615 bytes, 0.3 s of 16-bit mono at 11025 Hz.
            Assert.True(New FileInfo(CConfig.szArchive & "\" & Path.GetFileName(open)).Length > 11025 * 2 * 3 / 10)
            ' the next dictation takes the erased one's job number
            Assert.Equal(open, f.StudioControl1.FileName)
            Assert.Equal(0, f.StudioControl1.Length)
        End Using
    End Sub

    <Fact>
    Public Sub SavedTemplateInsertsAtThePosition()
        Using f As frmMain = Main()
            Invoke(f, "NewDictation")
            Record(f, 500)
            Dim template As Integer = f.StudioControl1.Length
            Answer(Function(frm)
                       If TypeOf frm IsNot frmDialog Then Return False
                       ' The name typed here becomes letter.wav in the user's template folder, and
                       ' the dictation is emptied.
                       DirectCast(frm, frmDialog).txtName.Text = "letter"
                       FindButton(frm, "OK").PerformClick()
                       Return True
                   End Function)
            Invoke(f, "SaveNormal")
            Assert.True(File.Exists(CCurrent.UserTemplatePath & "\letter.wav"))
            Assert.Equal(0, f.StudioControl1.Length)

            Record(f, 300)
            Dim before As Integer = f.StudioControl1.Length
            ' Seeking to 100 puts the insert mid-recording rather than at the end.
            f.StudioControl1.SeekTo(100)
            Answer(Function(frm)
                       Dim pick As frmPick = TryCast(frm, frmPick)
                       ' Waits until the pick list has items, then selects the first one and calls
                       ' the private click handler as a click would.
                       If pick Is Nothing OrElse pick.ListView1.Items.Count = 0 Then Return False
                       pick.ListView1.Items(0).Selected = True
                       GetType(frmPick).GetMethod("ListView1_Click", Hidden).Invoke(pick, New Object() {pick.ListView1, EventArgs.Empty})
                       Return True
                   End Function)
            Invoke(f, "InsertNormal")
            ' The insert adds the template's length, within 2 either way, and leaves the position
            ' just after the inserted part.
            Assert.InRange(f.StudioControl1.Length, before + template - 2, before + template + 2)
            Assert.InRange(f.StudioControl1.Position, 100 + template - 2, 100 + template + 2)
        End Using
    End Sub

    <Fact>
    Public Sub RewrittenDataKeepsTheFileLengthAndATemplateKeepsOnlyTheNotes()
        StartTests.NewAppPath()
        Dim wav As String = Path.Combine(AppPath, "a.wav")
        ' 22050 bytes is one second of 16-bit mono at 11025 Hz.
        File.WriteAllBytes(wav, ConverterTests.WaveBytes(11025, 16, 1, New Byte(22049) {}))
        CData = New DictationData With {.DefSubject = "427"}
        CData.AddTextNote("second", 750)
        ' Notes are added out of order and read back sorted by position, 250 then 750.
        CData.AddTextNote("first", 250)
        Assert.True(CData.WriteToFile(wav, False))
        Dim written As Long = New FileInfo(wav).Length
        ' Writing the same data a second time must leave the file length unchanged.
        Assert.True(CData.WriteToFile(wav, False))
        Assert.Equal(written, New FileInfo(wav).Length)

        ' a template keeps the notes only, so its demographics are asked for again
        Assert.True(CData.WriteToFile(wav, True))
        Dim back As New DictationData
        Assert.True(back.ReadFromFile(wav))
        ' After a template write, the subject reads back as "-1".
        Assert.Equal("-1", back.DefSubject)
        Assert.Equal(New Integer() {250, 750}, New Integer() {back(0), back(1)})
        Assert.Equal("first", back.NoteText(0))

        ' a format tag above 32767, such as the extensible format's, still lets the data chunk be found
        Dim wide As Byte() = ConverterTests.WaveBytes(11025, 16, 1, New Byte(22049) {})
        ' Bytes 20 and 21 hold the little-endian format tag. &HFE, &HFF give &HFFFE, which is
        ' 65534 and negative as a signed 16-bit value.
        wide(20) = &HFE : wide(21) = &HFF
        File.WriteAllBytes(wav, wide)
        Assert.True(CData.WriteToFile(wav, False))
    End Sub

    <Fact>
    Public Sub MaskTokensBuildTheNameAndABadTokenFallsBackToTheDefault()
        ' The mask ends in ".wav", yet the name gets "-0-0.wav" after the tokens. Priority gives
        ' "P" where the first test had "NP".
        Using f As frmMain = Main("<User ID>_<Department>_<Date (yyyymmdd)>_<Priority>.wav")
            CData.DefDept = "ICU"
            CData.bPriority = True
            Invoke(f, "GetCurrentFileName")
            Assert.Equal(InProcess("1_ICU_" & Now.ToString("yyyyMMdd") & "_P-0-0.wav"), CurrentFile)

            CConfig.szFileMapping = "<User Name>-<Shoe Size>"
            CData.DefSubject = "9"
            ' An unknown token brings up a dialog, answered with OK, and the name falls back to
            ' ann-9-0-0.wav, built from the user name and subject.
            Answer(Click("OK"))
            Invoke(f, "GetCurrentFileName")
            Assert.Equal(InProcess("ann-9-0-0.wav"), CurrentFile)
        End Using
    End Sub

End Class
