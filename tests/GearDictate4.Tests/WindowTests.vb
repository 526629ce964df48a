Imports System.Drawing
Imports System.Net
Imports System.Reflection
Imports GearDictate4

''' <summary>The trial's end at a new dictation, and frmMain's window, help, About, session, update, close and alerts.</summary>
Public Class WindowTests

    ''' <summary>
    ''' Every private member these tests reach through reflection is an instance member.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' GetField returns Nothing for an unknown name, so a misspelt field throws here rather than
    ''' reading a wrong value.
    ''' </summary>
    Private Shared Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, Flags).GetValue(target)
    End Function

    ''' <summary>
    ''' Handlers take a sender and EventArgs, so the form is passed as sender with empty arguments,
    ''' as a click would supply.
    ''' </summary>
    Private Shared Sub Click(ByVal frm As Object, ByVal handler As String)
        Invoke(frm, handler, frm, EventArgs.Empty)
    End Sub

    ''' <summary>A frmMain as Load leaves it (demo user Ann, trial running), without Load's start-up.</summary>
    Private Shared Function NewMain(Optional ByVal withDictation As Boolean = True) As frmMain
        StartTests.NewAppPath()
        ResourcePath = AppPath
        ' The trial is started before any user is added, because a missing trial file fails once
        ' users exist. The new user is made current and becomes the only entry in CConfig.
        Registration.CheckRegInfo()
        CCurrent = New UserConfig(True) With {.UserName = "Ann", .UserID = 1, .UserPass = "pw"}
        CConfig.CUser.Add(CCurrent)
        Dim frm As New frmMain
        ' Detaching frmMain_LoadOnce lets Show run without the start-up dialogs. IsDemo is then
        ' set by hand to the value the start would leave.
        RemoveHandler frm.Load, CType([Delegate].CreateDelegate(GetType(EventHandler), frm, GetType(frmMain).GetMethod("frmMain_LoadOnce", Flags)), EventHandler)
        frm.GetType().GetField("IsDemo", Flags).SetValue(frm, True)
        frm.Show()
        If withDictation Then
            ' Only tests that need an open dictation initialize the audio control and call
            ' NewDictation; the others pass False.
            frm.StudioControl1.InitializeControl()
            Invoke(frm, "NewDictation")
        End If
        Return frm
    End Function

    ''' <summary>Answers the next dialog named formType (a message box is "MessageBoxForm") with the button named or labelled button.</summary>
    Friend Shared Sub Answer(ByVal formType As String, ByVal button As String, Optional ByVal before As Action(Of Form) = Nothing)
        ' Returns at once and must be called before the action that raises the dialog. Every 50 ms
        ' the timer looks for a visible form with that type name, and it also ticks inside the
        ' dialog's modal loop. At the first match it stops, lets before fill in fields, then
        ' clicks the button; if no such button exists, the tick throws.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Visible AndAlso f.GetType().Name = formType Then
                                       t.Stop()
                                       If before IsNot Nothing Then before(f)
                                       FindButton(f, button).PerformClick()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    Private Shared Sub EndTrial()
        ' Writes a well-formed trial record started TrialDays + 1 days ago, so the next
        ' CheckRegInfo fails.
        Dim start As Long = Date.UtcNow.AddDays(-(Registration.TrialDays + 1)).Ticks
        Dim data As String = start & "|" & start
        File.WriteAllText(Path.Combine(AppPath, "GearDictate.trial"), Registration.Encode(data & "|" & Registration.StringCode(data)))
    End Sub

    Private Shared Sub AddIncomplete()
        ' An empty wave file in the current user's InProcess folder is treated as an unfinished
        ' dictation, which makes log-out and close ask about it.
        File.WriteAllBytes(Path.Combine(AppPath, "InProcess", "Ann", "Ann-0-9-1.wav"), New Byte() {})
    End Sub

    <Fact>
    Public Sub EveryNewDictationChecksTheTrialAndExitEndsTheProgram()
        Using frm As frmMain = NewMain()
            Assert.True(frm.StudioControl1.InProcess)
            EndTrial()
            Dim offered As Boolean = True
            ' Records whether Continue was offered. After the trial ends only exit should be, and
            ' exiting sets IsShouldKill and disposes the form.
            Answer("frmRegister", "btnExit", Sub(f) offered = CType(f, frmRegister).btnContinue.Visible)
            Invoke(frm, "NewDictation")
            Assert.False(offered)
            Assert.True(Field(frm, "IsShouldKill"))
            Assert.True(frm.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub SlimModeTrayAndBackTopMostAndColours()
        Using frm As frmMain = NewMain(False)
            Dim normal As Size = frm.Size
            ' Toggling twice must restore both bars and the size from before. slimSize is the size
            ' slim mode uses.
            Click(frm, "toggleSlimMode")
            Assert.False(frm.menuStrip.Visible Or frm.toolStrip.Visible)
            Assert.Equal(Field(frm, "slimSize"), frm.Size)
            Click(frm, "toggleSlimMode")
            Assert.True(frm.menuStrip.Visible And frm.toolStrip.Visible)
            Assert.Equal(normal, frm.Size)

            ' Minimising hides the window behind the tray icon, and clicking the icon brings the
            ' window back and hides the icon.
            Click(frm, "MinimizeForm")
            Assert.False(frm.Visible)
            Assert.True(frm.NotifyIcon1.Visible)
            Click(frm, "NotifyIcon1_Click")
            Assert.True(frm.Visible)
            Assert.False(frm.NotifyIcon1.Visible)

            CConfig.bTopMost = True
            ' SetUpDefaults reapplies CConfig, so the top-most flag and the colour scheme's lower
            ' colour appear on the form.
            Invoke(frm, "SetUpDefaults")
            Assert.True(frm.TopMost)
            Assert.Equal(CConfig.ColorScheme.CurrentColorScheme(False).LowerColor, frm.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub HelpModeShowsTheClickedControlsSectionAndTheManualDoesNotEndTheProgram()
        Using frm As frmMain = NewMain(False)
            ' The help pages are copied from the test output into the program's folder so that
            ' help can be shown.
            My.Computer.FileSystem.CopyDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Help"), Path.Combine(AppPath, "Help"))
            ' The first click switches to the help cursor. Clicking a control then shows that
            ' control's section and restores the default cursor.
            Click(frm, "btnHelp_Click")
            Assert.Equal(Cursors.Help, frm.Cursor)
            Click(frm, "lblCounters_Click")
            Assert.Equal(Cursors.Default, frm.Cursor)
            ' DisplayHelp keeps its window in the private shared field HelpForm, which is read
            ' here by reflection.
            Dim help As frmHelp = GetType(frmMain).Assembly.GetType("GearDictate4.DisplayHelp").GetField("HelpForm", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
            Assert.True(help.Visible)
            ' Mono's browser keeps no page: the section DisplayHelp copies is the manual's div.
            Assert.Contains("<div id=""Help_Counters"">", File.ReadAllText(help.HelpFile))
            ' Opening the manual from the menu must leave the form in place; the help window is
            ' then closed by hand.
            Click(frm, "mnuHelp_Click")
            help.Close()
            Assert.False(help.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsTitleVersionCopyrightAndCompany()
        Using frm As frmMain = NewMain(False)
            Dim shown As String = ""
            ' The callback copies the four labels before OK closes the window, so they can be
            ' compared after the click returns.
            Answer("frmAbout", "OKButton", Sub(f)
                                                 Dim a As frmAbout = f
                                                 shown = String.Join("|", a.titleStrip.Text, a.LabelVersion.Text, a.LabelCopyright.Text, a.LabelCompanyName.Text)
                                             End Sub)
            Click(frm, "mnuAbout_Click")
            ' The expected version is read from the assembly, so the test holds for any build
            ' number.
            Assert.Equal("About GearDictate 4|Version " & GetType(frmMain).Assembly.GetName().Version.ToString() & "|Copyright © Velvavan|Velvavan", shown)
        End Using
    End Sub

    <Fact>
    Public Sub LogOutLogsInAgainAndTodaysLogDoesNotEndTheProgram()
        Using frm As frmMain = NewMain()
            CConfig.bLogin = True
            ' With bLogin set and an unfinished dictation present, log-out first asks about it.
            ' Answering No cancels: the form stays visible and IsDialogDisplay is cleared.
            AddIncomplete()
            Answer("MessageBoxForm", "No")
            Click(frm, "mnuLogOut_Click")
            Assert.False(Field(frm, "IsDialogDisplay"))
            Assert.True(frm.Visible)

            ' Answering Yes logs out. The login dialog then accepts the current user's password,
            ' the same user is current again, and a dictation is open.
            Answer("MessageBoxForm", "Yes")
            Answer("frmLogin", "btnOK", Sub(f) CType(f, frmLogin).txtPassword.Text = "pw")
            Click(frm, "mnuLogOut_Click")
            Assert.False(Field(frm, "IsDialogDisplay"))
            Assert.True(frm.Visible And frm.StudioControl1.InProcess)
            Assert.Same(CConfig.CUser(0), CCurrent)

            ' Today's log file is named by month abbreviation, day and year, so the Logs command
            ' has a file to open; the click must return without throwing.
            File.WriteAllText(String.Format("{0}\Logs\{1}.txt", AppPath, Format(Now, "MMMddyyyy")), "log")
            Click(frm, "mnuLogs_Click")
        End Using
    End Sub

    ''' <summary>Sets frmMain's idle clock to the given seconds, running.</summary>
    Private Shared Sub SetIdle(ByVal frm As frmMain, ByVal seconds As Integer)
        Dim sw As New Stopwatch
        ' The Stopwatch's private elapsed count is in units of Stopwatch.Frequency, so seconds
        ' times Frequency presets it. For example, 61 seconds at a frequency of 10,000,000 gives
        ' 610,000,000. Starting it then counts on from that value.
        GetType(Stopwatch).GetField("elapsed", Flags).SetValue(sw, seconds * Stopwatch.Frequency)
        sw.Start()
        frm.GetType().GetField("idleTime", Flags).SetValue(frm, sw)
    End Sub

    <Fact>
    Public Sub AutoLogOutComesAfterTheSetMinutesIdle()
        Using frm As frmMain = NewMain()
            ' Auto log-out is set to one minute. Recording runs until the control's Length reaches
            ' 1000, then pauses so an open dictation holds audio.
            CConfig.iAutoLogOut = 1
            CConfig.bLogin = True
            frm.StudioControl1.Record()
            While frm.StudioControl1.Length < 1000
                Application.DoEvents()
            End While
            frm.StudioControl1.Pause()
            Dim dictation As String = frm.StudioControl1.FileName
            ' Ten idle seconds is under the minute, so the update tick must not start tmrAutoOut.
            SetIdle(frm, 10)
            Click(frm, "tmrUpdate_Tick")
            Assert.False(frm.tmrAutoOut.Enabled)
            ' Sixty-one seconds is past the minute, so the tick starts tmrAutoOut. The callback
            ' records whether the form was hidden when login was asked, and the loop waits for the
            ' timer to finish.
            SetIdle(frm, 61)
            Dim hidden As Boolean
            Answer("frmLogin", "btnOK", Sub(f)
                                            hidden = Not frm.Visible
                                            CType(f, frmLogin).txtPassword.Text = "pw"
                                        End Sub)
            Click(frm, "tmrUpdate_Tick")
            While frm.tmrAutoOut.Enabled
                Application.DoEvents()
            End While
            Assert.True(hidden)
            ' saved as open: its audio, and its length in the data kept in it
            Dim saved As New DictationData
            Assert.True(saved.ReadFromFile(dictation) And saved.DataSeconds >= 1)
            Assert.True(New FileInfo(dictation).Length > 22050)
            Assert.True(frm.Visible And frm.StudioControl1.InProcess)
            ' After logging back in, a different dictation file is open.
            Assert.NotEqual(dictation, frm.StudioControl1.FileName)
        End Using
    End Sub

    ''' <summary>Serves the version file for http://downloads.example/ without a network.</summary>
    Private Class VersionFile
        Inherits WebRequest
        Implements IWebRequestCreate
        ''' <summary>
        ''' The text served to every request, set by CheckForUpdate before each call.
        ''' </summary>
        Public Shared Text As String = ""

        ''' <summary>
        ''' The single registered instance handles every request under its prefix. GetResponse gives
        ''' a new Response whose stream holds Text encoded as ASCII.
        ''' </summary>
        Public Function Create(ByVal uri As Uri) As WebRequest Implements IWebRequestCreate.Create
            Return Me
        End Function

        Public Overrides Function GetResponse() As WebResponse
            Return New Response()
        End Function

        ''' <summary>
        ''' The base WebRequest versions of these properties throw, so each one gets a plain value.
        ''' </summary>
        Public Overrides Property Headers As New WebHeaderCollection
        Public Overrides Property Method As String = "GET"
        Public Overrides Property Credentials As ICredentials
        Public Overrides Property Proxy As IWebProxy

        Private Class Response
            Inherits WebResponse
            Public Overrides Function GetResponseStream() As Stream
                Return New MemoryStream(System.Text.Encoding.ASCII.GetBytes(VersionFile.Text))
            End Function
        End Class
    End Class

    Private Shared Function CheckForUpdate(ByVal frm As frmMain, ByVal served As String) As Boolean
        ' A Static local is initialized only once, so the prefix is registered once however many
        ' tests call this; later calls only change the served text.
        Static registered As Boolean = WebRequest.RegisterPrefix("http://downloads.example/", New VersionFile())
        VersionFile.Text = served
        ' Invoke returns Object, and the boxed Boolean from CheckForUpdate is converted on return.
        Return Invoke(frm, "CheckForUpdate")
    End Function

    <Fact>
    Public Sub CheckForUpdateComparesVersionsNotText()
        Using frm As frmMain = NewMain(False)
            Dim mine As Version = GetType(frmMain).Assembly.GetName().Version
            ' The served version must be compared as a version, not as text. If the program were
            ' 4.9, then "4.19" is newer even though it sorts first as text. A trailing line break
            ' is tolerated, an equal version is not newer, and text that does not parse means no
            ' update.
            Assert.True(CheckForUpdate(frm, String.Format("{0}.{1}", mine.Major, mine.Minor + 10)))
            Assert.True(CheckForUpdate(frm, (mine.Major + 10).ToString() & ".0" & vbCrLf))
            Assert.False(CheckForUpdate(frm, mine.ToString()))
            Assert.False(CheckForUpdate(frm, "not a version"))
        End Using
    End Sub

    <Fact>
    Public Sub ANewerVersionStartsTheUpdaterAndTheProgramCloses()
        ' The form is not in a Using block because updating disposes it. The updater file is a
        ' shell script that creates the started file, so it can be seen that the program ran it.
        Dim frm As frmMain = NewMain(False)
        Dim started As String = Path.Combine(AppPath, "started")
        File.WriteAllText(Path.Combine(AppPath, "GearDictateUpdater.exe"), "#!/bin/sh" & vbLf & "touch '" & started & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(AppPath, "GearDictateUpdater.exe")).WaitForExit()
        ' Sets the served version to 99.0, so the menu command finds a newer version. Answering
        ' Update closes the program, and the loop then waits up to ten seconds for the script's
        ' file.
        CheckForUpdate(frm, "99.0")
        Answer("frmUpdater", "btnUpdate")
        Click(frm, "mnuCheckUpdates_Click")
        Assert.True(frm.IsDisposed)
        Dim until As Date = Now.AddSeconds(10)
        While Not File.Exists(started) AndAlso Now < until
            Threading.Thread.Sleep(50)
        End While
        Assert.True(File.Exists(started))
    End Sub

    <Fact>
    Public Sub ClosingAsksAboutIncompleteDictationsKeepsTheLockWhenCancelledAndSavesTheLocation()
        Dim frm As frmMain = NewMain()
        AddIncomplete()
        ' _appInstance holds the object whose private disposed flag shows whether the program's
        ' lock has been released.
        Dim lock As Object = Field(frm, "_appInstance")
        Answer("MessageBoxForm", "No")
        ' Answering No to the question about unfinished dictations cancels the close: the form
        ' survives, the dialog flag is cleared and the lock is kept.
        frm.Close()
        Assert.False(frm.IsDisposed)
        Assert.False(Field(frm, "IsDialogDisplay"))
        Assert.False(Field(lock, "disposed"))

        frm.Location = New Point(40, 50)
        Answer("MessageBoxForm", "Yes")
        ' Answering Yes lets the close finish, which disposes the form, releases the lock and
        ' writes the window's position to the saved configuration.
        frm.Close()
        Assert.True(frm.IsDisposed)
        Assert.True(Field(lock, "disposed"))
        Dim saved As New SystemConfig()
        SystemConfig.ReadConfiguration(saved)
        Assert.Equal(New Point(40, 50), saved.CUser(0).StartLocation)
    End Sub

    <Fact>
    Public Sub AlertsShowTheNoticeAndPlayThePromptTheUserNamed()
        Using frm As frmMain = NewMain(False)
            Dim prompt As String = Path.Combine(AppPath, "record.wav")
            ' The prompt is 1600 zero bytes of 8000 Hz 16-bit mono audio: 1600 / 2 = 800 samples,
            ' and 800 / 8000 = 0.1 s.
            File.WriteAllBytes(prompt, ConverterTests.WaveBytes(8000, 16, 1, New Byte(1599) {}))
            Dim record As AlertConfig = CCurrent.Alerts(PromptPlayer.AlertConstants.Record)
            ' With SystemTray set, the Record alert shows its name in a persisting on-screen
            ' notice, and the alert player is given the user's prompt path.
            record.SystemTray = True
            record.PromptPath = prompt
            Invoke(frm, "Alert", PromptPlayer.AlertConstants.Record, False)
            Dim osd As frmOnScreenDisplay = GearDictate4.My.MyProject.Forms.frmOnScreenDisplay
            Assert.True(osd.Visible And osd.Persist)
            Assert.Equal(record.AlertName, osd.lblTitle.Text)
            Assert.Equal(prompt, Field(Field(frm, "alertPlayer"), "_Prompt"))

            ' A Ready alert, whose settings were not changed, hides the notice again.
            Invoke(frm, "Alert", PromptPlayer.AlertConstants.Ready, False)
            Assert.False(osd.Visible)
        End Using
    End Sub

End Class
