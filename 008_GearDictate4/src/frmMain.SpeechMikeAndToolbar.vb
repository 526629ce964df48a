' Connects a SpeechMike control to the main form and wires the form's toolbar, menu and label
' clicks to dictation actions. ActivateSpeechMike creates the control once, picks the connected
' device whose LFH number fits the configured mic type, and stores that device's instance ID in
' _currentSPDevID. SetSMDeviceState drives that device's display only while _SMDeviceActive is set
' and the ID is positive, and DeActivateSpeechMike tears the control down. Button events from the
' control are routed by product ID and mic type to DoHardwareFunction as mapped function codes.
' Many toolbar handlers first let ShowHelp claim the click, then pause StudioControl1 and hold
' IsDialogDisplay True while a dialog or file step runs.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.IO
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Windows.Forms
Imports System.Media
Imports System.Management
Imports Velvavan.Audio
Imports Velvavan.HASP
Imports Velvavan.Gear.UI
Imports PiEHidDotNet

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'In this sub, we were ignoring the actual deviceinfo object into which we were leafing via the idevicecollection interface that is allllll over the spmDeviceCollection class...but there is no reason to be ignoring that object when dealing with the spmdeviceinfo implements.
    Private Sub ActivateSpeechMike()
        ' Creates the control only when the field is Nothing, which is on first use or after
        ' DeActivateSpeechMike has cleared it. It then scans the connected devices and keeps the
        ' instance ID of the first one whose LFH number belongs to the group selected by
        ' CConfig.iMicType. Any failure is logged rather than raised.
        Try

            'This control is not VB friendly. It uses ref int etc to div out device instances so have to use temp vars to set the control allocated dev ID
            'Thus far it does not do a both for sizing... just records ...also dont know what campus plug n play is doing... but need to set that menu BECAUSE
            'it seems to reactivate the arm flag on its own for insert/overwrite other devices. halting record of device but can so we so we need to work that out
            'with editor function and campus plug n play function 
            If _spmikeControl Is Nothing Then
                _spmikeControl = New SpMikeCtrl.SpeechMikeControlClass
                ' The handlers are attached before Initialize and Activate, so button and
                ' disconnect events that reach the form after activation go to the routing methods
                ' below.
                AddHandler _spmikeControl.SPMEventButton, AddressOf _spmikeControl_SPMEventButton
                AddHandler _spmikeControl.SPMEventDeviceDisconnected, AddressOf _spmikeControl_SPMEventDeviceDisconnected
                _spmikeControl.Initialize(True)
                _spmikeControl.Activate()
            End If

            'at this point we should look for connected devices if any and set on top display state
            If _spmikeControl.NumberOfDevices > 0 Then
                'right now we are looking for only one device so lets' set the device id'
                Dim spmdev As SpMikeCtrl.CSpmDeviceInfo
                ' Each pass stores the device's ID tentatively and keeps it with Exit For only
                ' when its LFH group matches the configured mic type. For example, with iMicType =
                ' 2 a device reporting LFH 6264 hits the second group and ends the loop with its
                ' ID kept. An LFH 6174 device matches the first group, fails the type test and
                ' falls through to the reset.
                For i As Int32 = 0 To _spmikeControl.NumberOfDevices - 1
                    spmdev = _spmikeControl.DeviceInfo(i)
                    Try
                        _currentSPDevID = spmdev.InstanceID
                        ' This is set for any enumerated device, because matching only decides
                        ' _currentSPDevID. With no match it stays True while the ID ends at 0, and
                        ' the display guards here and in SetSMDeviceState then skip the device.
                        _SMDeviceActive = True

                        'I had to change all of these constants as I could not figure out what is wrong! (temp work-around). See above.
                        ApplicationTrace.ToLog(String.Format("SpeechMike™ Device Activated. Model:{0} (LFH-{1}) Firmware Version:{2}", spmdev.DeviceTypeName, spmdev.LFHNumber, spmdev.FirmwareVersion))

                        ' Each Case lists the LFH numbers for one mic type, from 1 to 5. An LFH
                        ' number in no list, or in a list for another type, reaches the reset
                        ' after the Select.
                        Select Case spmdev.LFHNumber
                            Case 6174, 6184, 6274
                                If Definitions.CConfig.iMicType = 1 Then
                                    Exit For
                                End If
                            Case 6173, 6264, 6164, 6294, 6265
                                If Definitions.CConfig.iMicType = 2 Then
                                    Exit For
                                End If
                            Case 6284, 6200
                                If Definitions.CConfig.iMicType = 3 Then
                                    Exit For
                                End If
                            Case 5262, 5270, 5272, 5282, 5284, 3000
                                If Definitions.CConfig.iMicType = 4 Then
                                    Exit For
                                End If
                            Case 5274, 5276, 3010
                                If Definitions.CConfig.iMicType = 5 Then
                                    Exit For
                                End If
                        End Select
                        ' This is reached only when the device did not match, so a rejected device
                        ' never leaves its ID behind for the next pass or for the display calls.
                        _currentSPDevID = 0
                    Catch
                    End Try
                    spmdev = Nothing
                Next
                'set state per device if memory is a value
                Try
                    ' A zero ID means no device matched, so the stop display is sent only to a
                    ' selected device.
                    If _currentSPDevID > 0 Then
                        _spmikeControl.DisplayState(_currentSPDevID, SpMikeCtrl.spmDisplayState.DS_STOP)
                    End If

                Catch Ex As Exception
                    ApplicationTrace.ToLog("Change Display State Error: " + Ex.Message)
                End Try
            Else
                'no device connected
                _SMDeviceActive = False
            End If

        Catch ex As Exception
            ApplicationTrace.ToLog("Error Activating Speechmike™: " + ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only when activation found a device. It sets the display to stop where a device was
    ''' selected, then deactivates and deinitializes the control and drops the reference.
    ''' </summary>
    Private Sub DeActivateSpeechMike()
        Try
            If _SMDeviceActive Then
                ' The display step has its own Try, so a display failure is logged without
                ' stopping the deactivation that follows.
                Try
                    If _currentSPDevID > 0 Then
                        _spmikeControl.DisplayState(_currentSPDevID, SpMikeCtrl.spmDisplayState.DS_STOP)
                    End If
                Catch ex As Exception
                    ApplicationTrace.ToLog("Change Display State Error: " + ex.Message)
                End Try
                _spmikeControl.Deactivate()
                _spmikeControl.Deinitialize()
                _SMDeviceActive = False
                ' Clearing the field is what lets ActivateSpeechMike's Is Nothing test create and
                ' initialize a new control later.
                _spmikeControl = Nothing
            End If
        Catch ex As Exception
            ApplicationTrace.ToLog("DeActivate SpeechMike™ Error: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the recording state and record mode to a device display state. While recording,
    ''' CurrentRecordMode picks DS_REC_INS or DS_REC_OVER. When not recording, the result is DS_STOP
    ''' unless CConfig.bSpeechMikeBlinking is set, in which case the stop state also carries the
    ''' mode; for example, a non-insert mode gives DS_STOP_REC_OVER.
    ''' </summary>
    Private Sub SetSMDeviceState(ByVal InRecord As Boolean)
        Console.WriteLine(StudioControl1.Mode)
        Try
            ' Both conditions must hold, meaning a device was enumerated and one was selected by
            ' ActivateSpeechMike; otherwise nothing is sent.
            If _SMDeviceActive And _currentSPDevID > 0 Then
                'this will handle sm
                If InRecord Then
                    If StudioControl1.CurrentRecordMode = IAudioComponent.recordTargetMode.RecordInsert Then
                        _spmikeControl.DisplayState(_currentSPDevID, SpMikeCtrl.spmDisplayState.DS_REC_INS)
                    Else
                        _spmikeControl.DisplayState(_currentSPDevID, SpMikeCtrl.spmDisplayState.DS_REC_OVER)
                    End If
                Else
                    If Not CConfig.bSpeechMikeBlinking Then
                        _spmikeControl.DisplayState(_currentSPDevID, SpMikeCtrl.spmDisplayState.DS_STOP)
                    Else
                        If StudioControl1.CurrentRecordMode = IAudioComponent.recordTargetMode.RecordInsert Then
                            _spmikeControl.DisplayState(_currentSPDevID, SpMikeCtrl.spmDisplayState.DS_STOP_REC_INS)
                        Else
                            _spmikeControl.DisplayState(_currentSPDevID, SpMikeCtrl.spmDisplayState.DS_STOP_REC_OVER)
                        End If
                    End If

                End If
            End If
        Catch Ex As Exception
            ApplicationTrace.ToLog("Set SM Device State Error: " + Ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Raised whenever an event happens on the SpeechMike device
    ''' </summary>
    ''' <param name="lDeviceID"> ID of Device</param>
    ''' <param name="EventId">Type of Device Event</param>
    Private Sub _spmikeControl_SPMEventButton(ByVal lDeviceID As Int32, ByVal EventId As SpMikeCtrl.spmControlDeviceEvent)
        ' With Resume Next, a failing DeviceInfoFromId leaves myProductID at 0, so routing falls
        ' through to the mic-type and SPMap branches. A failing DoHardwareFunction also does not
        ' stop the handler.
        On Error Resume Next

        Console.WriteLine("SM Button Event - Device ID:{0} Event:{1}", lDeviceID, EventId)
        Dim myProductID As Int32 = _spmikeControl.DeviceInfoFromId(lDeviceID).ProductID

        ' Product ID 255 ends the handler before any button is routed.
        If myProductID = 255 Then Exit Sub

        ' Most buttons follow one priority. Product ID 2330 uses the FPMap functions, product IDs
        ' 6212 and 6220 use FPMap with the buttons rearranged, iMicType 2 uses fixed MapConstants
        ' codes, and everything else uses the configurable SPMap. Up events pass False as
        ' DoHardwareFunction's second argument, while down events use its default. Events listed
        ' with no body are accepted and ignored.
        Select Case EventId
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_SYSTEM_EVENT_DEVICE_CHANGED
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_F1_BUTTON_DN
                If myProductID = 2330 Then
                    DoHardwareFunction(Definitions.CConfig.FPMap.Special)
                ElseIf CConfig.iMicType = 2 Then
                    DoHardwareFunction(MapConstants.mpcNext)
                Else
                    DoHardwareFunction(CConfig.SPMap.EOLButton)
                End If
            ' For iMicType 2 no release is sent, matching a press that used the fixed mpcNext
            ' code.
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_F1_BUTTON_UP
                If myProductID = 2330 Then
                    DoHardwareFunction(Definitions.CConfig.FPMap.SpecialUp, False)
                ElseIf CConfig.iMicType <> 2 Then
                    DoHardwareFunction(CConfig.SPMap.EOLButtonUp, False)
                End If
            ' On product IDs 6212 and 6220 the physical buttons are remapped: backward acts as
            ' FPMap Center, forward as FPMap Left and pause as FPMap Right. Each release sends the
            ' matching Up function.
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_BACKWARD_DN
                If myProductID = 2330 Then
                    DoHardwareFunction(Definitions.CConfig.FPMap.Left)
                ElseIf myProductID = 6212 Or myProductID = 6220 Then
                    DoHardwareFunction(CConfig.FPMap.Center)
                ElseIf CConfig.iMicType = 2 Then
                    DoHardwareFunction(MapConstants.mpcFF)
                Else
                    DoHardwareFunction(CConfig.SPMap.FFButton)
                End If
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_BACKWARD_UP
                If myProductID = 2330 Then
                    DoHardwareFunction(CConfig.FPMap.LeftUp, False)
                ElseIf myProductID = 6212 Or myProductID = 6220 Then
                    DoHardwareFunction(CConfig.FPMap.CenterUp, False)
                ElseIf CConfig.iMicType = 2 Then
                    DoHardwareFunction(MapConstants.mpcPause, False)
                Else
                    DoHardwareFunction(CConfig.SPMap.FFButtonUp, False)
                End If
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_FORWARD_DN
                If myProductID = 2330 Then
                    DoHardwareFunction(Definitions.CConfig.FPMap.Right)
                ElseIf myProductID = 6212 Or myProductID = 6220 Then
                    DoHardwareFunction(CConfig.FPMap.Left)
                ElseIf CConfig.iMicType = 2 Or CConfig.iMicType = 4 Then
                    DoHardwareFunction(MapConstants.mpcRewind)
                Else
                    DoHardwareFunction(CConfig.SPMap.RewindButton)
                End If
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_FORWARD_UP
                If myProductID = 2330 Then
                    DoHardwareFunction(CConfig.FPMap.RightUp, False)
                ElseIf myProductID = 6212 Or myProductID = 6220 Then
                    DoHardwareFunction(CConfig.FPMap.LeftUp, False)
                ElseIf CConfig.iMicType <> 2 And CConfig.iMicType <> 4 Then
                    DoHardwareFunction(CConfig.SPMap.RewindButtonUp, False)
                End If
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_FUNC1_DN
                DoHardwareFunction(CConfig.SPMap.SMFunc1ButtonDwn)
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_FUNC1_UP
                DoHardwareFunction(CConfig.SPMap.SMFunc1ButtonUp, False)
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_FUNC2_DN
                DoHardwareFunction(CConfig.SPMap.SMFunc2ButtonDwn)
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_FUNC2_UP
                DoHardwareFunction(CConfig.SPMap.SMFunc2ButtonUp, False)
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_FUNC3_DN
                DoHardwareFunction(CConfig.SPMap.SMFunc3ButtonDwn)
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_FUNC3_UP
                DoHardwareFunction(CConfig.SPMap.SMFunc3ButtonUp, False)
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_FUNC4_DN
                DoHardwareFunction(CConfig.SPMap.SMFunc4ButtonDwn)
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_FUNC4_UP
                DoHardwareFunction(CConfig.SPMap.SMFunc4ButtonUp, False)
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_INSERT_DN
                If CConfig.iMicType = 2 Then
                    DoHardwareFunction(MapConstants.mpcToggle)
                Else
                    DoHardwareFunction(CConfig.SPMap.InsertButton)
                End If
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_INSERT_UP
                If CConfig.iMicType <> 2 Then
                    DoHardwareFunction(CConfig.SPMap.InsertButtonUp, False)
                End If
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_INSTRUCTION_DN
                DoHardwareFunction(CConfig.SPMap.InstructButtonDown)
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_INSTRUCTION_UP
                DoHardwareFunction(CConfig.SPMap.InstructButtonUp, False)
            ' For devices other than 2330, 6212 and 6220, a pause press only does something for
            ' iMicType 2 or 4, where it triggers SPMap PlayPauseButton. The pause release is
            ' routed only for the FPMap devices.
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PAUSE_DN
                If myProductID = 2330 Then
                    DoHardwareFunction(CConfig.FPMap.Center)
                ElseIf myProductID = 6212 Or myProductID = 6220 Then
                    DoHardwareFunction(CConfig.FPMap.Right)
                ElseIf CConfig.iMicType = 2 Or CConfig.iMicType = 4 Then
                    DoHardwareFunction(CConfig.SPMap.PlayPauseButton)
                End If
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PAUSE_UP
                If myProductID = 2330 Then
                    DoHardwareFunction(CConfig.FPMap.CenterUp, False)
                ElseIf myProductID = 6212 Or myProductID = 6220 Then
                    DoHardwareFunction(CConfig.FPMap.RightUp, False)
                End If
            ' A play press is skipped for iMicType 2, but the play release always sends
            ' PlayPauseButtonUp.
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PLAY_DN
                If CConfig.iMicType <> 2 Then
                    DoHardwareFunction(CConfig.SPMap.PlayPauseButton)
                End If
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PLAY_UP
                DoHardwareFunction(CConfig.SPMap.PlayPauseButtonUp, False)
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_SCAN_BACKWARD_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_SCAN_FORWARD_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_REC_DN
                If CConfig.iMicType = 2 Then
                    DoHardwareFunction(MapConstants.mpcRecord)
                Else
                    DoHardwareFunction(CConfig.SPMap.RecButton)
                End If
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_REC_UP
                If CConfig.iMicType <> 2 Then
                    DoHardwareFunction(CConfig.SPMap.RecButtonUp, False)
                End If
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_STOP_DN
                ' A stop press sends mpcPause with False only for iMicType 2 or 4 on devices
                ' outside the FPMap product IDs; other configurations ignore it.
                If myProductID <> 2330 And myProductID <> 6212 And myProductID <> 6220 And (CConfig.iMicType = 2 Or CConfig.iMicType = 4) Then
                    DoHardwareFunction(MapConstants.mpcPause, False)
                End If
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_STOP_UP
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_ANSWERED
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_HUNGUP
                ' Hook events are routed for every mic type except 3. The alternate hang-up event
                ' sends the release function MicHookUpRel.
                If CConfig.iMicType <> 3 Then
                    DoHardwareFunction(CConfig.SPMap.MicHookUp)
                End If
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_HUNGUP_ALT
                If CConfig.iMicType <> 3 Then
                    DoHardwareFunction(CConfig.SPMap.MicHookUpRel, False)
                End If
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_STARDOWN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_ANGULAR_UP_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_ANGULAR_DOWN_UP_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_KEY_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_KEY_0_9_STAR_ANGULARUP_ANGULARDOWN_EVENT_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_KEY_0_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_KEY_1_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_KEY_2_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_KEY_3_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_KEY_4_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_KEY_5_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_KEY_6_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_KEY_7_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_KEY_8_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_KEY_9_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_KEY_STAR_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_KEY_BRACKET_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_KEY_BRACKET_DOWN_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCDE_PHONE_PHONE_BACK_LIGHT_DN
            Case SpMikeCtrl.spmControlDeviceEvent.SPMCE_LED_ON_OFF
        End Select
    End Sub

    ''' <summary>
    ''' The Static flag keeps its value across calls. While one error box is open, MessageBox.Show
    ''' keeps pumping messages, so a further disconnect event still logs and pauses but shows no
    ''' second box.
    ''' </summary>
    Private Sub _spmikeControl_SPMEventDeviceDisconnected(ByVal lDeviceID As Int32)
        Static IsInSMDisconnectionMessage As Boolean
        ' The device is gone, so DeviceInfoFromId may fail; the stop and the message still run.
        On Error Resume Next
        Console.WriteLine(_spmikeControl.DeviceInfoFromId(lDeviceID).ProductID)
        Dim msg As String = "The active SpeechMike™ device has been disconnected. Please check connection and try again."
        ApplicationTrace.ToLog(msg)
        ' Sends mpcPause before the message, so the pause happens even when a box is already open
        ' and this call shows none.
        DoHardwareFunction(MapConstants.mpcPause, False)
        If IsInSMDisconnectionMessage = False Then
            IsInSMDisconnectionMessage = True
            MessageBox.Show(msg, "NA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            IsInSMDisconnectionMessage = False
        End If
    End Sub

    Private Sub btnDemo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDemo.Click, mnuDemo.Click, lblDemo.Click
        ' A wait cursor means work is in progress, so the click is dropped.
        If Cursor.Current = Cursors.WaitCursor Then Return

        ' The menu item always opens the dialog. The button and label open it only when ShowHelp,
        ' asked with their own topic, returns False; OrElse and AndAlso make sure only the
        ' matching sender's topic is queried.
        If sender Is mnuDemo OrElse (sender Is btnDemo AndAlso Not ShowHelp("Demographics")) OrElse (sender Is lblDemo AndAlso Not ShowHelp("EditDemo")) Then
            Me.StudioControl1.Pause()
            Me.IsDialogDisplay = True
            Using form As New frmDemographics
                form.IsInProcess = Me.StudioControl1.InProcess
                form.TopMost = CConfig.bTopMost
                ' Only an OK result renames the dictation; any other result leaves the name
                ' unchanged.
                If form.ShowDialog() = DialogResult.OK Then
                    RenameDictation()
                End If
            End Using
            Me.IsDialogDisplay = False

            'Display priority alert
            If CData.bPriority = True Then Alert(PromptPlayer.AlertConstants.Priority)
        End If
    End Sub

    ''' <summary>
    ''' The same path runs for the toolbar button, the menu item and the StudioControl context-menu
    ''' entry.
    ''' </summary>
    Private Sub btnInsertNormal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInsertNormal.Click, mnuInsertTemplate.Click, StudioControl1.ContextInsertTemplateClicked
        If Not ShowHelp("Templates") Then
            StudioControl1.Pause()
            InsertNormal()
        End If
    End Sub

    Private Sub btnInsertText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsertText.Click, mnuInsertTextNote.Click, StudioControl1.ContextInsertTextBookmarkClicked
        If Not ShowHelp("TextNotes") Then
            ' Recording is left running, so ShowTextNote takes its record-mode path and drops a
            ' marker note at the current position without a dialog.
            If StudioControl1.Mode <> StudioControl.enumAudioMode.Record Then
                StudioControl1.Pause()
            End If
            ShowTextNote(StudioControl1.CurrentWavePosition)
        End If
    End Sub

    Private Sub btnLeaveOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeaveOpen.Click, mnuSaveAsIncomplete.Click
        If Not ShowHelp("ToolStrip") Then
            Me.StudioControl1.Pause()
            Me.IsDialogDisplay = True
            ' NewDictation runs only when SaveIncomplete reports True; otherwise the current
            ' dictation stays loaded.
            If SaveIncomplete Then
                NewDictation()
            End If
            Me.IsDialogDisplay = False
        End If
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If Not ShowHelp("ToolStrip") Then
            Me.StudioControl1.Pause()
            Me.IsDialogDisplay = True
            ' An in-process dictation needs a disposition from DetermineStatus, and None cancels.
            ' IsDialogDisplay is cleared before the early Return so the flag is not left set.
            If Me.StudioControl1.InProcess AndAlso DetermineStatus() = frmStatus.DictationDisposition.None Then 'No status has been selected and dictation is in-process
                Me.IsDialogDisplay = False
                Return
            End If
            NewDictation()
            Me.IsDialogDisplay = False
        End If
    End Sub

    ''' <summary>
    ''' Fires for the main part of the split button and for the menu item; the dropdown list is
    ''' handled separately below.
    ''' </summary>
    Private Sub btnOpenDictation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenIncomplete.Click, btnOpenDictation.ButtonClick
        If Not ShowHelp("OpenDictation") Then
            StudioControl1.Pause()
            IsDialogDisplay = True
            OpenDictation()
            IsDialogDisplay = False
        End If
    End Sub

    Private Sub btnOpenDictation_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles btnOpenDictation.DropDownItemClicked
        Dim strWorkDir As String

        StudioControl1.Pause()
        IsDialogDisplay = True

        ' Items carry the prefix built in DropDownOpening: "&", a one-digit count and a space.
        ' Substring(3) therefore recovers the file name, so "&3 a.wav" becomes "a.wav" inside the
        ' user's InProcess folder. The count never exceeds 8, which keeps the prefix at three
        ' characters.
        If e.ClickedItem.Text = "&More..." Then
            OpenDictation()
        Else
            strWorkDir = AppPath & "\InProcess\" & CCurrent.UserName & "\"
            OpenDictation(False, strWorkDir & e.ClickedItem.Text.Substring(3))
        End If
        IsDialogDisplay = False
    End Sub

    Private Sub btnOpenDictation_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpenDictation.DropDownOpening
        Dim iCount As Integer = 0

        ' This is the same folder path the item-click handler rebuilds when an entry is chosen.
        Dim strWorkDir As String = AppPath & "\InProcess\" & CCurrent.UserName & "\"

        ' The list is cleared first, so old entries vanish even when help mode or an empty folder
        ' ends the method early.
        btnOpenDictation.DropDownItems.Clear()

        If ShowHelp("OpenDictation") Then Exit Sub

        Dim DirInfo As DirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(strWorkDir)

        If DirInfo.GetFiles.Length = 0 Then Exit Sub

        For Each Finfo As FileInfo In DirInfo.GetFiles()
            ' Only files whose name contains the disk-safe form of the user name and whose
            ' extension is exactly ".wav" are listed.
            If Finfo.Name.Contains(GetDiskSafeNameString(CCurrent.UserName)) Then
                If Finfo.Extension = ".wav" Then

                    'Do not display the current file in the drop down
                    If StudioControl1.FileName.Length > 0 Then
                        ' The file already open in StudioControl1 is skipped, compared by name
                        ' without case, and it does not use up one of the numbered slots.
                        If Finfo.Name.ToLower = IO.Path.GetFileName(StudioControl1.FileName).ToLower Then
                            Continue For
                        End If
                    End If

                    iCount += 1

                    btnOpenDictation.DropDownItems.Add("&" & iCount & " " & Finfo.Name)

                    ' After the eighth entry a "&More..." item is added and listing stops. The
                    ' click handler sends that item to the full OpenDictation dialog.
                    If iCount = 8 Then
                        btnOpenDictation.DropDownItems.Add("&More...")
                        Exit For
                    End If
                End If
            End If
        Next

    End Sub

    Private Sub btnPriority_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPriority.Click, mnuPriority.Click, lblPriority.Click
        If Cursor.Current = Cursors.WaitCursor Then Return

        ' Priority changes only while a dictation is in process. When CConfig.szFileMapping
        ' contains "<priority>" (compared in lowercase), the file name depends on priority, so the
        ' toggle is followed by RenameDictation with playback paused and IsDialogDisplay held.
        ' Otherwise the toggle alone is enough.
        If Not ShowHelp("Priority") AndAlso Me.StudioControl1.InProcess Then
            If CConfig.szFileMapping.ToLower.Contains("<priority>") Then
                Me.StudioControl1.Pause()
                Me.StudioControl1.TogglePriority()
                Me.IsDialogDisplay = True
                RenameDictation()
                Me.IsDialogDisplay = False
            Else
                Me.StudioControl1.TogglePriority()
            End If
        End If
    End Sub

    Private Sub btnSetDeleteMark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDeleteMark.Click, mnuSetDeleteMark.Click
        If Not ShowHelp("DeleteMarks") Then
            StudioControl1.Pause()
            Me.IsDialogDisplay = True
            StudioControl1.SetDeleteMark()
            IsDialogDisplay = False
        End If
    End Sub

    Private Sub btnToggleRecordMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRecordMode.Click, mnuRecordMode.Click, btnToggleRecordMode.Click
        If Not ShowHelp("RecordMode") Then
            StudioControl1.Pause()
            ' Playback is paused before the mode checks, so even a refused toggle stops audio.
            ' Append mode blocks the toggle, and protected mode blocks it too, each with its own
            ' message.
            If CCurrent.AppendMode Then
                MessageBox.Show("You are running in Append Mode." & vbNewLine & "Inserting or overwriting audio is disabled.", "Append Mode", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf CCurrent.ProtectedMode Then
                MessageBox.Show("You are running in Protected Mode." & vbNewLine & "Overwriting audio is disabled.", "Protected Mode", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                StudioControl1.RecordModeToggle()
            End If
        End If
    End Sub

    Private Sub lblCounters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCounters.Click
        If Not ShowHelp("Counters") Then
            ' Flips between counters with and without hours, and UpdateCounters redraws them in
            ' the new format.
            CCurrent.DisplayWithHours = Not CCurrent.DisplayWithHours
            UpdateCounters()
        End If
    End Sub

    Private Sub CloseForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click, btnGear.DoubleClick, mnuExit.Click, ctxClose.Click, rcmClose.Click
        ' Disabling rcmClose keeps a second click on it from starting another close while this one
        ' runs.
        rcmClose.Enabled = False
        Me.StudioControl1.Pause()
        Me.Close()
    End Sub

    Private Sub MinimizeForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMin.Click, ctxMin.Click, rcmMin.Click
        ' The form hides so that only NotifyIcon1 stays visible, and btnMin is disabled while the
        ' form is hidden.
        Me.Hide()
        btnMin.Enabled = False
        NotifyIcon1.Visible = True
    End Sub

    Private Sub ResetIdleOnStripClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles titleStrip.Click, toolStrip.Click
        ResetIdleTime()
    End Sub

    ''' <summary>
    ''' iPosition is an x offset within StudioControl1, compared against half its width to choose a
    ''' side. An iIndex of -1 adds a note at the current position; any other value edits note
    ''' iIndex, taking its position from CData and its text from NoteText. bLowerArrow anchors the
    ''' note to the bottom instead of the top.
    ''' </summary>
    Private Sub ShowTextNote(ByVal iPosition As Int32, Optional ByVal iIndex As Int32 = -1, Optional ByVal bLowerArrow As Boolean = False)
        ' Nothing happens without an in-process dictation that has audio.
        If StudioControl1.InProcess AndAlso StudioControl1.Length > 0 Then
            If Me.StudioControl1.Mode = StudioControl.enumAudioMode.Record Then
                ' In record mode no dialog opens; a note with fixed marker text is added at the
                ' current position.
                CData.AddTextNote("^!|!^", Me.StudioControl1.Position)
            Else
                Me.IsDialogDisplay = True
                Try
                    Dim iPos As Int32
                    Using frm As New frmTextNote
                        With frm
                            ' The note takes half of StudioControl1's height and scales its width
                            ' by the same factor its height has over the minimum. With a 200 by
                            ' 100 minimum and a 300-pixel control, height 150 gives width 200 ×
                            ' 1.5 = 300. If the form clamps the height to MinimumSize, the width
                            ' stays as it is.
                            .Height = Me.StudioControl1.Height / 2
                            If Not .Height = frm.MinimumSize.Height Then
                                .Width = frm.MinimumSize.Width * (frm.Height / frm.MinimumSize.Height)
                            End If

                            If bLowerArrow Then
                                ' With a lower arrow, the note's bottom lines up with the bottom
                                ' of StudioControl1 on screen. Otherwise its top sits 2 pixels
                                ' below the control's top.
                                .Top = Me.Top + Panel1.Top + panelAudio.Top + StudioControl1.Top + StudioControl1.Height - .Height
                            Else
                                .Top = Me.Top + Panel1.Top + panelAudio.Top + StudioControl1.Top + 2
                            End If

                            ' Past the control's midpoint the note sits to the left of the click
                            ' point, with its arrow on the right. For a 600-pixel control, an
                            ' iPosition of 400 exceeds 300 and takes this branch.
                            If iPosition > StudioControl1.Width / 2 Then
                                .Left = Me.Left + panelAudio.Left + StudioControl1.Left + iPosition - .Width + 2
                                If bLowerArrow Then
                                    .ArrowPosition = frmTextNote.enumArrowPosition.LowerRight
                                Else
                                    .ArrowPosition = frmTextNote.enumArrowPosition.UpperRight
                                End If
                            Else
                                .Left = Me.Left + panelAudio.Left + StudioControl1.Left + iPosition + 2
                                If bLowerArrow Then
                                    .ArrowPosition = frmTextNote.enumArrowPosition.LowerLeft
                                Else
                                    .ArrowPosition = frmTextNote.enumArrowPosition.UpperLeft
                                End If
                            End If

                            If iIndex = -1 Then
                                iPos = Me.StudioControl1.Position
                            Else
                                ' Edits reuse the stored position, so saving puts the edited text
                                ' back at the note's original point rather than at the current
                                ' one.
                                iPos = CData(iIndex)
                                .txtNote.Text = CData.NoteText(iIndex)
                            End If

                            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                                CData.AddTextNote(.txtNote.Text, iPos)
                            End If
                        End With
                    End Using

                    Me.StudioControl1.Refresh()
                Catch ex As Exception
                    ApplicationTrace.ToLogandDisplay("ShowTextNote: " & ex.Message)
                Finally
                    ' The Finally turns tmrUpdate on whether the dialog closed normally or threw.
                    ' IsDialogDisplay is reset after the Try for both outcomes.
                    Me.tmrUpdate.Enabled = True
                End Try
                Me.IsDialogDisplay = False
            End If
        End If
    End Sub

End Class
