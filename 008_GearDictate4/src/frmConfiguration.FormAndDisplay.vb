' Lets the user edit copies of the program settings: audio format, archive folder, display colours
' and the user list. Load clones the stored settings and fills the controls. The handlers then
' change only the cloned settings, and Save writes them back. ConfigIsLoading is shared with
' change handlers such as chkRotateColors_CheckedChanged so that filling in stored values does not
' set off resets. UserIndex, ClonedUser and cmbUserName must stay in step, because the combo box
' entries are added in the same order as the list.
#Region "Imports Statements"

#End Region

Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

#Region "Form Events"
    Private Sub frmConfiguration_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Disposes the wizard control when the form closes.
        TRDWizard1.Dispose()
    End Sub

    Private Sub frmConfiguration_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

    End Sub

    Private Sub frmConfiguration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Runs first so that the fill and populate steps below, and every later handler, work on
        ' the cloned settings.
        CloneConfigs()
        SpeechMikeFill()

        FootPedalFill()
        ' Mono gives every text box a built-in menu, which would be shown instead of TextFieldMenuStrip.
        txtFileNaming.ContextMenu = Nothing

        ' Set before the stored values go into the controls so that change handlers do not treat
        ' loading as a user edit; for example, the rotate-colours check box would otherwise
        ' overwrite the saved colours with defaults.
        ConfigIsLoading = True
        PopulateSystemConfigData()

        ' Shows the current user's entry; UserIndex is also the index into ClonedUser.
        cmbUserName.SelectedIndex = UserIndex
        ' Opens on the third user tab (index 2).
        UserTabControl.SelectedIndex = 2
    End Sub

    Private Sub btnCancelConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelConfig.Click
        ' Setting DialogResult closes the modal form, and the cloned settings are not saved.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' The help topic key comes from the selected tab's name; a tab named "Audio" opens
        ' "Config_Audio".
        DisplayHelp.ShowHelp("Config_" & Me.ConfigurationTabControl.SelectedTab.Name)
    End Sub

    Private Sub btnHelp_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles btnHelp.HelpRequested
        ' Pressing F1 on the help button does the same as clicking it.
        btnHelp.PerformClick()
    End Sub

    Private Sub btnSaveConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveConfig.Click
        ' The user settings are saved first; the form closes with OK only if the global save
        ' reports success, and otherwise it stays open.
        SaveUserConfig(UserIndex)
        If SaveGlobalConfig() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnArchiveDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArchiveDirectory.Click
        With FolderBrowserDialog1
            .SelectedPath = txtArchiveDirectory.Text
            Dim bReValidate As Boolean

            ' The folder dialog reopens after each rejected choice; Cancel ends the loop and
            ' leaves the text box as it was.
            Do
                bReValidate = False
                If .ShowDialog() = DialogResult.OK Then
                    If .SelectedPath.StartsWith(AppPath, StringComparison.CurrentCultureIgnoreCase) Then
                        ' The path is made relative to the application folder and uses backslashes
                        ' on every platform, so "<AppPath>/hold" becomes "\hold" and matches the
                        ' cases below.
                        Dim newDir As String = .SelectedPath.Substring(AppPath.Length).Replace(IO.Path.DirectorySeparatorChar, "\"c)
                        Select Case newDir.ToLower
                            ' Rejects the application folder itself (empty string) and the
                            ' complete and hold folders; with binary comparison, the range also
                            ' takes any path that begins with "\inprocess", such as
                            ' "\inprocess\old".
                            Case "", "\complete", "\hold", "\inprocess" To "\inprocest"
                                MessageBox.Show("The directory you have chosen is invalid for an archive directory." & ControlChars.CrLf & _
                                                "Please select a different directory for your archive.", "Invalid Directory", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                bReValidate = True

                            Case Else
                                txtArchiveDirectory.Text = .SelectedPath

                        End Select
                    Else
                        ' Folders outside the application folder are accepted without checks.
                        txtArchiveDirectory.Text = .SelectedPath
                    End If
                End If
            Loop While bReValidate
        End With
    End Sub

    Private Sub btnDarkColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLowerColor.Click
        With ColorDialog1
            ' The dialog opens on the current colour, and Cancel leaves the colour unchanged; a
            ' new BackColor fires ColorSchemeChanged, which redraws the preview.
            .Color = pbxLowerColor.BackColor
            If .ShowDialog = DialogResult.OK Then
                pbxLowerColor.BackColor = .Color
            End If
        End With
    End Sub

    Private Sub btnLightColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpperColor.Click
        With ColorDialog1
            .Color = pbxUpperColor.BackColor
            If .ShowDialog = DialogResult.OK Then
                pbxUpperColor.BackColor = .Color
            End If
        End With
    End Sub

    Private Sub btnResetDark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetLower.Click
        ' The default colour depends on whether colour rotation is checked, so a reset matches the
        ' current mode.
        pbxLowerColor.BackColor = ClonedColorScheme.DefaultColorScheme(chkRotateColors.Checked).LowerColor
    End Sub

    Private Sub btnResetLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetUpper.Click
        pbxUpperColor.BackColor = ClonedColorScheme.DefaultColorScheme(chkRotateColors.Checked).UpperColor
    End Sub

    Private Sub btnSelectConvertFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectConvertFormat.Click
        With ClonedConvertFormat
            ' Copies the cloned format into the converter so that it starts from the saved format.
            Acmcnv1.wFormatTag = .wFormatTag
            Acmcnv1.wBitsPerSample = .wBitsPerSample
            Acmcnv1.nChannels = .nChannels
            Acmcnv1.nSamplesPerSec = .nSamplesPerSec
            Acmcnv1.cbsize = .cbSize
            Acmcnv1.nAvgBytesPerSec = .nAvgBytesPerSec
            Acmcnv1.nBlockAlign = .nBlockAlign

            ' After this call, FormatText and the converter's format fields are read back as the
            ' result.
            Acmcnv1.GetFormat()

            Dim txtFormat As String = Acmcnv1.FormatText
            ' An empty description falls back to 16-bit mono PCM (format tag 1) at 11025 Hz: block
            ' align is 2 bytes per sample, and the average byte rate is 11025 × 2 = 22050.
            If txtFormat.Length = 0 Then
                MessageBox.Show("The system can't generate the audio format available in your computer. GearDictate will use the default audio format for recording.", "Incompatible Audio Format", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                .wFormatTag = 1
                .wBitsPerSample = 16
                .nSamplesPerSec = 11025
                .nChannels = 1
                .nBlockAlign = 2
                .nAvgBytesPerSec = 22050
                .cbSize = 0
                txtConvertFormat.Text = "PCM, 11.025kHz, 16 Bit, Mono"
            ElseIf txtFormat.Contains("Mobile Voice") Then
                MessageBox.Show("Sorry! This audio format is currently not supported. Please select another audio format.", "Incompatible Audio Format", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Runs this handler again so that the user must pick another format; the cloned
                ' format is not changed in this branch.
                btnSelectConvertFormat.PerformClick()
            Else
                txtConvertFormat.Text = txtFormat

                ' Only an accepted format is copied back into the cloned settings.
                .wFormatTag = Acmcnv1.wFormatTag
                .wBitsPerSample = Acmcnv1.wBitsPerSample
                .nSamplesPerSec = Acmcnv1.nSamplesPerSec
                .nChannels = Acmcnv1.nChannels
                .nBlockAlign = Acmcnv1.nBlockAlign
                .nAvgBytesPerSec = Acmcnv1.nAvgBytesPerSec
                .cbSize = Acmcnv1.cbsize
            End If  'txtFormat.Length = 0

        End With   ' With ClonedConvertFormat
    End Sub

    ''' <summary>
    ''' Each HelpRequested handler like this one sends F1 on a control to a fixed help topic.
    ''' </summary>
    Private Sub chkCheckForUpdates_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles chkCheckForUpdates.HelpRequested
        DisplayHelp.ShowHelp("Config_CheckForUpdates")
    End Sub

    Private Sub chkConvert_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConvert.CheckedChanged
        ' The format box and its button appear only while conversion is checked.
        txtConvertFormat.Visible = chkConvert.Checked
        btnSelectConvertFormat.Visible = chkConvert.Checked
    End Sub


    Private Sub chkForceTopMost_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles chkForceTopMost.HelpRequested
        DisplayHelp.ShowHelp("Config_TopMost")
    End Sub

    Private Sub chkLogin_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles chkLogin.HelpRequested
        DisplayHelp.ShowHelp("Config_Login")
    End Sub

    Private Sub chkRotateColors_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRotateColors.CheckedChanged
        If Not ConfigIsLoading Then
            Me.SuspendLayout()
            ' Clicking both reset buttons loads the default colours for the new rotation mode;
            ' layout is suspended so that both colour changes show at once.
            btnResetUpper.PerformClick()
            btnResetLower.PerformClick()
            Me.ResumeLayout()
            gbxDisplay.Refresh()
        End If

    End Sub

    Private Sub chkLargeFont_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles chkLargerFont.HelpRequested
        DisplayHelp.ShowHelp("Config_LargeFont")
    End Sub

#Region "Color Scheme"
    Private Sub ColorSchemeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxUpperColor.BackColorChanged, pbxLowerColor.BackColorChanged
        PreviewPanel.Refresh()
        ' The text panel takes the upper colour so that it blends with the top of the gradient.
        PreviewTextPanel.BackColor = pbxUpperColor.BackColor
    End Sub

    Private Sub ColorTrackBar_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorTrackBar.LostFocus
        ' The value is set while the bar is still visible, so if it changes, ValueChanged applies
        ' the current month's mapping before the bar is hidden.
        ColorTrackBar.Value = Date.Now.Month
        ColorTrackBar.Visible = False
    End Sub

    Private Sub ColorTrackBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorTrackBar.ValueChanged
        ' Values set while the bar is hidden do not change the colours.
        If ColorTrackBar.Visible Then
            With ClonedColorScheme
                ' The bar value picks the colour mapping; a value of 3 takes ColorMappings(3) for
                ' both colours.
                Dim DefaultColors As ColorConfig.ColorMap = .ColorMappings(ColorTrackBar.Value)
                pbxLowerColor.BackColor = DefaultColors.LowerColor
                pbxUpperColor.BackColor = DefaultColors.UpperColor
            End With
        End If
    End Sub

    Private Sub gbxArchive_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles gbxArchive.HelpRequested
        DisplayHelp.ShowHelp("Config_ArchiveOptions")
    End Sub

    Private Sub gbxDisplay_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles gbxDisplay.HelpRequested
        DisplayHelp.ShowHelp("Config_DisplayOptions")
    End Sub

    Private Sub gbxFormat_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles gbxFormat.HelpRequested
        DisplayHelp.ShowHelp("Config_AudioOptions")
    End Sub

    Private Sub lblFooterText_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFooterText.DoubleClick


    End Sub

#End Region

    Private Sub PreviewPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PreviewPanel.Paint
        With e.ClipRectangle
            ' Skips empty repaint areas; a clip area that is not empty also means the panel has a
            ' size, which the gradient brush needs.
            If .Height > 0 And e.ClipRectangle.Width > 0 Then
                ' The gradient spans the whole panel, and only the clip rectangle is filled, so
                ' a partial repaint matches the rest of the panel.
                Using bGradientBrush As New Drawing2D.LinearGradientBrush( _
                                    PreviewPanel.ClientRectangle, _
                                    pbxUpperColor.BackColor, _
                                    pbxLowerColor.BackColor, _
                                    Drawing2D.LinearGradientMode.Vertical)

                    e.Graphics.FillRectangle(bGradientBrush, e.ClipRectangle)
                End Using
            End If '.Height > 0 And e.ClipRectangle.Width > 0
        End With
    End Sub

    Private Sub btnCopyUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyUser.Click

        ' Shows the Add User dialog.

        Try
            Using frmAddUser As New frmAddUser(ClonedUser)
                ' The copy starts from the selected user's values; it gets a new Guid because user
                ' identity, as in the delete check, is compared by UserGuid.
                frmAddUser.NewUser = DirectCast(ClonedUser(UserIndex).Clone, UserConfig)  'Copy values from existing user
                frmAddUser.NewUser.UserGuid = Guid.NewGuid.ToString
                frmAddUser.TopMost = Definitions.CConfig.bTopMost
                If frmAddUser.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    'add the New user
                    ClonedUser.Add(frmAddUser.NewUser)
                    ' Added to the list and to the combo box together so that both have the same
                    ' index, and then selected as the last entry.
                    cmbUserName.Items.Add(frmAddUser.NewUser.UserName)
                    cmbUserName.SelectedIndex = cmbUserName.Items.Count - 1

                    'Log a successful addition
                    ApplicationTrace.ToLogandDisplay(String.Concat("User (", frmAddUser.NewUser.UserID.ToString, ") ", frmAddUser.NewUser.UserName, " copied successfully"))
                End If
            End Using
        Catch ex As Exception
            ' Any failure is logged and shown, and the user list is left as it was before the
            ' failed step.
            ApplicationTrace.ToLogandDisplay("CopyUser: " & ex.Message)
        End Try
    End Sub


    Private Sub btnCreateUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateUser.Click
        Try
            ' Shows the Add User dialog.
            Using frmAddUser As New frmAddUser(ClonedUser)
                With frmAddUser
                    .TopMost = Definitions.CConfig.bTopMost
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' Volume positions are scaled by 5 when stored; position 10 gives 50.
                        .NewUser.MicrophoneVolume = CShort(MicVolume.Position * 5)
                        .NewUser.SpeakerVolume = CShort(SpeakerVolume.Position * 5)

                        ClonedUser.Add(.NewUser)

                        'Add the new user to the list of available users
                        cmbUserName.Items.Add(.NewUser.UserName)
                        cmbUserName.SelectedIndex = cmbUserName.Items.Count - 1

                        'Log a successful addition
                        ApplicationTrace.ToLogandDisplay(String.Concat("User (", .NewUser.UserID.ToString(), ") ", .NewUser.UserName, " added successfully"))
                    End If
                End With
            End Using
        Catch ex As Exception
            ApplicationTrace.ToLogandDisplay("CreateUser: " & ex.Message)
        End Try
    End Sub

    Private Sub btnCreateUser_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles btnCreateUser.HelpRequested, btnCopyUser.HelpRequested
        DisplayHelp.ShowHelp("Config_AddUser")
    End Sub

    Private Sub btnDeleteUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteUser.Click

        ' Users are matched by Guid, so the logged-in user's entry cannot be removed.
        If CCurrent.UserGuid = ClonedUser(UserIndex).UserGuid Then
            MessageBox.Show("You cannot delete yourself!", "Delete User", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim confirmDelete As DialogResult = MessageBox.Show("Are you sure you wish to delete " & cmbUserName.Text & "?", _
                                                            "Delete User", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If confirmDelete = Windows.Forms.DialogResult.Yes Then
            ApplicationTrace.ToLog("User " & cmbUserName.Text & " was deleted by " & CCurrent.UserName)
            Dim n As Integer
            ' Keeps the handlers that run when the selection changes from acting while the list is
            ' rebuilt.
            ConfigIsLoading = True
            ClonedUser.RemoveAt(UserIndex)
            cmbUserName.SelectedIndex = -1  'clear the selected user item so we don't get an index out of range at a later point.
            cmbUserName.Items.Clear()       ' remove all items and recreate them. A bit of overkill, but safe.
            ' Rebuilds the combo box in list order and finds the logged-in user's new index; with
            ' A, B, C and A logged in, deleting C leaves UserIndex at 0.
            For n = 0 To ClonedUser.Count - 1
                cmbUserName.Items.Add(ClonedUser.Item(n).UserName)
                If ClonedUser.Item(n).UserGuid = CCurrent.UserGuid Then
                    UserIndex = n
                End If
            Next
            ' The selection returns to the logged-in user; the guard above means that user is
            ' always still in the list.
            cmbUserName.SelectedIndex = UserIndex
        End If
    End Sub

    Private Sub btnDeleteUser_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles btnDeleteUser.HelpRequested
        DisplayHelp.ShowHelp("Config_DeleteUser")
    End Sub

#End Region

End Class
