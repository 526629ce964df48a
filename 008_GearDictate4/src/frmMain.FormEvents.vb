' Drives the main dictation window's life cycle and reacts to the audio control's state changes.
' At load it runs a fixed chain of steps: instance check, configuration, registration, first user,
' login, update, then devices, the transfer daemon, the keyboard hook, pedals and audio, with each
' gate able to set IsShouldKill and close the form. Closing reads IsShouldKill and the close
' reason to decide whether to ask about an unfinished dictation, cancel, or tear devices down. The
' StudioControl1 event handlers keep the activity label, tray icon, panels and audio cues in step
' with playback and recording. ConvertFailure moves an unconverted recording out of the InProcess
' folder when conversion fails.
Option Strict On
Imports Velvavan.Audio.DSAudio.SoundControlComp.Audio
Imports System.Threading
Imports PIEHidDotNet
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports Velvavan.HASP
Imports System.Management

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "
#End Region
    ''' <summary>
    ''' Runs once at startup and fills the shared state (CConfig, CCurrent, counters) that the rest
    ''' of the form relies on. Each gate that can end startup sets IsShouldKill, and a later check
    ''' then closes the splash and the form. Because the flag is already set, FormClosing skips its
    ''' save and audio cleanup block on such an early exit.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Text = "Loading GearDictate 4"
        Try
            ' A second running instance ends the process here, before any splash or configuration
            ' work.
            If Not CheckInstance() Then
                IsShouldKill = True
                Application.Exit()
                Exit Sub
            End If
            'load config and show reg/config dialogs
            frmSplash.Show()
            frmSplash.UpdateSplash("Loading Configuration", 10)
            AppPath = My.Application.Info.DirectoryPath
            ResourcePath = My.Application.Info.DirectoryPath
            SetVistaDataStructure()
            StudioControl1.ApplicationPath = AppPath
            ' The archive and log folders are rooted at the executable's folder before the user
            ' configuration is read.
            CConfig.szArchive = AppPath + "\Archive"
            ApplicationTrace.ApplicationTracePath = AppPath + "\Logs"
            'Read User Configuration values
            ReadConfiguration(CConfig)
            'Verify HASP setup
            frmSplash.UpdateSplash("Validating Registration", 20)
            IsRegistered = ReadHASP()
            ' When registration fails, the splash is hidden and the form is taken off the taskbar
            ' so the registration dialog stands alone. Any result other than OK ends startup, and
            ' the taskbar entry comes back only when startup goes on.
            If Not IsRegistered Then
                frmSplash.Hide()
                Me.ShowInTaskbar = False
                Using MyReg As New frmRegister
                    IsShouldKill = (MyReg.ShowDialog <> Windows.Forms.DialogResult.OK)
                    IsDemo = MyReg.Continued
                    IsRegistered = MyReg.Registered
                End Using
                Me.ShowInTaskbar = Not IsShouldKill
            End If
            If IsShouldKill Then
                frmSplash.Close()
                Me.Close()
                Exit Sub
            End If
            If frmSplash.Visible = False Then frmSplash.Visible = True
            frmSplash.UpdateSplash("Loading User Information", 30)

            ' With no configured users the setup wizard runs, and cancelling it ends startup.
            If CConfig.CUser.Count = 0 Then
                Using Wizard As New frmWizard
                    If Wizard.ShowDialog <> Windows.Forms.DialogResult.OK Then
                        IsShouldKill = True
                    End If
                End Using
            End If
            If IsShouldKill Then
                frmSplash.Close()
                Me.Close()
                Exit Sub
            End If
            If frmSplash.Visible = False Then frmSplash.Visible = True

            ' The first user in the list becomes the current user, and its job counters and start
            ' sequence number are copied into the form's working fields.
            GearDictate4.CCurrent = CConfig.CUser(0)

            StatUserTotalJob = CCurrent.StatUserTotalJob
            StatUserWaitJob = CCurrent.StatUserWaitJob
            StartSeqNum = CCurrent.StartSeqNum
            'Check folder paths
            frmSplash.UpdateSplash("Reading Directory Structure", 40)
            Configuration.CreateDefFolders()
            If CConfig.bAudit Then
                ToLog(".    .   .   .   .   .   .   .   .   .   .")
                ToLog("GxDictate Started")
            End If
            ' A failed login only sets IsShouldKill here. The splash is shown again and the update
            ' check still runs, and the check further down then ends startup for either cause.
            If CConfig.bLogin Then
                frmSplash.UpdateSplash("Waiting for Login", 45)
                frmSplash.Hide()
                Me.ShowInTaskbar = False
                If DoGearLogin() Then
                    Me.ShowInTaskbar = True
                Else
                    IsShouldKill = True
                End If
            End If
            If frmSplash.Visible = False Then frmSplash.Visible = True
            frmSplash.UpdateSplash("Checking for Updates", 50)
            If CConfig.bAutoUpdate Then
                If CheckForUpdate() Then
                    If frmSplash.Visible Then
                        frmSplash.Visible = False
                    End If
                    ' An OK result from the updater dialog ends startup.
                    If frmUpdater.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        IsShouldKill = True
                    End If
                End If
            End If
            If IsShouldKill Then
                frmSplash.Close()
                Me.Close()
                Exit Sub
            End If
            If frmSplash.Visible = False Then frmSplash.Visible = True
            frmSplash.UpdateSplash("Activating SpeechMike™ Support", 60)
            ' The device is activated when the microphone type is 1 or more, or when the foot
            ' pedal type is 6 or 7. The _SMDeviceActive test stops a second activation.
            If (CConfig.iMicType >= 1 Or CConfig.iFootPedalType = 6 Or CConfig.iFootPedalType = 7) And Not _SMDeviceActive Then
                ActivateSpeechMike()
            End If
            frmSplash.UpdateSplash("Starting the Transfer Daemon", 65)
            If CConfig.bAudit Then
                ToLog("Starting up transfer Daemon")
            End If
            ' A configuration form is built only so that GetRoutes can fill its route name list,
            ' and it is disposed right after.
            Using MyConfig As New frmConfiguration
                GDHelper.GetRoutes(MyConfig.TRDWizard1.RouteNames)
            End Using
            StartGearServices()
            Call GDHelper.StartDaemon()
            frmSplash.UpdateSplash("Setting the Keyboard Hook", 70)
            If CConfig.bHooked Then
                ' The hook is created at most once and is given the window handle as a 32-bit
                ' value. FormClosing disposes it.
                If _keyhook Is Nothing Then
                    If CConfig.bAudit Then
                        ToLog("Setting the Keyboard Hook")
                    End If
                    _keyhook = New KBHook(Me.Handle.ToInt32)
                End If
            End If
            frmSplash.UpdateSplash("Setting up Foot Pedals Support", 75)
            SetUpPedals()
            frmSplash.UpdateSplash("Activating Olympus DirectRec™ Support", 80)
            ActivateDirecRec()
            frmSplash.UpdateSplash("Initializing Audio Control", 85)
            StudioControl1.InitializeControl()
            ' The spectrum displays draw into the two labels' window handles, so those labels must
            ' already exist when this runs.
            StudioControl1.DisplayPlayerSpectrum.Create(0, Me.lblSpectrum.Handle)
            StudioControl1.DisplayPlayerSpectrum.Show(0, True)
            StudioControl1.DisplayRecordingSpectrum.Create(Me.lblRecSpectrum.Handle)
            frmSplash.UpdateSplash("Loading Graphics", 90)
            AddMenuGraphics(rcmHelp, "?")
            AddMenuGraphics(rcmMin, "_")
            AddMenuGraphics(rcmSlim, "^")
            AddMenuGraphics(rcmClose, "x")
            SetUpGraphics()
            UpdateUIElements()
            frmSplash.UpdateSplash("Starting New Dictation", 100)
            Me.tmrUpdate.Enabled = True
            ' IsDialogDisplay stays True while the first dictation is created and is cleared
            ' afterwards. FormClosing raises the same flag while its own prompts run.
            IsDialogDisplay = True
            NewDictation()
            IsDialogDisplay = False
            ' The saved start mode is applied by clicking the minimize or slim button, so the same
            ' code runs as for a user click.
            If CCurrent.StartMode = UserConfig.enumStartupMode.SystemTray Then
                btnMin.PerformClick()
            ElseIf CCurrent.StartMode = UserConfig.enumStartupMode.SlimMode Then
                btnSlim.PerformClick()
            End If
            Me.Refresh()
            ' Full opacity and the real title are set only after every step has succeeded.
            Me.Opacity = 1
            Me.Text = sTITLE
            frmSplash.Close()
            formFinished = True
        Catch ae As ArgumentNullException
            Select Case ae.ParamName
                Case "AudioDjStudio"
                    MessageBox.Show("An error occurred attempting to communicate to your playback device. Please examine the playback devices in the Sound category of the Control Panel and/or test your playback device outside of GearDictate, then run GearDictate 4 again.", "Error Occurred with Playback Device", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case "AudioSoundRecorder"
                    MessageBox.Show("An error occurred attempting to communicate to your recording device. Please examine the recording devices in the Sound category of the Control Panel and/or test your recording device outside of GearDictate, then run GearDictate 4 again.", "Error Occurred with Recording Device", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case Else
                    MessageBox.Show(("Unhandled Exception: " + ae.Message + vbCrLf + vbCrLf _
                    + "Stack Trace: " + ae.StackTrace), "Unhandled Exception", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Select
            If frmConfiguration IsNot Nothing Then frmConfiguration.Dispose()
            ' Setting IsShouldKill before Close makes FormClosing skip its prompts and the saving
            ' of state.
            IsShouldKill = True
            Me.Close()
        Catch ex As Exception
            ToLog("errMainFormLoad: " & ex.Message & vbCrLf & ex.StackTrace)
            ' The general failure path logs first, then stops tmrRefresh before the modal message
            ' box appears.
            Me.tmrRefresh.Enabled = False
            MessageBox.Show(ex.Message + vbCrLf + vbCrLf + ex.StackTrace, "Error Opening GearDictate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            If frmConfiguration IsNot Nothing Then frmConfiguration.Dispose()
            IsShouldKill = True
            Me.Close()
        Finally
            frmSplash.Dispose()
            ' The form size recorded here is the baseline that frmMain_ResizeEnd compares against.
            formSize = Me.Size
        End Try
    End Sub

    ''' <summary>
    ''' Handles every close of the main form. Prompts about unfinished work appear only when
    ''' IsShouldKill is False. A cancelled close restores the timer and flags and returns early, and
    ''' a close that goes ahead releases the audio, saves state and disposes each attached device in
    ''' turn.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' The update timer is stopped and IsDialogDisplay raised while the close logic runs. Both
        ' are restored only when the close is cancelled.
        IsDialogDisplay = True
        Me.tmrUpdate.Enabled = False
        Try
            ' On a Windows shutdown there are no prompts, and IsShouldKill is forced so the save
            ' block below is skipped as well.
            If e.CloseReason = CloseReason.WindowsShutDown Then
                ToLog("Windows is shutting down...")
                IsShouldKill = True
            ElseIf Not IsShouldKill Then
                Select Case e.CloseReason
                    ' For a user, owner or application exit with a file loaded, NotifyIncomplete
                    ' can cancel the close and bring the window back from the tray. Otherwise a
                    ' dictation still in process whose disposition comes back as None also cancels
                    ' it.
                    Case CloseReason.ApplicationExitCall, CloseReason.FormOwnerClosing, CloseReason.UserClosing
                        If StudioControl1.FileName.Length > 0 Then
                            If NotifyIncomplete() Then
                                e.Cancel = True
                                Normalize()
                            ElseIf StudioControl1.InProcess AndAlso DetermineStatus() = frmStatus.DictationDisposition.None Then
                                e.Cancel = True
                            End If
                        End If
                    ' Any other close reason first pauses the audio and then asks for a
                    ' disposition. Unlike the branch above, NotifyIncomplete is not consulted.
                    Case Else
                        If StudioControl1.FileName.Length > 0 Then
                            StudioControl1.Pause()
                            If StudioControl1.InProcess AndAlso DetermineStatus() = frmStatus.DictationDisposition.None Then
                                e.Cancel = True
                            End If
                        End If
                End Select
            End If
            ' The close button and the timer are turned back on, so a cancelled close leaves the
            ' form usable.
            If e.Cancel Then
                rcmClose.Enabled = True
                Me.tmrUpdate.Enabled = True
                IsDialogDisplay = False
                Exit Sub
            End If
            If CConfig.bAudit Then
                ToLog("GearDictate is shutting down...")
            End If
            ' Audio release, temp file cleanup and SaveLocation run only on a normal close. The
            ' device teardown below runs on every close that is not cancelled.
            If IsShouldKill = False Then
                Me.StudioControl1.SafeCloseAudio()
                Me.StudioControl1.CleanUpTempFiles(Now)
                If CConfig.bAudit Then ToLog("Saving Configuration...")
                SaveLocation()
            End If
            If _SMDeviceActive Then
                If CConfig.bAudit Then ToLog("Deactivating the SpeechMike™")
                DeActivateSpeechMike()
            End If
            If Not _dirrecCtl Is Nothing Then
                If CConfig.bAudit Then ToLog("Removing Olympus DirectRec™ Support")
                _dirrecCtl.Dispose()
            End If
            If Not _footPedalListener Is Nothing Then
                If CConfig.bAudit Then ToLog("Removing Foot Pedal Support")
                _footPedalListener.Dispose()
            End If
            If _keyhook IsNot Nothing Then
                If CConfig.bAudit Then ToLog("Removing Global Keyboard Hook")
                _keyhook.Dispose()
            End If
            If CConfig.bAudit Then ToLog("Hiding the Transfer Daemon")
            GDHelper.HideDaemonInterface()
            If CConfig.bAudit Then ToLog("*    *   *   *   *   *   *   *   *   *")
        Catch ex As Exception
            ToLog("errorQueryUnload: " + ex.Message)
            ' When IsShouldKill is set, a failure during teardown is only logged, so no message
            ' box appears.
            If Not IsShouldKill Then MessageBox.Show(ex.Message, "Error Closing GearDictate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' A cancelled close keeps the single-instance lock.
            If Not e.Cancel Then _appInstance.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' ResizeEnd also fires after a plain move. Example: a move that leaves the size at 800x600
    ''' equals formSize, so the audio control is not refreshed. Slim mode skips the check
    ''' altogether, but the spectrum is still resized and the form repainted.
    ''' </summary>
    Private Sub frmMain_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not slimMode Then
            ' A Size compared with Nothing is compared with 0x0, so a baseline that was never set
            ' also forces a refresh.
            If formSize = Nothing OrElse Me.Size <> formSize Then
                Me.StudioControl1.Refresh()
                formSize = Me.Size
            End If
        End If
        AdjustSpectrumSize()
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Shared paint handler that fills the sender control with a vertical gradient from upperColor
    ''' down to lowerColor.
    ''' </summary>
    Private Sub gradientPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim ctl As Control = CType(sender, Control)
        ' A gradient brush cannot be built over a rectangle with zero width or height, so
        ' minimized or collapsed controls are skipped. suspendPaint turns the fill off entirely.
        If Not suspendPaint AndAlso (ctl.Height > 0 And ctl.Width > 0) Then
            Dim GDArea As New Rectangle(0, 0, ctl.Width, ctl.Height)
            Using linGrBrush As New Drawing2D.LinearGradientBrush(GDArea, upperColor, lowerColor, Drawing2D.LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(linGrBrush, GDArea)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Any key press resets the idle timer. A key press while the help cursor is showing also turns
    ''' the menu items back on.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Call ResetIdleTime()
        If System.Windows.Forms.Cursor.Current = Cursors.Help Then
            MenuItemsEnabled(True)
        End If
    End Sub
    ''' <summary>
    ''' Pressing the left button on the title strip or caption hands the drag to the window manager.
    ''' Capture is released, and a non-client button-down message with the caption hit-test is sent,
    ''' which Windows treats as a press on a real title bar.
    ''' </summary>
    Private Sub moveForm(sender As Object, e As MouseEventArgs) Handles titleStrip.MouseDown, lblCaption.MouseDown
        Const WM_NCLBUTTONDOWN As Integer = &HA1
        Const HTCAPTION As Integer = 2
        ' Clicks made while the help cursor is showing never start a move.
        If Me.Cursor <> Cursors.Help AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
            titleStrip.Capture = False
            ' The press position is stored so that dragForm can measure mouse movement from it.
            dragPoint = MousePosition
            Me.DefWndProc(Message.Create(Me.Handle, WM_NCLBUTTONDOWN, New IntPtr(HTCAPTION), IntPtr.Zero))
        End If
    End Sub

    ''' <summary>
    ''' Last mouse position in screen coordinates, set by moveForm and advanced by dragForm after
    ''' each step.
    ''' </summary>
    Private dragPoint As Point

    ''' <summary>
    ''' Mono does not drag the window on the message above, so the form follows the mouse while the
    ''' left button stays down. Under Windows the drag has ended, button up, before any such move.
    ''' </summary>
    Private Sub dragForm(sender As Object, e As MouseEventArgs) Handles titleStrip.MouseMove, lblCaption.MouseMove
        If Me.Cursor <> Cursors.Help AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
            ' The form moves by the mouse's change since the last event. Example: with Left 100,
            ' Top 50, dragPoint (500,300) and the mouse at (510,295), the form moves to (110,45),
            ' and dragPoint becomes (510,295).
            Location = New Point(Left + MousePosition.X - dragPoint.X, Top + MousePosition.Y - dragPoint.Y)
            dragPoint = MousePosition
        End If
    End Sub

    ''' <summary>
    ''' Brings the window back from the tray. The minimize button is turned on again, the form is
    ''' shown and made opaque, the tray icon is hidden, and the form is activated. The tray click
    ''' and a cancelled close both call it.
    ''' </summary>
    Private Sub Normalize()
        btnMin.Enabled = True
        Me.Opacity = 1
        Me.Show()
        Me.NotifyIcon1.Visible = False
        Me.Activate()
    End Sub

    Private Sub NotifyIcon1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.Click
        Normalize()
    End Sub


    ''' <summary>
    ''' The silence flag and VarEnabled are kept on the form. Only the silence flag, threshold and
    ''' minimum length are passed to the audio control.
    ''' </summary>
    Private Sub ChangeSilenceDetection(ByVal SilenceDetected As Boolean, ByVal SilenceThreshold As Short, ByVal SilenceMinLength As Integer, ByVal VarEnabled As Boolean)
        IsSilenceDetected = SilenceDetected
        IsVarEnabled = VarEnabled
        StudioControl1.ChangeSilenceDetection(SilenceDetected, SilenceThreshold, SilenceMinLength)
    End Sub

    Private Sub controlsForm_SilenceDetectionChanged(ByVal SilenceDetected As Boolean, ByVal SilenceThreshold As Short, ByVal SilenceMinLength As Integer, ByVal VarEnabled As Boolean) Handles controlsForm.SilenceDetectionChanged
        ChangeSilenceDetection(SilenceDetected, SilenceThreshold, SilenceMinLength, VarEnabled)
    End Sub


    ''' <summary>
    ''' The microphone level maps to the recording volume and the speaker level to the player
    ''' volume.
    ''' </summary>
    Private Sub controlsForm_VolumeChanged(ByVal MicrophoneVolume As Short, ByVal SpeakerVolume As Short) Handles controlsForm.VolumeChanged
        Me.StudioControl1.RecordingVolume = MicrophoneVolume
        Me.StudioControl1.PlayerVolume = SpeakerVolume
    End Sub


    ''' <summary>
    ''' Comparing the label text first stops a repeated end event from replaying the cue. An empty
    ''' recording, Length 0, reaches the end without any cue.
    ''' </summary>
    Public Sub StudioControl1_SetEndDisplay() Handles StudioControl1.SetEndDisplay
        ResetNotifyIcon()
        ResetPanelControls()
        If lblActivity.Text <> "At End" Then
            lblActivity.Text = "At End"
            If StudioControl1.Length > 0 Then
                Alert(PromptPlayer.AlertConstants.AtEnd, False)
            End If
        End If
    End Sub

    Private Sub StudioControl1_SetErrorDisplay() Handles StudioControl1.SetErrorDisplay
        Alert(PromptPlayer.AlertConstants.Error, False)
    End Sub

    ''' <summary>
    ''' Fast-forward marks the record panel as idle and refreshes the counters. With the
    ''' SingleRewind cue type the seek cue always plays. Otherwise it plays only while Position is
    ''' below Length, so a position equal to the length plays none.
    ''' </summary>
    Private Sub StudioControl1_SetFFDisplay() Handles StudioControl1.SetFFDisplay
        ResetNotifyIcon()
        ResetPanelControl(pbxRecord)
        If lblActivity.Text <> "Fast Forward" Then
            lblActivity.Text = "Fast Forward"
            lblActivity.ForeColor = Color.White
        End If
        UpdateCounters()
        If CCurrent.AudioCueType = UserConfig.enumCueType.SingleRewind Then
            Alert(PromptPlayer.AlertConstants.Seek, False)
        ElseIf StudioControl1.Position < StudioControl1.Length Then
            Alert(PromptPlayer.AlertConstants.Seek, False)
        End If
    End Sub

    ''' <summary>
    ''' At the start, an empty recording (Length 0) gives the Ready cue and a non-empty one gives
    ''' AtStart. The label check keeps either cue to one play per arrival.
    ''' </summary>
    Public Sub StudioControl1_SetHomeDisplay() Handles StudioControl1.SetHomeDisplay
        ResetNotifyIcon()
        ResetPanelControl(pbxRecord)
        If lblActivity.Text <> "At Start" Then
            lblActivity.Text = "At Start"
            If StudioControl1.Length = 0 Then
                Alert(PromptPlayer.AlertConstants.Ready, False)
            Else
                Alert(PromptPlayer.AlertConstants.AtStart, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The alert balloon is always shown. The blocking message box is added when MaxDictationSize
    ''' is 0 or EnforceMaxSize is set.
    ''' </summary>
    Private Sub StudioControl1_SetMaximumDisplay() Handles StudioControl1.SetMaximumDisplay
        ShowAlertMessage("Maximum Dictation", "Maximum Dictation Size has been reached!", False)
        If CCurrent.MaxDictationSize = 0 Or CCurrent.EnforceMaxSize Then
            MessageBox.Show("The Maximum Size of the Dictation has been reached.  Recording has been stopped.", "Maximum Size Reached", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' The label check means a repeated pause event does not replay the pause cue.
    ''' </summary>
    Private Sub StudioControl1_SetPauseDisplay() Handles StudioControl1.SetPauseDisplay
        ResetNotifyIcon()
        ResetPanelControls()
        If lblActivity.Text <> "Pause" Then
            lblActivity.Text = "Pause"
            Alert(PromptPlayer.AlertConstants.Pause, False)
        End If
    End Sub

    ''' <summary>
    ''' The tray icon switches to the play image, and notStandardIcon records that it is not the
    ''' default icon. SetRecordStopped clears that flag again.
    ''' </summary>
    Private Sub StudioControl1_SetPlayDisplay() Handles StudioControl1.SetPlayDisplay
        Me.NotifyIcon1.Icon = My.Resources.GearDictate_Play
        notStandardIcon = True
        ResetPanelControl(pbxRecord)
        If lblActivity.Text <> "Play" Then
            lblActivity.Text = "Play"
        End If
        ' With play notification off, an empty message with the title is shown, which replaces any
        ' earlier alert text.
        If CCurrent.PlayNotification Then
            ShowAlertMessage("Play", sTITLE, False)
        Else
            ShowAlertMessage("", sTITLE, False)
        End If
    End Sub

    ''' <summary>
    ''' The label's visibility and the cue both follow CData.bPriority. The priority argument is not
    ''' read.
    ''' </summary>
    Private Sub StudioControl1_SetPriorityDisplay(ByVal priority As Boolean) Handles StudioControl1.SetPriorityDisplay
        lblPriority.Visible = CData.bPriority
        If CData.bPriority Then
            Alert(PromptPlayer.AlertConstants.Priority, False)
        Else
            ShowAlertMessage("", sTITLE, False)
        End If
    End Sub

    Private Sub StudioControl1_SetRecordPrompt() Handles StudioControl1.SetRecordPrompt
        Alert(PromptPlayer.AlertConstants.Record, False)
    End Sub

    ''' <summary>
    ''' Each mode sets both the button's Tag text, padded with its own count of leading spaces, and
    ''' the mode label. The button is invalidated afterwards so it repaints with the new Tag.
    ''' </summary>
    Private Sub StudioControl1_SetRecordModeDisplay(ByVal mode As IAudioComponent.recordTargetMode) Handles StudioControl1.SetRecordModeDisplay
        ResetNotifyIcon()
        Select Case mode
            Case IAudioComponent.recordTargetMode.RecordInsert
                btnToggleRecordMode.Tag = "    Insert"
                lblRecordMode.Text = "Insert"
            Case IAudioComponent.recordTargetMode.RecordOverwrite
                btnToggleRecordMode.Tag = " Overwrite"
                lblRecordMode.Text = "Overwrite"
            Case IAudioComponent.recordTargetMode.RecordAppend
                btnToggleRecordMode.Tag = "   Append"
                lblRecordMode.Text = "Append"
        End Select
        ' A mode change puts the hand device into its not-recording state.
        SetSMDeviceState(False)
        btnToggleRecordMode.Invalidate()
    End Sub

    ''' <summary>
    ''' A paused recording keeps its label in white and puts the hand device into its not-recording
    ''' state.
    ''' </summary>
    Private Sub StudioControl1_SetRecordPaused() Handles StudioControl1.SetRecordPaused
        ResetNotifyIcon()
        lblActivity.Text = "Paused Recording"
        lblActivity.ForeColor = Color.White
        SetSMDeviceState(False)
    End Sub

    ''' <summary>
    ''' Resuming sets the record tray icon and a label that names the current record mode. Unlike
    ''' SetRecordStarted, it leaves the play panel and the recorder feedback as they are.
    ''' </summary>
    Private Sub StudioControl1_SetRecordResumed() Handles StudioControl1.SetRecordResumed
        NotifyIcon1.Icon = My.Resources.GearDictate_Record
        notStandardIcon = True
        Select Case StudioControl1.CurrentRecordMode
            Case IAudioComponent.recordTargetMode.RecordInsert
                If lblActivity.Text <> "Record (Insert)" Then lblActivity.Text = "Record (Insert)"
            Case IAudioComponent.recordTargetMode.RecordOverwrite
                If lblActivity.Text <> "Record (Overwrite)" Then lblActivity.Text = "Record (Overwrite)"
            Case IAudioComponent.recordTargetMode.RecordAppend
                If lblActivity.Text <> "Record (Append)" Then lblActivity.Text = "Record (Append)"
        End Select
        SetSMDeviceState(True)
    End Sub

    ''' <summary>
    ''' Starting to record also resets the play panel and turns the recorder feedback display on,
    ''' besides setting the icon, the label and the device state.
    ''' </summary>
    Private Sub StudioControl1_SetRecordStarted() Handles StudioControl1.SetRecordStarted
        NotifyIcon1.Icon = My.Resources.GearDictate_Record
        notStandardIcon = True
        ResetPanelControl(pbxPlay)
        Select Case StudioControl1.CurrentRecordMode
            Case IAudioComponent.recordTargetMode.RecordInsert
                If lblActivity.Text <> "Record (Insert)" Then lblActivity.Text = "Record (Insert)"
            Case IAudioComponent.recordTargetMode.RecordOverwrite
                If lblActivity.Text <> "Record (Overwrite)" Then lblActivity.Text = "Record (Overwrite)"
            Case IAudioComponent.recordTargetMode.RecordAppend
                If lblActivity.Text <> "Record (Append)" Then lblActivity.Text = "Record (Append)"
        End Select
        SetSMDeviceState(True)
        DisplayRecorderFeedback(True)
    End Sub

    ''' <summary>
    ''' Stopping brings back the standard tray icon, hides the silence indicator, turns the recorder
    ''' feedback off, plays the pause cue and clears the device's recording state.
    ''' </summary>
    Private Sub StudioControl1_SetRecordStopped() Handles StudioControl1.SetRecordStopped
        NotifyIcon1.Icon = My.Resources.GearDictate_Symbol
        notStandardIcon = False
        lblSilence.Visible = False
        DisplayRecorderFeedback(False)
        Alert(PromptPlayer.AlertConstants.Pause, False)
        SetSMDeviceState(False)
    End Sub

    ''' <summary>
    ''' Mirror of fast-forward. With the SingleRewind cue type the seek cue always plays, and
    ''' otherwise only while Position is above 0, so a rewind at the start is silent.
    ''' </summary>
    Private Sub StudioControl1_SetRewindDisplay() Handles StudioControl1.SetRewindDisplay
        ResetNotifyIcon()
        ResetPanelControl(pbxRecord)
        If lblActivity.Text <> "Rewind" Then
            lblActivity.Text = "Rewind"
            lblActivity.ForeColor = Color.White
        End If
        UpdateCounters()
        If CCurrent.AudioCueType = UserConfig.enumCueType.SingleRewind Then
            Alert(PromptPlayer.AlertConstants.Seek, False)
        ElseIf StudioControl1.Position > 0 Then
            Alert(PromptPlayer.AlertConstants.Seek, False)
        End If
    End Sub

    Private Sub StudioControl1_SetTextNoteDisplay(ByVal NoteIndex As Integer, ByVal XPosition As Integer, ByVal LowerArrow As Boolean) Handles StudioControl1.SetTextNoteDisplay
        ShowTextNote(XPosition, NoteIndex, LowerArrow)
    End Sub

    ''' <summary>
    ''' Silence shows the indicator and a sticky alert. When the sound returns during recording the
    ''' record cue plays again, and in any other mode the alert text is cleared.
    ''' </summary>
    Private Sub StudioControl1_SilenceDetected(ByVal IsSilent As Boolean) Handles StudioControl1.SilenceDetected
        lblSilence.Visible = IsSilent
        If IsSilent Then
            ShowAlertMessage("Silence Detected", "Not Recording", True)
        ElseIf StudioControl1.Mode = GearDictate4.StudioControl.enumAudioMode.Record Then
            Alert(PromptPlayer.AlertConstants.Record, True)
        Else
            ShowAlertMessage("", sTITLE, False)
        End If
    End Sub

    ''' <summary>
    ''' Called when conversion fails. Only sources under the application's InProcess folder are
    ''' moved. A reason of -1 skips both the audit log line and the deletion of the partial
    ''' destination file. Any exception is only logged.
    ''' </summary>
    Private Sub ConvertFailure(ByVal source As String, ByVal destination As String, ByVal reason As Short, ByVal nuid As Integer)
        Try
            Cursor.Current = Cursors.Default
            If reason <> -1 Then
                If CConfig.bAudit Then
                    ToLog(String.Format("ConvertFailure: Conversion of {0} failed with code {1}. Dictation will be sent unconverted.", source, reason))
                End If
            End If
            ' The prefix test lowers both sides, so it ignores letter case.
            If source.ToLower.StartsWith(LCase(AppPath + "\InProcess\")) Then
                If reason <> -1 Then
                    File.Delete(destination)
                End If
                ' An empty saveAsFileName means the job did not name its target. Example: with
                ' nuid 42, a source ending in \InProcess\a.wav goes to the Complete folder under
                ' the same parent as 42a.wav. A nuid of 0 or less sends it to the archive folder
                ' under its own name.
                If saveAsFileName.Length = 0 Then
                    'its a foot pedal or other legacy app
                    If nuid > 0 Then
                        destination = source.Remove(source.IndexOf("\InProcess\")) + "\Complete\" + nuid.ToString + Path.GetFileName(source)
                    Else
                        destination = Path.Combine(CConfig.szArchive, Path.GetFileName(source))
                    End If
                Else
                    destination = saveAsFileName
                    ' saveAsFileName is cleared once it has been used, so the next failure falls
                    ' back to the nuid or archive path.
                    saveAsFileName = ""
                End If
                If File.Exists(destination) Then
                    ' On a name clash, R plus a timestamp in MMddyyyyHHmmss form is appended to
                    ' the base name, and the extension becomes .wav whatever it was before.
                    destination = Path.Combine(Path.GetDirectoryName(destination), Path.GetFileNameWithoutExtension(destination)) + "R" + Format(Date.Now, "MMddyyyyHHmmss") + ".wav"
                End If
                If CConfig.bAudit Then ToLog("Completed Audio file (unconverted) is being moved to " + destination)
                File.Move(source, destination)
                ' The .nte and .xml companion files, when present, follow the audio file to the
                ' same base name.
                If File.Exists(Path.ChangeExtension(source, ".nte")) Then File.Move(Path.ChangeExtension(source, ".nte"), Path.ChangeExtension(destination, ".nte"))
                If File.Exists(Path.ChangeExtension(source, ".xml")) Then File.Move(Path.ChangeExtension(source, ".xml"), Path.ChangeExtension(destination, ".xml"))
            ElseIf File.Exists(destination) Then
                'shouldnt get here...
                File.Delete(destination)
            End If
        Catch ex As Exception
            ToLog("ConvertFailure: " + ex.Message)
        End Try
    End Sub

End Class
