' Handles the main form's slim-mode toggle, its click-for-help mode, menu enablement and the Tools
' and File menu commands. Help mode is a cursor state. Clicking the help button disables the top
' menus and shows the Help cursor. ShowHelp, called first by most handlers, then consumes the next
' click: it leaves help mode and opens a topic instead of running the action. Most commands that
' open dialogs pause StudioControl1 and raise IsDialogDisplay while the dialog is up. Menu
' enablement is recomputed under lockMenu each time the menu strip activates.
Option Strict Off
Option Explicit On

Imports Velvavan.Gear.UI
Imports System.Runtime.InteropServices

Imports System.IO
Imports System.Drawing.Printing
Imports System.Xml.Serialization
Imports System.Threading
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.ControlChars
Imports GearDictate4.frmConfiguration

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Help "

    ''' <summary>
    ''' Flips slimMode and switches the form between a compact layout and the normal one. The Static
    ''' locals keep the normal minimum size, panel location, label tops and fonts between calls: the
    ''' slim branch stores them and the normal branch puts them back, so the two branches must
    ''' alternate. Each position tweak is paired. For example, lblActivity moves 3 pixels right
    ''' entering slim mode and 3 left leaving it, so a one-sided change would make the layout drift.
    ''' In help mode the click only opens the SlimMode topic and nothing toggles.
    ''' </summary>
    Private Sub toggleSlimMode(ByVal sender As Object, ByVal e As EventArgs) Handles btnSlim.Click, ctxSlim.Click, rcmSlim.Click, mnuSlimMode.Click

        If ShowHelp("SlimMode") Then Return

        Static minSize As Size
        Static zeroLoc As Point
        Static saveActivityTop As Integer
        Static saveStudioTop As Integer
        Static normalActivityFont As Font
        Static normalTitleFont As Font

        ' Padding is a structure, so it is copied here, adjusted in a branch and assigned back to
        ' panelControls as a whole.
        Dim gearPadding As Padding = panelControls.Padding


        slimMode = Not slimMode

        ' suspendPaint stays raised for the whole rearrangement and is lowered only after either
        ' branch finishes.
        suspendPaint = True
        If slimMode Then
            ' The normal minimum size, location and size are recorded before anything changes so
            ' the normal branch can restore them; StudioControl1 is capped at its current size
            ' while slim.
            minSize = MinimumSize
            CCurrent.StartLocation = Location
            CCurrent.StartSize = Size
            StudioControl1.InSlimMode = True
            StudioControl1.MaximumSize = StudioControl1.Size

        End If

        'Set the window to Hidden
        Opacity = 0
        Cursor.Current = Cursors.AppStarting

        'Make sure menu and toolstrip are both invisible
        menuStrip.Visible = Not slimMode
        toolStrip.Visible = Not slimMode
        footerStrip.Visible = Not slimMode

        'these controls are hidden to prevent them from being
        'seen as the window resizes
        lblPriority.Visible = Not slimMode
        lblType.Visible = Not slimMode
        lblDemo.Visible = Not slimMode
        ' lblRecordMode is shown only in slim mode, the inverse of the three labels above it.
        lblRecordMode.Visible = slimMode


        If slimMode Then

            'Reposition the labels and buttons        
            saveActivityTop = lblActivity.Top
            ' These saved tops are used on return: lblActivity, lblCounters and lblRecordMode all
            ' go back to saveActivityTop, and lblSilence to saveStudioTop plus 10.
            saveStudioTop = StudioControl1.Top

            ' Both lblSilence and StudioControl1 are pinned 12 pixels from the top in slim mode.
            lblSilence.Top = 12
            StudioControl1.Top = 12

            With panelAudio
                ' zeroLoc keeps the panel's normal location before it moves to zeroPoint with a
                ' transparent background.
                zeroLoc = .Location
                .BackColor = Color.Transparent
                .Location = zeroPoint
            End With

            'Switch to slim mode images
            pbxRecord.Image = My.Resources.slim_record_a
            pbxRewind.Image = My.Resources.slim_rewind_a
            pbxPlay.Image = My.Resources.slim_play_a
            pbxPause.Image = My.Resources.slim_pause_a
            pbxForward.Image = My.Resources.slim_forward_a
            pbxComplete.Image = My.Resources.slim_complete_a

            'Move the window
            If IsMaximized Then Location = restoreLoc

            'Resize and set fonts
            If CurrentAutoScaleDimensions.Height = 120 Then
                ' When the form's current auto-scale dimensions report a height of 120 the
                ' high-DPI slim size is used; any other height, such as 96, gets slimSize.
                MinimumSize = slimSizeHighDpi
            Else
                MinimumSize = slimSize
            End If

            ' Size is set equal to the new minimum, so the slim window opens at the smallest size
            ' it allows.
            Size = MinimumSize

            ' The normal fonts are captured just before slimFont replaces them; the normal branch
            ' restores them from these statics.
            normalActivityFont = lblActivity.Font
            normalTitleFont = lblTitle.Font

            ' yMid puts the three bottom labels on StudioControl1's last pixel row: with its Top
            ' at 12 and a height of 30, Bottom is 42 and the labels go to Top 41.
            Dim yMid As Integer = StudioControl1.Bottom - 1
            With lblActivity
                .Top = yMid
                .Left += 3
                .Font = slimFont
            End With

            With lblCounters
                .Top = yMid
                .Left -= 7
                .Font = slimFont
            End With

            With lblRecordMode
                .Top = yMid
            End With

            'set fonts for slim mode
            lblSilence.Font = slimFont

            With lblTitle
                .Top = 0
                .Left += 2
                .Font = slimFont
            End With

            'shift control buttons over and up                
            gearPadding.Left -= 5
            ' Left padding drops by 5 and bottom padding becomes 2; the normal branch adds the 5
            ' back and sets the bottom to 4.
            gearPadding.Bottom = 2
            panelControls.Padding = gearPadding

            With btnGear
                ' A new Padding is built with only the left side changed, since margins are
                ' structures; btnExit below gets the same 5-pixel trim on its right side.
                .Margin = New Padding(.Margin.Left - 5, .Margin.Top, .Margin.Right, .Margin.Bottom)
            End With


            With btnExit
                .Margin = New Padding(.Margin.Left, .Margin.Top, .Margin.Right - 5, .Margin.Bottom)
            End With

            With btnSlim
                .Image = My.Resources.normal_mode
                .ToolTipText = "Normal Mode"
            End With

            With ctxSlim
                .Image = My.Resources.normal_mode
                .Text = "Normal Mode"
            End With

            With rcmSlim
                .Text = "Normal Mode"
            End With

            panelAudio.BorderStyle = BorderStyle.None
            btnSlim.Image = My.Resources.normal_mode

            ' When a slim position was saved on an earlier exit from slim mode, the window returns
            ' there.
            If CCurrent.SlimLocation <> Nothing Then Location = CCurrent.SlimLocation

        Else

            'track current location
            CCurrent.SlimLocation = Location

            btnSlim.Image = My.Resources.slim_mode
            panelAudio.BorderStyle = BorderStyle.FixedSingle
            'Resize to the original size
            If IsMaximized Then Location = zeroPoint
            ' Size and MinimumSize come back from the values recorded when slim mode was entered.
            Size = CCurrent.StartSize
            MinimumSize = minSize

            'shift controls buttons over and down
            gearPadding.Left += 5
            gearPadding.Bottom = 4
            panelControls.Padding = gearPadding

            'Switch back to standard images
            pbxRecord.Image = My.Resources.record_a
            pbxRewind.Image = My.Resources.rewind_a
            pbxPlay.Image = My.Resources.play_a
            pbxPause.Image = My.Resources.pause_a
            pbxForward.Image = My.Resources.forward_a
            pbxComplete.Image = My.Resources.complete_a

            'Set default fonts, reposition labels
            With lblTitle
                .Top = 5
                .Left -= 2
                .Font = normalTitleFont
            End With

            With lblCounters
                ' lblCounters returns to lblActivity's saved top rather than a top of its own,
                ' since both sat on the same row.
                .Top = saveActivityTop
                .Left += 7
                .Font = normalActivityFont
            End With

            With lblActivity
                .Top = saveActivityTop
                .Left -= 3
                .Font = normalActivityFont
            End With

            lblSilence.Font = silenceFont

            With lblRecordMode
                .Top = saveActivityTop
            End With

            With panelAudio
                .Location = zeroLoc
                .BackColor = upperColor
                .BorderStyle = BorderStyle.FixedSingle
            End With
            ' lblSilence returns 10 pixels below the control's saved top, for example 50 for a
            ' saved top of 40.
            StudioControl1.Top = saveStudioTop

            With lblSilence
                .Top = saveStudioTop + 10
                .Font = silenceFont
            End With

            'shift controls buttons over and down
            With btnGear
                .Margin = New Padding(.Margin.Left + 5, .Margin.Top, .Margin.Right, .Margin.Bottom)
            End With


            With btnExit
                .Margin = New Padding(.Margin.Left, .Margin.Top, .Margin.Right + 5, .Margin.Bottom)
            End With

            With btnSlim
                .Image = My.Resources.slim_mode
                .ToolTipText = "Slim Mode"
            End With

            With ctxSlim
                .Image = My.Resources.slim_mode
                .Text = "Slim Mode"
            End With

            With rcmSlim
                .Text = "Slim Mode"
            End With

            ' Assigning Nothing lifts the size cap set on entry, and the window goes back to the
            ' location recorded on entry, replacing the zeroPoint assignment made above for a
            ' maximized window.
            StudioControl1.InSlimMode = False
            StudioControl1.MaximumSize = Nothing
            Location = CCurrent.StartLocation
            StudioControl1.Refresh()

        End If


        ' Painting resumes and the form is refreshed before it is made visible again.
        suspendPaint = False
        Cursor.Current = Cursors.Default

        Me.Refresh()
        Opacity = 100

    End Sub

    ''' <summary>
    ''' Opening the gear drop-down while the Help cursor is shown leaves help mode and re-enables
    ''' the menus.
    ''' </summary>
    Private Sub btnGear_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGear.DropDownOpening

        If Cursor = Cursors.Help Then MenuItemsEnabled(True)

    End Sub

    ''' <summary>
    ''' The help button toggles help mode: in help mode it leaves it, otherwise it disables the top
    ''' menus and shows the Help cursor. A double-click is also routed to mnuHelp_Click, which opens
    ''' the help after leaving help mode.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        If Cursor = Cursors.Help Then MenuItemsEnabled(True) Else MenuItemsEnabled(False)

    End Sub

    ''' <summary>
    ''' The HelpRequested handlers open a topic only in help mode, because ShowHelp does nothing
    ''' otherwise. The footer topic is skipped while one of the listed footer buttons is selected,
    ''' leaving that button to its own handler; btnDictationNote's click, for one, shows the
    ''' DictationNote topic.
    ''' </summary>
    Private Sub footerStrip_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles footerStrip.HelpRequested
        If btnToggleRecordMode.Selected Then Return
        If btnDictationNote.Visible AndAlso btnDictationNote.Selected Then Return
        If btnOpenDictation.Visible AndAlso btnOpenDictation.Selected Then Return

        ShowHelp("MainForm")
    End Sub

    ''' <summary>
    ''' Label and panel clicks here do nothing but open a topic, and only in help mode; ShowHelp's
    ''' return value is ignored.
    ''' </summary>
    Private Sub lblActivity_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblActivity.Click

        ShowHelp("MainForm")

    End Sub

    Private Sub lblSilence_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSilence.Click

        ShowHelp("Silence")

    End Sub

    ''' <summary>
    ''' Both spectrum labels share one topic.
    ''' </summary>
    Private Sub lblSpectrum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRecSpectrum.Click, lblSpectrum.Click

        ShowHelp("Spectrum")

    End Sub

    Private Sub lblTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTitle.Click

        ShowHelp("Title")

    End Sub

    Private Sub lblType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblType.Click

        ShowHelp("AudioType")

    End Sub

    ''' <summary>
    ''' Tests the top-level menus in a fixed order, opens the topic of the first one selected, and
    ''' falls back to the MenuStrip topic when none is.
    ''' </summary>
    Private Sub menuStrip_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles menuStrip.HelpRequested

        'Menu commands operate somewhat differently than other buttons, not creating an individual hover event
        If FileToolStripMenuItem.Selected Then
            ShowHelp("FileMenu")
        ElseIf EditToolStripMenuItem.Selected Then
            ShowHelp("EditMenu")
        ElseIf ViewToolStripMenuItem.Selected Then
            ShowHelp("ViewMenu")
        ElseIf ToolsToolStripMenuItem.Selected Then
            ShowHelp("ToolsMenu")
        ElseIf HelpToolStripMenuItem.Selected Then
            ShowHelp("HelpMenu")
        Else
            ShowHelp("MenuStrip")
        End If

    End Sub

    ''' <summary>
    ''' OpenHelp leaves help mode before opening the general help, so the menus are usable again
    ''' afterwards.
    ''' </summary>
    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp.Click, rcmHelp.Click, btnHelp.DoubleClick
        OpenHelp()
    End Sub

    Private Sub Panel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Click

        ShowHelp("MainForm")

    End Sub

    Private Sub panelAudio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelAudio.Click

        ShowHelp("MainForm")

    End Sub

    Private Sub panelControls_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelControls.Click

        ShowHelp("MainForm")

    End Sub

    ''' <summary>
    ''' This handler is raised by StudioControl1 itself rather than by a click on a form control,
    ''' and maps to the ProgressBar topic.
    ''' </summary>
    Private Sub StudioControl1_SetHelpDisplay() Handles StudioControl1.SetHelpDisplay

        ShowHelp("ProgressBar")

    End Sub

    Private Sub titleStrip_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles titleStrip.HelpRequested

        ' And evaluates every operand, so all three buttons are tested; the strip topic opens only
        ' when none of them is selected.
        If Not btnHelp.Selected And Not btnSlim.Selected And Not btnExit.Selected Then
            ShowHelp("TitleStrip")
        End If

    End Sub

    Private Sub toolStrip_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles toolStrip.HelpRequested

        'Check if we are hovering over a button - If so, do not open the strip's Topic
        If Not btnNew.Selected And
           Not btnLeaveOpen.Selected And
           Not btnInsertNormal.Selected And
           Not btnInsertText.Selected And
           Not btnSetDeleteMark.Selected And
           Not btnDemo.Selected And
           Not btnPriority.Selected Then

            ShowHelp("ToolStrip")

        End If

    End Sub

    ''' <summary>
    ''' Sets the top-level menu items and the cursor together, which is what defines help mode.
    ''' False disables the menus and shows the Help cursor; True re-enables them and restores the
    ''' default cursor. The loop variable is typed ToolStripMenuItem, so each item in
    ''' menuStrip.Items must be one.
    ''' </summary>
    Private Sub MenuItemsEnabled(ByVal bEnabled As Boolean)

        Dim obj As ToolStripMenuItem

        For Each obj In menuStrip.Items
            obj.Enabled = bEnabled
        Next

        If bEnabled Then
            Cursor = Cursors.Default
        Else
            Cursor = Cursors.Help
        End If
    End Sub

    Private Sub OpenHelp()
        MenuItemsEnabled(True)
        DisplayHelp.OpenHelp()
    End Sub

    ''' <summary>
    ''' Called first by handlers. In help mode it leaves the mode, opens the topic named "Help_"
    ''' plus the anchor (for example "Help_Silence") and returns True, so the caller skips its
    ''' normal action. Otherwise it returns False and changes nothing.
    ''' </summary>
    Private Function ShowHelp(ByVal sAnchor As String) As Boolean
        'if the cursor is currently displaying the helper (question mark)
        If Cursor = Cursors.Help Then
            MenuItemsEnabled(True)
            DisplayHelp.ShowHelp("Help_" & sAnchor)
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub menuStrip_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.DropDownClosed,
                                                                                                           EditToolStripMenuItem.DropDownClosed,
                                                                                                           ViewToolStripMenuItem.DropDownClosed,
                                                                                                           ToolsToolStripMenuItem.DropDownClosed,
                                                                                                           HelpToolStripMenuItem.DropDownClosed

        ' Shared by the five top-level menus, with sender being the menu whose drop-down changed;
        ' the text is white while closed and black while the drop-down is open.
        DirectCast(sender, ToolStripMenuItem).ForeColor = Color.White

    End Sub

    Private Sub menuStrip_DropDownOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpened,
                                                                                                        EditToolStripMenuItem.DropDownOpened,
                                                                                                        ViewToolStripMenuItem.DropDownOpened,
                                                                                                        ToolsToolStripMenuItem.DropDownOpened,
                                                                                                        HelpToolStripMenuItem.DropDownOpened

        DirectCast(sender, ToolStripMenuItem).ForeColor = Color.Black

    End Sub


    ''' <summary>
    ''' Enable/disable main menu items based on state
    ''' </summary>
    Private Sub menuStrip_MenuActivate(sender As Object, e As EventArgs) Handles menuStrip.MenuActivate

        ' Opening the menu counts as user activity, so the idle time is reset first.
        ResetIdleTime()

        SyncLock lockMenu
            ' Open Incomplete is enabled only when ScanIncomplete with an empty argument returns a
            ' positive count; the two completed-dictation commands use the same scan on the
            ' archive folder.
            mnuOpenIncomplete.Enabled = ScanIncomplete("") > 0

            Dim completed As Boolean = ScanIncomplete(CConfig.szArchive) > 0
            mnuResendCompleted.Enabled = completed
            mnuReviewCompleted.Enabled = completed

            ' Commands that act on an open dictation follow StudioControl1.InProcess.
            Dim active As Boolean = StudioControl1.InProcess

            mnuIncreaseJobNumber.Enabled = active
            ' And does not short-circuit, so ScanTemplates runs even when no dictation is active;
            ' the item needs both an active dictation and at least one template.
            mnuInsertTemplate.Enabled = active And ScanTemplates().Length > 0
            mnuInsertTextNote.Enabled = active
            mnuPriority.Enabled = active
            ' Record mode is also blocked while append mode or protected mode is on.
            mnuRecordMode.Enabled = active And Not (CCurrent.AppendMode Or CCurrent.ProtectedMode)
            mnuRecordNote.Enabled = active
            mnuSave.Enabled = active
            mnuSaveAs.Enabled = active
            mnuSaveAsIncomplete.Enabled = active
            mnuSaveAsTemplate.Enabled = active
            mnuSetDeleteMark.Enabled = active
            ' The default-route item is hidden, not just disabled, unless a dictation is active
            ' and default routing is configured.
            mnuUseDefaultRoute.Visible = active And CConfig.bDefRoute
            mnuLogOut.Enabled = CConfig.bLogin

        End SyncLock

    End Sub


#End Region

#Region " Tools "

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAbout.Click, rcmAbout.Click

        ' IsDialogDisplay is raised for the dialog's lifetime, and the dialog takes its TopMost
        ' setting from CConfig.
        IsDialogDisplay = True

        Using about As New frmAbout()
            about.TopMost = CConfig.bTopMost
            about.ShowDialog()
        End Using

        IsDialogDisplay = False

    End Sub

    Private Sub mnuCheckUpdates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCheckUpdates.Click

        StudioControl1.Pause()
        IsDialogDisplay = True
        ' When CheckForUpdate reports an update, the updater dialog runs and an OK result closes
        ' the main form; otherwise a message reports that no update is needed.
        If CheckForUpdate() Then
            If frmUpdater.ShowDialog() = DialogResult.OK Then
                Close()
            End If
        Else
            MessageBox.Show("GearDictate 4 is up-to-date", "Update Check Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        IsDialogDisplay = False

    End Sub


    Private Sub mnuFeature_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFeature.Click

        ApplicationTrace.StartProcess("http://www.dictation-vendor.example/features/feature.htm")

    End Sub

    Private Sub mnuIncreaseJobNumber_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuIncreaseJobNumber.Click

        ' Works only on an open dictation; the prompt shows the next number, so StartSeqNum 41
        ' asks about 42.
        If StudioControl1.InProcess Then

            StudioControl1.Pause()
            IsDialogDisplay = True
            If MessageBox.Show(String.Format("Are you sure you wish to increase the job number to {0}?", StartSeqNum + 1), "Increase Job Number", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                StartSeqNum += 1
                ' On Yes the sequence number goes up by one and the user's job counter restarts at
                ' 1. Both are copied to CCurrent and saved before RenameDictation is called.
                StatUserTotalJob = 1

                CCurrent.StartSeqNum = StartSeqNum
                CCurrent.StatUserTotalJob = StatUserTotalJob
                SaveDefaultConfiguration()
                RenameDictation()
            End If

            IsDialogDisplay = False
        End If

    End Sub

    Private Sub mnuKnowledgeBase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuKnowledgeBase.Click

        ApplicationTrace.StartProcess("http://www.dictation-vendor.example/support/knowledge-base/")

    End Sub


    Private Sub mnuLogOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLogOut.Click

        StudioControl1.Pause()
        IsDialogDisplay = True
        ' A True result from NotifyIncomplete cancels the logout. An open dictation whose
        ' disposition comes back None also cancels it, and both exits clear IsDialogDisplay.
        If Not NotifyIncomplete() Then
            If StudioControl1.InProcess AndAlso DetermineStatus() = frmStatus.DictationDisposition.None Then IsDialogDisplay = False : Exit Sub
            ' The location is saved and the current dictation closed before the form hides for the
            ' login prompt.
            SaveLocation()
            StudioControl1.ResetControl()  'Stop Wave file and Close the current dictation

            If CConfig.bAudit Then ApplicationTrace.ToLog("User Logout - User (" & CCurrent.UserID & ") " & CCurrent.UserName & " Logged out successfully")
            Hide()
            ' Ensures CUser is not empty before DoGearLogin runs.
            If CConfig.CUser.Count = 0 Then 'create a temporary user class
                CConfig.CUser.Add(New UserConfig(True))
            End If

            ' After a successful login, folders and graphics are rebuilt and the user's start mode
            ' is applied by clicking the minimize or slim button in code, before the form is shown
            ' and a new dictation begins. A failed login sets IsShouldKill and closes the form.
            If DoGearLogin() Then
                Configuration.CreateDefFolders()
                SetUpGraphics()
                Select Case CCurrent.StartMode
                    Case UserConfig.enumStartupMode.SystemTray
                        btnMin.PerformClick()
                    Case UserConfig.enumStartupMode.SlimMode
                        btnSlim.PerformClick()
                End Select
                Show()
                NewDictation()
                IsDialogDisplay = False
                tmrUpdate.Enabled = True
            Else
                IsShouldKill = True
                Me.Close()
            End If
        Else
            IsDialogDisplay = False
        End If
    End Sub

    Private Sub mnuLogs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLogs.Click
        ' Today's log file is named with Format's MMMddyyyy pattern (a month abbreviation in the
        ' current culture, a two-digit day and a four-digit year) under AppPath\Logs. When no such
        ' file exists the command does nothing.
        Dim temp As String = String.Format("{0}\Logs\{1}.txt", AppPath, Format(Now, "MMMddyyyy"))

        If File.Exists(temp) Then
            ApplicationTrace.StartProcess("notepad.exe", temp)
        End If

    End Sub

    Private Sub mnuNote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRecordNote.Click, btnDictationNote.Click

        ' In help mode this only shows the DictationNote topic; otherwise playback pauses and the
        ' note recorder runs.
        If Not ShowHelp("DictationNote") Then
            StudioControl1.Pause()
            IsDialogDisplay = True

            RecordAudioNote()
            IsDialogDisplay = False
        End If

    End Sub

    Private Sub mnuOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
        StudioControl1.Pause()
        IsDialogDisplay = True


        ' A visible controls form is closed before the options dialog opens.
        If Not controlsForm Is Nothing AndAlso controlsForm.Visible Then controlsForm.Close()

        'if the number of recording formats have not been determined, let's
        'get an update now so that options screen will have the most recent
        If RecordingFormats.Count = 0 Then StudioControl1.GetRecordingFormats()


        If CConfig.bLockConfig Then
            Dim bPasswdEntry As Boolean = False
            Dim bConfig As Boolean = False

            ' The password dialog repeats while bPasswdEntry is set, so a wrong password shows a
            ' message and asks again. Only a match with CConfig.szConfigPass sets bConfig. Cancel
            ' leaves both flags False, which ends the loop, and the method returns with
            ' IsDialogDisplay cleared and the configuration untouched.
            Do
                bPasswdEntry = False
                Using confirmPasswd As New frmConfigPassword
                    confirmPasswd.TopMost = CConfig.bTopMost
                    If confirmPasswd.ShowDialog = Windows.Forms.DialogResult.OK Then
                        If confirmPasswd.BackdoorAccepted Then
                            MessageBox.Show("The configuration password is: " & CConfig.szConfigPass & vbNewLine & vbNewLine & "Please enter this password to access the Options.  You can change the configuration password in the 'Audit Trail/Security' tab.", "Configuration Backdoor", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            bPasswdEntry = True
                        Else
                            If CConfig.szConfigPass = confirmPasswd.ConfigPassword Then
                                bConfig = True
                            Else
                                MessageBox.Show("Invalid password!  Please enter the correct configuration password or click 'Cancel' to proceed with the current configuration.", "Invalid Configuration Password", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                bPasswdEntry = True
                            End If
                        End If
                    End If
                End Using
            Loop While bPasswdEntry
            If Not bConfig Then
                IsDialogDisplay = False
                Exit Sub
            End If
        End If


        ' The update timer is stopped while the dialog is open and restarted at the end on both OK
        ' and Cancel; the early return above happens before this point, so that path leaves the
        ' timer alone.
        tmrUpdate.Enabled = False  'block multiple form


        ' Input devices are released before the dialog: the foot pedal listener is disposed and
        ' cleared and DeActivateSpeechMike runs. The configuration is saved before the dialog and
        ' again after an OK result.
        If _footPedalListener IsNot Nothing Then
            _footPedalListener.Dispose()
            _footPedalListener = Nothing
        End If

        DeActivateSpeechMike()
        SaveDefaultConfiguration()
        Using Options As New frmConfiguration
            Options.TopMost = CConfig.bTopMost
            If Options.ShowDialog() = Windows.Forms.DialogResult.OK Then
                SaveDefaultConfiguration()

                If CConfig.bAudit Then
                    ApplicationTrace.ToLog("Configuration Changed by " & CCurrent.UserName & ". Scanning with New Configuration")
                End If
                ' After OK, the default folders are recreated and, for an open dictation,
                ' SetConvertFormat and RenameDictation run after the new configuration has been
                ' saved.
                Configuration.CreateDefFolders() 'For New Users or if Anything Changed
                If StudioControl1.InProcess Then
                    SetConvertFormat()
                    RenameDictation()
                End If

                SetUpDefaults()
                Refresh()
            End If
        End Using

        ' From here on, the code runs whether the dialog returned OK or not.
        GDHelper.ResetDaemon()

        ' ActivateSpeechMike is called again when iMicType is at least 1 or iFootPedalType is 6 or
        ' 7.
        If CConfig.iMicType >= 1 Or CConfig.iFootPedalType = 6 Or CConfig.iFootPedalType = 7 Then ActivateSpeechMike()
        'Enable OR disable the keyboard hook
        If CConfig.bHooked AndAlso _keyhook Is Nothing Then
            If CConfig.bAudit Then
                ApplicationTrace.ToLog("Setting the Keyboard Hook")
            End If
            _keyhook = New KBHook(Me.Handle.ToInt32) 'a keyboard hook is more direct and will be handled first
        ElseIf Not CConfig.bHooked AndAlso _keyhook IsNot Nothing Then
            If CConfig.bAudit Then
                ApplicationTrace.ToLog("Removing the Keyboard Hook")
            End If
            _keyhook.Dispose()
            _keyhook = Nothing
        End If

        SetUpPedals()

        tmrUpdate.Enabled = True    'enable the timer again
        IsDialogDisplay = False
    End Sub

    ''' <summary>
    ''' Moves the chosen archive files into AppPath\Complete with a route number prefixed.
    ''' Processing stops at the first file that is open, or when route selection yields no route;
    ''' files moved earlier stay moved. A file whose name lacks the user's disk-safe name is refused
    ''' with a message and the loop continues. Any exception is logged, and Finally resets Boundry
    ''' to 0 and clears IsDialogDisplay.
    ''' </summary>
    Private Sub mnuResendCompleted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuResendCompleted.Click
        StudioControl1.Pause()
        Try
            IsDialogDisplay = True
            Dim selectedFiles As String() = Nothing
            Using fileDlg As New OpenFileDialog
                With fileDlg
                    .Title = "Please select the dictations to resend"
                    .InitialDirectory = CConfig.szArchive
                    .Filter = "Audio Files|*.wav;*.mp3"
                    .Multiselect = True
                    .CheckFileExists = True
                    .RestoreDirectory = True
                    If fileDlg.ShowDialog = DialogResult.OK Then selectedFiles = fileDlg.FileNames
                End With
            End Using


            If selectedFiles IsNot Nothing Then
                Dim strResendName As String = ""
                Dim strMove As String = ""

                For Each ifile As String In selectedFiles

                    strResendName = System.IO.Path.GetFileName(ifile)
                    If ifile = StudioControl1.FileName Then
                        MessageBox.Show("You can't resend an open file.  Please close it by clicking the Complete button and try again!", "Open File Warning", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For

                    Else
                        If strResendName.Contains(GetDiskSafeNameString(CCurrent.UserName)) Then
                            ' Boundry holds a 1-based route number. A single route with the
                            ' no-dialog option, or a checked default-route item, selects route 1.
                            ' Otherwise frmTransfer is shown and Boundry is tested afterwards,
                            ' where 0 or less aborts the rest. With no routes, Boundry keeps its
                            ' value, which the Finally of a previous call leaves at 0.
                            If GDHelper.Routes.Length > 0 Then

                                If (CConfig.bSingleRouteNoDialog And GDHelper.Routes.Length = 1) Or (CConfig.bDefRoute And mnuUseDefaultRoute.Checked) Then
                                    Boundry = 1
                                Else
                                    IsDialogDisplay = True
                                    frmTransfer.ShowDialog()
                                    IsDialogDisplay = False
                                End If

                                If Boundry <= 0 Then        'uninterrupt 
                                    MessageBox.Show("Audio " + ifile + " was not resent", "Resend Aborted", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit For
                                End If

                            End If
                            ' The route number prefixes the file name: route 2 and user_0042.wav
                            ' give AppPath\Complete\2user_0042.wav.
                            strMove = AppPath + "\Complete\" + Boundry.ToString + strResendName

                            ' For a WAV file, any .nte and .xml companions are moved to the same
                            ' new base name before the audio file itself.
                            If Not System.IO.Path.GetExtension(strMove) = ".nte" And Not System.IO.Path.GetExtension(strMove) = ".xml" Then
                                If System.IO.Path.GetExtension(strMove) = ".wav" Then
                                    If System.IO.File.Exists(System.IO.Path.ChangeExtension(ifile, ".nte")) Then           'Rename the nte file also,same as wav file
                                        System.IO.File.Move(System.IO.Path.ChangeExtension(ifile, ".nte"), System.IO.Path.ChangeExtension(strMove, ".nte"))
                                    End If

                                    If System.IO.File.Exists(System.IO.Path.ChangeExtension(ifile, ".xml")) Then           'Rename the xml file also,same as wav file
                                        System.IO.File.Move(System.IO.Path.ChangeExtension(ifile, ".xml"), System.IO.Path.ChangeExtension(strMove, ".xml"))
                                    End If
                                End If

                                ' If the target already exists, "R" plus a MMddyyyyHHmmss
                                ' timestamp is appended to the base name, so 2user_0042.wav
                                ' becomes 2user_0042R followed by fourteen digits and .wav.
                                If System.IO.File.Exists(strMove) Then
                                    strMove = Path.Combine(System.IO.Path.GetDirectoryName(strMove), System.IO.Path.GetFileNameWithoutExtension(strMove)) + "R" + Format(DateTime.Now, "MMddyyyyHHmmss") + Path.GetExtension(strMove)                   ' tag with Resent to avoid name duplication in complete Folder
                                End If

                                System.IO.File.Move(ifile, strMove)             ' fault tolerance to resend the file copy coming from complete folder
                                ' The audit entry names the route as Routes(Boundry - 1), matching
                                ' the 1-based number, or an empty string when Boundry is 0.
                                If CConfig.bAudit Then ApplicationTrace.ToLog("ResendDictation: Audio " + ifile + " was resent to Route:" + If(Boundry > 0, GDHelper.Routes(Boundry - 1), ""))
                            End If

                        Else
                            MessageBox.Show(ifile + " Seems Not Your Dictation. It was not resent. Please try your own audio files.", "Not Authorized", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If

                    End If
                Next

            End If
        Catch ex As Exception
            ApplicationTrace.ToLog("ResendDictation: " & ex.Message)
        Finally
            Boundry = 0
            IsDialogDisplay = False
        End Try
    End Sub

    Private Sub mnuReviewCompleted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuReviewCompleted.Click

        StudioControl1.Pause()
        IsDialogDisplay = True
        OpenDictation(True)
        IsDialogDisplay = False

    End Sub

#End Region

#Region " File "

    ''' <summary>
    ''' In help mode this shows the ToolStrip topic. Otherwise the file name and playback position
    ''' are read first. The dictation is then saved as incomplete with alerts suppressed, and on
    ''' success the same file is reopened and seeked back to the old position.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        If ShowHelp("ToolStrip") Then Exit Sub

        'Save the location of the file and reopen it
        Dim fileName As String = StudioControl1.FileName
        Dim position As Integer = StudioControl1.Position

        StudioControl1.Pause()
        IsDialogDisplay = True

        suppressAlert = True
        If SaveIncomplete(False) Then
            OpenDictation(False, fileName)
            StudioControl1.SeekTo(position)
        End If
        suppressAlert = False

        IsDialogDisplay = False

    End Sub

    ''' <summary>
    ''' Save as options enabled to allow the user to save a file to an alternate file name
    ''' </summary>
    Private Sub mnuSaveAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click

        StudioControl1.Pause()
        IsDialogDisplay = True
        ' Zero-length dictations are refused outright, and VerifyLength must pass before the save
        ' dialog appears.
        If StudioControl1.Length = 0 Then
            MessageBox.Show("Zero length dictation will not be saved!", "Zero length dictation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf VerifyLength() Then

            ' Clearing saveAsFileName first means a cancelled dialog leaves it empty, so nothing
            ' is saved. A name without a .wav extension gets one appended, so notes.txt becomes
            ' notes.txt.wav. SaveDictation is called after the field is set, and a successful save
            ' starts a new dictation.
            saveAsFileName = ""     ' dlt previous saveas value
            Using fileDlg As New SaveFileDialog
                With fileDlg
                    .Title = "Save As..."
                    .InitialDirectory = AppPath & "\InProcess\" & GetDiskSafeNameString(CCurrent.UserName)
                    .Filter = "Wave Files (*.wav)|*.wav"
                    .CheckPathExists = True
                    .RestoreDirectory = True
                    If fileDlg.ShowDialog = DialogResult.OK Then
                        saveAsFileName = fileDlg.FileName
                    End If
                End With
            End Using

            If saveAsFileName.Length > 0 Then
                If Not Path.GetExtension(saveAsFileName) = ".wav" Then saveAsFileName &= ".wav"
                If SaveDictation() Then
                    NewDictation()
                End If

            End If
        End If
        IsDialogDisplay = False

    End Sub


    Private Sub mnuSaveAsTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveAsTemplate.Click


        'To Handle to Multiple Invoke of mnu command
        StudioControl1.Pause()
        IsDialogDisplay = True

        ' SaveNormal runs with playback paused and IsDialogDisplay raised.
        SaveNormal()

        IsDialogDisplay = False


    End Sub

#End Region

#Region " Mouse "

    Private Sub pbxPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxPause.Click
        ' Clicks are ignored while the wait cursor is shown. In help mode the click opens the
        ' PanelControls topic and sets FromHelp; otherwise playback pauses. FromHelp is not
        ' cleared here.
        If Cursor.Current = Cursors.WaitCursor Then Return
        If ShowHelp("PanelControls") Then
            FromHelp = True
        Else
            StudioControl1.Pause()
        End If
    End Sub

    Private Sub pbxForward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxForward.Click
        ' FromHelp records whether help mode took this click; the handler itself does no seeking.
        FromHelp = ShowHelp("PanelControls")
    End Sub

#End Region

End Class
