' Runs the dictation panel's picture-box buttons and the life of a dictation file: creating it,
' opening it, inserting templates, recording audio notes, saving it as incomplete or complete, and
' erasing it. MouseDown handlers show the pressed image and start seeks on StudioControl1. MouseUp
' handlers restore the image and, after a seek, resume play or pause depending on whether pbxPlay
' is still enabled. FromHelp is shared state: it is set when ShowHelp consumes a click and cleared
' on a later MouseUp, so that release does not act. Save and erase paths close the audio with
' SafeCloseAudio before touching files, handle the .nte and .xml companions beside the .wav,
' adjust StatUserTotalJob, and usually call NewDictation afterwards.
Imports System.Collections.Generic
Imports System.Threading
Imports System.IO
Imports Velvavan.Audio
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization
Imports System.Data.OleDb
Imports System.Text
Imports System.Diagnostics
Imports PIEHidDotNet

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Member Variables "

    ' ** Privates **

    'Determine whether SpeechMike is active

#End Region

#Region " Member Methods: Buttons "

    ''' <summary>Plays back the incomplete or complete dictation ; InProcess or Archive respectively</summary>
    Private Sub pbxPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxPlay.Click
        ' While the wait cursor shows, for example during the save in SaveDictation, each panel
        ' handler returns at once so no transport command can be stacked on a busy operation.
        If Windows.Forms.Cursor.Current = Cursors.WaitCursor Then Exit Sub
        ' ** Check to see if Help or Warning has triggered **
        If ShowHelp("PanelControls") Then
            ' Setting FromHelp here lets the MouseUp that follows this Click only restore the
            ' button image; pbxPlay_MouseUp clears the flag again.
            FromHelp = True
        Else
            ' A disabled play button acts as the "playing" flag: pbxPlay_MouseUp keeps the pressed
            ' image while it is disabled, and the forward and rewind MouseUp handlers resume
            ' playback instead of pausing.
            pbxPlay.Enabled = False
            StudioControl1.Play()
        End If
    End Sub

    ''' <summary>Displays the parameters of controlling the record component.</summary>
    ''' <remarks>Only a valid record on play can actually perform a record.</remarks>
    Private Sub pbxRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxRecord.Click
        If Windows.Forms.Cursor.Current = Cursors.WaitCursor Then Exit Sub
        ' ** Check to see if Help or Warning has triggered **
        If ShowHelp("PanelControls") Then
            FromHelp = True
        ElseIf StudioControl1.InProcess Then
            ' Recording only starts when StudioControl1 reports an in-process dictation; otherwise
            ' the click does nothing beyond the help check.
            pbxRecord.Enabled = False
            StudioControl1.Record()
        End If
    End Sub

    Private Sub pbxRewind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxRewind.Click
        ' The click only performs the help check; rewinding itself starts on MouseDown and ends on
        ' MouseUp, which reads FromHelp to decide whether to skip resuming.
        FromHelp = ShowHelp("PanelControls")
    End Sub

    ''' <param name="e">e.Clicks - 2 for double click, 1 for left click, 0 for right click</param>
    Private Sub pbxComplete_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxComplete.MouseDown
        If Windows.Forms.Cursor.Current = Cursors.WaitCursor Then Exit Sub
        If e.Clicks > 1 Then Exit Sub                   ' don't respond to double click
        SetPanelImage(pbxComplete, True)                ' change the to depressed bitmap
        ' In help mode ShowHelp returns True and none of the complete, save or erase work runs,
        ' but the image is still restored below.
        If Not ShowHelp("PanelControls") Then
            ' Pausing first stops playback or recording before the file is saved, erased or
            ' replaced.
            StudioControl1.Pause()
            If StudioControl1.InProcess Then           ' no need to save if it's not in process
                If e.Button = Windows.Forms.MouseButtons.Left Then           ' go complete the job
                    If Control.ModifierKeys = Keys.Shift Then                ' shift-key pressed?
                        ' shift-click will save the dictation as incomplete
                        If SaveIncomplete(False) Then
                            ' A new dictation starts only when the save succeeded; on failure
                            ' SaveIncomplete reopens the audio so the user keeps the current
                            ' recording.
                            NewDictation()
                        End If
                    Else
                        ' a normal click will save it as it appears in the acmcmv
                        If SetRouteAndSaveDictation() Then
                            ' NewDictation runs only when SetRouteAndSaveDictation returns True,
                            ' so a refused save leaves the current dictation in place.
                            NewDictation()
                        End If
                    End If
                ElseIf e.Button = Windows.Forms.MouseButtons.Right Then   ' right click?
                    ' In protected mode a right-click discard is ignored entirely, with no prompt
                    ' shown.
                    If Not CCurrent.ProtectedMode Then
                        If MessageBox.Show("Are you sure you wish to discard this dictation?", "Erase Dictation?", _
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ' Passing True makes EraseDictation start a fresh dictation once the
                            ' files are archived.
                            EraseDictation(True)
                        End If
                    End If
                End If
            Else
                ' With nothing in process, for instance a completed file opened for review, this
                ' button just moves on to a new dictation without saving anything.
                NewDictation()
            End If
        End If
        ' The unpressed image is restored after whichever branch ran, since all of this button's
        ' work happens inside MouseDown.
        SetPanelImage(pbxComplete, False)
    End Sub

    Private Sub pbxForward_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxForward.MouseDown
        If Windows.Forms.Cursor.Current = Cursors.WaitCursor Then Exit Sub
        If e.Clicks > 1 Then Exit Sub
        SetPanelImage(pbxForward, True)
        ' Under the help cursor the button only shows its pressed image; seeking starts only under
        ' the normal cursor.
        If Not Windows.Forms.Cursor.Current = Cursors.Help Then
            ' The right button jumps straight to the end. Any other button starts fast-forward,
            ' which keeps running until MouseUp switches to play or pause.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                StudioControl1.ToEnd()
            Else
                StudioControl1.FF()
            End If
        End If
    End Sub

    Private Sub pbxPause_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxPause.MouseDown
        If Windows.Forms.Cursor.Current = Cursors.WaitCursor Then Exit Sub
        If e.Clicks > 1 Then Exit Sub
        ' Double-clicks are ignored, so a quick second press does not reapply the image; this
        ' handler does nothing else.
        SetPanelImage(pbxPause, True)
    End Sub

    Private Sub pbxPlay_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxPlay.MouseDown
        If Windows.Forms.Cursor.Current = Cursors.WaitCursor Then Exit Sub
        If e.Clicks > 1 Then Exit Sub
        SetPanelImage(pbxPlay, True)
    End Sub

    Private Sub pbxRecord_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxRecord.MouseDown
        If Windows.Forms.Cursor.Current = Cursors.WaitCursor Then Exit Sub
        If e.Clicks > 1 Then Exit Sub
        SetPanelImage(pbxRecord, True)
    End Sub

    Private Sub pbxRewind_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxRewind.MouseDown
        If Windows.Forms.Cursor.Current = Cursors.WaitCursor Then Exit Sub
        If e.Clicks > 1 Then Exit Sub
        SetPanelImage(pbxRewind, True)
        If Not Windows.Forms.Cursor.Current = Cursors.Help Then
            ' The right button jumps to the start with Home; the left button starts a rewind that
            ' lasts until MouseUp.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                StudioControl1.Home()
            Else
                StudioControl1.Rewind()
            End If
        End If
    End Sub

    Private Sub pbxForward_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxForward.MouseUp
        If Windows.Forms.Cursor.Current = Cursors.WaitCursor Then Exit Sub
        ' The Forward & Rewind MouseDown hits both conditions and the play and pause MouseUp
        ' only the pause MouseUp hits both play and pause conditions
        If Not FromHelp Then
            ' The same rule holds in pbxRewind_MouseUp. An enabled play button means playback was
            ' not running before the seek, so the seek ends paused. A disabled one means it was
            ' playing, so Play resumes it.
            If pbxPlay.Enabled Then
                StudioControl1.Pause()
            Else
                StudioControl1.Play()
            End If
        End If
        SetPanelImage(pbxForward, False)
    End Sub

    Private Sub pbxPause_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxPause.MouseUp
        If Windows.Forms.Cursor.Current = Cursors.WaitCursor Then Exit Sub
        ' Releasing pause only restores the image.
        SetPanelImage(pbxPause, False)
    End Sub

    Private Sub pbxPlay_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxPlay.MouseUp
        ' MouseUp maintains play Button to remain pressed
        If FromHelp Or pbxPlay.Enabled Then
            ' During playback pbxPlay is disabled, so the pressed image stays until play stops.
            ' After a help click no playback started, so the image is always restored.
            SetPanelImage(pbxPlay, False)
        End If
        ' Clearing FromHelp here ends the help round trip begun in pbxPlay_Click, so the next
        ' release acts normally.
        FromHelp = False
    End Sub

    Private Sub pbxRewind_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxRewind.MouseUp
        If Windows.Forms.Cursor.Current = Cursors.WaitCursor Then Exit Sub
        If Not FromHelp Then
            If pbxPlay.Enabled Then
                StudioControl1.Pause()
            Else
                StudioControl1.Play()
            End If
        End If
        SetPanelImage(pbxRewind, False)
        ' Clearing FromHelp here ends the help round trip begun in pbxRewind_Click.
        FromHelp = False
    End Sub

    Private Sub pbxRecord_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxRecord.MouseUp
        ' As with play, the record image stays pressed while recording keeps the button disabled,
        ' and is restored after a help click.
        If FromHelp Or pbxRecord.Enabled Then
            SetPanelImage(pbxRecord, False)
        End If
        FromHelp = False
    End Sub

#End Region

#Region " Member Methods: Dictation Methods "

    ''' <summary>
    ''' Archives rather than deletes. When audio exists, the .wav and its .nte and .xml companions
    ''' are each copied into AppPath\Archive, overwriting same-named files, and then removed from
    ''' their in-process location.
    ''' </summary>
    Private Sub EraseDictation(ByRef bStartNew As Boolean)
        Try
            ' An empty recording is passed to SaveIncomplete with prompts suppressed. That call
            ' deletes the empty files and adjusts the job count itself, and only for jobs that
            ' were not opened from disk.
            If StudioControl1.Length = 0 Then
                SaveIncomplete(True)
            Else
                ' SafeCloseAudio returns the path of the file it closed; the file has to be closed
                ' before it can be copied and deleted.
                Dim sCurrentFile As String = StudioControl1.SafeCloseAudio()
                If IO.File.Exists(sCurrentFile) Then
                    IO.File.Copy(sCurrentFile, AppPath & "\Archive\" & IO.Path.GetFileName(sCurrentFile), True)
                    IO.File.Delete(sCurrentFile)
                End If
                Dim sCurrentNote As String = IO.Path.ChangeExtension(sCurrentFile, ".nte")
                If IO.File.Exists(sCurrentNote) Then
                    IO.File.Copy(sCurrentNote, AppPath & "\Archive\" & IO.Path.GetFileName(sCurrentNote), True)
                    IO.File.Delete(sCurrentNote)
                End If
                Dim sCurrentDat As String = IO.Path.ChangeExtension(sCurrentFile, ".xml")
                If IO.File.Exists(sCurrentDat) Then
                    IO.File.Copy(sCurrentDat, AppPath & "\Archive\" & IO.Path.GetFileName(sCurrentDat), True)
                    IO.File.Delete(sCurrentDat)
                End If
                If CConfig.bAudit Then ApplicationTrace.ToLog("Archive: " & IO.Path.GetFileName(sCurrentFile))
                ' Only a dictation started in this session gives its count back; a job opened from
                ' disk (IsOpenJob) leaves StatUserTotalJob alone. The count never drops below
                ' zero.
                If Not IsOpenJob Then
                    StatUserTotalJob -= 1
                    If StatUserTotalJob < 0 Then StatUserTotalJob = 0
                End If
                If CConfig.bAudit Then _
                    ApplicationTrace.ToLog("Dictation ERASED: " & IO.Path.GetFileName(sCurrentFile) & " RID:" & _
                    CData.DefSubject & " WK:" & CData.DefWorkType & " DEP:" & CData.DefDept & " PRI:" & CData.bPriority.ToString)
            End If
            '** Assign Statistics
            CCurrent.StatUserTotalJob = StatUserTotalJob
            If bStartNew Then NewDictation()
        Catch ex As Exception
            ' Errors are logged and displayed but not rethrown, and bStartNew is skipped, so no
            ' new dictation starts after a failure.
            ApplicationTrace.ToLogandDisplay("EraseDictation: " & ex.Message)
        End Try
    End Sub

    Private Sub GetCurrentFileName()
        Try
            ' Marking each opening bracket with "*" lets the loop tell token names from literal
            ' text, because Split drops the brackets. "<User Name>_<Worktype>" splits into "",
            ' "*User Name", "_", "*Worktype", "".
            Dim file As String = CConfig.szFileMapping.Replace("<", "<*")
            ' Only a lowercase ".wav" suffix is stripped; the extension is appended again at the
            ' end together with the counters.
            If file.EndsWith(".wav") Then
                ' If the template contains a ".wav" remove it.
                file = file.Substring(0, file.Length - 4)
            End If
            Dim words As String() = file.Split(New Char() {"<"c, ">"c})
            Dim sb As New StringBuilder

            ' The result always sits under the user's own InProcess folder, ahead of any template
            ' text.
            sb.Append(AppPath + "\InProcess\" + CCurrent.UserName + "\")

            For i As Integer = 0 To words.Length - 1
                If words(i).StartsWith("*") Then
                    ' Token matching ignores case through ToLower; "subject" and "report id" both
                    ' insert DefSubject.
                    Select Case words(i).Substring(1).ToLower
                        Case "user id"
                            sb.Append(CCurrent.UserID)

                        Case "user name"
                            sb.Append(CCurrent.UserName)

                        Case "subject", "report id"
                            sb.Append(CData.DefSubject)

                        Case "worktype"
                            sb.Append(CData.DefWorkType)

                        Case "location"
                            sb.Append(CData.DefLocation)

                        Case "account"
                            sb.Append(CData.DefAccount)

                        Case "department"
                            sb.Append(CData.DefDept)

                        Case "user defined 0"
                            sb.Append(CData.Defuser0)

                        Case "user defined 1"
                            sb.Append(CData.Defuser1)

                        Case "user defined 2"
                            sb.Append(CData.Defuser2)

                        Case "user defined 3"
                            sb.Append(CData.Defuser3)

                        Case "user defined 4"
                            sb.Append(CData.Defuser4)

                        ' Date and time are taken at the moment of the call; the time uses a
                        ' 24-hour HHmmss form.
                        Case "date (yyyymmdd)"
                            sb.Append(DateTime.Now.ToString("yyyyMMdd"))

                        Case "time (hhmmss)"
                            sb.Append(DateTime.Now.ToString("HHmmss"))

                        Case "priority"
                            If CData.bPriority Then
                                sb.Append("P")
                            Else
                                sb.Append("NP")
                            End If

                        ' Any unrecognised token aborts the whole mapping, and the Catch below
                        ' then builds the default name.
                        Case Else
                            Throw New Exception("The File Mapping in your configuration is invalid.  Please go to Tools -> Options -> File Handling tab." & vbCrLf & _
                                                "The current dictation's filename will use GearDictate's default naming convention.")
                    End Select
                Else
                    sb.Append(words(i))
                End If
            Next
            ' The dash guarantees a separator before the counters: "user1_LTR" becomes
            ' "user1_LTR-5-2.wav", while a template already ending in "-" gets no second dash.
            If Not sb.ToString.EndsWith("-") Then
                sb.Append("-")
            End If
            sb.Append(StatUserTotalJob & "-" & StartSeqNum & ".wav")
            ' NewDictation later uses CurrentFile to find and delete stale .nte and .xml files
            ' with the same base name.
            CurrentFile = Configuration.GetDiskSafePathString(sb.ToString)
        Catch ex As Exception
            MessageBox.Show("File Mapping Exception occurred:" & vbCrLf & ex.Message, "Invalid File Mapping", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The fallback is used after any exception, not only a bad token: user name, subject,
            ' job counter and sequence joined by dashes, e.g. user1-R100-5-2.wav, in the same
            ' InProcess folder.
            CurrentFile = AppPath & "\InProcess\" & CCurrent.UserName & "\" & _
                Configuration.GetDiskSafeNameString(CCurrent.UserName & "-" & CData.DefSubject & "-" & StatUserTotalJob & "-" & StartSeqNum & ".wav")
        End Try
    End Sub

    ''' <summary>
    ''' Works only while a dictation is in process. IsDialogDisplay stays True while the picker may
    ''' be showing, and tmrUpdate is stopped during the modal dialog and restarted afterwards.
    ''' </summary>
    Private Sub InsertNormal()
        If StudioControl1.InProcess Then
            IsDialogDisplay = True
            Dim templates As ListViewItem() = ScanTemplates()
            If templates.Length = 0 Then
                MessageBox.Show("There are no templates that can be inserted into this dictation.", "No templates", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                tmrUpdate.Enabled = False
                ' The device is deactivated, when active, before the picker appears.
                If _SMDeviceActive Then
                    DeActivateSpeechMike()
                End If
                Dim selectedTemplate As String = ""
                Using FPick As frmPick = New frmPick
                    With FPick
                        .ListView1.Items.AddRange(templates)
                        .ListView1.Refresh()
                        .TopMost = CConfig.bTopMost
                        .ShowDialog()
                        ' Cancelling leaves selectedTemplate empty, so the length check below
                        ' skips the insert.
                        If .DialogResult = Windows.Forms.DialogResult.OK Then
                            selectedTemplate = Path.Combine(CCurrent.UserTemplatePath, .SelectedTemplate)
                        End If
                    End With
                End Using
                If selectedTemplate.Length > 0 Then
                    ' A False return means StudioControl1 refused the insert; the user is asked to
                    ' retry later.
                    If Not StudioControl1.InsertAudioFromFile(selectedTemplate) Then
                        MessageBox.Show("The template could not be inserted to this dictation because a background operation" & vbCrLf & _
                                        "has not finished.  Please wait a few seconds and attempt to insert the template again.", "Insert Template", _
                                     MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
                tmrUpdate.Enabled = True
            End If
            IsDialogDisplay = False
        End If
    End Sub

    ''' <summary>
    ''' Order matters. IsOpenJob is cleared so later erase and zero-length paths count this as a
    ''' fresh job. The previous audio is closed, then state and interface are reset. The security
    ''' check comes before demographics, naming and creating the new audio, and any failure sets
    ''' IsShouldKill.
    ''' </summary>
    Private Sub NewDictation()
        IsOpenJob = False
        ' An empty FileName means no audio is loaded, so there is nothing to close.
        If StudioControl1.FileName.Length > 0 Then
            StudioControl1.SafeCloseAudio()
        End If
        ResetCurrentDictation()
        ResetInterface()
        SetConvertFormat()
        If CheckSecurity() Then
            ProcessDemographics(False)
            ' The file name reads CData fields and StatUserTotalJob as they stand at this point,
            ' after ProcessDemographics has run.
            GetCurrentFileName()
            If StudioControl1.NewDictation() Then
                IsDialogDisplay = False
                ' Remove old alerts & patient
                If IO.File.Exists(IO.Path.ChangeExtension(CurrentFile, ".nte")) Then
                    ' Otherwise a .nte or .xml left under the same generated name would pair with
                    ' the new recording.
                    IO.File.Delete(IO.Path.ChangeExtension(CurrentFile, ".nte"))
                End If
                If IO.File.Exists(IO.Path.ChangeExtension(CurrentFile, ".xml")) Then
                    IO.File.Delete(IO.Path.ChangeExtension(CurrentFile, ".xml"))
                End If
                If CConfig.bAudit Then
                    ApplicationTrace.ToLog("New Dictation: Created new dictation " & CurrentFile & ".")
                End If
                Alert(PromptPlayer.AlertConstants.Ready, False)
                AuthorStart = DateTime.Now
                ' Recording starts at once through the mapped record function only when
                ' IsSilenceDetected, IsVarEnabled and formFinished are all True.
                If IsSilenceDetected And IsVarEnabled And formFinished Then
                    DoMappedFunction(MapConstants.mpcRecord)
                End If
            Else
                IsShouldKill = True
            End If
        Else
            IsShouldKill = True
        End If
        ' Close runs after either failure, and also whenever IsShouldKill was already True on
        ' entry, since it is never reset here.
        If IsShouldKill Then Close()
    End Sub

    Private Sub OpenDictation(Optional ByVal bCompleted As Boolean = False)
        Dim sFile As String = ""
        Using open As New frmOpenFile
            ' Completed files are browsed from the archive folder and may include MP3; incomplete
            ' ones come from InProcess.
            If bCompleted Then
                open.RootDirectory = CConfig.szArchive
            Else
                open.RootDirectory = AppPath & "\InProcess"
            End If
            open.IncludeMP3 = bCompleted
            open.TopMost = CConfig.bTopMost
            If open.ShowDialog = Windows.Forms.DialogResult.OK Then
                sFile = open.SelectedFile
            End If
        End Using
        ' Cancelling, or choosing nothing, returns before anything is closed, so the current
        ' dictation stays open.
        If sFile.Length = 0 Then
            Exit Sub
        End If
        OpenDictation(bCompleted, sFile)
    End Sub

    ''' <remarks>This is necessary to be called by frmOpen to handle multiuser file-system functionality</remarks>
    Private Sub OpenDictation(ByVal bCompleted As Boolean, ByVal sOpenFileName As String)
        ' A None disposition from DetermineStatus cancels the open and keeps the current dictation
        ' loaded.
        If StudioControl1.InProcess AndAlso DetermineStatus() = frmStatus.DictationDisposition.None Then
            MessageBox.Show("You have cancelled the opening of an existing dictation.  You are being returned to your current dictation.", "Action Cancelled", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If StudioControl1.FileName.Length > 0 Then
            StudioControl1.SafeCloseAudio()
        End If
        ' Missing demographics do not stop the open; they are only logged when auditing is on.
        If Not CData.ReadFromFile(sOpenFileName) AndAlso CConfig.bAudit Then
            ApplicationTrace.ToLog("OpenDictation: No Demographic found with this audio file: " & sOpenFileName)
        End If
        ' For completed files Acmcnv1 only takes on the source's own format so that lblType can
        ' show its text; when that text is empty, sDEFFORMAT is shown.
        If bCompleted Then
            With Acmcnv1
                .SourceFile = sOpenFileName
                .nChannels = .snChannels
                .nSamplesPerSec = .snSamplesPerSec
                .wBitsPerSample = .swBitsPerSample
                .wFormatTag = .swFormatTag
                lblType.Text = .FormatText
                If lblType.Text.Length = 0 Then lblType.Text = sDEFFORMAT
            End With
        Else
            ProcessDemographics(True)
            With Acmcnv1
                .SourceFile = sOpenFileName
                .nChannels = .snChannels
                .nSamplesPerSec = .snSamplesPerSec
                .wBitsPerSample = .swBitsPerSample
                .wFormatTag = .swFormatTag
                ' Format tag 1 is PCM in the WAVE standard, so only mono PCM can be edited. For
                ' example, 11025 Hz 8-bit mono passes and becomes CData.Format; a stereo file gets
                ' the warning and a new dictation instead.
                If .swFormatTag = 1 AndAlso .snChannels = 1 Then
                    CData.Format = New WaveFormat(.snSamplesPerSec, .swBitsPerSample)
                    SetConvertFormat()
                Else
                    MessageBox.Show("This open dictation was not recorded in a format that can be edited by GearDictate 4", .FormatText, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    NewDictation()
                    Return
                End If
            End With
        End If
        ' CurrentFile points at the chosen file before StudioControl1 opens it.
        CurrentFile = sOpenFileName
        If StudioControl1.OpenDictation(CurrentFile) Then
            AuthorStart = DateTime.Now
            If CConfig.bAudit Then
                If bCompleted Then
                    ApplicationTrace.ToLog("User (" & CCurrent.UserID & ") " & CCurrent.UserName & " Opened Completed File " & sOpenFileName & " for reviewing")
                Else
                    ApplicationTrace.ToLog("User (" & CCurrent.UserID & ") " & CCurrent.UserName & " Opened Incomplete File " & sOpenFileName & " for edit")
                End If
            End If
            ' IsOpenJob keeps later erase and zero-length paths from lowering StatUserTotalJob for
            ' a job that was already counted.
            IsOpenJob = True
        Else
            ' If the open fails, a new dictation is started in its place.
            NewDictation()
        End If
    End Sub

    Private Sub RecordAudioNote()
        Try
            ' Exit Sub inside the Try still runs the Finally, so even these early exits restart
            ' tmrUpdate and reset AuthorStart.
            If (Not StudioControl1.InProcess) And (Not StudioControl1.InArchive) Then Exit Sub
            ' The extension comparison is case-sensitive, so only a lowercase .wav qualifies.
            If Path.GetExtension(CurrentFile) <> ".wav" Then Exit Sub
            tmrUpdate.Enabled = False
            ' For these configuration values the device is activated, if it is not already, before
            ' the note dialog opens.
            If CConfig.iMicType > 0 Or CConfig.iFootPedalType = 6 Or CConfig.iFootPedalType = 7 Then
                If Not _SMDeviceActive Then
                    ActivateSpeechMike()
                End If
                ' The major version is parsed from the OS version string: "5.1.2600" gives 5, so
                ' output is switched off around the note, while "6.1.7601" gives 6 and leaves it
                ' on.
                If CInt(My.Computer.Info.OSVersion.Split("."c)(0)) < 6 Then    'XP or lower
                    StudioControl1.EnableSpeechMikeOutput(False)
                End If
            End If
            ' A visible controls form is closed before the modal note dialog opens.
            If controlsForm IsNot Nothing AndAlso controlsForm.Visible Then
                controlsForm.Close()
            End If
            frmAudioNote.TopMost = CConfig.bTopMost
            frmAudioNote.ShowDialog()
            ' On the same older-OS branch output is restored, and the waveform is analysed again
            ' after the note.
            If CInt(My.Computer.Info.OSVersion.Split("."c)(0)) < 6 Then    'XP or lower
                StudioControl1.EnableSpeechMikeOutput(True)
                StudioControl1.WaveformAnalyze()
            End If
        Catch ex As Exception
            ' Errors are only logged, never shown to the user.
            ApplicationTrace.ToLog("RecordAudioNote: " & ex.Message)
        Finally
            ' AuthorStart is reset after the note, however the method ended.
            AuthorStart = DateTime.Now
            tmrUpdate.Enabled = True
        End Try
    End Sub

    Private Function SaveDictation() As Boolean
        ' WARNING: If you make changes here, make them in SetRoutAndSaveDictation also
        'This produces a complete file
        Dim sCurrentBase As String
        ' Length is read before SafeCloseAudio, which returns the closed file's path. The function
        ' returns False only when WriteDemographics fails. An empty path, a zero length and a
        ' missing file all return True.
        Dim nLength As Integer = StudioControl1.Length
        Dim sCurrentFile As String = StudioControl1.SafeCloseAudio()
        If sCurrentFile.Length > 0 Then
            ' Length is in milliseconds. A zero-length recording is deleted with its .nte and
            ' .xml, and the job count drops by one but not below zero.
            If nLength <= 0 Then                 ' Delete file if it's zero length
                If CConfig.bAudit Then ApplicationTrace.ToLog("ERASE Zero Length Discard - Dictation " & IO.Path.GetFileName(sCurrentFile) & " not saved.")
                If File.Exists(sCurrentFile) Then IO.File.Delete(sCurrentFile)
                If File.Exists(IO.Path.ChangeExtension(sCurrentFile, ".nte")) Then IO.File.Delete(IO.Path.ChangeExtension(sCurrentFile, ".nte"))
                If File.Exists(IO.Path.ChangeExtension(sCurrentFile, ".xml")) Then IO.File.Delete(IO.Path.ChangeExtension(sCurrentFile, ".xml"))
                StatUserTotalJob -= 1
                If StatUserTotalJob < 0 Then StatUserTotalJob = 0
            ElseIf Not (File.Exists(sCurrentFile)) Then
                ' Here the length was positive but the closed file is gone, so the save is
                ' abandoned, IsShouldKill is set and the form is closed.
                sCurrentBase = "Wave Base File was removed by external source or security access was denied." & _
                                     "  This is not a normal occurence.  It is suggested you restart your system."
                MessageBox.Show(sCurrentBase, "Terminating ...", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                ApplicationTrace.ToLog(sCurrentBase & "(4)File not Found")
                IsShouldKill = True 'will automatically try to shut down due to virus scan or something foreign.
                Close()
            Else
                tmrUpdate.Enabled = False
                Alert(PromptPlayer.AlertConstants.Confirm, False)        'change mix
                ' The wait cursor makes every panel handler ignore input while the save runs.
                Cursor.Current = Cursors.WaitCursor
                'setup edit date
                CData.EditDT = Now.ToString
                'setup end date
                CData.EndDT = Now.ToString
                'Save the file Demographics
                CCurrent.StatUserTotalSec += CInt(nLength / 1000)
                ' StatUserTotalSec grows by whole seconds: CInt rounds to nearest with halves to
                ' even, so 65400 ms adds 65 and 64500 ms adds 64. Conversion runs only after
                ' WriteDemographics succeeds.
                If WriteDemographics(sCurrentFile, nLength, True, False, CConfig.bConvert, False) Then
                    'if we ARE to convert then...
                    If CConfig.bConvert Then
                        ' Every field of the configured WaveFormat is copied into Acmcnv1, which
                        ' writes its output to a .tmp file beside the source at low priority.
                        Dim nConvertChannel As WaveFormat = CConfig.ConvertFormat
                        With Acmcnv1
                            .LowPriority = True
                            .wFormatTag = nConvertChannel.wFormatTag
                            .wBitsPerSample = nConvertChannel.wBitsPerSample
                            .nSamplesPerSec = nConvertChannel.nSamplesPerSec
                            .nChannels = nConvertChannel.nChannels
                            .cbsize = nConvertChannel.cbSize
                            .nAvgBytesPerSec = nConvertChannel.nAvgBytesPerSec
                            .nBlockAlign = nConvertChannel.nBlockAlign
                            .SourceFile = sCurrentFile
                            .DestFile = IO.Path.ChangeExtension(sCurrentFile, ".tmp")
                        End With
                        nConvertChannel = Nothing
                        If CConfig.bAudit Then ApplicationTrace.ToLog("Dictation " & sCurrentFile & " (" & CStr(nLength / 1000) & " seconds) completed and submitted for conversion.")
                        ' A non-zero result is only logged; the function still returns True.
                        Dim nResult As Integer = Acmcnv1.Convert(Boundry)
                        If nResult <> 0 Then ApplicationTrace.ToLog("SaveDictation: Conversion error " & CStr(nResult))
                    Else
                        'we are NOT to convert...move on...
                        If CConfig.bAudit Then ApplicationTrace.ToLog("Dictation " & sCurrentFile & " (" & CStr(nLength / 1000) & " seconds) completed without conversion.")
                        ConvertFailure(sCurrentFile, "", -1, Boundry)
                    End If
                    tmrUpdate.Enabled = True
                Else
                    Cursor.Current = Cursors.Default
                    MessageBox.Show("Demographics could not be saved to this dictation because a background operation" & vbCrLf & _
                                    "has not finished.  Please wait a few seconds and attempt to save your dictation again.", "Save Dictation", _
                                 MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tmrUpdate.Enabled = True
                    Return False
                End If
            End If
        End If
        Return True
    End Function

    Private Function SaveIncomplete(Optional ByVal bNoPrompt As Boolean = False) As Boolean
        Dim CompleteFile As String = StudioControl1.FileName
        Dim nLength As Integer = StudioControl1.Length

        If CompleteFile.Length > 0 Then
            ' The VerifyLength veto applies only when prompting is on and audio exists;
            ' EraseDictation's silent call on empty audio never reaches it.
            If bNoPrompt = False AndAlso nLength > 0 AndAlso Not VerifyLength() Then
                Return False
            End If
            'Close the file after capturing the file name
            StudioControl1.SafeCloseAudio()
            ' Unlike SaveDictation, the zero-length path lowers the job count only for jobs not
            ' opened from disk.
            If nLength = 0 Then
                ' Looks like we are saving a zero-length file - delete and EXIT !!!
                If Not bNoPrompt Then MessageBox.Show("Current Dictation contains no audio and will not be saved", "Zero-length file", _
                                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                If IO.File.Exists(CompleteFile) Then IO.File.Delete(CompleteFile)
                If IO.File.Exists(IO.Path.ChangeExtension(CompleteFile, ".nte")) Then IO.File.Delete(IO.Path.ChangeExtension(CompleteFile, ".nte"))
                If IO.File.Exists(IO.Path.ChangeExtension(CompleteFile, ".xml")) Then IO.File.Delete(IO.Path.ChangeExtension(CompleteFile, ".xml"))
                If CConfig.bAudit Then
                    ApplicationTrace.ToLog("ERASE Zero Length Discard - Dictation " & IO.Path.GetFileName(CompleteFile) & " not saved.")
                End If
                If Not IsOpenJob Then ' Adjust the stat if user is NOT continuing to work a job he opened (i.e. previously saved, not completed)
                    StatUserTotalJob -= 1
                    If StatUserTotalJob < 0 Then StatUserTotalJob = 0
                End If
            Else
                'setup edit date
                CData.EditDT = Now.ToString
                Cursor.Current = Cursors.WaitCursor
                If WriteDemographics(CompleteFile, nLength, False, False, False, False) Then
                    ' A successful incomplete save raises StatUserWaitJob by one; the total job
                    ' count is left as is.
                    StatUserWaitJob += 1
                    If CConfig.bAudit Then ApplicationTrace.ToLog("Dictation " & CompleteFile & " saved incomplete.")
                    Cursor.Current = Cursors.Default
                Else
                    Cursor.Current = Cursors.Default
                    If Not bNoPrompt Then MessageBox.Show("Demographics could not be saved to this dictation because a background operation" & vbCrLf & _
                                    "has not finished.  Please wait a few seconds and attempt to save your dictation again.", "Save Incomplete", _
                                 MessageBoxButtons.OK, MessageBoxIcon.Information)
                    'If the dictation fails to write, reopen...
                    StudioControl1.OpenAudio(CompleteFile)
                    ' The audio is reopened just before this return, so a failed write leaves the
                    ' dictation loaded and editable.
                    Return False
                End If
            End If
        End If
        ' ScanIncomplete runs on every True return, including when no file was loaded, but not
        ' after a veto or a failed write.
        ScanIncomplete("")
        Return True
    End Function

#End Region

End Class
