' Partial frmConfiguration code that moves settings between the global CConfig object and the
' configuration form's controls. It also holds handlers for viewing logs, deleting the key file,
' showing the password and encryption controls, and context help. CloneConfigs copies the color
' scheme, convert format, pedal map, SpeechMike map and user list. PopulateSystemConfigData and
' PopulateUserConfigData then fill the controls from CConfig and those copies, and SaveUserConfig
' and SaveGlobalConfig write the controls and copies back. FPSaveandLoad and SMSaveAndLoad let one
' set of combo boxes edit two mappings, chosen by the up/down radio buttons. CloneConfigs must run
' before PopulateSystemConfigData, and the fill routines must load the combos before any saved
' SelectedIndex is applied.
Imports System.IO

Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

    Private Sub btnDeleteKey_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles btnDeleteKey.HelpRequested
        DisplayHelp.ShowHelp("Config_DeleteKey")
    End Sub

    Private Sub btnCurrentLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurrentLog.Click
        ' Today's log is named from the date: the month abbreviation in the current culture, a
        ' two-digit day and a four-digit year, under AppPath\Logs. If no such file exists the
        ' click does nothing.
        Dim sFile As String = String.Format("{0}\Logs\{1}.txt", AppPath, Format(Now, "MMMddyyyy"))
        If File.Exists(sFile) Then ApplicationTrace.StartProcess("notepad.exe", sFile)
    End Sub

    ''' <summary>
    ''' One help topic serves all three log buttons and their label.
    ''' </summary>
    Private Sub btnCurrentLog_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles btnFileTransferLog.HelpRequested, btnPreviousLog.HelpRequested, btnCurrentLog.HelpRequested, lblLogButtons.HelpRequested
        DisplayHelp.ShowHelp("Config_ShowLogs")
    End Sub

    ''' <summary>
    ''' Deletes the file named in txtKeyFile. The box is cleared only after a successful delete. If
    ''' the delete throws, the exception is swallowed and the path stays in the box.
    ''' </summary>
    Private Sub btnDeleteKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteKey.Click
        Try
            If File.Exists(txtKeyFile.Text) Then
                File.Delete(txtKeyFile.Text)
                txtKeyFile.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnFileTransferLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileTransferLog.Click
        ' The transfer log takes a TRD prefix, and its "d" format gives the day without a leading
        ' zero, so the name differs from the current-log pattern on days one to nine.
        Dim sFile As String = String.Format("{0}\Logs\TRD{1}.txt", AppPath, Format(Now, "MMMdyyyy"))
        If File.Exists(sFile) Then ApplicationTrace.StartProcess("notepad.exe", sFile)
    End Sub

    Private Sub btnPreviousLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviousLog.Click
        ' Hands the Logs folder path itself, rather than a file, to StartProcess, and only if the
        ' folder exists.
        If Directory.Exists(Path.Combine(AppPath, "Logs")) Then ApplicationTrace.StartProcess(Path.Combine(AppPath, "Logs"))
    End Sub

    Private Sub chkConfigPass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConfigPass.CheckedChanged
        ' The password box is visible only while locking is checked. Its text is still saved by
        ' SaveGlobalConfig when hidden.
        txtConfigPass.Visible = chkConfigPass.Checked
    End Sub

    Private Sub chkConfigPass_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles chkConfigPass.HelpRequested, txtConfigPass.HelpRequested
        DisplayHelp.ShowHelp("Config_Password")
    End Sub

    Private Sub chkEncrypted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEncrypted.CheckedChanged
        ' The encryption group box is shown only while encryption is checked.
        gbxEncryption.Visible = chkEncrypted.Checked
    End Sub

    Private Sub chkEncrypted_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles txtKeyFile.HelpRequested, chkEncrypted.HelpRequested, lblKeyFile.HelpRequested
        DisplayHelp.ShowHelp("Config_Encrypt")
    End Sub

    Private Sub gbxLogging_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles nudLogPurge.HelpRequested, lblLogPurge.HelpRequested
        DisplayHelp.ShowHelp("Config_LogPurge")
    End Sub

    Private Sub nudAutoLogOut_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles nudAutoLogOut.HelpRequested, lblAutoLogOut.HelpRequested
        DisplayHelp.ShowHelp("Config_AutoLogOut")
    End Sub

    ''' <summary>
    ''' Deep copies are taken so the form edits these objects and not CConfig's own.
    ''' SaveGlobalConfig later clones the pedal, SpeechMike and user copies back into CConfig and
    ''' copies the convert format field by field. Run this before PopulateSystemConfigData, which
    ''' reads ClonedColorScheme and ClonedUser.
    ''' </summary>
    Private Sub CloneConfigs()
        ClonedColorScheme = CType(CConfig.ColorScheme.Clone, ColorConfig)
        ClonedConvertFormat = CType(CConfig.ConvertFormat.Clone, WaveFormat)
        ClonedFPMap = CType(CConfig.FPMap.Clone, SystemConfig.FootPedalMap)
        ClonedSPMap = CType(CConfig.SPMap.Clone, SystemConfig.SpeechMicMap)
        ' A fresh list holds a clone of each user, so adding to or editing ClonedUser leaves
        ' CConfig.CUser untouched until saved.
        ClonedUser = New List(Of UserConfig)
        For Each CU As UserConfig In CConfig.CUser
            ClonedUser.Add(CType(CU.Clone, UserConfig))
        Next
    End Sub

    Private Sub FootPedalFill()
        ' The four pedal combos get the same entries in the same order.
        Dim Pedal() As ComboBox = {cmbLeftPedal, cmbCenterPedal, cmbRightPedal, cmbSpecialPedal}
        For Each ThisOne As ComboBox In Pedal
            ' Entry position is the value stored in the pedal map: Pause is 0 and End Dictation is
            ' 14. Reordering or inserting entries changes what stored configurations mean. Items
            ' are appended without clearing, so a second call would add a second set of fifteen.
            ThisOne.Items.Add("Pause")
            ThisOne.Items.Add("Play")
            ThisOne.Items.Add("Record")
            ThisOne.Items.Add("Rewind")
            ThisOne.Items.Add("Fast Forward")
            ThisOne.Items.Add("Toggle Record Mode")
            ThisOne.Items.Add("Insert Normal")
            ThisOne.Items.Add("Insert Text Note")
            ThisOne.Items.Add("No Operation")
            ThisOne.Items.Add("Send to Default Route")
            ThisOne.Items.Add("Save as Incomplete")
            ThisOne.Items.Add("Home")
            ThisOne.Items.Add("To End")
            ThisOne.Items.Add("Toggle Priority")
            ThisOne.Items.Add("End Dictation")
        Next
    End Sub

    ''' <summary>
    ''' One set of four combos edits two mappings. The plain fields (Left, Center, Right, Special)
    ''' pair with rbnPedalDown, and the Up fields pair with rbnPedalUp. When loading, the combos
    ''' still show the other mapping, so those values are stored before the newly chosen mapping is
    ''' loaded. With SaveOnly, the combos are stored into the mapping whose radio is selected and
    ''' nothing is reloaded.
    ''' </summary>
    Private Sub FPSaveandLoad(Optional ByVal SaveOnly As Boolean = False)
        ' And binds tighter than Or, so this reads (Up checked and not SaveOnly) or (SaveOnly and
        ' Down checked). Both cases mean the combos currently hold the plain mapping.
        If rbnPedalUp.Checked And Not SaveOnly Or SaveOnly And rbnPedalDown.Checked() Then
            'SaveandLoad
            With ClonedFPMap
                .Left = cmbLeftPedal.SelectedIndex
                .Center = cmbCenterPedal.SelectedIndex
                .Right = cmbRightPedal.SelectedIndex
                .Special = cmbSpecialPedal.SelectedIndex
                If Not SaveOnly Then
                    cmbLeftPedal.SelectedIndex = .LeftUp
                    cmbCenterPedal.SelectedIndex = .CenterUp
                    cmbRightPedal.SelectedIndex = .RightUp
                    cmbSpecialPedal.SelectedIndex = .SpecialUp
                End If
            End With
        Else
            'Save and Load
            With ClonedFPMap
                ' Reached when switching to down, or saving while up is selected. Either way the
                ' combos hold the Up mapping.
                .LeftUp = cmbLeftPedal.SelectedIndex
                .CenterUp = cmbCenterPedal.SelectedIndex
                .RightUp = cmbRightPedal.SelectedIndex
                .SpecialUp = cmbSpecialPedal.SelectedIndex
                If Not SaveOnly Then
                    cmbLeftPedal.SelectedIndex = .Left
                    cmbCenterPedal.SelectedIndex = .Center
                    cmbRightPedal.SelectedIndex = .Right
                    cmbSpecialPedal.SelectedIndex = .Special
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Fills every system-level control from CConfig. The color scheme and user list come from the
    ''' clones, so CloneConfigs must run first. The combos must already be filled, since each
    ''' assignment sets a SelectedIndex.
    ''' </summary>
    Private Sub PopulateSystemConfigData()
        With CConfig
            txtArchiveDirectory.Text = .szArchive
            nudArchiveDays.Value = .iArchiveDays
            ' With no formats the combo is disabled, and SaveGlobalConfig then leaves RecordFormat
            ' unchanged, as it does while no entry is selected.
            If RecordingFormats.Count = 0 Then
                cmbRecFormat.Enabled = False
            Else
                For Each RF As RecordingFormat In RecordingFormats
                    cmbRecFormat.Items.Add(RF)
                    ' The last list entry whose RecordWave equals the stored format becomes
                    ' selected, so a match is found while items are added.
                    If .RecordFormat.Equals(RF.RecordWave) Then cmbRecFormat.SelectedIndex = cmbRecFormat.Items.Count - 1
                Next
                ' No entry matched, so the user is warned and RecordFormat is replaced by a new
                ' default WaveFormat. The list is then searched again for it. If the default is
                ' not in the list either, nothing is selected and SaveGlobalConfig leaves
                ' RecordFormat at that default.
                If cmbRecFormat.SelectedIndex = -1 Then
                    MessageBox.Show("The recording format in your configuration file, " & .RecordFormat.ToString & vbCrLf & _
                                    "does not match a valid recording format." & vbCrLf & vbCrLf & _
                                    "The recording format will be reset to the recommended default of" & vbCrLf & _
                                    "PCM, 11.025kHz, 16 bit, Mono" & vbCrLf & _
                                    "You can change the recording format in the System Configuration tab.", _
                                    "Recording Format", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    .RecordFormat = New WaveFormat

                    For Each RF As RecordingFormat In cmbRecFormat.Items
                        If .RecordFormat.Equals(RF.RecordWave) Then
                            cmbRecFormat.SelectedIndex = cmbRecFormat.Items.IndexOf(RF)
                            Exit For
                        End If
                    Next

                End If
            End If
            chkConvert.Checked = .bConvert
            With .ConvertFormat
                ' The converter control is loaded with the stored convert format so it can produce
                ' a display text. The text box keeps its previous contents when FormatText is
                ' empty.
                Acmcnv1.wFormatTag = .wFormatTag
                Acmcnv1.wBitsPerSample = .wBitsPerSample
                Acmcnv1.nSamplesPerSec = .nSamplesPerSec
                Acmcnv1.nChannels = .nChannels
                Acmcnv1.cbsize = .cbSize
                Acmcnv1.nAvgBytesPerSec = .nAvgBytesPerSec
                Acmcnv1.nBlockAlign = .nBlockAlign
                If Acmcnv1.FormatText.Length > 0 Then txtConvertFormat.Text = Acmcnv1.FormatText
            End With
            chkCheckForUpdates.Checked = .bAutoUpdate
            chkLogin.Checked = .bLogin

            chkLargerFont.Checked = .bLargeFont
            chkForceTopMost.Checked = .bTopMost
            ' The scheme is chosen by the rotate flag, so the two picture boxes show the colors
            ' for the current rotate setting.
            pbxUpperColor.BackColor = ClonedColorScheme.CurrentColorScheme(.bRotateColor).UpperColor
            pbxLowerColor.BackColor = ClonedColorScheme.CurrentColorScheme(.bRotateColor).LowerColor
            chkRotateColors.Checked = .bRotateColor
            ' User names are added in ClonedUser order, so a combo index equals a ClonedUser
            ' index. UserGuid and UserIndex record the logged-in user. If no GUID matches, both
            ' keep their previous values.
            For i As Integer = 0 To ClonedUser.Count - 1
                cmbUserName.Items.Add(ClonedUser(i).UserName)
                If ClonedUser(i).UserGuid = CCurrent.UserGuid Then
                    UserGuid = CCurrent.UserGuid
                    UserIndex = i
                End If
            Next
            cmbMicrophoneType.SelectedIndex = .iMicType
            chkClipping.Checked = .bCheapSC
            chkSpeechMikeBlink.Checked = .bSpeechMikeBlinking

            ' The SpeechMike combos start with the plain mapping fields, the set SMSaveAndLoad
            ' pairs with rbnMicDown.
            With .SPMap
                cmbInsertOverwrite.SelectedIndex = .InsertButton
                cmbInstruction.SelectedIndex = .InstructButtonDown
                cmbEOL.SelectedIndex = .EOLButton
                cmbRewind.SelectedIndex = .RewindButton
                cmbFF.SelectedIndex = .FFButton
                cmbRecord.SelectedIndex = .RecButton
                cmbPlay.SelectedIndex = .PlayPauseButton
                cmbF1.SelectedIndex = .SMFunc1ButtonDwn
                cmbF2.SelectedIndex = .SMFunc2ButtonDwn
                cmbF3.SelectedIndex = .SMFunc3ButtonDwn
                cmbF4.SelectedIndex = .SMFunc4ButtonDwn
                cmbTriggerSwitch.SelectedIndex = .MicHookUp
            End With

            chkHook.Checked = .bHooked
            ' Stored values 0 to 7 each select one radio button. Any other value leaves the radio
            ' group as it was.
            Select Case .iFootPedalType
                Case 0
                    rbnNoPedal.Checked = True
                Case 1
                    rbnGenericUSB.Checked = True
                Case 2
                    rbnDACUSB.Checked = True
                Case 3
                    rbnGenericSerial.Checked = True
                Case 4
                    rbnDACSerial.Checked = True
                Case 5
                    rbnDACFourPedal.Checked = True
                Case 6
                    rbnPhilipsHandPedal.Checked = True
                Case 7
                    rbnPhilips2330.Checked = True
            End Select
            ' NumericUpDown.Value throws if the stored number lies outside the control's Minimum
            ' and Maximum. The same holds for the other up-down assignments here.
            SerialPortUpDown.Value = .iFootCom

            ' The pedal combos also start with the plain fields, the set FPSaveandLoad pairs with
            ' rbnPedalDown.
            With .FPMap
                cmbLeftPedal.SelectedIndex = .Left
                cmbCenterPedal.SelectedIndex = .Center
                cmbRightPedal.SelectedIndex = .Right
                cmbSpecialPedal.SelectedIndex = .Special
            End With
            txtFileNaming.Text = .szFileMapping
            chkOutputDemographics.Checked = .bOutputDemo
            chkOneRoute.Checked = .bSingleRouteNoDialog
            chkDefaultRoute.Checked = .bDefRoute
            chkAlwaysDisplayDaemon.Checked = .bDisplayDaemon
            chkConfigPass.Checked = .bLockConfig
            txtConfigPass.Text = .szConfigPass
            nudAutoLogOut.Value = .iAutoLogOut
            nudLogPurge.Value = .iLogDays
            chkEncrypted.Checked = .bEncrypt
            txtKeyFile.Text = .szEncryptKey
        End With
    End Sub

    ''' <summary>
    ''' Fills the user controls from the cloned user selected in cmbUserName. With no selection, the
    ''' index -1 makes the list lookup throw, so a user must be selected before calling.
    ''' </summary>
    Private Sub PopulateUserConfigData()
        With ClonedUser(cmbUserName.SelectedIndex)
            txtUserID.Text = .UserID.ToString
            txtTemplatePath.Text = .UserTemplatePath
            chkAppendMode.Checked = .AppendMode
            ' Append mode forces insert mode off on screen. Otherwise the stored insert flag is
            ' shown.
            If .AppendMode Then chkInsertMode.Checked = False Else chkInsertMode.Checked = .InsertMode
            chkPlayNotification.Checked = .PlayNotification
            chkProtected.Checked = .ProtectedMode
            AlertsGridView.AutoGenerateColumns = False
            ' The alert grid binds straight to the clone's Alerts, so grid edits change the clone
            ' without going through SaveUserConfig.
            AlertsGridView.DataSource = .Alerts

            Select Case .StartMode
                Case UserConfig.enumStartupMode.FullSize
                    rbnFullSize.Checked = True
                Case UserConfig.enumStartupMode.SlimMode
                    rbnSlimMode.Checked = True
                Case UserConfig.enumStartupMode.SystemTray
                    rbnSystemTray.Checked = True
            End Select

            ' The template list reads txtTemplatePath, so it must be rebuilt after that box is set
            ' above.
            PopulateTemplateList()
            chkDisplayHours.Checked = .DisplayWithHours

            Select Case .AudioCueType
                Case UserConfig.enumCueType.SingleRewind
                    rbnSingle.Checked = True
                Case UserConfig.enumCueType.ContinuousRewind
                    rbnCont.Checked = True
                Case UserConfig.enumCueType.ProportionalRewind
                    rbnProp.Checked = True
                ' Unknown cue types fall back to single rewind.
                Case Else
                    rbnSingle.Checked = True
            End Select
            nudRewindFFInc.Value = .AudioSeekInt

            chkEnableSilenceDetection.Checked = .EnableSilenceDetection
            ' The 16-bit amplitude threshold is shown as a percentage: 16384 / 32767 * 100 is
            ' about 50.
            SilenceThresholdRamp.Value = .SilenceThreshold / 32767 * 100
            ' Milliseconds become seconds: 1500 shows as 1.5.
            nudSilentLength.Value = .SilenceMinLength / 1000

            chkEnableVAR.Checked = .EnableVAR

            nudMinDictationSize.Value = .MinDictationSize / 1000
            ' Milliseconds become hours: 7,200,000 / 1000 / 60 / 60 is 2.
            nudMaxDictationSize.Value = .MaxDictationSize / 1000 / 60 / 60
            chkEnforceMax.Checked = .EnforceMaxSize

            ' Stored volumes are five times the slider position, so 50 places the slider at 10.
            MicVolume.Position = .MicrophoneVolume / 5
            SpeakerVolume.Position = .SpeakerVolume / 5

            ' Demographics go through a BindingSource over the clone's DemographicSetup, so grid
            ' edits land in the clone.
            DemoBindingSource.DataSource = .DemographicSetup
            DemographicsDataView.AutoGenerateColumns = False
            DemographicsDataView.DataSource = DemoBindingSource
        End With
    End Sub

    Private Sub PopulateTemplateList()
        ' Rebuilds the list each call, so switching users does not leave another user's templates
        ' shown.
        TemplateList.Clear()

        ' With an empty path, or one whose folder is gone, the list stays cleared.
        If txtTemplatePath.Text.Length > 0 AndAlso IO.Directory.Exists(txtTemplatePath.Text) Then
            Dim di As New IO.DirectoryInfo(txtTemplatePath.Text)
            For Each file As IO.FileInfo In di.GetFiles
                ' The extension is lowercased, so .WAV and .Wav files are listed too. Each item is
                ' keyed by full path, shows the file name and uses image 0.
                If IO.Path.GetExtension(file.FullName).ToLower = ".wav" Then
                    TemplateList.Items.Add(file.FullName, file.Name, 0)
                End If
            Next
            TemplateList.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Writes the form back into CConfig and returns True. False is returned only when the file
    ''' naming box has a validation error and the user picks Retry. Cancel instead restores the
    ''' saved mapping and the save goes on. The pedal and SpeechMike combos are captured through
    ''' their SaveOnly calls before the clones are copied back.
    ''' </summary>
    Private Function SaveGlobalConfig() As Boolean
        Dim ErrorText As String
        ErrorText = ErrorProvider1.GetError(txtFileNaming)
        If ErrorText.Length > 0 Then
            txtFileNaming.Focus()
            If MessageBox.Show("An error existing on the File Naming convention that requires correction before you can continue:" & vbCrLf & ErrorText, "Invalid File Mapping", MessageBoxButtons.RetryCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Retry Then
                Return False
            Else
                txtFileNaming.Text = CConfig.szFileMapping
            End If
        End If
        With CConfig
            .szArchive = txtArchiveDirectory.Text
            .iArchiveDays = nudArchiveDays.Value
            ' The recording format is written only when the combo is enabled and something is
            ' selected. The change warning appears only when a current dictation's format exists
            ' and differs.
            If cmbRecFormat.Enabled AndAlso cmbRecFormat.SelectedItem IsNot Nothing Then
                If CData IsNot Nothing Then
                    If CData.Format IsNot Nothing Then
                        If Not CData.Format.Equals(CType(cmbRecFormat.SelectedItem, RecordingFormat).RecordWave) Then
                            MessageBox.Show("Changes to the recording format will not take effect" & vbCrLf & _
                                            "until your next new dictation.", "Recording Format Changed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If

                    End If
                End If
                .RecordFormat = CType(cmbRecFormat.SelectedItem, RecordingFormat).RecordWave
            End If

            .bConvert = chkConvert.Checked
            ' The convert format is copied from ClonedConvertFormat field by field, not from the
            ' Acmcnv1 control.
            With .ConvertFormat
                .wFormatTag = ClonedConvertFormat.wFormatTag
                .wBitsPerSample = ClonedConvertFormat.wBitsPerSample
                .nSamplesPerSec = ClonedConvertFormat.nSamplesPerSec
                .nChannels = ClonedConvertFormat.nChannels
                .cbSize = ClonedConvertFormat.cbSize
                .nAvgBytesPerSec = ClonedConvertFormat.nAvgBytesPerSec
                .nBlockAlign = ClonedConvertFormat.nBlockAlign
            End With

            .bAutoUpdate = chkCheckForUpdates.Checked
            .bLogin = chkLogin.Checked
            .bLargeFont = chkLargerFont.Checked
            .bTopMost = chkForceTopMost.Checked
            ' Colors are taken from the picture boxes and stored into CConfig's own scheme, not
            ' into ClonedColorScheme.
            .ColorScheme.SetColorScheme(chkRotateColors.Checked, New ColorConfig.ColorMap(pbxUpperColor.BackColor, pbxLowerColor.BackColor))
            .bRotateColor = chkRotateColors.Checked
            ' The user list is rebuilt from new clones of ClonedUser, so further form edits do not
            ' reach the saved list. CCurrent is repointed at the new clone whose GUID matches
            ' UserGuid.
            .CUser = New List(Of UserConfig)
            For Each CU As UserConfig In ClonedUser
                .CUser.Add(CType(CU.Clone, UserConfig))
                If CU.UserGuid = UserGuid Then
                    CCurrent = .CUser(.CUser.Count - 1)
                End If
            Next
            .iMicType = cmbMicrophoneType.SelectedIndex
            .bCheapSC = chkClipping.Checked
            .bSpeechMikeBlinking = chkSpeechMikeBlink.Checked
            ' Captures the combos into the SpeechMike mapping of the selected radio before that
            ' map is cloned into CConfig.
            SMSaveAndLoad(True)
            .SPMap = CType(ClonedSPMap.Clone, SystemConfig.SpeechMicMap)
            ' The hook flag is kept only for microphone types 3 and 4. Every other type saves it
            ' as False.
            If .iMicType = 3 Or _
               .iMicType = 4 Then
                .bHooked = chkHook.Checked
            Else
                .bHooked = False
            End If
            .iFootPedalType = GetPedalType()
            .iFootCom = SerialPortUpDown.Value
            ' Captures the pedal combos into the mapping of the selected radio before the map is
            ' cloned into CConfig.
            FPSaveandLoad(True)
            .FPMap = CType(ClonedFPMap.Clone, SystemConfig.FootPedalMap)
            .szFileMapping = txtFileNaming.Text
            .bOutputDemo = chkOutputDemographics.Checked
            .bSingleRouteNoDialog = chkOneRoute.Checked
            .bDefRoute = chkDefaultRoute.Checked
            .bDisplayDaemon = chkAlwaysDisplayDaemon.Checked
            GetRoutes(TRDWizard1.RouteNames)
            .bLockConfig = chkConfigPass.Checked
            .szConfigPass = txtConfigPass.Text
            .iAutoLogOut = nudAutoLogOut.Value
            .iLogDays = nudLogPurge.Value
            .bEncrypt = chkEncrypted.Checked
            .szEncryptKey = txtKeyFile.Text
        End With
        Return True
    End Function

    ''' <summary>
    ''' Writes the user controls into ClonedUser at the given index. CConfig changes only when
    ''' SaveGlobalConfig later clones the list. The index must match the user whose data the
    ''' controls show.
    ''' </summary>
    Private Sub SaveUserConfig(ByVal UserIndex As Integer)
        With ClonedUser(UserIndex)
            ' CLng throws on an empty or non-numeric ID, and the remaining fields are then left
            ' unchanged.
            .UserID = CLng(txtUserID.Text)
            .UserName = cmbUserName.Items(UserIndex).ToString
            .UserTemplatePath = txtTemplatePath.Text
            .PlayNotification = chkPlayNotification.Checked
            .AppendMode = chkAppendMode.Checked
            .InsertMode = chkInsertMode.Checked
            .ProtectedMode = chkProtected.Checked


            ' If none of the startup radios is checked, full size is stored.
            If rbnSystemTray.Checked Then
                .StartMode = UserConfig.enumStartupMode.SystemTray
            ElseIf rbnSlimMode.Checked Then
                .StartMode = UserConfig.enumStartupMode.SlimMode
            Else
                .StartMode = UserConfig.enumStartupMode.FullSize
            End If

            .DisplayWithHours = chkDisplayHours.Checked

            If rbnProp.Checked Then
                .AudioCueType = UserConfig.enumCueType.ProportionalRewind
            ElseIf rbnCont.Checked Then
                .AudioCueType = UserConfig.enumCueType.ContinuousRewind
            Else
                .AudioCueType = UserConfig.enumCueType.SingleRewind
            End If
            .AudioSeekInt = nudRewindFFInc.Value

            .EnableSilenceDetection = chkEnableSilenceDetection.Checked
            ' Reverses the percentage display: 50 gives 0.5 * 32767.
            .SilenceThreshold = (CInt(SilenceThresholdRamp.Value) / 100) * 32767
            ' Seconds back to milliseconds: 1.5 gives 1500.
            .SilenceMinLength = CDbl(nudSilentLength.Value) * 1000

            .EnableVAR = chkEnableVAR.Checked

            .MinDictationSize = CDbl(nudMinDictationSize.Value) * 1000
            ' Hours back to milliseconds: 2 gives 7,200,000.
            .MaxDictationSize = CDbl(nudMaxDictationSize.Value) * 60 * 60 * 1000
            .EnforceMaxSize = chkEnforceMax.Checked

            ' Slider position back to stored volume: 10 gives 50.
            .MicrophoneVolume = MicVolume.Position * 5
            .SpeakerVolume = SpeakerVolume.Position * 5
        End With
    End Sub

    ''' <summary>
    ''' Works like FPSaveandLoad for the twelve SpeechMike combos. The plain fields (InsertButton,
    ''' InstructButtonDown and the rest, plus MicHookUp) pair with rbnMicDown, and the Up fields
    ''' plus MicHookUpRel pair with rbnMicUp. The combos are stored into the mapping they were
    ''' showing, then the other one is loaded unless SaveOnly is set.
    ''' </summary>
    Private Sub SMSaveAndLoad(Optional ByVal SaveOnly As Boolean = False)
        ' Parsed as (Up checked and not SaveOnly) or (SaveOnly and Down checked). Both mean the
        ' combos hold the plain mapping.
        If rbnMicUp.Checked And Not SaveOnly Or SaveOnly And rbnMicDown.Checked() Then
            'SaveandLoad
            With ClonedSPMap
                .InsertButton = cmbInsertOverwrite.SelectedIndex
                .InstructButtonDown = cmbInstruction.SelectedIndex
                .EOLButton = cmbEOL.SelectedIndex
                .RewindButton = cmbRewind.SelectedIndex
                .FFButton = cmbFF.SelectedIndex
                .RecButton = cmbRecord.SelectedIndex
                .PlayPauseButton = cmbPlay.SelectedIndex
                .SMFunc1ButtonDwn = cmbF1.SelectedIndex
                .SMFunc2ButtonDwn = cmbF2.SelectedIndex
                .SMFunc3ButtonDwn = cmbF3.SelectedIndex
                .SMFunc4ButtonDwn = cmbF4.SelectedIndex
                .MicHookUp = cmbTriggerSwitch.SelectedIndex
                If Not SaveOnly Then
                    cmbInsertOverwrite.SelectedIndex = .InsertButtonUp
                    cmbInstruction.SelectedIndex = .InstructButtonUp
                    cmbEOL.SelectedIndex = .EOLButtonUp
                    cmbRewind.SelectedIndex = .RewindButtonUp
                    cmbFF.SelectedIndex = .FFButtonUp
                    cmbRecord.SelectedIndex = .RecButtonUp
                    cmbPlay.SelectedIndex = .PlayPauseButtonUp
                    cmbF1.SelectedIndex = .SMFunc1ButtonUp
                    cmbF2.SelectedIndex = .SMFunc2ButtonUp
                    cmbF3.SelectedIndex = .SMFunc3ButtonUp
                    cmbF4.SelectedIndex = .SMFunc4ButtonUp
                    cmbTriggerSwitch.SelectedIndex = .MicHookUpRel
                End If
            End With
        Else
            'Save and Load
            With ClonedSPMap
                ' Reached when switching to down, or saving while up is selected, so the combos
                ' hold the Up mapping.
                .InsertButtonUp = cmbInsertOverwrite.SelectedIndex
                .InstructButtonUp = cmbInstruction.SelectedIndex
                .EOLButtonUp = cmbEOL.SelectedIndex
                .RewindButtonUp = cmbRewind.SelectedIndex
                .FFButtonUp = cmbFF.SelectedIndex
                .RecButtonUp = cmbRecord.SelectedIndex
                .PlayPauseButtonUp = cmbPlay.SelectedIndex
                .SMFunc1ButtonUp = cmbF1.SelectedIndex
                .SMFunc2ButtonUp = cmbF2.SelectedIndex
                .SMFunc3ButtonUp = cmbF3.SelectedIndex
                .SMFunc4ButtonUp = cmbF4.SelectedIndex
                .MicHookUpRel = cmbTriggerSwitch.SelectedIndex
                If Not SaveOnly Then
                    cmbInsertOverwrite.SelectedIndex = .InsertButton
                    cmbInstruction.SelectedIndex = .InstructButtonDown
                    cmbEOL.SelectedIndex = .EOLButton
                    cmbRewind.SelectedIndex = .RewindButton
                    cmbFF.SelectedIndex = .FFButton
                    cmbRecord.SelectedIndex = .RecButton
                    cmbPlay.SelectedIndex = .PlayPauseButton
                    cmbF1.SelectedIndex = .SMFunc1ButtonDwn
                    cmbF2.SelectedIndex = .SMFunc2ButtonDwn
                    cmbF3.SelectedIndex = .SMFunc3ButtonDwn
                    cmbF4.SelectedIndex = .SMFunc4ButtonDwn
                    cmbTriggerSwitch.SelectedIndex = .MicHookUp
                End If
            End With
        End If
    End Sub

    Private Sub SpeechMikeFill()
        ' All twelve SpeechMike combos get the same entries as the pedal combos, in the same
        ' order.
        Dim SMButtons() As ComboBox = {cmbInsertOverwrite, cmbInstruction, cmbEOL, cmbRewind, cmbFF, cmbRecord, cmbPlay, cmbF1, cmbF2, cmbF3, cmbF4, cmbTriggerSwitch}
        For Each ThisOne As ComboBox In SMButtons
            ' Entry position is the value stored in the SpeechMike map, from Pause at 0 to End
            ' Dictation at 14. Entries are appended, so calling this twice duplicates them.
            ThisOne.Items.Add("Pause")
            ThisOne.Items.Add("Play")
            ThisOne.Items.Add("Record")
            ThisOne.Items.Add("Rewind")
            ThisOne.Items.Add("Fast Forward")
            ThisOne.Items.Add("Toggle Record Mode")
            ThisOne.Items.Add("Insert Normal")
            ThisOne.Items.Add("Insert Text Note")
            ThisOne.Items.Add("No Operation")
            ThisOne.Items.Add("Send to Default Route")
            ThisOne.Items.Add("Save as Incomplete")
            ThisOne.Items.Add("Home")
            ThisOne.Items.Add("To End")
            ThisOne.Items.Add("Toggle Priority")
            ThisOne.Items.Add("End Dictation")
        Next
    End Sub

End Class
