Imports System.Drawing
Imports System.Reflection
Imports GearDictate4
Imports SpMikeCtrl

''' <summary>SpeechMike, foot pedals, DirectRec and the barcode hook drive frmMain's mapped
''' functions. Mapped function 9 (route + complete) marks Boundry; with a dialog displayed it does
''' nothing else, so it shows which mapping an event took.</summary>
Public Class DeviceTests
    Implements IDisposable

    ''' <summary>
    ''' The members of frmMain reached by reflection are non-public instance ones.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    Private ReadOnly _main As frmMain
    Private ReadOnly _spmFile As String

    ''' <summary>
    ''' Each test gets a fresh program folder. GD_STUB_SPEECHMIKE names speechmike.txt there;
    ''' Connect writes the model to it and Press appends events.
    ''' </summary>
    Public Sub New()
        StartTests.NewAppPath()
        _spmFile = Path.Combine(AppPath, "speechmike.txt")
        Environment.SetEnvironmentVariable("GD_STUB_SPEECHMIKE", _spmFile)
        _main = New frmMain()
        Dim window As IntPtr = _main.Handle ' BeginInvoke needs the window
        ' Boundry is shared program state set by mapped function 9, so each test starts it at 0.
        Boundry = 0
    End Sub

    ''' <summary>
    ''' Closes the audio and the SpeechMike before disposing the window. It then clears both
    ''' environment variables so a later test does not pick up this test's files.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        _main.StudioControl1.SafeCloseAudio()
        CallMain("DeActivateSpeechMike")
        _main.Dispose()
        Environment.SetEnvironmentVariable("GD_STUB_SPEECHMIKE", Nothing)
        Environment.SetEnvironmentVariable("GD_STUB_PEDAL", Nothing)
    End Sub

    Private Function CallMain(ByVal name As String, ParamArray args As Object()) As Object
        Return Invoke(_main, name, args)
    End Function

    ''' <summary>A private field of frmMain; a WithEvents one is a property.</summary>
    Private Function Member(ByVal name As String) As Object
        Dim p As PropertyInfo = GetType(frmMain).GetProperty(name, Flags)
        If p IsNot Nothing Then Return p.GetValue(_main)
        ' GetField returns Nothing for an unknown name, so a misspelled name ends in a
        ' NullReferenceException.
        Return GetType(frmMain).GetField(name, Flags).GetValue(_main)
    End Function

    Private Sub SetMember(ByVal name As String, ByVal value As Object)
        ' Only fields are set, so a WithEvents member cannot be set this way.
        GetType(frmMain).GetField(name, Flags).SetValue(_main, value)
    End Sub

    ''' <summary>Plugs in a SpeechMike of the model and lets frmMain activate it.</summary>
    Private Sub Connect(ByVal lfh As Integer)
        ' WriteAllText overwrites the file, so the model number is its only line and earlier
        ' events are dropped before activation.
        File.WriteAllText(_spmFile, lfh & vbLf)
        CallMain("ActivateSpeechMike")
    End Sub

    Private Sub Press(ByVal e As spmControlDeviceEvent, ByVal done As Func(Of Boolean))
        ' Events are appended one per line by enum name. The assert fails, labelled with the
        ' event, if Pump returns False because done never became true.
        File.AppendAllText(_spmFile, e.ToString() & vbLf)
        Assert.True(Pump(done), e.ToString())
    End Sub

    Private Sub OpenDictation()
        ' Sets up the global user, dictation data, in-process folder and file name that
        ' NewDictation uses, and asserts that it succeeded.
        CCurrent = New UserConfig(True)
        CData = New DictationData()
        Directory.CreateDirectory(Path.Combine(AppPath, "InProcess"))
        CurrentFile = AppPath & "\InProcess\dictation.wav" ' as the program names it
        _main.StudioControl1.InitializeControl()
        Assert.True(_main.StudioControl1.NewDictation())
    End Sub

    <Fact>
    Public Sub SpeechMikeButtonsRecordAndStopWithTheLedFollowing()
        CConfig.iMicType = 4
        Connect(5282)
        Dim mike As SpeechMikeControl = DirectCast(Member("_spmikeControl"), SpeechMikeControl)
        ' The LED already reads stopped after activation, before any dictation is open.
        Assert.Equal(spmDisplayState.DS_STOP, mike.DisplayState(1))
        OpenDictation()
        Press(spmControlDeviceEvent.SPMCDE_REC_DN, Function() _main.StudioControl1.Mode = StudioControl.enumAudioMode.Record)
        ' While recording, the LED must show DS_REC_OVER.
        Assert.Equal(spmDisplayState.DS_REC_OVER, mike.DisplayState(1))
        Press(spmControlDeviceEvent.SPMCDE_STOP_DN, Function() mike.DisplayState(1) = spmDisplayState.DS_STOP) ' recording paused

        ' unplugged while recording: the recording stops and the user is told
        Press(spmControlDeviceEvent.SPMCDE_REC_DN, Function() _main.StudioControl1.Mode = StudioControl.enumAudioMode.Record)
        ' Deleting the file is the unplugging. The result of Answering must equal the single
        ' string "NA", and Pump must see the studio control leave Record mode.
        Assert.Equal({"NA"}, ConfigTests.Answering(Sub()
                                                        File.Delete(_spmFile)
                                                        Assert.True(Pump(Function() _main.StudioControl1.Mode <> StudioControl.enumAudioMode.Record))
                                                    End Sub))
    End Sub

    <Fact>
    Public Sub SpeechMikeButtonsGoToTheAudioNoteWhileItIsShown()
        CConfig.iMicType = 4
        Connect(5282)
        OpenDictation()
        ' With the note form shown, button events must drive its MM control and leave the main
        ' studio control out of Record mode.
        Dim note As frmAudioNote = Global.GearDictate4.My.MyProject.Forms.frmAudioNote
        note.Show()
        Try
            Press(spmControlDeviceEvent.SPMCDE_REC_DN, Function() note.MM.Mode = 527) ' MCI recording
            Assert.NotEqual(StudioControl.enumAudioMode.Record, _main.StudioControl1.Mode)
            Press(spmControlDeviceEvent.SPMCDE_STOP_DN, Function() note.MM.Mode = 525) ' MCI stopped
        Finally
            note.MM.FileName = "" ' no save question on closing
            note.Close()
            ' After the note closes, the My.Forms default main window instance is cleared.
            Global.GearDictate4.My.MyProject.Forms.frmMain = Nothing
        End Try
    End Sub

    ''' <summary>lfh 0: no device (product id 0). Each row is one branch of frmMain's SpeechMike handler.</summary>
    <Theory>
    <InlineData(1, 0, "SPMCDE_REC_DN", "SPMap.RecButton", True)>
    <InlineData(2, 0, "SPMCDE_REC_DN", "SPMap.RecButton", False)>
    <InlineData(1, 0, "SPMCDE_FORWARD_DN", "SPMap.RewindButton", True)>
    <InlineData(4, 0, "SPMCDE_FORWARD_DN", "SPMap.RewindButton", False)>
    <InlineData(4, 0, "SPMCDE_PAUSE_DN", "SPMap.PlayPauseButton", True)>
    <InlineData(1, 0, "SPMCDE_PAUSE_DN", "SPMap.PlayPauseButton", False)>
    <InlineData(2, 0, "SPMCDE_PLAY_DN", "SPMap.PlayPauseButton", False)>
    <InlineData(1, 0, "SPMCDE_PHONE_HUNGUP", "SPMap.MicHookUp", True)>
    <InlineData(3, 0, "SPMCDE_PHONE_HUNGUP", "SPMap.MicHookUp", False)>
    <InlineData(2, 2330, "SPMCDE_BACKWARD_DN", "FPMap.Left", True)>
    <InlineData(2, 6212, "SPMCDE_BACKWARD_DN", "FPMap.Center", True)>
    <InlineData(1, 255, "SPMCDE_REC_DN", "SPMap.RecButton", False)>
    Public Sub SpeechMikeEventsTakeTheMappingOfTheMicTypeOrProduct(ByVal micType As Integer, ByVal lfh As Integer, ByVal eventName As String, ByVal map As String, ByVal mapped As Boolean)
        ' With lfh 0, Connect is skipped and the handler runs with no device, so the mapping taken
        ' depends on micType alone.
        CConfig.iMicType = micType
        If lfh > 0 Then Connect(lfh)
        Dim parts As String() = map.Split("."c)
        ' The map name is split at the dot. For "FPMap.Left", CConfig's FPMap field is read and
        ' its Left field is set to the route-and-complete function.
        Dim target As Object = GetType(SystemConfig).GetField(parts(0)).GetValue(CConfig)
        target.GetType().GetField(parts(1)).SetValue(target, CInt(MapConstants.mpcDefRoute))
        SetMember("IsDialogDisplay", True)
        ' Calls the handler directly, with 1 as its first argument and the event parsed from its
        ' enum name, so no event file is written.
        CallMain("_spmikeControl_SPMEventButton", 1, [Enum].Parse(GetType(spmControlDeviceEvent), eventName))
        ' Boundry becomes 1 only if the event went through the map that was set, so rows with
        ' mapped False show that another map was taken.
        Assert.Equal(If(mapped, 1, 0), Boundry)
    End Sub

    <Fact>
    Public Sub UsbPedalsRunTheirMappedFunctions()
        Dim pedal As String = Path.Combine(AppPath, "pedal.txt")
        ' The file named by GD_STUB_PEDAL starts empty and receives one line per pedal change.
        File.WriteAllText(pedal, "")
        Environment.SetEnvironmentVariable("GD_STUB_PEDAL", pedal)
        CConfig.iFootPedalType = 1
        CConfig.FPMap.Center = MapConstants.mpcDefRoute
        SetMember("IsDialogDisplay", True)
        CallMain("SetUpPedals")
        File.AppendAllText(pedal, "CenterDown" & vbLf & "CenterUp" & vbLf)
        Assert.True(Pump(Function() Boundry = 1))
        ' Center is remapped to play and Left to route-and-complete, so the second Boundry of 1
        ' can only come from the left pedal.
        Boundry = 0
        CConfig.FPMap.Center = MapConstants.mpcPlay
        CConfig.FPMap.Left = MapConstants.mpcDefRoute
        File.AppendAllText(pedal, "LeftDown" & vbLf)
        Assert.True(Pump(Function() Boundry = 1))
        ' The pedal listener is disposed here; the class's Dispose does not touch it.
        DirectCast(Member("_footPedalListener"), FootPedalListener).Dispose()
    End Sub

    <Fact>
    Public Sub PedalTesterLightsThePressedPedal()
        Dim pedal As String = Path.Combine(AppPath, "pedal.txt")
        File.WriteAllText(pedal, "")
        Environment.SetEnvironmentVariable("GD_STUB_PEDAL", pedal)
        Using tester As New frmFootPedalTester With {.PedalType = 1}
            tester.Show()
            File.AppendAllText(pedal, "RightDown" & vbLf)
            ' The right pedal's box must turn red while the pedal is down and gray after it is
            ' released.
            Assert.True(Pump(Function() tester.pbxRight.BackColor = Color.Red))
            File.AppendAllText(pedal, "RightUp" & vbLf)
            Assert.True(Pump(Function() tester.pbxRight.BackColor = Color.Gray))
            tester.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DirectRecButtonsRunTheirMappedFunctions()
        CallMain("ActivateDirecRec")
        Dim directRec As DirectRec = DirectCast(Member("_dirrecCtl"), DirectRec)
        Assert.Equal(0, directRec.DrInitialize()) ' DR_ERROR_SUCCESS, no device
        ' The button message number is read from DirectRec's private static field rather than
        ' repeated here.
        Dim message As Integer = CInt(GetType(DirectRec).GetField("WM_DVR_BUTTON_INDEX", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing))
        SetMember("IsDialogDisplay", True)
        ' The SDK posts the button to the subclassed window: index down (1) runs function 9.
        GetType(DirectRec).GetMethod("WindowProc", Flags).Invoke(directRec, New Object() {IntPtr.Zero, message, 1, 7})
        ' Boundry 1 shows that the down index reached function 9.
        Assert.Equal(1, Boundry)
        directRec.Dispose()
    End Sub

    <Fact>
    Public Sub BarcodeScanIsGatheredFromTheKeyHooksMessages()
        Using hook As New KBHook(_main.Handle.ToInt32())
        End Using
        _main.btnMin.Enabled = False ' in the tray
        ' Sends each message straight into the main window's DefWndProc, with the character or 0
        ' in wParam and zero in lParam.
        Dim post As Action(Of Integer, Integer) = Sub(msg, wParam) CallMain("DefWndProc", Message.Create(_main.Handle, msg, New IntPtr(wParam), IntPtr.Zero))
        SetMember("IsDialogDisplay", True)
        post(WMBCStart, 0) ' a dialog not waiting for input takes no scan
        ' With IsDialogDisplay True, the start message leaves IsWaitingForScan False.
        Assert.False(CBool(Member("IsWaitingForScan")))
        SetMember("IsDialogDisplay", False)
        post(WMBCStart, 0)
        ' Each WMGotChar appends its character, so "A" then "7" give "A7".
        post(WMGotChar, AscW("A"c))
        post(WMGotChar, AscW("7"c))
        Assert.Equal("A7", Member("scanBuffer").ToString())
        SetMember("IsWaitingForInput", True) ' the scan goes to the input form, not to a new dictation
        post(WMBCEnd, 0)
        ' The end message ends the wait for a scan.
        Assert.False(CBool(Member("IsWaitingForScan")))
    End Sub

End Class
