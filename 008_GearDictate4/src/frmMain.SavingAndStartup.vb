' Handles saving, resetting and starting up the main dictation form. A save starts in
' DetermineStatus, which asks the user what to do with the recording and then calls
' SetRouteAndSaveDictation, SaveIncomplete or EraseDictation. Routing depends on the shared
' Definitions.Boundry value, which must be chosen before SaveDictation runs and is set back to
' zero afterwards. Demographic metadata lives in the shared CData object: ResetCurrentDictation
' fills it with defaults for each new dictation, ProcessDemographics prompts for missing entries,
' and WriteDemographics stamps flags and length on it before it is written for an audio file.
' Modal prompts here usually set IsDialogDisplay, pause tmrUpdate and restore both afterwards,
' while the startup helpers check licensing, the single instance, updates, layout, pedals and the
' data folder.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Text
Imports Velvavan.HASP
Imports GDftServer

Partial Public Class frmMain
    Inherits Form

#Region "Private Subs"

    ''' <summary>
    ''' Saves the current recording as a named template. It checks that there is audio, asks for a
    ''' name, moves the file into the user's template folder, writes its metadata with the template
    ''' flag and starts a fresh dictation. Because the early exit for empty audio is inside Try,
    ''' Finally still runs on that path, so the update timer ends up enabled on every path.
    ''' </summary>
    Private Sub SaveNormal()
        Try
            ' The name and length are read before the audio is closed below, and the length is
            ' reused when the metadata is written.
            Dim sFileName As String = StudioControl1.FileName
            Dim iLength As Integer = StudioControl1.Length
            If (iLength = 0) Then
                MessageBox.Show("The audio you want to save as a template is empty.", "Save Template -- invalid", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Marks a dialog as showing and stops the update timer while the name prompt is open;
            ' Finally restores both.
            IsDialogDisplay = True
            tmrUpdate.Enabled = False
            If (_SMDeviceActive) Then DeActivateSpeechMike()
            Dim sNormalName As String = ""
            Using frmNamePrompt As frmDialog = New frmDialog
                frmNamePrompt.TopMost = CConfig.bTopMost
                If frmNamePrompt.ShowDialog() = DialogResult.OK Then
                    sNormalName = frmNamePrompt.FileNormal
                End If
            End Using
            ' An empty name means the prompt was cancelled or left blank, so nothing is moved or
            ' written.
            If sNormalName.Length > 0 Then
                ' For example, the name "Intro" becomes UserTemplatePath\Intro.wav.
                sNormalName = CCurrent.UserTemplatePath & "\" & sNormalName & ".wav"
                ' The audio is closed before its file is copied and deleted.
                StudioControl1.SafeCloseAudio()

                Cursor.Current = Cursors.WaitCursor
                ' Copy with overwrite followed by Delete acts as a move that replaces any template
                ' already stored under the same name.
                File.Copy(sFileName, sNormalName, True)
                File.Delete(sFileName)
                If CConfig.bAudit Then
                    ApplicationTrace.ToLog("Saved " & sFileName & " as normal " & sNormalName & ".")
                End If
                ' The flags mean not completed, not archived and not converted, and the final True
                ' marks the file as a template.
                If WriteDemographics(sNormalName, iLength, False, False, False, True) Then
                    ' A template made from a new dictation is not a job, so the total counter
                    ' raised in ResetCurrentDictation is taken back and kept at zero or above.
                    If Not IsOpenJob Then
                        StatUserTotalJob -= 1
                        If (StatUserTotalJob < 0) Then StatUserTotalJob = 0
                    End If
                    Cursor.Current = Cursors.Default
                    NewDictation()
                Else
                    Cursor.Current = Cursors.Default
                    ApplicationTrace.ToLog("SaveNormal: Error occurred when inserting notes")
                    MessageBox.Show("Text Notes could not be saved to this template because a background operation" & Chr(13) & Chr(10) & "has not finished.  Please wait a few seconds and attempt to save your dictation again.", "Save Template", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            ' Exceptions are only logged; the user gets no message from this path.
            ApplicationTrace.ToLog("SaveNormal: " & ex.Message)
        Finally
            IsDialogDisplay = False
            tmrUpdate.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Makes sure a route is chosen through Definitions.Boundry and then calls SaveDictation. A
    ''' value of zero or less means no route has been chosen yet. The route is set to 1
    ''' automatically when the configuration allows it; otherwise the transfer dialog is shown. A
    ''' value of -1 afterwards cancels the save. Returns the result of SaveDictation, or False when
    ''' the user declines a short dictation.
    ''' </summary>
    Private Function SetRouteAndSaveDictation() As Boolean
        Dim lRet As Boolean = False

        'first verify the audio is long enough to save
        If StudioControl1.Length > 0 Then
            ' Audio that is too short, and that the user chooses not to keep, stops the save
            ' before any route is chosen; empty audio skips the length check.
            If Not VerifyLength() Then Return lRet
        End If

        ' When there are no routes, Boundry is left alone and SaveDictation runs directly.
        If GDHelper.Routes.Length > 0 Then


            If Definitions.Boundry <= 0 Then
                'if only one route option
                If CConfig.bSingleRouteNoDialog And GDHelper.Routes.Length = 1 Or _
                    CConfig.bDefRoute And mnuUseDefaultRoute.Checked Then
                    ' In VB, And binds more tightly than Or, so the condition above reads as
                    ' (single route with no dialog and exactly one route) or (default route
                    ' enabled and its menu item checked). Neither operator short-circuits.
                    Definitions.Boundry = 1
                ElseIf StudioControl1.FileName.Length > 0 And StudioControl1.Length > 0 And File.Exists(StudioControl1.FileName) Then
                    'show the transfer dialog
                    IsDialogDisplay = True
                    ' The transfer dialog is shown only when there is a real file on disk that
                    ' holds audio.
                    frmTransfer.ShowDialog()
                    IsDialogDisplay = False
                End If
            End If

            ' A value of -1 returns False without saving, and Boundry is not reset to zero.
            If Definitions.Boundry = -1 Then Return False ' invalid state or error

        End If


        'At this point boundary is either set to default or by the form has a value
        lRet = SaveDictation()

        'reset after successful
        Definitions.Boundry = 0
        Return lRet
    End Function

    ''' <summary>
    ''' Plays the assigned alert associated, displays messages and triggers recording lights
    ''' </summary>
    Private Sub Alert(ByVal AlertEvent As PromptPlayer.AlertConstants, Optional ByVal bNoPrompt As Boolean = False)
        ' if training is active do not preform any alert
        If suppressAlert Then Exit Sub

        ' The alert settings are looked up by event, and they decide both the on-screen message
        ' and the sound.
        Dim cAlert As AlertConfig = CCurrent.Alerts(AlertEvent)
        If cAlert.SystemTray Then
            ' A Record alert passes True for persist, so its message stays up while recording.
            ShowAlertMessage(cAlert.AlertName, sTITLE, AlertEvent = PromptPlayer.AlertConstants.Record)
        Else
            ' An empty alert text hides any message that is showing.
            ShowAlertMessage("", sTITLE)
        End If

        ' The message above is still updated when bNoPrompt is set; only the sound is skipped.
        If bNoPrompt Then Exit Sub 'when event triggered by command mode

        If cAlert.PromptPath.Length > 0 Then
            ' The player is created once on first use and reused after that.
            If alertPlayer Is Nothing Then alertPlayer = New PromptPlayer
            ' The second argument is False only for the Record event.
            alertPlayer.PlayPrompt(cAlert.PromptPath, Not (AlertEvent = PromptPlayer.AlertConstants.Record))
        Else
            ' An alert with no prompt path stops any prompt that is still playing.
            If Not alertPlayer Is Nothing Then alertPlayer.StopPrompt()
        End If
        cAlert = Nothing
    End Sub

    ''' <summary>
    ''' Decides what happens to the current recording. Empty audio is erased and reported as Delete
    ''' without asking. Otherwise the user's choice in frmStatus is carried out. When a save or a
    ''' save as open fails, the result falls back to Normalize and None, so the caller treats the
    ''' dictation as still open.
    ''' </summary>
    Private Function DetermineStatus() As frmStatus.DictationDisposition

        If StudioControl1.Length <= 0 Then
            EraseDictation(False)
            Return frmStatus.DictationDisposition.Delete
        End If
        ' The argument is True only for an in-process dictation when protected mode is off.
        Select Case frmStatus.GetStatus(StudioControl1.InProcess And Not CCurrent.ProtectedMode)
            Case frmStatus.DictationDisposition.None
                Normalize()
                Return frmStatus.DictationDisposition.None
            Case frmStatus.DictationDisposition.Closed
                If SetRouteAndSaveDictation() Then
                    Return frmStatus.DictationDisposition.Closed
                Else
                    Normalize()
                    Return frmStatus.DictationDisposition.None
                End If
            Case frmStatus.DictationDisposition.SaveAsOpen
                If SaveIncomplete(True) Then
                    Return frmStatus.DictationDisposition.SaveAsOpen
                Else
                    Normalize()
                    Return frmStatus.DictationDisposition.None
                End If
            Case frmStatus.DictationDisposition.Delete
                EraseDictation(False)
                Return frmStatus.DictationDisposition.Delete
            Case Else
                'at this point, only abort is set (to set by 'Quit' function)
        End Select
    End Function

    ''' <summary>
    ''' Reports the form as idle only when the mouse has not moved since the previous call and the
    ''' audio is not playing, recording, seeking or merging. The Static position is set on the first
    ''' call and kept between calls. Any movement stores the new position and returns False, so an
    ''' idle result needs at least two calls with the mouse still.
    ''' </summary>
    Private Function IsIdle() As Boolean
        Static IdleCursor As Point = Cursor.Position

        If IdleCursor.Equals(Cursor.Position) Then
            Select Case StudioControl1.Mode
                Case StudioControl.enumAudioMode.Play, StudioControl.enumAudioMode.Record, StudioControl.enumAudioMode.Seek, StudioControl.enumAudioMode.Merge
                    'do not reset clock, but do not signal idle
                    Return False
                Case Else
                    'kill the clock, we are idle
                    Return True
            End Select
        Else
            ' Stores the new position so that the next call compares against it.
            IdleCursor = Cursor.Position
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns True when quitting should be cancelled. With no incomplete dictations, or when the
    ''' user answers Yes, it returns False. For example, 3 incomplete dictations and the answer No
    ''' give True.
    ''' </summary>
    Private Function NotifyIncomplete() As Boolean
        Dim lVal As Long = ScanIncomplete()

        If lVal <= 0 Then Return False

        If _
            MessageBox.Show("You have " & lVal.ToString & " incomplete dictation(s) at this time.  " & _
                            "Are you sure you wish to quit?", "Notification", MessageBoxButtons.YesNo) = DialogResult.Yes _
                            Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Prompts for demographics only when CData reports that an entry is required. The update timer
    ''' is paused and IsWaitingForInput is set while frmInput is open. Skipped dialog data is
    ''' removed and the UI is refreshed in both cases.
    ''' </summary>
    Private Sub ProcessDemographics(Optional ByVal bDisplayMessage As Boolean = False)

        Dim dataDict As DictationData = CData

        If dataDict.EntryRequired Then
            tmrUpdate.Enabled = False
            If _SMDeviceActive Then DeActivateSpeechMike()
            If bDisplayMessage Then _
                MessageBox.Show("Demographic Data is missing from this audio file.  Please edit the demographics in the following prompts.", _
                                "Demographic Data Missing", MessageBoxButtons.OK, MessageBoxIcon.Error)

            'if main form is not active default data entry is suppressed
            If frmSplash.Visible Then frmSplash.Hide()
            If Me.Visible Then Me.Activate() 'test for alert from demo form and external process

            ' Set only for the length of the input sequence and cleared once frmInput closes.
            IsWaitingForInput = True

            'start the data input sequence
            Using frmDialog As frmInput = New frmInput
                frmDialog.ShowDialog()
            End Using

            IsWaitingForInput = False
            tmrUpdate.Enabled = True
        End If

        ' Runs even when no entry was required.
        dataDict.RemoveSkippedDialogData()
        dataDict = Nothing
        UpdateUIElements()

    End Sub

    ''' <summary>
    ''' Renames the open in-process dictation when the name built by GetCurrentFileName no longer
    ''' matches the file in use. Alerts are suppressed during the rename. If the rename fails,
    ''' IsShouldKill is set and the main form is closed.
    ''' </summary>
    Private Sub RenameDictation()
        If Not StudioControl1.InProcess Then Exit Sub

        GetCurrentFileName()
        If Not CurrentFile = StudioControl1.FileName Then
            suppressAlert = True
            If StudioControl1.RenameOpenDictation() = False Then
                'this condition occurs that you cannot rename a wav already open otherwise currentfile should equal original filename
                'failure to rename requires that no suppressions be set or handled properly, since a external component would  release hook
                IsShouldKill = True
                Me.Close()
            Else
                'all suppression are released when the updateorfinish message updates
            End If
            suppressAlert = False
        End If
    End Sub

    ''' <summary>
    ''' Prepares CData for a new dictation. It clears the old values, copies the record format and
    ''' user identity, and fills each configured demographic default. It then advances and saves the
    ''' job counters. Enabled fields get "-1", and disabled fields take their configured default
    ''' value.
    ''' </summary>
    Private Sub ResetCurrentDictation()
        CurrentFile = String.Empty
        If CData Is Nothing Then CData = New DictationData

        Dim sVal As String
        Dim dataDict As DictationData = CData
        dataDict.ResetData()

        dataDict.Format = CConfig.RecordFormat
        dataDict.UserID = CCurrent.UserID.ToString
        dataDict.UserName = CCurrent.UserName

        For Each dc As DemographicConfig In CCurrent.DemographicSetup
            If dc.Enabled Then
                sVal = "-1"
            Else
                sVal = dc.DefaultValue
            End If
            ' IDs are matched without regard to case, and any ID not listed here is ignored.
            Select Case dc.ID.ToUpper
                Case "SUB"
                    dataDict.DefSubject = sVal
                Case "WK"
                    dataDict.DefWorkType = sVal
                Case "ACC"
                    dataDict.DefAccount = sVal
                Case "LOC"
                    dataDict.DefLocation = sVal
                Case "DEPT"
                    dataDict.DefDept = sVal
                Case "UD0"
                    dataDict.Defuser0 = sVal
                Case "UD1"
                    dataDict.Defuser1 = sVal
                Case "UD2"
                    dataDict.Defuser2 = sVal
                Case "UD3"
                    dataDict.Defuser3 = sVal
                Case "UD4"
                    dataDict.Defuser4 = sVal
            End Select
        Next
        ' Priority and convert flags start off, the start time is now, and the edit and end times
        ' are empty.
        dataDict.bPriority = False
        dataDict.bConvert = False
        dataDict.StartDT = Now.ToString
        dataDict.EditDT = ""
        dataDict.EndDT = ""
        dataDict.InAuthor = 0

        dataDict = Nothing

        'reset job count and start sequence that are global - not needed with status panel
        If (StartSeqNum = 0) Then
            Randomize()
            StartSeqNum = Int((100 * Rnd()) + 1)
        End If

        ' Each new dictation counts as one job. For example, 999 becomes 1000, which wraps to 1
        ' and moves the start sequence on by one.
        StatUserTotalJob += 1
        If (StatUserTotalJob > 999) Then
            StatUserTotalJob = 1
            StartSeqNum += 1
        End If
        ' The wait counter wraps to 1 past 9999 here but is not increased here.
        If (StatUserWaitJob > 9999) Then StatUserWaitJob = 1

        ' The counters are copied into the user settings and saved, so DoGearLogin can restore
        ' them next time.
        With CCurrent
            .StartSeqNum = StartSeqNum
            .StatUserTotalJob = StatUserTotalJob
            .StatUserWaitJob = StatUserWaitJob
        End With
        SystemConfig.SaveDefaultConfiguration()

    End Sub

    Private Sub ResetIdleTime()
        idleTime.Reset()
        NotifyIcon1.Tag = String.Empty 'clear DataHazedState
        ' The tray icon is visible only while the minimize button is disabled.
        NotifyIcon1.Visible = Not btnMin.Enabled
    End Sub

    ''' <summary>
    ''' Turns the dictation device off, warns when drive space is low, makes sure the user's
    ''' InProcess folder exists, and resets the panels and UI.
    ''' </summary>
    Private Sub ResetInterface()
        SetSMDeviceState(False)

        If Not CheckFreeSpace() Then _
            MessageBox.Show("Available Drive Space for Dictation is low", "Drive Space Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        ' ScanIncomplete reads this same per-user folder by default.
        CreateDirectorySafe(AppPath & "\InProcess\" & CCurrent.UserName)
        ResetPanelControls()

        UpdateUIElements()
    End Sub

    Private Sub ResetNotifyIcon()
        ' The standard icon is put back only when a different one was set, and the flag stops
        ' repeated reloads.
        If notStandardIcon Then
            NotifyIcon1.Icon = My.Resources.GearDictate_Symbol
            notStandardIcon = False
        End If
    End Sub

    ''' <summary>
    ''' In slim mode only the slim position is kept; otherwise both position and size are kept. The
    ''' settings are saved right away.
    ''' </summary>
    Private Sub SaveLocation()
        If slimMode Then
            CCurrent.SlimLocation = Me.Location
        Else
            CCurrent.StartLocation = Me.Location
            CCurrent.StartSize = Me.Size
        End If

        SystemConfig.SaveDefaultConfiguration()
    End Sub

    ''' <summary>
    ''' Counts incomplete dictations for the current user. On Error Resume Next skips any statement
    ''' that fails, so files that cannot be read are left out and do not stop the count. A file
    ''' counts only when its name contains the disk-safe user name. The default folder counts .wav
    ''' files only; an explicit path also counts .mp3. The file that is open now is left out,
    ''' compared without regard to case.
    ''' </summary>
    Private Function ScanIncomplete(Optional ByVal szPath As String = "") As Long
        'if it cannot access files skip it
        On Error Resume Next

        Dim lCount As Long = 0
        'scan all wav or mp3 files in the open directory
        Dim gdDirectory As IO.DirectoryInfo

        Dim sVal As String = szPath.Trim
        ' The default is the user's InProcess folder, with a trailing backslash.
        If sVal.Length = 0 Then sVal = AppPath & "\InProcess\" & CCurrent.UserName & "\"
        'scan all wav or mp3 files in the open directory
        gdDirectory = My.Computer.FileSystem.GetDirectoryInfo(sVal)
        
        If gdDirectory.GetFiles.Length <= 0 Then lCount = 0 'no files in the directory

        For Each gdFile As FileInfo In gdDirectory.GetFiles
            If Not gdFile.Name.Contains(GetDiskSafeNameString(CCurrent.UserName)) Then Continue For
            If gdFile.Extension = ".wav" Then
                'ignore the one open - in case of abnormal exit
                If StudioControl1.FileName.Length > 0 Then
                    If gdFile.Name.ToLower = Path.GetFileName(StudioControl1.FileName).ToLower Then Continue For
                End If
                lCount += 1
            ElseIf szPath.Length > 0 And gdFile.Extension = ".mp3" Then
                'ignore the one open - in case of abnormal exit
                If StudioControl1.FileName.Length > 0 Then
                    If gdFile.Name.ToLower = Path.GetFileName(StudioControl1.FileName).ToLower Then Continue For
                End If
                lCount += 1
            End If
        Next
        ' Only the default scan updates the open-dictations button, which is hidden when the count
        ' is zero.
        If szPath = "" Then
            btnOpenDictation.Text = String.Format("{0} Open Dictations", lCount)
            btnOpenDictation.Visible = (lCount > 0)
        End If

        Return lCount
    End Function

    ''' <summary>
    ''' Lists the .wav templates the user can add to the current recording. Each file's duration is
    ''' worked out from its size; files that fit within MaxDictationSize get image 0. Files that
    ''' would exceed it get image 1 when the size limit is not enforced and are left out when it is.
    ''' </summary>
    Private Function ScanTemplates() As ListViewItem()
        Dim templateList As New List(Of ListViewItem)
        Dim fileLength As Double
        If Directory.Exists(CCurrent.UserTemplatePath) Then
            With Acmcnv1
                Dim currentLength As Double = StudioControl1.Length
                fileLength = 0.0 'total length of audio in milliseconds
                For Each fileName As String In Directory.GetFiles(CCurrent.UserTemplatePath, "*.wav") 'only wav file allowed, maintains index value for wav length
                    ' Each file is assigned to the converter before its bits per sample and sample
                    ' rate are read.
                    .SourceFile = fileName
                    ' Size in bits divided by bits per sample and by sample rate gives seconds,
                    ' then ×1000 gives milliseconds. For example, 160000 bytes at 16 bits and 8000
                    ' Hz gives 1280000 / 16 / 8000 = 10 s, which is 10000 ms.
                    fileLength = ((My.Computer.FileSystem.GetFileInfo(fileName).Length * 8) / .swBitsPerSample / (.snSamplesPerSec)) * 1000.0
                    If fileLength + currentLength <= StudioControl1.MaxDictationSize Then
                        templateList.Add(New ListViewItem(Path.GetFileName(fileName), 0))
                    Else
                        'if maxsize not enforced list it anyway.  Enforcement occurs on the save
                        If Not CCurrent.EnforceMaxSize Then
                            templateList.Add(New ListViewItem(Path.GetFileName(fileName), 1))
                        End If
                    End If
                Next
            End With
        End If
        Return templateList.ToArray
    End Function

    ''' <summary>
    ''' An empty alert hides the on-screen display. Otherwise it sets the title and subtext and the
    ''' persist flag, restarts its timers, then shows and repaints it.
    ''' </summary>
    Private Sub ShowAlertMessage(ByVal sAlert As String, Optional ByVal sText As String = "GearDictate 4", Optional ByVal bPersist As Boolean = False)
        With frmOnScreenDisplay
            If sAlert.Length = 0 Then
                'clear dialog
                If .Visible Then
                    .Visible = False
                End If
            Else
                .lblTitle.Text = sAlert
                .txtSubtext.Text = sText
                .Persist = bPersist
                .ResetTimers()
                .Visible = True
                .Refresh()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shows the position and the total length, both in milliseconds. In hours mode the format is
    ''' H:MM:SS; otherwise it is total minutes padded to three digits. For example, 3725000 ms shows
    ''' as "1:02:05" or "062:05". In a numeric format string ":" is a literal, so ":00" adds a colon
    ''' and two digits.
    ''' </summary>
    Private Sub UpdateCounters()
        'dictation counters
        With StudioControl1
            Dim current As New TimeSpan(0, 0, 0, 0, .Position)
            Dim length As New TimeSpan(0, 0, 0, 0, .Length)

            Dim sb As New StringBuilder
            With sb
                If CCurrent.DisplayWithHours Then
                    .Append(current.Hours.ToString)
                    .Append(current.Minutes.ToString(":00"))
                Else
                    .Append(Math.Floor(current.TotalMinutes).ToString("000"))
                End If
                .Append(current.Seconds.ToString(":00"))
                .Append(" | ")
                If CCurrent.DisplayWithHours Then
                    .Append(length.Hours.ToString)
                    .Append(length.Minutes.ToString(":00"))
                Else
                    .Append(Math.Floor(length.TotalMinutes).ToString("000"))
                End If
                .Append(length.Seconds.ToString(":00"))
            End With
            lblCounters.Text = sb.ToString
        End With
    End Sub

    ''' <summary>
    ''' MinDictationSize is in milliseconds, and zero turns the check off. For example, a minimum of
    ''' 5000 with a length of 3000 asks about "5 seconds"; Yes returns True and No returns False.
    ''' </summary>
    Private Function VerifyLength() As Boolean
        If CCurrent.MinDictationSize = 0 Then
            Return True
        Else
            Dim bVal As Boolean = StudioControl1.Length >= CCurrent.MinDictationSize

            If bVal = False Then
                IsDialogDisplay = True
                bVal = MessageBox.Show(String.Format("The minimum dictation size of {0} seconds has not been reached." & Chr(13) & Chr(10) & _
                                "Do you still wish to save this dictation?", CInt(CCurrent.MinDictationSize / 1000)), _
                                           "Minimum Size Not Reached", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
                IsDialogDisplay = False
            End If

            Return bVal
        End If
    End Function

    ''' <summary>
    ''' Write demographics to file
    ''' </summary>
    Private Function WriteDemographics(ByVal sAudioFile As String, ByVal iLength As Integer, _
                                       ByVal bCompleted As Boolean, ByVal bArchived As Boolean, ByVal bConverted As Boolean, _
                                       Optional ByVal bTemplate As Boolean = False) As Boolean

        'get actual file properties for metadata
        Try
            ' Sets the flags on the shared CData and then writes it. The length goes from
            ' milliseconds to seconds, so 90500 becomes 90.5. An exception is logged and gives
            ' False, which SaveNormal reports to the user.
            With CData
                .bComplete = bCompleted
                .bArchive = bArchived
                .bConvert = bConverted
                .DataSeconds = iLength / 1000
                Return .WriteToFile(sAudioFile, bTemplate)

            End With
        Catch ex As Exception
            ApplicationTrace.ToLog("WriteDemographics: " & ex.Message)
            Return False
        End Try
    End Function

#End Region

#Region "Private Functions"

    ''' <summary>
    ''' Perform License check of Registration and Events.
    ''' </summary>
    ''' <returns>true when license is OK, false when the application must exit.</returns>
    Private Function CheckSecurity() As Boolean

        ' A demo install checks the registration info again. A registered install starts the
        ' background check through HaspWorker. An unregistered one shows the register dialog,
        ' where anything other than OK returns False so the application exits.
        Dim bVal As Boolean = True

        'Entered software,  Will check registry file as well
        If IsDemo Then
            IsDemo = Registration.CheckRegInfo()
        End If

        If Not IsDemo Then
            If IsRegistered Then
                ' The IsBusy guard is needed because a BackgroundWorker throws if it is started
                ' while already running.
                If Not HaspWorker.IsBusy Then HaspWorker.RunWorkerAsync()
            Else
                'prompt to register or prompt to continue as a demo
                Using frmDialog As frmRegister = New frmRegister
                    bVal = frmDialog.ShowDialog = DialogResult.OK
                    IsDemo = frmDialog.Continued
                    IsRegistered = frmDialog.Registered
                End Using
            End If
        End If 'Trial Period is over and they pick exit

        Return bVal
    End Function

    ''' <summary>
    ''' The value returned by ReadHASP becomes the worker's result and is read by the completed
    ''' handler.
    ''' </summary>
    Private Sub HaspWorker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles HaspWorker.DoWork
        e.Result = Registration.ReadHASP
    End Sub

    Private Sub HaspWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) _
        Handles HaspWorker.RunWorkerCompleted
        ' Runs after the background check, so IsRegistered can change some time after
        ' CheckSecurity has returned.
        IsRegistered = CBool(e.Result)
    End Sub

    Private Sub ActivateDirecRec()
        Try
            ' A new controller is created only when none exists or its device handle is zero.
            If (_dirrecCtl Is Nothing) OrElse (_dirrecCtl.hDevice = 0) Then
                _dirrecCtl = New DirectRec(Me.Handle)
                _dirrecCtl.DrInitialize()
            End If

            If CConfig.bAudit Then ApplicationTrace.ToLog("DirectRec Device Activated Successfully.")


        Catch ex As Exception
            If CConfig.bAudit Then ApplicationTrace.ToLog("DirectRec Device Activation Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when no other instance is running. Any exception during the check is shown
    ''' and treated as a reason not to start.
    ''' </summary>
    Private Function CheckInstance() As Boolean
        Try
            If Not _appInstance.InstanceRunning Then
                Return True
            Else
                MessageBox.Show(My.Resources.msg_AnotherInstanceRunning, My.Resources.msg_StartUp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.msg_StartUp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Downloads a version string and returns True only when it is newer than the running version.
    ''' A network error or an unreadable version string is logged and gives False.
    ''' </summary>
    Private Function CheckForUpdate() As Boolean
        Dim strReturn As String = ""
        Dim retVal As Boolean = False
        Dim url As String = "http://downloads.example/geartools/geardictate/gd4_version.txt"
        Try 'against missing file
            Using wClient As New WebClient
                Using webReader As New StreamReader(wClient.OpenRead(url))
                    strReturn = webReader.ReadToEnd
                    webReader.Close()
                End Using
            End Using

            ' Compared as versions, so 4.10 is newer than 4.9.
            If New Version(strReturn.Trim) > My.Application.Info.Version Then retVal = True

        Catch ex As Exception
            ApplicationTrace.ToLog("CheckForUpdate: " & ex.Message)
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Shows the login dialog with the timer and dictation device stopped. Only a successful login
    ''' copies the saved counters back into the form's fields.
    ''' </summary>
    Private Function DoGearLogin() As Boolean
        'turn off UI Triggers
        If tmrUpdate.Enabled Then tmrUpdate.Enabled = False
        If (_SMDeviceActive) Then DeActivateSpeechMike()
        Dim bVal As Boolean = False
        Using frmDialog As frmLogin = New frmLogin
            bVal = (frmDialog.ShowDialog = DialogResult.OK)
        End Using

        If bVal Then
            StatUserTotalJob = CCurrent.StatUserTotalJob
            StatUserWaitJob = CCurrent.StatUserWaitJob
            StartSeqNum = CCurrent.StartSeqNum
        End If
        Return bVal
    End Function

    ''' <summary>
    ''' Applies the colour scheme, fonts, top-most setting, record mode, silence detection and
    ''' volumes. Append mode takes priority over insert mode. With neither set, only append mode is
    ''' switched off. The toggles are called only when the current mode differs.
    ''' </summary>
    Private Sub SetUpDefaults()
        With CConfig.ColorScheme.CurrentColorScheme(CConfig.bRotateColor)
            lowerColor = .LowerColor
            upperColor = .UpperColor
        End With
        Me.BackColor = lowerColor
        footerStrip.BackColor = upperColor
        panelAudio.BackColor = upperColor

        If CConfig.bLargeFont Then
            lblActivity.Font = largeFont
            lblCounters.Font = largeFont
        Else
            lblActivity.Font = normalFont
            lblCounters.Font = normalFont
        End If

        TopMost = CConfig.bTopMost

        If CCurrent.AppendMode Then
            If StudioControl1.CurrentRecordMode <> IAudioComponent.recordTargetMode.RecordAppend Then StudioControl1.AppendModeToggle()
        ElseIf CCurrent.InsertMode Then
            If StudioControl1.CurrentRecordMode <> IAudioComponent.recordTargetMode.RecordInsert Then StudioControl1.RecordModeToggle()
        ElseIf StudioControl1.CurrentRecordMode = IAudioComponent.recordTargetMode.RecordAppend Then
            StudioControl1.AppendModeToggle()
        End If

        With CCurrent
            ChangeSilenceDetection(.EnableSilenceDetection, .SilenceThreshold, .SilenceMinLength, .EnableVAR)
        End With

        With StudioControl1
            .ProgressBarColor = upperColor
            .PlayerVolume = CCurrent.SpeakerVolume
            .RecordingVolume = CCurrent.MicrophoneVolume
            ' Once the form has finished loading the control is repainted right away; before that,
            ' the refresh is left to tmrRefresh.
            If formFinished Then
                .Refresh()
            Else
                tmrRefresh.Enabled = True
            End If
        End With

        ResetIdleTime()
    End Sub

    ''' <summary>
    ''' With conversion on, it copies the configured wave format into the converter and shows its
    ''' text, or sDEFFORMAT when that text is blank. Otherwise it builds the label from the
    ''' recording format. For example, 8000 Hz and 16 bits give "PCM, 8.000kHz, 16 Bit, Mono".
    ''' </summary>
    Private Sub SetConvertFormat()
        If CConfig.bConvert Then
            Dim sFormat As String
            With CConfig.ConvertFormat
                Acmcnv1.wFormatTag = .wFormatTag
                Acmcnv1.wBitsPerSample = .wBitsPerSample
                Acmcnv1.nSamplesPerSec = .nSamplesPerSec
                Acmcnv1.nChannels = .nChannels
                Acmcnv1.cbsize = .cbSize
                Acmcnv1.nAvgBytesPerSec = .nAvgBytesPerSec
                Acmcnv1.nBlockAlign = .nBlockAlign
            End With
            sFormat = Acmcnv1.FormatText
            lblType.Text = IIf(sFormat.Length = 0, sDEFFORMAT, sFormat).ToString
        Else
            With CData.Format
                lblType.Text = String.Format("PCM, {0:##.000}kHz, {1} Bit, Mono", .nSamplesPerSec / 1000, .wBitsPerSample)
            End With
        End If
    End Sub

    ''' <summary>
    ''' An empty saved location means the form has not been placed before. In that case it is
    ''' centred in the working area and that spot is stored. For example, a 1920-wide area and a
    ''' 400-wide form give Left = 760. A saved size is applied only when it is not empty.
    ''' </summary>
    Private Sub SetUpGraphics()
        SetUpDefaults()
        btnOpenDictation.DropDownDirection = ToolStripDropDownDirection.AboveLeft

        If CCurrent.StartLocation = New Point Then
            Me.Left = CInt(My.Computer.Screen.WorkingArea.Width / 2 - Me.Width / 2)
            Me.Top = CInt(My.Computer.Screen.WorkingArea.Height / 2 - Me.Height / 2)
            CCurrent.StartLocation = Location
        Else
            Location = CCurrent.StartLocation
        End If

        If CCurrent.StartSize <> New Size Then Size = CCurrent.StartSize

        AdjustSpectrumSize()
    End Sub

    ''' <summary>
    ''' Pedal types 0 and 6 create no listener, and a listener is created only once.
    ''' </summary>
    Private Sub SetUpPedals()
        If CConfig.iFootPedalType > 0 And Not (CConfig.iFootPedalType = 6) And _footPedalListener Is Nothing Then
            _footPedalListener = New FootPedalListener(CConfig.iFootPedalType, CConfig.iFootCom)
        End If
    End Sub

    ''' <summary>
    ''' On OS major version 6 or later, when the install folder ends with the application's folder
    ''' name, AppPath is moved to a shared data folder, which is created if missing. Errors are only
    ''' written to the console.
    ''' </summary>
    Private Sub SetVistaDataStructure()
        Try
            If CInt(My.Computer.Info.OSVersion.Split("."c)(0)) >= 6 AndAlso My.Application.Info.DirectoryPath.EndsWith("GearDictate") Then
                If Not Directory.Exists("C:\ProgramData\GearDictate") Then
                    If Not Directory.Exists("C:\ProgramData") Then Directory.CreateDirectory("C:\ProgramData")
                    Directory.CreateDirectory("C:\ProgramData\GearDictate")
                End If
                AppPath = "C:\ProgramData\GearDictate"
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Tries to create the service object. If that fails, it registers the class objects and tries
    ''' once more. If the retry also fails, the message shows the first exception, not the second.
    ''' </summary>
    Private Sub StartGearServices()
        Try
            If GDService Is Nothing Then GDService = New cFDServiceClass
        Catch ex As Exception
            Try
                GDHelper.RegisterClassObjects()
                GDService = New cFDServiceClass
            Catch
                MessageBox.Show("Manual Register Class Objects returned exception: " & ex.ToString)
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Signature for a pedal state callback taking an integer argument and whether the pedal is
    ''' down.
    ''' </summary>
    Private Delegate Sub FootPedalStateChangeDelegate(ByVal iMM As Integer, ByVal isDown As Boolean)

#End Region

End Class
