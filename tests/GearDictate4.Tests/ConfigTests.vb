Imports System.ComponentModel
Imports System.Reflection
Imports GearDictate4

''' <summary>The configuration dialog from the main window, its password, and the volume windows.</summary>
Public Class ConfigTests

    ''' <summary>
    ''' Runs act while a timer answers each modal window that comes to the top with the next answer (windows
    ''' beyond the answers are cancelled); returns their captions.
    ''' </summary>
    Friend Shared Function Answering(ByVal act As Action, ParamArray answers As Action(Of Form)()) As List(Of String)
        ' Runs act while a timer answers each modal window it opens, in order, and returns their
        ' captions. Forms already open are excluded so only windows opened by act count. last
        ' keeps one window from being answered twice while it is still closing. Example: with two
        ' answers, the first two new windows get them and a third is cancelled.
        Dim seen As New List(Of String), before As Form() = Application.OpenForms.Cast(Of Form)().ToArray(), last As Form = Nothing
        ' act blocks while a modal window is up, so this timer must keep ticking during act.
        ' Disposing it at the end of the Using stops answers leaking into the next call.
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   ' OpenForms keeps windows in the order they opened, so the last
                                   ' modal, visible, new one is the innermost dialog. Modal also
                                   ' skips forms a test opened with Show, such as those from
                                   ' OpenOptions.
                                   Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not before.Contains(f))
                                   If top Is Nothing OrElse top Is last Then Return
                                   last = top
                                   seen.Add(top.Text)
                                   ' BeginInvoke posts the answer so the tick returns first. An
                                   ' answer that opens its own nested modal, such as a button that
                                   ' shows a message box, then does not block inside the tick.
                                   ' seen already holds this window, so its answer is at index
                                   ' seen.Count - 1.
                                   top.BeginInvoke(If(seen.Count <= answers.Length, answers(seen.Count - 1), Sub(f As Form) f.DialogResult = DialogResult.Cancel), top)
                               End Sub
            t.Start()
            act()
        End Using
        Return seen
    End Function

    ''' <summary>An answer that clicks the window's button showing text.</summary>
    Private Shared Function Click(ByVal text As String) As Action(Of Form)
        ' The answer is a clicked button, not a set DialogResult, so the button's own handler and
        ' any checks in it run.
        Return Sub(f) FindButton(f, text).PerformClick()
    End Function

    ''' <summary>A fresh program folder whose one user, Ann, is the current user.</summary>
    Private Shared Function Setup() As UserConfig
        ' Each test starts in a new program folder with Ann as the only user and the current user.
        ' Setup returns Ann so a test can change her settings before opening a window.
        StartTests.NewAppPath()
        Dim ann As New UserConfig(True) With {.UserName = "Ann", .UserID = 1, .UserTemplatePath = ""}
        CConfig.CUser.Add(ann)
        CCurrent = ann
        Return ann
    End Function

    <Fact>
    Public Sub OptionsOkSavesTheNewUserAndCancelKeepsTheFile()
        Setup()
        Dim file As String = Path.Combine(AppPath, "GearConfig.xml")
        Using main As frmMain = New frmMain()
            ' Runs while the options window is open. Invoking btnCreateUser_Click blocks here
            ' until the add-user window and the message after it are answered. Column 8 of the
            ' first demographic row opens the pick-list window before Save is pressed.
            Dim options As Action(Of Form) =
                Sub(f)
                    Dim c As frmConfiguration = DirectCast(f, frmConfiguration)
                    c.chkForceTopMost.Checked = True
                    c.rbnDACUSB.Checked = True
                    c.cmbCenterPedal.SelectedIndex = MapConstants.mpcRecord
                    Invoke(c, "btnCreateUser_Click", Nothing, EventArgs.Empty)
                    c.txtTemplatePath.Text = AppPath
                    Invoke(c, "DemographicsDataView_CellClick", c.DemographicsDataView, New DataGridViewCellEventArgs(8, 0))
                    c.btnSaveConfig.PerformClick()
                End Sub
            Dim addUser As Action(Of Form) =
                Sub(f)
                    Dim a As frmAddUser = DirectCast(f, frmAddUser)
                    a.txtUserName.Text = "Bob" : a.txtPassword.Text = "pw" : a.txtReEnterPassword.Text = "pw"
                    a.btnOK.PerformClick()
                End Sub
            Dim pickList As Action(Of Form) =
                Sub(f)
                    Dim p As frmPickList = DirectCast(f, frmPickList)
                    p.txtCode.Text = "CARD" : p.btnPush.PerformClick()
                    p.btnOK.PerformClick()
                End Sub
            ' The order of answers must match the order the windows open: options, add user, an OK
            ' message box, then the pick list.
            Answering(Sub() Invoke(main, "mnuOptions_Click", Nothing, EventArgs.Empty), options, addUser, Click("OK"), pickList)

            ' Reads the saved file into a new SystemConfig rather than checking CConfig, so the
            ' test proves Options OK wrote the settings to disk.
            Dim read As New SystemConfig()
            SystemConfig.ReadConfiguration(read)
            Dim bob As UserConfig = read.CUser.Single(Function(u) u.UserName = "Bob")
            ' Ann holds id 1, so the new user Bob gets id 2.
            Assert.Equal(2L, bob.UserID)
            Assert.Equal("pw", bob.UserPass)
            Assert.Equal(AppPath, bob.UserTemplatePath)
            Assert.Equal("CARD", bob.DemographicSetup(0).PickList.Single().PickListCode)
            ' Choosing the USB foot-pedal radio button is saved as pedal type 2.
            Assert.Equal(2, read.iFootPedalType)
            Assert.Equal(CInt(MapConstants.mpcRecord), read.FPMap.Center)
            Assert.True(main.TopMost)

            ' The file's text is kept so the test can prove that Cancel changes nothing on disk.
            Dim saved As String = IO.File.ReadAllText(file)
            ' The second visit selects Bob, deletes him (the Yes answer confirms the delete) and
            ' then cancels. The file, the two users in memory and the top-most setting must all
            ' stay as they were.
            Answering(Sub() Invoke(main, "mnuOptions_Click", Nothing, EventArgs.Empty),
                      Sub(f)
                          Dim c As frmConfiguration = DirectCast(f, frmConfiguration)
                          c.chkForceTopMost.Checked = False
                          c.cmbUserName.SelectedIndex = 1
                          Invoke(c, "btnDeleteUser_Click", Nothing, EventArgs.Empty)
                          c.btnCancelConfig.PerformClick()
                      End Sub, Click("Yes"))
            Assert.Equal(saved, IO.File.ReadAllText(file))
            Assert.Equal(2, CConfig.CUser.Count)
            Assert.True(CConfig.bTopMost)
        End Using
    End Sub

    <Fact>
    Public Sub WrongConfigurationPasswordKeepsTheOptionsShut()
        Setup()
        ' Locking the options with a password makes mnuOptions_Click ask for it before the options
        ' window appears.
        CConfig.bLockConfig = True
        CConfig.szConfigPass = "right"
        ' Builds an answer that types a word into the password box and then clicks OK.
        Dim typing As Func(Of String, Action(Of Form)) =
            Function(word) Sub(f)
                               DirectCast(f, frmConfigPassword).txtPassword.Text = word
                               Click("OK")(f)
                           End Sub
        Using main As frmMain = New frmMain()
            ' A wrong word brings an error message and then the password window again. The third
            ' answer cancels that window, so the options never open.
            Dim seen As List(Of String) = Answering(Sub() Invoke(main, "mnuOptions_Click", Nothing, EventArgs.Empty),
                                                    typing("wrong"), Click("OK"), Click("Cancel"))
            Assert.Equal({"Options Locked", "Invalid Configuration Password", "Options Locked"}, seen)
            ' With the right word the options window opens. It gets no answer, so Answering
            ' cancels it.
            seen = Answering(Sub() Invoke(main, "mnuOptions_Click", Nothing, EventArgs.Empty), typing("right"))
            Assert.Equal({"Options Locked", "GearDictate Configuration"}, seen)
        End Using
    End Sub

    <Fact>
    Public Sub AudioControlsAndTheWheelWindowSetTheVolumes()
        Setup()
        CCurrent.MicrophoneVolume = 50
        CCurrent.SpeakerVolume = 50
        Using main As frmMain = New frmMain()
            ' The controls window is reached through a non-public property of frmMain, read again
            ' each time because every ShowAudioControls call may create a new one.
            Dim controlsOf As Func(Of frmControls) = Function() DirectCast(main.GetType().GetProperty("controlsForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main), frmControls)
            Dim press As Action(Of Control, Integer, MouseButtons) =
                Sub(bar, x, button)
                    ' Simulates a press and release on the volume bar. The value follows the x
                    ' position as a share of the bar's width.
                    Invoke(bar, "OnMouseDown", New MouseEventArgs(button, 1, x, 5, 0))
                    Invoke(bar, "OnMouseUp", New MouseEventArgs(button, 1, x, 5, 0))
                End Sub

            ' a change is heard at once; Cancel puts the saved volume back
            Invoke(main, "ShowAudioControls")
            ' A left press at 4/5 of the width sets 80 (from 50) and is heard at once on the
            ' recording side.
            press(controlsOf().MicVolume, controlsOf().MicVolume.Width * 4 \ 5, MouseButtons.Left)
            Assert.Equal(80S, main.StudioControl1.RecordingVolume)
            ' a right press is no volume change
            press(controlsOf().MicVolume, 1, MouseButtons.Right)
            Assert.Equal(80S, main.StudioControl1.RecordingVolume)
            controlsOf().btnCancel.PerformClick()
            Assert.Equal(50S, main.StudioControl1.RecordingVolume)

            ' Save keeps it
            Invoke(main, "ShowAudioControls")
            ' A press at 1/5 of the width gives 20. Save then makes it the player volume and
            ' writes it into the saved file.
            press(controlsOf().SpeakerVolume, controlsOf().SpeakerVolume.Width \ 5, MouseButtons.Left)
            controlsOf().btnSave.PerformClick()
            Assert.Equal(20S, main.StudioControl1.PlayerVolume)
            Dim read As New SystemConfig()
            SystemConfig.ReadConfiguration(read)
            Assert.Equal(20S, read.CUser(0).SpeakerVolume)

            ' the wheel over the main window opens the volume window, whose wheel steps by 5
            Invoke(main, "frmMain_MouseWheel", main, New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
            Dim volume As frmVolume = DirectCast(main.GetType().GetProperty("volumeForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main), frmVolume)
            Invoke(volume, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
            Assert.Equal(25S, main.StudioControl1.PlayerVolume)
            Assert.Equal(25S, CCurrent.SpeakerVolume)
            volume.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Shows the options window without a modal loop, so a test can set its controls directly. Only
    ''' the dialogs it opens are answered by Answering.
    ''' </summary>
    Private Shared Function OpenOptions() As frmConfiguration
        Dim c As New frmConfiguration()
        c.Show()
        Return c
    End Function

    <Fact>
    Public Sub ArchiveFolderCannotBeOneOfTheProgramsOwn()
        Setup()
        ' Creates the program's own folders, including Complete, which must be refused as the
        ' archive folder.
        Configuration.CreateDefFolders()
        Dim other As String = Directory.CreateDirectory(Path.Combine(AppPath, "Old")).FullName
        Using c As frmConfiguration = OpenOptions()
            c.txtArchiveDirectory.Text = Path.Combine(AppPath, "Complete")
            ' Picking the program's Complete folder brings Invalid Directory, then the browse
            ' window again. Cancelling it leaves the text as it was.
            Assert.Equal({"Browse For Folder", "Invalid Directory", "Browse For Folder"},
                         Answering(Sub() c.btnArchiveDirectory.PerformClick(), Click("OK"), Click("OK"), Click("Cancel")))
            Assert.Equal(Path.Combine(AppPath, "Complete"), c.txtArchiveDirectory.Text)
            c.txtArchiveDirectory.Text = other
            ' A folder outside the program's own is taken after one browse window.
            Assert.Single(Answering(Sub() c.btnArchiveDirectory.PerformClick(), Click("OK")))
            Assert.Equal(other, c.txtArchiveDirectory.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FileNamingNeedsTheUserNameAndKnownFieldsBeforeOk()
        Setup()
        CConfig.szFileMapping = "<User Name>"
        Using c As frmConfiguration = OpenOptions()
            ' Returns True when txtFileNaming_Validating leaves the event uncancelled, which means
            ' the mask was accepted.
            Dim check As Func(Of String, Boolean) =
                Function(mask)
                    c.txtFileNaming.Text = mask
                    Dim e As New CancelEventArgs()
                    Invoke(c, "txtFileNaming_Validating", c.txtFileNaming, e)
                    Return Not e.Cancel
                End Function
            ' Field names match without regard to case, and a valid mask opens no window at all.
            Assert.Empty(Answering(Sub() Assert.True(check("<user name>_<Report ID>-<Date (YYYYMMDD)>"))))
            ' Cancel puts the saved mask back
            Assert.Single(Answering(Sub() Assert.False(check("<User Name>_<Nope>")), Click("Cancel")))
            Assert.Equal("<User Name>", c.txtFileNaming.Text)
            Assert.Single(Answering(Sub() Assert.False(check("<User Name")), Click("Retry")))
            ' Retry leaves the mask marked, and OK refuses to close until it is mended
            Assert.Single(Answering(Sub() Assert.False(check("<Report ID>")), Click("Retry")))
            Assert.Equal({"Invalid File Mapping"}, Answering(Sub() c.btnSaveConfig.PerformClick(), Click("Retry")))
            Assert.Equal(DialogResult.None, c.DialogResult)
            Assert.Equal("<User Name>", CConfig.szFileMapping)
        End Using
    End Sub

    <Fact>
    Public Sub NewUserNeedsAFreeNameAndId()
        Setup()
        Using a As New frmAddUser(CConfig.CUser)
            a.Show()
            Assert.Equal("2", a.txtUserID.Text)
            Dim tryAdd As Func(Of String, String, List(Of String)) =
                Function(name, id)
                    a.txtUserName.Text = name : a.txtUserID.Text = id
                    Return Answering(Sub() a.btnOK.PerformClick(), Click("OK"))
                End Function
            ' A name already used (case aside) or an id already used is refused with Invalid
            ' Entry, and no user is made.
            Assert.Equal({"Invalid Entry"}, tryAdd("ann", "2"))
            Assert.Equal({"Invalid Entry"}, tryAdd("Bob", "1"))
            Assert.Null(a.NewUser)
            ' A free name and a free id close the window with OK. The new user gets a GUID of its
            ' own.
            Assert.Empty(tryAdd("Bob", "2"))
            Assert.Equal(DialogResult.OK, a.DialogResult)
            Assert.Equal("Bob", a.NewUser.UserName)
            Assert.NotEqual(CCurrent.UserGuid, a.NewUser.UserGuid)
        End Using
    End Sub

    <Fact>
    Public Sub NumericOnlyIsRefusedOverAForcedPickListOfWords()
        Dim ann As UserConfig = Setup()
        With ann.DemographicSetup(0)
            .ForceToPickList = True
            .PickList.Add(New DemographicConfig.PickListItem("CARD", "Cardiology"))
        End With
        ann.DemographicSetup(1).ForceToPickList = True
        ann.DemographicSetup(1).PickList.Add(New DemographicConfig.PickListItem("12", "Ward 12"))
        Using c As frmConfiguration = OpenOptions()
            Dim grid As DataGridView = c.DemographicsDataView
            ' Column 7 is the numeric-only flag. Setting it on a row forced to a pick list of
            ' words brings Demographic Conflict and turns it back off. A pick list of digits
            ' raises no conflict.
            Assert.Equal({"Demographic Conflict"}, Answering(Sub() grid.Rows(0).Cells(7).Value = True, Click("OK")))
            Assert.False(CBool(grid.Rows(0).Cells(7).Value))
            Assert.Empty(Answering(Sub() grid.Rows(1).Cells(7).Value = True))
            Invoke(c, "btnSaveConfig_Click", Nothing, EventArgs.Empty)
            Assert.False(CConfig.CUser(0).DemographicSetup(0).NumericOnly)
            Assert.True(CConfig.CUser(0).DemographicSetup(1).NumericOnly)
        End Using
    End Sub

    <Fact>
    Public Sub RotatingColoursStayOnThroughOk()
        Setup()
        CConfig.bRotateColor = True
        Using c As frmConfiguration = OpenOptions()
            Assert.True(c.chkRotateColors.Checked)
            Invoke(c, "btnSaveConfig_Click", Nothing, EventArgs.Empty)
        End Using
        Assert.True(CConfig.bRotateColor)
    End Sub

    <Fact>
    Public Sub ChosenFormatsAreSavedAndAMissingOneFallsBackToTheDefault()
        Setup()
        CConfig.bConvert = True
        Dim rate As Action(Of Form) = Sub(f)
                                          ' The first combo box in the format window holds the
                                          ' sample rate.
                                          f.Controls.OfType(Of ComboBox)().First().SelectedItem = 22050
                                          Click("OK")(f)
                                      End Sub
        Using c As frmConfiguration = OpenOptions()
            Assert.Equal({"Audio Format"}, Answering(Sub() c.btnSelectConvertFormat.PerformClick(), rate))
            Invoke(c, "btnSaveConfig_Click", Nothing, EventArgs.Empty)
        End Using
        Assert.Equal(22050, CConfig.ConvertFormat.nSamplesPerSec)

        ' Format tag 0 makes the stored format unusable. Cancelling the format window then brings
        ' Incompatible Audio Format, and the default is saved: PCM, 11025 Hz, 16 bits, mono.
        CConfig.ConvertFormat.wFormatTag = 0
        Using c As frmConfiguration = OpenOptions()
            Assert.Equal({"Audio Format", "Incompatible Audio Format"}, Answering(Sub() c.btnSelectConvertFormat.PerformClick(), Click("Cancel"), Click("OK")))
            Invoke(c, "btnSaveConfig_Click", Nothing, EventArgs.Empty)
        End Using
        Assert.Equal({1S, 11025, 16S, 1S}, New Object() {CConfig.ConvertFormat.wFormatTag, CConfig.ConvertFormat.nSamplesPerSec, CConfig.ConvertFormat.wBitsPerSample, CConfig.ConvertFormat.nChannels})

        ' a device whose recording formats hold neither the stored one nor the default: the default is saved
        CConfig.RecordFormat = New WaveFormat(8000, 8)
        ' RecordingFormats is shared state, so the Finally block clears it and later tests do not
        ' inherit this device.
        RecordingFormats.Add(New RecordingFormat(0, "22050 Hz Mono 8 Bit"))
        Try
            Dim opened As frmConfiguration = Nothing
            ' The warning appears while the options window is being opened, so the opening itself
            ' must run inside Answering.
            Assert.Equal({"Recording Format"}, Answering(Sub() opened = OpenOptions(), Click("OK")))
            Using opened
                Invoke(opened, "btnSaveConfig_Click", Nothing, EventArgs.Empty)
            End Using
            Assert.True(New WaveFormat().Equals(CConfig.RecordFormat))
        Finally
            RecordingFormats.Clear()
        End Try
    End Sub

    <Fact>
    Public Sub TemplateRenameKeepsWavAndRefusesATakenName()
        Dim ann As UserConfig = Setup()
        File.WriteAllBytes(Path.Combine(ann.UserTemplatePath, "Letter.wav"), New Byte() {})
        File.WriteAllBytes(Path.Combine(ann.UserTemplatePath, "Memo.wav"), New Byte() {})
        Using c As frmConfiguration = OpenOptions()
            Dim memo As Integer = c.TemplateList.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = "Memo.wav").Index
            ' Renaming Memo to Letter collides with Letter.wav. The edit is cancelled and Memo.wav
            ' stays.
            Dim taken As New LabelEditEventArgs(memo, "Letter")
            Assert.Equal({"Template List"}, Answering(Sub() Invoke(c, "TemplateList_AfterLabelEdit", c.TemplateList, taken), Click("OK")))
            Assert.True(taken.CancelEdit)
            Assert.True(File.Exists(Path.Combine(ann.UserTemplatePath, "Memo.wav")))
            ' The new label gets the .wav extension, so Note becomes Note.wav and the old file is
            ' gone.
            Invoke(c, "TemplateList_AfterLabelEdit", c.TemplateList, New LabelEditEventArgs(memo, "Note"))
            Assert.True(File.Exists(Path.Combine(ann.UserTemplatePath, "Note.wav")))
            Assert.False(File.Exists(Path.Combine(ann.UserTemplatePath, "Memo.wav")))
        End Using

        ' a template folder that is gone lists nothing, and the rest of the user's settings still load
        Directory.Delete(ann.UserTemplatePath, True)
        ann.DisplayWithHours = True
        Using c As frmConfiguration = OpenOptions()
            Assert.Empty(c.TemplateList.Items)
            Assert.True(c.chkDisplayHours.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub CreatedKeyFileIsEncrypted()
        Setup()
        Dim key As String = Path.Combine(AppPath, "site.sdf")
        Using k As New frmCreateKey()
            ' The first key path points into a folder that does not exist, so the save fails and
            ' the key window stays open.
            k.KeyFile = Path.Combine(AppPath, "gone", "site.sdf")     ' a folder that does not exist
            k.Show()
            For Each box As TextBox In k.gbxCreateKey.Controls.OfType(Of TextBox)()
                box.Text = "Clinic Street 1"
            Next
            Dim asked As List(Of String) = Answering(Sub() k.btnOK.PerformClick(), Click("Save"), Click("OK"))
            Assert.Equal("Create key", asked.Last())
            Assert.NotEqual(DialogResult.OK, k.DialogResult)
            k.KeyFile = key
            Answering(Sub() k.btnOK.PerformClick(), Click("Save"))
            Assert.Equal(DialogResult.OK, k.DialogResult)
            Assert.Equal(key, k.KeyFile)
        End Using
        ' The encrypting control writes a 16-byte salt and a 16-byte IV before the cipher text.
        ' The file must therefore be longer than 32 bytes, and no plain text may appear in it.
        Dim bytes As Byte() = File.ReadAllBytes(key)
        Assert.True(bytes.Length > 32)
        Assert.DoesNotContain("GXSECUREIMPORT", Text.Encoding.ASCII.GetString(bytes))
        Assert.DoesNotContain("Clinic Street", Text.Encoding.ASCII.GetString(bytes))
    End Sub

End Class
