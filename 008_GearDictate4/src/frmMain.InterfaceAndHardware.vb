' Connects the main dictation form to its audio engine, input hardware, popup forms and periodic
' housekeeping. Foot pedal and dictation-device button events go through DoHardwareFunction into
' DoMappedFunction, which runs commands one at a time under a shared lock. Those commands become
' StudioControl1 calls, with button images from SetPanelImage. tmrUpdate re-arms itself each tick
' to refresh labels, add up author time and track idle time. Once the idle limit is reached it
' hands off to tmrAutoOut, which saves, logs the user out, and then either logs in again or closes
' the form. Conversion success events from Acmcnv1 move a finished recording and its note and XML
' files out of the InProcess folder.
Imports DVSpeechCtrlLib
Imports System.IO
Imports System.Data.OleDb
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.SendKeys

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Class Declarations "

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Handles a successful audio conversion.
    ''' </summary>
    ''' <param name="source">Inprocess audio file to be converted.</param>
    ''' <param name="destination">Archive audio file to hold converted audio.</param>
    ''' <param name="nuid">Numeric user ID</param>
    ''' <remarks>
    ''' Upon success, replace the InProcess file with the converted audio and move it, with its note and XML files, to the Complete or Archive folder.
    ''' </remarks>
    Private Sub ConvertSuccess(ByVal source As String, ByVal destination As String, ByVal nuid As Integer)
        ' Every failure below is logged and swallowed, so a partly completed move can leave some
        ' files renamed and others still in InProcess.
        Try
            ' The conversion has finished, so any wait cursor is cleared first.
            Cursor.Current = Cursors.Default

            If CConfig.bAudit Then ApplicationTrace.ToLog(String.Format("Conversion of {0} succeeded.", source))

            Dim retPath As String = String.Empty

            ' Only recordings under AppPath\InProcess\ are handled, compared case-insensitively; a
            ' source anywhere else leaves both files untouched.
            If source.ToLower.StartsWith(LCase(AppPath & "\InProcess\")) Then
                ' The original is deleted and the converted file is renamed to the original's
                ' name. Later steps then work on the source path only, and the note and XML
                ' sidecars, which share that base name, still match it.
                File.Delete(source)

                File.Move(destination, source)

                ' Target choice: a pending save-as name wins and is used once. Otherwise a
                ' positive user ID sends the file to the sibling Complete folder with the ID
                ' prefixed onto the file name. For example, C:\App\InProcess\a.wav with nuid 42
                ' becomes C:\App\Complete\42a.wav. An ID of zero or less sends the file to the
                ' archive folder under its own name.
                If saveAsFileName.Length = 0 Then
                    If nuid > 0 Then
                        retPath = source.Remove(source.IndexOf("\InProcess\")) & "\Complete\" & nuid.ToString() & Path.GetFileName(source)
                    Else
                        retPath = Path.Combine(CConfig.szArchive, Path.GetFileName(source))
                    End If

                Else
                    retPath = saveAsFileName
                    ' Cleared so the save-as name applies to this one conversion only.
                    saveAsFileName = String.Empty
                End If

                ' The format label must mention both "mpeg" and "layer-3" to count as MP3. Any
                ' other format keeps its extension here but is given .wav if a rename is needed
                ' below.
                Dim isMP3 As Boolean = lblType.Text.ToLower.Contains("mpeg") And lblType.Text.ToLower.Contains("layer-3")
                If isMP3 Then
                    retPath = Path.ChangeExtension(retPath, ".mp3")
                    ' Removes any archive file that has the source's own file name before the MP3
                    ' copy is placed.
                    If File.Exists(Path.Combine(CConfig.szArchive, Path.GetFileName(source))) Then
                        File.Delete(Path.Combine(CConfig.szArchive, Path.GetFileName(source)))
                    End If
                End If

                ' Avoids overwriting an existing file by inserting "R" plus a MMddyyyyHHmmss
                ' timestamp before the extension. For example, 42a.wav becomes
                ' 42aR<timestamp>.wav. Two collisions within the same second would produce the
                ' same name again.
                If File.Exists(retPath) Then
                    If isMP3 Then
                        retPath = Path.Combine(Path.GetDirectoryName(retPath), Path.GetFileNameWithoutExtension(retPath)) & "R" & Format(DateTime.Now, "MMddyyyyHHmmss") & ".mp3"
                    Else
                        retPath = Path.Combine(Path.GetDirectoryName(retPath), Path.GetFileNameWithoutExtension(retPath)) & "R" & Format(DateTime.Now, "MMddyyyyHHmmss") & ".wav"
                    End If
                End If

                If CConfig.bAudit Then ApplicationTrace.ToLog("Completed Audio file is being moved to " & retPath)

                File.Move(source, retPath)

                ' The note and XML sidecars are optional. Each one is renamed to the audio file's
                ' final base name so it stays paired with the recording.
                If File.Exists(Path.ChangeExtension(source, ".nte")) Then
                    File.Move(Path.ChangeExtension(source, ".nte"), Path.ChangeExtension(retPath, ".nte"))
                End If

                If File.Exists(Path.ChangeExtension(source, ".xml")) Then
                    File.Move(Path.ChangeExtension(source, ".xml"), Path.ChangeExtension(retPath, ".xml"))
                End If
            End If
        Catch ex As Exception
            ApplicationTrace.ToLog("ConvertSuccess: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the converter's failure details unchanged to ConvertFailure.
    ''' </summary>
    Private Sub Acmcnv1_ConvertFailure(ByVal sender As Object, ByVal e As AxACMCNVLib._DAcmcnvEvents_ConvertFailureEvent) Handles Acmcnv1.ConvertFailure
        ConvertFailure(e.source, e.destination, e.reason, e.nUID)
    End Sub


    ''' <summary>
    ''' Passes the source, destination and user ID from the converter event to ConvertSuccess.
    ''' </summary>
    Private Sub Acmcnv1_ConvertSuccess(ByVal sender As Object, ByVal e As AxACMCNVLib._DAcmcnvEvents_ConvertSuccessEvent) Handles Acmcnv1.ConvertSuccess
        ConvertSuccess(e.source, e.destination, e.nUID)
    End Sub

    ''' <summary>
    ''' Draws a single character centered on a 12x12 bitmap with the menu background color and
    ''' attaches it to a menu item through the Win32 SetMenuItemBitmaps call.
    ''' </summary>
    Private Sub AddMenuGraphics(ByVal mi As MenuItem, ByVal symbol As String)
        Using bmp As New Bitmap(12, 12)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(SystemColors.Menu)
                Using sf As New StringFormat
                    sf.LineAlignment = StringAlignment.Center
                    sf.Alignment = StringAlignment.Center

                    g.DrawString(symbol, New Font(FontFamily.GenericSansSerif, 9, FontStyle.Bold, GraphicsUnit.Pixel), SystemBrushes.WindowText,
                                 New Rectangle(0, 0, 12, 12), sf)
                End Using
            End Using

            Dim bxHandle As IntPtr = bmp.GetHbitmap

            ' The item is identified by mi.Index within its parent menu's handle. The same bitmap
            ' handle is given for both the unchecked and the checked state, so the symbol looks
            ' the same either way.
            SetMenuItemBitmaps(mi.Parent.Handle, New IntPtr(mi.Index), &H400, bxHandle, bxHandle)
        End Using
    End Sub

    ''' <summary>
    ''' Scales the spectrum bands to the form width, shared by the player and recording displays.
    ''' </summary>
    Private Sub AdjustSpectrumSize()

        ' Static, so it keeps its value between calls. Starting at -1 means the first positive
        ' width is always applied.
        Static lastBandWidth As Integer = -1

        ' Width left of the form after the label's left edge and a fixed 75-pixel margin, divided
        ' into 64 bands. For example, width 600 with the label at 100 gives (600-100-75)/64 =
        ' 6.64, which rounds to 7.
        Dim newBandWidth As Short = Math.Round((Me.Width - lblSpectrum.Left - 12 - 63) / 64)

        ' A narrow form gives zero or a negative width and leaves the displays as they were. An
        ' unchanged width skips the rebinding work.
        If newBandWidth > 0 Then
            If newBandWidth <> lastBandWidth Then

                StudioControl1.DisplayPlayerSpectrum.SetHwnd(0, lblSpectrum.Handle)
                StudioControl1.DisplayPlayerSpectrum.BandsWidth(0) = newBandWidth

                StudioControl1.DisplayRecordingSpectrum.SetHwnd(lblRecSpectrum.Handle)
                StudioControl1.DisplayRecordingSpectrum.BandsWidth = newBandWidth
                lastBandWidth = newBandWidth
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles display of dictation spectrum/oscliloscope feedback.
    ''' </summary>
    ''' <param name="bShow">New visibility state.</param>
    ''' <remarks>Controls the visibility of the recording feedback.</remarks>
    Private Sub DisplayRecorderFeedback(ByVal bShow As Boolean)
        ' The label's z-order follows the visibility state so the recording spectrum is not hidden
        ' behind sibling controls while shown.
        If bShow Then
            lblRecSpectrum.BringToFront()
        Else
            lblRecSpectrum.SendToBack()
        End If
        StudioControl1.DisplayRecordingSpectrum.Show(bShow)
    End Sub

    ''' <summary>
    ''' Only disabled buttons are repainted and re-enabled. In DoMappedFunction, Play and Record are
    ''' the buttons that get disabled while active.
    ''' </summary>
    Private Sub ResetPanelControl(ByVal panelCtrl As PictureBox)
        With panelCtrl
            If Not .Enabled Then
                SetPanelImage(panelCtrl, False)
                .Enabled = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Rewind and forward are never disabled by DoMappedFunction, so they only get their released
    ''' image back.
    ''' </summary>
    Private Sub ResetPanelControls()
        ResetPanelControl(pbxRecord)
        ResetPanelControl(pbxPlay)
        SetPanelImage(pbxRewind, False)
        SetPanelImage(pbxForward, False)
    End Sub

    ''' <summary>
    ''' Sets the panel graphic for a given control.
    ''' </summary>
    ''' <param name="pbxControl">Button to render.</param>
    ''' <param name="isMouseDown">A flag to indicate this button is being pressed.</param>
    ''' <remarks>Sets the image for the control button and resets the idle time.</remarks>
    Private Sub SetPanelImage(ByVal pbxControl As PictureBox, ByVal isMouseDown As Boolean)
        ' The resource name is built as [slim_]<control name without "pbx">_<a|b>. For example,
        ' pbxPlay pressed in slim mode gives "slim_play_b". The name is lowercased before "pbx" is
        ' removed, so mixed-case names still match.
        Dim xName As New StringBuilder

        If slimMode Then xName.Append("slim_")

        xName.Append(pbxControl.Name.ToLower.Replace("pbx", ""))
        xName.Append("_")

        If isMouseDown Then
            xName.Append("b")

            ' A press counts as user activity for the auto-logout timer. A release does not.
            ResetIdleTime()
        Else
            xName.Append("a")
        End If

        With pbxControl
            ' ResourceManager.GetObject returns Nothing for an unknown name, which would leave the
            ' button without an image.
            .Image = My.Resources.ResourceManager.GetObject(xName.ToString)
            .Refresh()
        End With
    End Sub

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Called to update the recording state, file name, file type, play/record time and the mode.
    ''' </summary>
    Private Sub UpdateUIElements()
        ' Layout is suspended so the many label changes below repaint once.
        Me.SuspendLayout()

        Try

            With lblActivity
                ' Any error while refreshing labels is swallowed so one bad value cannot stop the
                ' periodic update loop.
                Try
                    ' Activity text beginning with "Record" marks recording. The text turns red
                    ' and the record-mode label is hidden. Otherwise the text is white, and in
                    ' slim mode the record-mode label is shown.
                    If .Text.StartsWith("Record") Then
                        If lblRecordMode.Visible Then lblRecordMode.Visible = False
                        .ForeColor = Color.Red
                    Else
                        If slimMode Then
                            If Not lblRecordMode.Visible Then lblRecordMode.Visible = True
                        End If

                        .ForeColor = Color.White
                    End If

                    UpdateCounters()

                    If StudioControl1.FileName.Length > 0 Then
                        lblTitle.Text = Path.GetFileName(StudioControl1.FileName)

                        ' The tray tooltip is updated only while the tray icon is visible.
                        If NotifyIcon1.Visible Then
                            NotifyIcon1.Text = "GearDictate ~ " & lblTitle.Text
                        End If

                        ' The note button appears only when a .nte file with the same base name
                        ' exists next to the audio file.
                        btnDictationNote.Visible = File.Exists(Path.ChangeExtension(StudioControl1.FileName, ".nte"))
                    Else
                        lblTitle.Text = "No File Selected"

                        If NotifyIcon1.Visible Then
                            NotifyIcon1.Text = "GearDictate ~ Click to Maximize"
                        End If

                        btnDictationNote.Visible = False
                    End If

                    If Not CData Is Nothing Then
                        lblPriority.Visible = CData.bPriority

                        Dim sb As New Text.StringBuilder

                        With CData
                            ' Each demographic field is shown only when it is non-empty and not
                            ' "0" or "-1". For example, account "123" with every other field "0"
                            ' gives "Acc: 123". AppendLine adds a newline after each entry, and
                            ' the final Trim removes the last one.
                            If .DefAccount.Length > 0 And _
                                .DefAccount <> "0" And _
                                .DefAccount <> "-1" Then sb.AppendLine("Acc: " & .DefAccount & " ")

                            If .DefDept.Length > 0 And _
                                .DefDept <> "0" And _
                                .DefDept <> "-1" Then sb.AppendLine("Dpt: " & .DefDept & " ")

                            If .DefSubject.Length > 0 And _
                                .DefSubject <> "0" And _
                                .DefSubject <> "-1" Then sb.AppendLine("Sub: " & .DefSubject & " ")

                            If .DefLocation.Length > 0 And _
                                .DefLocation <> "0" And _
                                .DefLocation <> "-1" Then sb.AppendLine("Loc: " & .DefLocation & " ")

                            If .DefWorkType.Length > 0 And _
                                .DefWorkType <> "0" And _
                                .DefWorkType <> "-1" Then sb.AppendLine("WT: " & .DefWorkType & " ")

                            If sb.Length = 0 Then
                                lblDemo.Text = "No Demographics"
                            Else
                                lblDemo.Text = sb.ToString.Trim
                            End If
                        End With
                    End If
                Catch ex As System.Exception
                End Try
            End With
        Finally
            ' Runs in Finally, so the incomplete-dictation scan happens even if the label update
            ' fails.
            ScanIncomplete("")
        End Try

        Me.ResumeLayout()
    End Sub

#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Runs once per trigger because it disables itself. tmrUpdate stays stopped while this timer
    ''' is enabled, since its Finally re-arms only when tmrAutoOut is off.
    ''' </summary>
    Private Sub tmrAutoOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAutoOut.Tick
        tmrAutoOut.Enabled = False

        StudioControl1.Pause()
        ' Setting IsDialogDisplay makes tmrUpdate skip idle tracking, and makes DoMappedFunction
        ' ignore most commands, while the logout is in progress.
        IsDialogDisplay = True

        If StudioControl1.InProcess Then
            ' An open dictation must be saved first. If the save fails, the logout is cancelled
            ' and the idle clock and dialog flag are reset.
            If Not SaveIncomplete(True) Then
                ApplicationTrace.ToLog("AutoLogout: Unable to save the current dictation as open. Forced log-off canceled.")
                ResetIdleTime()
                IsDialogDisplay = False
                Exit Sub
            End If
        End If

        SaveLocation()

        StudioControl1.ResetControl()
        Me.Hide()

        ApplicationTrace.ToLog("Security Time Out Forced Logoff - User (" & CCurrent.UserID & ") " & CCurrent.UserName & " logged out successfully.")

        ' The user is logged back in only when login is configured and succeeds. The default
        ' folders, graphics and startup mode are then restored, a new dictation is started, and
        ' tmrUpdate is re-armed. Otherwise the form closes with IsShouldKill set.
        If CConfig.bLogin AndAlso DoGearLogin() Then
            CreateDefFolders()
            SetUpGraphics()

            If CCurrent.StartMode = UserConfig.enumStartupMode.SystemTray Then
                btnMin.PerformClick()
            ElseIf CCurrent.StartMode = UserConfig.enumStartupMode.SlimMode Then
                btnSlim.PerformClick()
            End If

            Me.Show()

            NewDictation()

            IsDialogDisplay = False
            tmrUpdate.Enabled = True
        Else
            IsShouldKill = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Acts once, on the first tick after formFinished is set, then stops itself. If silence
    ''' detection and IsVarEnabled are both set, it also starts a Record command.
    ''' </summary>
    Private Sub tmrRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRefresh.Tick
        If formFinished Then
            tmrRefresh.Enabled = False

            StudioControl1.Refresh()

            If IsSilenceDetected And IsVarEnabled Then
                DoMappedFunction(MapConstants.mpcRecord)
            End If
        End If
    End Sub

    Private Sub tmrUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdate.Tick
        ' Disabled on entry and re-enabled in Finally, so ticks never overlap. It is not
        ' re-enabled when this tick has just enabled tmrAutoOut.
        tmrUpdate.Enabled = False

        Try

            Dim now As Date = #12:00:00 AM#

            Try

                now = DateTime.Now()

                ' While a dialog is shown, the paused-recording stopwatch is cleared and the idle
                ' clock is held at zero, so dialogs never count toward auto-logout.
                If IsDialogDisplay Then
                    If pausedTime.IsRunning Then pausedTime.Reset()

                    If CConfig.iAutoLogOut > 0 Then
                        ResetIdleTime()
                    End If

                Else

                    ' Tries to activate the SpeechMike on every tick while it is inactive, when
                    ' the mic type is 1 or more or the foot pedal type is 6 or 7.
                    If (CConfig.iMicType >= 1 Or CConfig.iFootPedalType = 6 Or CConfig.iFootPedalType = 7) And Not _SMDeviceActive Then
                        ActivateSpeechMike()
                    End If

                    UpdateUIElements()

                    ' Adds the whole seconds since the previous tick to the author time, then
                    ' moves the start mark forward so no interval is counted twice.
                    CData.InAuthor += DateDiff(DateInterval.Second, AuthorStart, now)
                    AuthorStart = now

                    ' In "Paused Recording" state, the first tick starts a stopwatch. A later tick
                    ' at 1 second or more resets it and calls Pause again. Any other state clears
                    ' the stopwatch.
                    If lblActivity.Text = "Paused Recording" Then
                        If pausedTime.IsRunning Then
                            If pausedTime.Elapsed.TotalSeconds >= 1 Then
                                pausedTime.Reset()
                                StudioControl1.Pause()
                            End If
                        Else
                            pausedTime.Start()
                        End If
                    Else
                        If pausedTime.IsRunning Then pausedTime.Reset()
                    End If

                    If CConfig.iAutoLogOut > 0 Then
                        If IsIdle() Then
                            If idleTime.IsRunning Then
                                Dim sec As Integer = CInt(idleTime.Elapsed.TotalSeconds)

                                ' iAutoLogOut is in minutes. With 5 it is 300 seconds: an idle
                                ' time of 300 or more triggers the logout, and from 255 seconds a
                                ' warning shows the seconds left, for example 40 at 260.
                                If (CConfig.iAutoLogOut * 60) <= sec Then
                                    ResetIdleTime()
                                    tmrAutoOut.Enabled = True
                                Else
                                    If (CConfig.iAutoLogOut * 60) <= sec + 45 Then
                                        Dim watning As Integer = (CConfig.iAutoLogOut * 60) - sec
                                        ' NotifyIcon1.Tag holds the last countdown shown, so the
                                        ' balloon appears only when the number changes.
                                        If NotifyIcon1.Tag.ToString <> watning.ToString Then
                                            NotifyIcon1.Tag = watning.ToString
                                            If Not NotifyIcon1.Visible Then
                                                NotifyIcon1.Visible = True
                                            End If

                                            NotifyIcon1.ShowBalloonTip(2000, "Security Warning", String.Format("GearDictate will logout in {0} seconds", watning), ToolTipIcon.Warning)
                                        End If
                                    End If
                                End If
                            Else
                                idleTime.Start()
                            End If
                        Else
                            ' Activity resets the idle clock, so only an unbroken idle run can
                            ' reach the limit.
                            ResetIdleTime()
                        End If
                    End If
                End If
            Catch ex As System.Exception
            End Try
        Finally
            ' This is where tmrUpdate stays stopped once the logout timer is enabled.
            ' tmrAutoOut_Tick starts it again after a successful re-login.
            If Not tmrAutoOut.Enabled Then
                tmrUpdate.Enabled = True
            End If
        End Try
    End Sub


    ''' <summary>
    ''' The mouse wheel opens the volume popup instead of scrolling.
    ''' </summary>
    Private Sub frmMain_MouseWheel(sender As Object, e As MouseEventArgs)
        ShowVolume()
    End Sub

    Private Sub mnuControls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuControls.Click
        ShowAudioControls()
    End Sub

    Private Sub ShowAudioControls()
        ' The controls form and the volume popup are not shown together. ShowVolume likewise does
        ' nothing while the controls form is visible.
        If (Not volumeForm Is Nothing) AndAlso volumeForm.Visible Then volumeForm.Close()

        If controlsForm Is Nothing OrElse controlsForm.IsDisposed Then
            controlsForm = New frmControls
        End If

        If Not controlsForm.Visible Then
            ' Placed just below the main form when more than 200 pixels of working area remain
            ' beneath it. Otherwise it goes to a fixed spot near the bottom-right of the primary
            ' screen.
            If Screen.PrimaryScreen.WorkingArea.Bottom - (Me.Location.Y + Me.Height) > 200 Then
                controlsForm.Location = New Point(Me.Location.X + 5, Me.Location.Y + Me.Height + 3)
            Else
                controlsForm.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - 610, Screen.PrimaryScreen.WorkingArea.Bottom - 203)
            End If

            controlsForm.TopMost = CConfig.bTopMost
            controlsForm.Show()
        End If

        ' Focus returns to the main form so hardware and keyboard input keep going to it.
        Me.Activate()
    End Sub

    Private Sub ShowVolume()
        If Not controlsForm Is Nothing AndAlso controlsForm.Visible Then Exit Sub

        If volumeForm Is Nothing OrElse volumeForm.IsDisposed Then volumeForm = New frmVolume

        ' The popup edits the microphone level in record mode and the speaker level in any other
        ' mode. The flag set here tells volumeForm_VolumeChanged where to store the result.
        If StudioControl1.Mode = StudioControl.enumAudioMode.Record Then
            volumeForm.IsRecordingVolume = True
            volumeForm.Volume = CCurrent.MicrophoneVolume
        Else
            volumeForm.IsRecordingVolume = False
            volumeForm.Volume = CCurrent.SpeakerVolume
        End If

        volumeForm.Show()
        volumeForm.Activate()
    End Sub

    ''' <summary>
    ''' Stores the new level in the user settings and applies it to the matching recording or
    ''' playback channel at once.
    ''' </summary>
    Private Sub volumeForm_VolumeChanged() Handles volumeForm.VolumeChanged
        If volumeForm.IsRecordingVolume Then
            CCurrent.MicrophoneVolume = volumeForm.Volume
            StudioControl1.RecordingVolume = CCurrent.MicrophoneVolume
        Else
            CCurrent.SpeakerVolume = volumeForm.Volume
            StudioControl1.PlayerVolume = CCurrent.SpeakerVolume
        End If
    End Sub

#End Region

#Region " Mapping Classes "

    ''' <summary>
    ''' Shared entry point for pedal and device buttons. The release flag is inverted into
    ''' CheckValidAudio, so releases pass True and presses pass False. When the audio note form is
    ''' open, it receives the command instead of this form.
    ''' </summary>
    Private Sub DoHardwareFunction(mapFunction As Integer, Optional isDown As Boolean = True)
        If StudioControl1.CheckValidAudio(Not isDown) Then
            If frmAudioNote.Visible Then
                frmAudioNote.DoMappedFunction(mapFunction)
            Else
                DoMappedFunction(mapFunction)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles the various mapping functions.
    ''' </summary>
    ''' <param name="mapFunc">Case numbers represent the button menu positions.</param>
    Private Sub DoMappedFunction(ByVal mapFunc As Integer)

        ' Every command counts as user activity, including those ignored below while a dialog is
        ' shown.
        ResetIdleTime()

        ' Serializes commands from the UI, pedals and device buttons. The recursive call below
        ' re-enters the lock on the same thread, which Monitor-based SyncLock allows.
        SyncLock lockObject
            Try
                ' The default-route command works even while a dialog is shown. It closes the
                ' transfer form if that is open; otherwise it runs the Next command. That nested
                ' call is then ignored if IsDialogDisplay is set.
                If mapFunc = MapConstants.mpcDefRoute Then
                    Boundry = 1
                    If frmTransfer.Visible Then
                        frmTransfer.Close()
                    Else
                        DoMappedFunction(MapConstants.mpcNext)
                    End If

                ElseIf Not IsDialogDisplay Then

                    Select Case mapFunc
                        Case MapConstants.mpcPause 'Pause
                            If Not StudioControl1.RecordPause Then 'first check if paused so we can resume recording
                                SetPanelImage(pbxPause, True)
                                StudioControl1.Pause()
                                SetPanelImage(pbxPause, False)
                            End If

                        ' Play leaves its button disabled and pressed. ResetPanelControls restores
                        ' it on the next Play, and the Record button too. Exit Sub inside SyncLock
                        ' and Try still releases the lock.
                        Case MapConstants.mpcPlay 'Play
                            ResetPanelControls()
                            SetPanelImage(pbxPlay, True)
                            pbxPlay.Enabled = False
                            StudioControl1.Play()

                            Exit Sub

                        Case MapConstants.mpcRecord 'Record
                            ' Record needs an open dictation, and it starts only when RecordResume
                            ' returns False.
                            If Not StudioControl1.InProcess Then Exit Sub

                            If Not StudioControl1.RecordResume Then
                                SetPanelImage(pbxRecord, True)
                                pbxRecord.Enabled = False
                                StudioControl1.Record()
                            End If

                        Case MapConstants.mpcRewind 'Rewind
                            SetPanelImage(pbxRewind, True)
                            StudioControl1.Rewind()

                        Case MapConstants.mpcFF 'Fast forward
                            SetPanelImage(pbxForward, True)
                            StudioControl1.FF()

                        Case MapConstants.mpcToggle 'Insert
                            ' Insert/overwrite toggling needs an open dictation in which neither
                            ' append mode nor protected mode is on. Append mode alone, for
                            ' example, blocks it.
                            If Not (StudioControl1.InProcess And _
                            Not (CCurrent.AppendMode Or _
                            CCurrent.ProtectedMode)) Then Exit Sub
                            StudioControl1.RecordModeToggle()

                        Case MapConstants.mpcInsertTemplate 'Define
                            If frmTransfer.Visible Then Exit Sub

                            If StudioControl1.InProcess() Then
                                SetPanelImage(pbxPause, True)
                                StudioControl1.Pause()
                                SetPanelImage(pbxPause, False)

                                InsertNormal()
                            End If

                        Case MapConstants.mpcInsertNote 'Dictation note
                            ' A note opens only when no pick form is open and the transfer form is
                            ' hidden. Playback is paused first unless the control is in record
                            ' mode. The note is tied to the current wave position.
                            If Not Application.OpenForms.OfType(Of frmPick).Any And Not frmTransfer.Visible Then
                                If Not StudioControl1.Mode = StudioControl.enumAudioMode.Record Then

                                    SetPanelImage(pbxPause, True)
                                    StudioControl1.Pause()
                                    SetPanelImage(pbxPause, False)
                                End If
                                ShowTextNote(StudioControl1.CurrentWavePosition, -1, False)
                            End If

                        Case MapConstants.mpcSave 'File prompt
                            ' Pauses, saves an open dictation as incomplete, and starts a new one
                            ' only if that save succeeds.
                            StudioControl1.Pause()

                            If StudioControl1.InProcess Then
                                If SaveIncomplete(False) Then
                                    NewDictation()
                                End If
                            End If

                        Case MapConstants.mpcHome 'Rewind to start
                            SetPanelImage(pbxRewind, True)
                            StudioControl1.Home()
                            SetPanelImage(pbxRewind, False)

                        Case MapConstants.mpcEnd 'Forward to end
                            SetPanelImage(pbxForward, True)
                            StudioControl1.ToEnd()
                            SetPanelImage(pbxForward, False)

                        Case MapConstants.mpcPriority 'Priority
                            btnPriority.PerformClick()

                        ' Pauses and routes and saves an open dictation, then starts a new one. A
                        ' failed save keeps the current dictation. With nothing open, a new
                        ' dictation starts at once.
                        Case MapConstants.mpcNext 'New / Complete
                            SetPanelImage(pbxComplete, True)

                            StudioControl1.Pause()
                            If StudioControl1.InProcess Then
                                If SetRouteAndSaveDictation() Then NewDictation()
                            Else
                                NewDictation()
                            End If

                            SetPanelImage(pbxComplete, False)
                    End Select

                End If
            Catch ex As System.Exception
                ' Errors are logged and not rethrown, so a failing command never breaks the pedal
                ' or button event source.
                ApplicationTrace.ToLog("DoMappedFunction: " & ex.Message)
            End Try
        End SyncLock
    End Sub

    ''' <summary>
    ''' Each pedal press or release maps through the configured pedal map, with presses flagged True
    ''' and releases False. BeginInvoke queues the call onto the form's UI thread without waiting
    ''' for it.
    ''' </summary>
    Private Sub _footPedalListener_PedalChange(value As FootPedalListener.PedalStates) Handles _footPedalListener.PedalChange
        Select Case value
            Case FootPedalListener.PedalStates.CenterDown
                BeginInvoke(FootPedalStateChange, New Object() {CConfig.FPMap.Center, True})
            Case FootPedalListener.PedalStates.CenterUp
                BeginInvoke(FootPedalStateChange, New Object() {CConfig.FPMap.CenterUp, False})

            Case FootPedalListener.PedalStates.LeftDown
                BeginInvoke(FootPedalStateChange, New Object() {CConfig.FPMap.Left, True})
            Case FootPedalListener.PedalStates.LeftUp
                BeginInvoke(FootPedalStateChange, New Object() {CConfig.FPMap.LeftUp, False})

            Case FootPedalListener.PedalStates.RightDown
                BeginInvoke(FootPedalStateChange, New Object() {CConfig.FPMap.Right, True})
            Case FootPedalListener.PedalStates.RightUp
                BeginInvoke(FootPedalStateChange, New Object() {CConfig.FPMap.RightUp, False})

            Case FootPedalListener.PedalStates.SpecialDown
                BeginInvoke(FootPedalStateChange, New Object() {CConfig.FPMap.Special, True})
            Case FootPedalListener.PedalStates.SpecialUp
                BeginInvoke(FootPedalStateChange, New Object() {CConfig.FPMap.SpecialUp, False})
        End Select
    End Sub

    ''' <summary>
    ''' Passes the mapped function and press state to the shared hardware path.
    ''' </summary>
    Private Sub OnFootPedalStateChange(ByVal iMM As Integer, ByVal isDown As Boolean)
        DoHardwareFunction(iMM, isDown)
    End Sub

    Private Sub _dirrecCtl_FfButtonDown(ByVal DeviceID As Integer) Handles _dirrecCtl.FfButtonDown
        ' Press functions are fixed for each device button, while the fast-forward release uses
        ' the configurable mapping.
        DoHardwareFunction(MapConstants.mpcFF, True)
    End Sub

    Private Sub _dirrecCtl_FfButtonUp(ByVal DeviceID As Integer) Handles _dirrecCtl.FfButtonUp
        DoHardwareFunction(CConfig.SPMap.FFButtonUp, False)
    End Sub

    Private Sub _dirrecCtl_IndexButtonDown(ByVal DeviceID As Integer) Handles _dirrecCtl.IndexButtonDown
        ' The Index, Insert and Priority releases do nothing, so these act only on press.
        DoHardwareFunction(MapConstants.mpcDefRoute, True)
    End Sub

    Private Sub _dirrecCtl_IndexButtonUp(ByVal DeviceID As Integer) Handles _dirrecCtl.IndexButtonUp
    End Sub


    Private Sub _dirrecCtl_InsertButtonDown(ByVal DeviceID As Integer) Handles _dirrecCtl.InsertButtonDown
        DoHardwareFunction(MapConstants.mpcToggle, True)
    End Sub

    Private Sub _dirrecCtl_InsertButtonUp(ByVal DeviceID As Integer) Handles _dirrecCtl.InsertButtonUp
    End Sub

    Private Sub _dirrecCtl_NewButtonDown(ByVal DeviceID As Integer) Handles _dirrecCtl.NewButtonDown
        DoHardwareFunction(MapConstants.mpcNext, True)
    End Sub

    Private Sub _dirrecCtl_NewButtonUp(ByVal DeviceID As Integer) Handles _dirrecCtl.NewButtonUp
        ' Releasing New, Play, Record, Rewind or Stop sends Pause, so these buttons act only while
        ' held down.
        DoHardwareFunction(MapConstants.mpcPause, False)
    End Sub

    Private Sub _dirrecCtl_PlayButtonDown(ByVal DeviceID As Integer) Handles _dirrecCtl.PlayButtonDown
        DoHardwareFunction(MapConstants.mpcPlay, True)
    End Sub

    Private Sub _dirrecCtl_PlayButtonUp(ByVal DeviceID As Integer) Handles _dirrecCtl.PlayButtonUp
        DoHardwareFunction(MapConstants.mpcPause, False)
    End Sub

    Private Sub _dirrecCtl_PriorityButtonDown(ByVal DeviceID As Integer) Handles _dirrecCtl.PriorityButtonDown
        DoHardwareFunction(MapConstants.mpcPriority, True)
    End Sub

    Private Sub _dirrecCtl_PriorityButtonUp(ByVal DeviceID As Integer) Handles _dirrecCtl.PriorityButtonUp
    End Sub

    Private Sub _dirrecCtl_RecButtonDown(ByVal DeviceID As Integer) Handles _dirrecCtl.RecButtonDown
        DoHardwareFunction(MapConstants.mpcRecord, True)
    End Sub

    Private Sub _dirrecCtl_RecButtonUp(ByVal DeviceID As Integer) Handles _dirrecCtl.RecButtonUp
        DoHardwareFunction(MapConstants.mpcPause, False)
    End Sub

    Private Sub _dirrecCtl_RevButtonDown(ByVal DeviceID As Integer) Handles _dirrecCtl.RevButtonDown
        ' The Rev and Rew buttons both run the same rewind command.
        DoHardwareFunction(MapConstants.mpcRewind, True)
    End Sub

    Private Sub _dirrecCtl_RevButtonUp(ByVal DeviceID As Integer) Handles _dirrecCtl.RevButtonUp
        DoHardwareFunction(MapConstants.mpcPause, False)
    End Sub

    Private Sub _dirrecCtl_RewButtonDown(ByVal DeviceID As Integer) Handles _dirrecCtl.RewButtonDown
        DoHardwareFunction(MapConstants.mpcRewind, True)
    End Sub

    Private Sub _dirrecCtl_RewButtonUp(ByVal DeviceID As Integer) Handles _dirrecCtl.RewButtonUp
        DoHardwareFunction(MapConstants.mpcPause, False)
    End Sub

    Private Sub _dirrecCtl_StopButtonDown(ByVal DeviceID As Integer) Handles _dirrecCtl.StopButtonDown
        ' Stop sends Pause on both press and release.
        DoHardwareFunction(MapConstants.mpcPause, True)
    End Sub

    Private Sub _dirrecCtl_StopButtonUp(ByVal DeviceID As Integer) Handles _dirrecCtl.StopButtonUp
        DoHardwareFunction(MapConstants.mpcPause, False)
    End Sub

#End Region

End Class
