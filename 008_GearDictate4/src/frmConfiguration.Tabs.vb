' Handles the events on the configuration dialog's tabs: per-user options, alert and template
' files, the demographic grid, microphone and foot-pedal choices, and the rule for naming output
' files. Per-user edits go to the working copy ClonedUser(UserIndex) instead of the live
' configuration, and switching users in cmbUserName saves the previous entry first. The
' demographic grid keeps its display order in column 0, and each move, insert or delete rewrites
' those numbers before calling DemographicSetup.Sort. Most other handlers show or hide controls
' from the current choice. The HelpRequested handlers send F1 on each control to a help topic key
' through DisplayHelp.ShowHelp.
Imports System.IO
Imports System.Text

Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

#Region "User Configuration"

    Private Sub btnResetPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetPass.Click
        Try

            ' The dialog gets the working-copy user, so the change applies to whoever is selected
            ' in cmbUserName, not to the signed-in user CCurrent.
            Using frm As New frmResetPassword
                frm.UserToChange = ClonedUser(UserIndex)
                frm.TopMost = CConfig.bTopMost
                ' The log entry and the confirmation appear only when the dialog returns OK; a
                ' cancel leaves no trace.
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    'Log this action
                    ApplicationTrace.ToLog("User " & ClonedUser(UserIndex).UserName & "'s password was changed by " & CCurrent.UserName)

                    'tell then they were succesful
                    MessageBox.Show("The password for user '" & ClonedUser(UserIndex).UserName & _
                        "' has been successfully changed.", "Password Changed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End Using

        Catch ex As Exception
            ' Any exception from the dialog, including one thrown while it is being built, is
            ' logged and shown, and the configuration form stays open.
            ApplicationTrace.ToLogandDisplay("ResetPassword: " & ex.Message)
        End Try
    End Sub

    Private Sub btnResetPass_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles btnResetPass.HelpRequested
        DisplayHelp.ShowHelp("Config_ResetPassword")
    End Sub

    Private Sub btnTemplatePath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTemplatePath.Click
        With FolderBrowserDialog1
            ' The dialog starts at the folder currently typed in the box.
            .SelectedPath = txtTemplatePath.Text

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtTemplatePath.Text = .SelectedPath
                ' The template list is rebuilt only when a new folder is accepted, so it always
                ' matches the folder shown in the box.
                PopulateTemplateList()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Switching users saves the outgoing user and then shows the new one.
    ''' </summary>
    Private Sub cmbUserName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUserName.SelectedIndexChanged
        'The index will change as the updated user name index is put back into the alphabetic list
        If cmbUserName.SelectedIndex = -1 Then Exit Sub

        'only update the config values if not loading
        If (ConfigIsLoading = False) Then SaveUserConfig(UserIndex)

        ' Saving has to happen before UserIndex is reassigned below, because until then UserIndex
        ' still points at the user being left.
        PopulateUserConfigData()

        'Set the new index to the current user
        UserIndex = cmbUserName.SelectedIndex

        'kill the loading flag
        ConfigIsLoading = False
    End Sub

    ''' <summary>
    ''' Keeps the edited user name disk-safe and unique among the working-copy users.
    ''' </summary>
    Private Sub cmbUserName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUserName.TextChanged
        'Nice safe copy
        Dim szSafeString As String = cmbUserName.Text

        'scan for invalid chars and replace the text
        If cmbUserName.Text <> Configuration.GetDiskSafeNameString(szSafeString) Then
            'disallow duplicate user names
            Dim nSelectionStart As Integer
            ' Users are matched by UserGuid, so the user being renamed is left out of the
            ' duplicate check even while its old name is still stored.
            For Each Usr As UserConfig In ClonedUser
                If Usr.UserGuid <> ClonedUser(UserIndex).UserGuid AndAlso _
                    Usr.UserName = szSafeString Then
                    ' A clash puts back the stored name of the current user and stops, so neither
                    ' the duplicate nor the cleaned text is kept.
                    MessageBox.Show("User Name Already Exists!", "Invalid Entry", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                    cmbUserName.Text = ClonedUser(UserIndex).UserName
                    Exit Sub
                End If
            Next

            'save this for reprocessing
            nSelectionStart = cmbUserName.SelectionStart

            'set the text back in
            cmbUserName.Text = szSafeString

            'reset the cursor
            cmbUserName.SelectionStart = nSelectionStart
            ' Writing Text moves the caret, so the saved position is restored and the selection is
            ' cleared so that typing goes on where it was.
            cmbUserName.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Every control in the user-info group shares one help topic.
    ''' </summary>
    Private Sub gbxUserInfo_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles cmbUserName.HelpRequested, _
        txtTemplatePath.HelpRequested, lblUserIdNumber.HelpRequested, btnTemplatePath.HelpRequested, txtUserID.HelpRequested, _
        lblTemplatePath.HelpRequested, lblUserName.HelpRequested
        DisplayHelp.ShowHelp("Config_UserInfo")
    End Sub

    Private Sub UserTabControl_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles UserTabControl.HelpRequested
        DisplayHelp.ShowHelp("Config_UserOptions")
    End Sub


#Region "Alerts Tab"
    ''' <summary>
    ''' Clicks on the header row (RowIndex -1) are ignored, and only column 2, the prompt-file
    ''' column, reacts.
    ''' </summary>
    Private Sub AlertsGridView_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AlertsGridView.CellClick
        If e.RowIndex < 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case 2
                Dim szOldName As String
                ' The grid row index is used directly as the index into this user's Alerts, so the
                ' grid rows must stay in the same order as that list.
                szOldName = ClonedUser(UserIndex).Alerts(e.RowIndex).PromptPath

                With OpenFileDialog1
                    ' The browser opens at the old prompt's folder only if that folder still
                    ' exists. For example, an old path of C:\Prompts\a.wav opens in C:\Prompts
                    ' with a.wav already filled in. An empty path or a missing folder falls back
                    ' to the application's startup folder.
                    If szOldName.Length > 0 AndAlso Directory.Exists(Path.GetDirectoryName(szOldName)) Then
                        .InitialDirectory = Path.GetDirectoryName(szOldName)
                        .FileName = Path.GetFileName(szOldName)
                    Else
                        .InitialDirectory = Application.StartupPath
                        .FileName = ""
                    End If

                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        szOldName = .FileName
                        ClonedUser(UserIndex).Alerts(e.RowIndex).PromptPath = szOldName
                    ElseIf szOldName.Length > 0 Then
                        If MessageBox.Show("Do you wish to remove the prompt from this notification?", _
                            "Clear Notification Prompt", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ClonedUser(UserIndex).Alerts(e.RowIndex).PromptPath = ""
                        End If
                    End If

                    ' The column is resized after every outcome because the path length may have
                    ' changed.
                    AlertsGridView.AutoResizeColumn(2)
                End With
        End Select

    End Sub

    Private Sub AlertsGridView_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles AlertsGridView.HelpRequested
        DisplayHelp.ShowHelp("Config_Notifications")
    End Sub

#End Region


#Region "Templates Tab"
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' Only the first selected item is deleted, and nothing happens when no item is selected.
        If TemplateList.SelectedItems.Count > 0 Then
            If MessageBox.Show("Are you sure you wish to delete the template '" & TemplateList.SelectedItems.Item(0).Text & _
                                "'?  This process is irreversible.", "Delete Template", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                ' Each list item's Name holds the template's full file path, so it serves both as
                ' the file to delete and as the key to remove from the list.
                File.Delete(TemplateList.SelectedItems.Item(0).Name)
                TemplateList.Items.RemoveByKey(TemplateList.SelectedItems.Item(0).Name)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Append mode and insert mode exclude each other, and Protected is available only while one of
    ''' them is on.
    ''' </summary>
    Private Sub chkAppendMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAppendMode.CheckedChanged
        ' Clearing the other box raises that box's own CheckedChanged, which works out the
        ' Protected state again from the new values.
        If chkAppendMode.Checked And chkInsertMode.Checked Then chkInsertMode.Checked = False
        chkProtected.Enabled = chkAppendMode.Checked Or chkInsertMode.Checked
    End Sub

    Private Sub chkAppendMode_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles chkAppendMode.HelpRequested
        DisplayHelp.ShowHelp("Config_AppendMode")
    End Sub

    Private Sub chkInsertMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInsertMode.CheckedChanged
        If chkInsertMode.Checked And chkAppendMode.Checked Then chkAppendMode.Checked = False
        chkProtected.Enabled = chkAppendMode.Checked Or chkInsertMode.Checked
    End Sub

    Private Sub chkInsertMode_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles chkInsertMode.HelpRequested
        DisplayHelp.ShowHelp("Config_InsertMode")
    End Sub

    Private Sub chkPlayNotification_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles chkPlayNotification.HelpRequested
        DisplayHelp.ShowHelp("Config_PlayNotification")
    End Sub

    ''' <summary>
    ''' Whenever Protected becomes unavailable it is also unchecked, so a hidden protected setting
    ''' can't stay in force.
    ''' </summary>
    Private Sub chkProtected_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProtected.EnabledChanged
        If Not chkProtected.Enabled Then chkProtected.Checked = False
    End Sub

    Private Sub chkProtected_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles chkProtected.HelpRequested
        DisplayHelp.ShowHelp("Config_ProtectedMode")
    End Sub

    Private Sub gbxStartMode_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles gbxStartMode.HelpRequested
        DisplayHelp.ShowHelp("Config_StartupMode")
    End Sub

    Private Sub gbxTemplates_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles gbxTemplates.HelpRequested
        DisplayHelp.ShowHelp("Config_Templates")
    End Sub

    ''' <summary>
    ''' Renames the template file on disk to match the edited label, keeping the .wav extension.
    ''' </summary>
    Private Sub TemplateList_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles TemplateList.AfterLabelEdit
        Dim szNewName As String = e.Label

        ' A null label means the edit ended without a change, and an empty label isn't allowed;
        ' both cancel the rename.
        If szNewName Is Nothing OrElse szNewName.Length = 0 Then
            e.CancelEdit = True
            Exit Sub
        End If

        If e.Label <> Configuration.GetDiskSafeNameString(szNewName) Then
            MessageBox.Show("Invalid Characters have been removed from your edited template name.", _
                "Template List", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Any other extension, or none, is replaced. For example, "Letter" becomes "Letter.wav"
        ' and "Letter.txt" becomes "Letter.wav".
        If Path.GetExtension(szNewName) <> ".wav" Then
            szNewName = Path.ChangeExtension(szNewName, ".wav")
        End If

        Dim szTempPath As String
        szTempPath = TemplateList.Items.Item(e.Item).Name
        ' The new path keeps the folder of the old one, and because items are keyed by full path,
        ' ContainsKey detects a clash with a template already in the list.
        szTempPath = Path.Combine(Path.GetDirectoryName(szTempPath), szNewName)
        If TemplateList.Items.ContainsKey(szTempPath) = True Then
            MessageBox.Show("Sorry, a template already exists with the name '" & szNewName & "'.  Please try a new name.", "Template List", MessageBoxButtons.OK, MessageBoxIcon.Information)
            e.CancelEdit = True
        Else
            ' The file is moved before the item's Name is updated, so if File.Move throws, the
            ' item still points at the old file.
            File.Move(TemplateList.Items.Item(e.Item).Name, szTempPath)
            TemplateList.Items.Item(e.Item).Name = szTempPath
        End If

    End Sub

    ''' <summary>
    ''' Before an edit starts, the file is checked on disk; a template that has vanished is removed
    ''' from the list and cannot be renamed.
    ''' </summary>
    Private Sub TemplateList_BeforeLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles TemplateList.BeforeLabelEdit
        If Not File.Exists(TemplateList.Items.Item(e.Item).Name) Then
            MessageBox.Show("This template no longer exists and will be removed from this list", _
                "Template List", MessageBoxButtons.OK, MessageBoxIcon.Information)
            e.CancelEdit = True
            TemplateList.Items.Item(e.Item).Remove()
        End If
    End Sub
#End Region

#End Region


#Region "File Management"

#Region "Dictation Size"

    ''' <summary>
    ''' The silence-detection settings are shown only while silence detection is on.
    ''' </summary>
    Private Sub chkEnableSilenceDetection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableSilenceDetection.CheckedChanged
        gbxVAR.Visible = chkEnableSilenceDetection.Checked
    End Sub

    Private Sub gbxSize_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles gbxSize.HelpRequested
        DisplayHelp.ShowHelp("Config_Size")
    End Sub

    Private Sub gbxVAR_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles gbxVAR.HelpRequested
        DisplayHelp.ShowHelp("Config_Silence")
    End Sub

#End Region

#Region "Volume Control"

    Private Sub gbxVolume_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles gbxVolume.HelpRequested
        DisplayHelp.ShowHelp("Config_Volume")
    End Sub

    Private Sub grbRewindFF_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles grbRewindFF.HelpRequested
        DisplayHelp.ShowHelp("Config_RewindFF")
    End Sub

    ''' <summary>
    ''' Returns True for every bar value and does nothing else with the change.
    ''' </summary>
    Private Function MicVolume_OnUserVolumeChange(ByVal bar As Integer) As Boolean Handles MicVolume.OnUserVolumeChange

        Return True

    End Function

    Private Sub nudMaxDictationSize_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMaxDictationSize.ValueChanged
        ' A maximum size of 0 counts as no limit, so the enforce option and its description are
        ' shown only for values above zero.
        Dim bShowControls As Boolean = (nudMaxDictationSize.Value > 0)
        chkEnforceMax.Visible = bShowControls
        lblDescribeMax.Visible = bShowControls

        'Since we just made this invisible remove the check
        If bShowControls = False Then chkEnforceMax.Checked = False
    End Sub

    ''' <summary>
    ''' Like the microphone handler, it returns True for every bar value without using it.
    ''' </summary>
    Private Function SpeakerVolume_OnUserVolumeChange(ByVal bar As Integer) As Boolean Handles SpeakerVolume.OnUserVolumeChange

        Return True

    End Function
#End Region

#End Region


#Region "Demographic Mapping"

#Region "Demographics Grid"

    ''' <summary>
    ''' Column 8 opens the pick-list editor and column 9 chooses a prompt file; header clicks and
    ''' all other columns are ignored.
    ''' </summary>
    Private Sub DemographicsDataView_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DemographicsDataView.CellClick
        If e.RowIndex < 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case 8
                'Pick List
                Using frm As New frmPickList
                    ' Initialize values in pickList control
                    With ClonedUser(UserIndex).DemographicSetup(e.RowIndex)
                        ' The dialog is given clones of the items, so edits made and then
                        ' cancelled in the dialog never reach the stored pick list.
                        For Each pickListItem As DemographicConfig.PickListItem In .PickList
                            frm.DemoPickList.Add(CType(pickListItem.Clone, DemographicConfig.PickListItem))
                        Next
                        frm.DemoName = .Name
                        frm.ForceToPickList = .ForceToPickList
                        frm.NumericOnly = .NumericOnly
                        frm.TopMost = CConfig.bTopMost

                        ' On OK the stored list is replaced by clones of the dialog's items. Only
                        ' ForceToPickList is read back; the name and NumericOnly were passed in
                        ' but are not taken from the dialog.
                        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            ' Reset demographic config pick list
                            .PickList.Clear()

                            ' Update it from the control's list
                            For Each PickListItem As DemographicConfig.PickListItem In frm.DemoPickList
                                .PickList.Add(CType(PickListItem.Clone, DemographicConfig.PickListItem))
                            Next
                            .ForceToPickList = frm.ForceToPickList

                            DemographicsDataView.AutoResizeColumn(8)
                        End If
                    End With

                End Using

            Case 9
                'Prompt Column
                Dim szOldName As String
                ' The same prompt-selection steps as the alerts grid, here using this user's
                ' DemographicSetup entry for the clicked row.
                szOldName = ClonedUser(UserIndex).DemographicSetup(e.RowIndex).PromptPath

                With OpenFileDialog1
                    If szOldName.Length > 0 AndAlso Directory.Exists(Path.GetDirectoryName(szOldName)) Then
                        .InitialDirectory = Path.GetDirectoryName(szOldName)
                        .FileName = Path.GetFileName(szOldName)
                    Else
                        .InitialDirectory = Application.StartupPath
                        .FileName = ""
                    End If

                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        szOldName = .FileName
                        ClonedUser(UserIndex).DemographicSetup(e.RowIndex).PromptPath = szOldName
                    ElseIf szOldName.Length > 0 Then
                        If MessageBox.Show("Do you wish to remove the prompt from this demographic?", _
                            "Clear Demographic Prompt", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ClonedUser(UserIndex).DemographicSetup(e.RowIndex).PromptPath = ""
                        End If
                    End If

                    DemographicsDataView.AutoResizeColumn(9)
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Refuses to turn on column 7 (the "Numeric Only" setting) for a demographic that is forced to
    ''' its pick list while any pick-list item is not numeric.
    ''' </summary>
    Private Sub DemographicsDataView_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DemographicsDataView.CellValueChanged
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = 7 Then
            ' Only a change to True is checked. Turning the setting off is always allowed.
            If CBool(DemographicsDataView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                With ClonedUser(UserIndex).DemographicSetup(e.RowIndex)
                    If .ForceToPickList Then
                        For Each value As DemographicConfig.PickListItem In .PickList
                            If Not value.IsNumeric Then
                                MessageBox.Show("There is a conflict between the ""Numeric Only"" setting and the pick list items that are defined for this demographic.  Please resolve the conflict before applying this setting.", _
                                                "Demographic Conflict", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                                ' Setting the cell back to False raises this event again, but with
                                ' a False value, so the check is not repeated.
                                DemographicsDataView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = False
                                Exit For
                            End If
                        Next value
                    End If
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' A DataGridView checkbox edit normally stays uncommitted until the cell loses focus;
    ''' committing at once makes CellValueChanged run the numeric check as soon as the box is
    ''' clicked.
    ''' </summary>
    Private Sub DemographicsDataView_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DemographicsDataView.CurrentCellDirtyStateChanged

        If DemographicsDataView.CurrentCell.ColumnIndex = 7 Then

            ' Causes CurrentCellDirtyStateChanged and CellValue events
            DemographicsDataView.CommitEdit(DataGridViewDataErrorContexts.Commit)

        End If

    End Sub

    Private Sub DemographicsDataView_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles DemographicsDataView.HelpRequested
        DisplayHelp.ShowHelp("Config_DemoGrid")
    End Sub

#End Region

#Region "Demographic Buttons"

    ''' <summary>
    ''' Inserts a one-character filler ("CM") entry above the selected row.
    ''' </summary>
    Private Sub btnAddFiller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFiller.Click
        If DemographicsDataView.SelectedCells.Count = 1 Then
            Dim nIndex As Integer = DemographicsDataView.SelectedCells.Item(0).RowIndex

            ' First every row from the selected one down has its order number in column 0 raised
            ' by one, which frees the selected row's number for the filler. For example, with row
            ' 2 selected (order 3), rows 2 and below go to 4, 5 and so on, and the filler is
            ' inserted at index 2 with order 3.
            For x As Integer = nIndex To DemographicsDataView.Rows.Count - 1
                DemographicsDataView.Rows(x).Cells(0).Value = CInt(DemographicsDataView.Rows(x).Cells(0).Value) + 1
            Next x

            ' The order is given as nIndex + 1, which matches the rows only while each row's order
            ' equals its index plus one.
            DemoBindingSource.Insert(nIndex, New DemographicConfig(nIndex + 1, "CM", "Filler Character"))
            ' The new entry is then reached through DemographicSetup at the same index to switch
            ' it on and limit it to one character.
            ClonedUser(UserIndex).DemographicSetup(nIndex).Enabled = True
            ClonedUser(UserIndex).DemographicSetup(nIndex).MaxLength = 1

            'Since we inserted it at the right location we won't need this but just in case the index is off
            ClonedUser(UserIndex).DemographicSetup.Sort()
            DemographicsDataView.Refresh()
        Else
            MessageBox.Show("Please select an area where the filler character should be inserted.", "Add Filler", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Resets the selected user's demographics to the defaults and reloads the grid's rows from the
    ''' binding source without rebuilding its columns.
    ''' </summary>
    Private Sub btnDemoReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDemoReset.Click
        If MessageBox.Show("Are you sure you wish to reset your demographic configuration to their system default?", "Reset Demographics?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ClonedUser(cmbUserName.SelectedIndex).ResetDemographicConfig()
            DemoBindingSource.ResetBindings(False)
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected demographic one place down by swapping the order numbers of the two rows
    ''' and sorting again.
    ''' </summary>
    Private Sub btnMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveDown.Click
        If DemographicsDataView.SelectedCells.Count = 1 Then
            Dim cell As DataGridViewCell
            Dim nOrder As Integer

            cell = DemographicsDataView.SelectedCells.Item(0)
            ' The last row can't move down.
            If cell.RowIndex < DemographicsDataView.Rows.Count - 1 Then
                With DemographicsDataView.Rows(cell.RowIndex)
                    nOrder = CInt(.Cells(0).Value)
                    Dim rowNext As DataGridViewRow = DemographicsDataView.Rows(cell.RowIndex + 1)

                    ' For example, a row with order 4 becomes 5 and the row below it goes from 5
                    ' to 4; Sort then puts the two entries in their new places.
                    .Cells(0).Value = nOrder + 1
                    rowNext.Cells(0).Value = nOrder
                    ClonedUser(UserIndex).DemographicSetup.Sort()
                    ' Mono keeps the old cell selected as well, though MultiSelect is off.
                    DemographicsDataView.ClearSelection()
                    ' After the sort the row below holds the moved entry, so selecting the same
                    ' column there keeps the selection on the item that moved.
                    rowNext.Cells(cell.ColumnIndex).Selected = True
                    DemographicsDataView.Refresh()
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' The mirror image of moving down: the first row can't move up, and the order numbers of the
    ''' row and the one above it are swapped.
    ''' </summary>
    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
        If DemographicsDataView.SelectedCells.Count = 1 Then
            Dim cell As DataGridViewCell
            Dim nOrder As Integer

            cell = DemographicsDataView.SelectedCells.Item(0)
            If cell.RowIndex > 0 Then
                With DemographicsDataView.Rows(cell.RowIndex)
                    nOrder = CInt(.Cells(0).Value)
                    Dim rowPrevious As DataGridViewRow = DemographicsDataView.Rows(cell.RowIndex - 1)

                    .Cells(0).Value = nOrder - 1
                    rowPrevious.Cells(0).Value = nOrder
                    ClonedUser(UserIndex).DemographicSetup.Sort()
                    DemographicsDataView.ClearSelection()
                    rowPrevious.Cells(cell.ColumnIndex).Selected = True
                    DemographicsDataView.Refresh()
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected row only if its column 1 type is "CM", so only filler entries can be
    ''' deleted here.
    ''' </summary>
    Private Sub btnRemoveFiller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveFiller.Click
        If DemographicsDataView.SelectedCells.Count = 1 Then

            With DemographicsDataView.Rows(DemographicsDataView.SelectedCells.Item(0).RowIndex)

                If .Cells(1).Value.ToString = "CM" AndAlso _
                    MessageBox.Show("Are you sure you wish to remove this filler character?", _
                    "Delete Filler", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    ' Every row after the removed one has its order number lowered by one, which
                    ' closes the gap and keeps the numbers consecutive.
                    For x As Integer = .Index + 1 To DemographicsDataView.Rows.Count - 1
                        DemographicsDataView.Rows(x).Cells(0).Value = CInt(DemographicsDataView.Rows(x).Cells(0).Value) - 1
                    Next x

                    DemoBindingSource.RemoveAt(.Index)
                    ClonedUser(UserIndex).DemographicSetup.Sort()
                    DemographicsDataView.Refresh()
                End If

            End With
        End If
    End Sub

    Private Sub gbxDemographics_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles btnAddFiller.HelpRequested, _
        btnRemoveFiller.HelpRequested, btnMoveUp.HelpRequested, btnMoveDown.HelpRequested, btnDemoReset.HelpRequested
        DisplayHelp.ShowHelp("Config_DemoButtons")
    End Sub

#End Region

#End Region


#Region "SpeechMike"

#Region "Microphone"

    Private Sub chkHook_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles chkHook.HelpRequested
        DisplayHelp.ShowHelp("Config_Hook")
    End Sub

    ''' <summary>
    ''' Index 0 hides the SpeechMike group. The hook option appears only for indexes 3 and 4.
    ''' </summary>
    Private Sub cmbMicrophoneType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMicrophoneType.SelectedIndexChanged
        gbxSpeechMike.Visible = (cmbMicrophoneType.SelectedIndex <> 0)
        chkHook.Visible = (cmbMicrophoneType.SelectedIndex = 3) Or (cmbMicrophoneType.SelectedIndex = 4)
    End Sub

    Private Sub gbxMicrophone_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles cmbMicrophoneType.HelpRequested, lblMicrophoneType.HelpRequested
        DisplayHelp.ShowHelp("Config_Microphone")
    End Sub

    Private Sub gbxSpeechMike_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles gbxSpeechMike.HelpRequested
        DisplayHelp.ShowHelp("Config_Mappings")
    End Sub

    ''' <summary>
    ''' Runs on both checking and unchecking, because a radio button raises CheckedChanged when it
    ''' loses its check as well as when it gains it.
    ''' </summary>
    Private Sub rbnMicUp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnMicUp.CheckedChanged
        SMSaveAndLoad(False)
    End Sub

#End Region

#End Region


#Region "Foot Pedal"

    ''' <summary>
    ''' The tester gets the pedal type from the checked radio button's Tag and the COM port from the
    ''' spinner.
    ''' </summary>
    Private Sub btnTestFootpedal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestFootpedal.Click
        Using frm As New frmFootPedalTester
            frm.PedalType = GetPedalType()
            frm.ComPort = Convert.ToInt32(SerialPortUpDown.Value)
            frm.TopMost = CConfig.bTopMost

            ' The tester opens only for a pedal type above 0. GetPedalType returns 0 when no
            ' button is checked or when the checked button's Tag is 0 or empty, and the form is
            ' disposed either way.
            If frm.PedalType > 0 Then
                frm.ShowDialog()
            End If
        End Using
    End Sub

    Private Sub btnTestFootpedal_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles btnTestFootpedal.HelpRequested
        DisplayHelp.ShowHelp("Config_TestPedal")
    End Sub

    ''' <summary>
    ''' Every pedal radio button shares this handler. Each change fires it twice, once for the
    ''' button losing its check and once for the button gaining it, and each call works out the
    ''' visibility again from the current checked states.
    ''' </summary>
    Private Sub FootPedalChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnNoPedal.CheckedChanged, _
        rbnPhilips2330.CheckedChanged, rbnDACFourPedal.CheckedChanged, rbnGenericSerial.CheckedChanged, rbnDACSerial.CheckedChanged, _
        rbnGenericUSB.CheckedChanged, rbnDACUSB.CheckedChanged, rbnPhilipsHandPedal.CheckedChanged
        btnTestFootpedal.Visible = (Not rbnNoPedal.Checked)

        ' The COM port controls appear only for the two serial pedal types.
        lblSerialPort.Visible = rbnGenericSerial.Checked Or _
                                rbnDACSerial.Checked
        SerialPortUpDown.Visible = rbnGenericSerial.Checked Or _
                                   rbnDACSerial.Checked

        ' No Hotkeys mapping for no pedal.
        gbxFootPedalMapping.Visible = (Not rbnNoPedal.Checked)

        ' Show combo box for special buttons on 4-pedal devices and non Variable mode devices
        '    this code assumes that this event happens after the variable pedal setting is fetched from the config file
        lblSpecialButton.Visible = rbnDACFourPedal.Checked Or rbnPhilips2330.Checked
        cmbSpecialPedal.Visible = rbnDACFourPedal.Checked Or rbnPhilips2330.Checked

        'change the label from "Special Button" to "Top Button" for the Philips 2330 button
        If rbnPhilips2330.Checked Then
            lblSpecialButton.Text = "Top Pedal"
        Else
            lblSpecialButton.Text = "Special Pedal"
        End If
    End Sub

    Private Sub gbxFootPedalMapping_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles gbxFootPedalMapping.HelpRequested
        DisplayHelp.ShowHelp("Config_Mappings")
    End Sub

    Private Sub gbxFootPedalType_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles pbSerial.HelpRequested, _
        rbnPhilipsHandPedal.HelpRequested, rbnDACFourPedal.HelpRequested, rbnGenericSerial.HelpRequested, _
        rbnDACSerial.HelpRequested, rbnDACUSB.HelpRequested, rbnGenericUSB.HelpRequested, rbnNoPedal.HelpRequested, _
        pbUSB.HelpRequested
        DisplayHelp.ShowHelp("Config_FootPedal")
    End Sub

    ''' <summary>
    ''' Scans the controls directly inside the pedal-type group and returns the Tag of the first
    ''' checked radio button as an integer.
    ''' </summary>
    Private Function GetPedalType() As Integer

        ' The tag of the checked radio button contains the pedal type number
        For Each ctl As Control In gbxFootPedalType.Controls
            If TypeOf ctl Is RadioButton AndAlso CType(ctl, RadioButton).Checked Then
                ' Convert.ToInt32 turns a missing Tag into 0 and throws if the Tag is not numeric
                ' text.
                Return Convert.ToInt32(ctl.Tag)
            End If
        Next

        Return 0

    End Function

    ''' <summary>
    ''' Like the microphone button, this runs for both checking and unchecking.
    ''' </summary>
    Private Sub rbnPedalUp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnPedalUp.CheckedChanged
        FPSaveandLoad(False)
    End Sub

    Private Sub SerialPortUpDown_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles lblSerialPort.HelpRequested, SerialPortUpDown.HelpRequested
        DisplayHelp.ShowHelp("Config_ComPort")
    End Sub
#End Region


#Region "Routing"

    Private Sub btnDisplayTransport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisplayTransport.Click
        ' Does nothing while there is no service. A service of any other type than _cFDService
        ' makes DirectCast throw.
        If Not GDService Is Nothing Then DirectCast(GDService, GDftServer._cFDService).DisplayWindow()
    End Sub

    Private Sub chkAlwaysDisplayDaemon_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles btnDisplayTransport.HelpRequested, _
        chkAlwaysDisplayDaemon.HelpRequested
        DisplayHelp.ShowHelp("Config_DisplayDaemon")
    End Sub

    Private Sub chkDefaultRoute_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles chkDefaultRoute.HelpRequested
        DisplayHelp.ShowHelp("Config_DefaultRoute")
    End Sub

    Private Sub chkOneRoute_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles chkOneRoute.HelpRequested
        DisplayHelp.ShowHelp("Config_OneRoute")
    End Sub

    Private Sub chkOutputDemographics_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles chkOutputDemographics.HelpRequested
        DisplayHelp.ShowHelp("Config_OutputXML")
    End Sub

    Private Sub gbxFileCreation_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles txtFileNaming.HelpRequested, _
        lblNamingHelper.HelpRequested, lblFileNamingConvention.HelpRequested
        DisplayHelp.ShowHelp("Config_FileNaming")
    End Sub

    Private Sub gbxRouting_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles gbxRouting.HelpRequested
        DisplayHelp.ShowHelp("Config_Routing")
    End Sub

    ''' <summary>
    ''' Inserts the clicked field as "&lt;Field Text&gt;" at the caret by pasting through the
    ''' clipboard, then clears the clipboard, which also drops whatever it held before the click.
    ''' </summary>
    Private Sub TextFieldMenuStrip_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TextFieldMenuStrip.ItemClicked
        'put the menu item into the clipboard
        Clipboard.SetText("<" & e.ClickedItem.Text & ">")
        txtFileNaming.Paste()
        Clipboard.Clear()
    End Sub

    ''' <summary>
    ''' A right click moves the caret to the clicked character, so a field chosen from the context
    ''' menu is pasted where the user clicked.
    ''' </summary>
    Private Sub txtFileNaming_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtFileNaming.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then

            Try
                ' GetCharIndexFromPosition can fail on some positions; the caret then stays where
                ' it was.
                txtFileNaming.SelectionStart = txtFileNaming.GetCharIndexFromPosition(e.Location)
            Catch
                'do nothing
            End Try

        End If
    End Sub

    Private Sub txtFileNaming_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFileNaming.Validated
        ' Validation passed, so any earlier error marker is cleared.
        ErrorProvider1.SetError(txtFileNaming, "")
    End Sub

    ''' <summary>
    ''' Checks the file-naming mapping: each &lt;field&gt; must be closed, not empty and match a
    ''' context-menu item; a USER NAME field is required; no character from InvalidChars may appear;
    ''' and the estimated path length must stay within 250.
    ''' </summary>
    Private Sub txtFileNaming_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFileNaming.Validating
        Dim bInvalid As Boolean = False
        Dim bUnclosed As Boolean = False
        Dim bInvalidField As Boolean = False
        Dim bUserRequired As Boolean = True
        Dim chNext As Char
        Dim bufMacro As StringBuilder = New StringBuilder
        ' Because the text is upper-cased, field names match without regard to case, and <SUBJECT>
        ' is treated as <REPORT ID>.
        Dim szTemp As String = txtFileNaming.Text.ToUpper.Replace("<SUBJECT>", "<REPORT ID>")
        ' Estimated path length: 60 plus the length of AppPath, plus 1 for each literal character
        ' and 15 for each field other than USER NAME. For example, with an AppPath of 40
        ' characters, "<USER NAME>-<X>", where X matches a menu item, gives 100 + 1 + 15 = 116,
        ' which is within the limit.
        Dim nExtensionSize As Integer = 60 + AppPath.Length

        'first loop, verify we have none of the illegal characters
        'don't use a ToArray on the Characters collection
        ' instead it will allocate memory for a list for no reason
        For x As Integer = 0 To szTemp.Length - 1
            Select Case szTemp.Chars(x)
                Case "<"c
                    ' A "<" inside a field that is still open makes the mapping invalid.
                    If bUnclosed = True Then
                        bInvalid = True
                        Exit For
                    Else
                        bUnclosed = True
                        bufMacro = New StringBuilder
                    End If
                Case ">"c
                    If bUnclosed = True Then
                        ' "<>" with nothing between them is an empty field.
                        If bufMacro.Length = 0 Then
                            ' Cannot use empty macros
                            bInvalidField = True
                            Exit For
                        End If

                        ' find a menu item with this text
                        For Each menuItem As ToolStripMenuItem In TextFieldMenuStrip.Items
                            If bufMacro.ToString = menuItem.Text.ToUpper Then
                                ' A matched field clears the buffer. USER NAME adds nothing to the
                                ' length and satisfies the required field, while every other field
                                ' adds 15.
                                If bufMacro.ToString = "USER NAME" Then bUserRequired = False Else nExtensionSize += 15
                                bufMacro = New StringBuilder
                                Exit For
                            End If
                        Next

                        ' A buffer still holding text means no menu item matched; its contents are
                        ' kept so the error message can name the unknown field.
                        If bufMacro.Length > 0 Then
                            bInvalidField = True
                            Exit For
                        Else
                            bUnclosed = False
                        End If
                    Else
                        ' A ">" with no open field makes the mapping invalid.
                        bInvalid = True
                        Exit For
                    End If
                Case Else
                    ' Characters inside a field are checked against InvalidChars too. Exit For
                    ' leaves only this inner scan, so the outer loop goes on even after an invalid
                    ' character is found.
                    For Each chNext In InvalidChars
                        If szTemp.Chars(x) = chNext Then
                            bInvalid = True
                            Exit For
                        End If
                    Next chNext

                    ' Characters inside an open field build its name; characters outside a field
                    ' count toward the length.
                    If bUnclosed Then bufMacro.Append(szTemp.Chars(x)) Else nExtensionSize += 1
            End Select
        Next x

        ' Text left open at the end, such as a trailing "<DATE", fails through bUnclosed.
        If bInvalid Or bUnclosed Or bInvalidField Or bUserRequired Or nExtensionSize > 250 Then
            e.Cancel = True

            Dim bufErrors As New StringBuilder

            ' Only one reason is reported, taken in this order: missing user name, invalid
            ' characters, unknown field, unclosed field, length.
            If bUserRequired Then
                bufErrors.Append("A User Name field is mandatory")
            ElseIf bInvalid Then
                bufErrors.Append("There are invalid characters")
            ElseIf bInvalidField Then
                bufErrors.Append("The '" & bufMacro.ToString & "' field is invalid")
            ElseIf bUnclosed Then
                bufErrors.Append("There are missing characters")
            Else
                bufErrors.Append("There are too many characters")
            End If

            bufErrors.Append(" in the file mapping.")


            ' Retry keeps focus in the box and marks it with the error; Cancel puts back the saved
            ' mapping from CConfig. e.Cancel is already set in both cases.
            If MessageBox.Show(bufErrors.ToString & vbNewLine & _
               "Please click 'Retry' to correct the above mapping or " & _
            "'Cancel' to reset the mapping to its prior state.", "Invalid File Mapping", _
            MessageBoxButtons.RetryCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Retry Then
                ErrorProvider1.SetError(txtFileNaming, bufErrors.ToString)
            Else
                txtFileNaming.Text = CConfig.szFileMapping
            End If

        End If
    End Sub

#End Region

    ''' <summary>
    ''' The key dialog gets the current key-file path and returns a new one only on OK.
    ''' </summary>
    Private Sub btnCreateKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateKey.Click
        Using frm As New frmCreateKey()
            frm.KeyFile = txtKeyFile.Text
            frm.TopMost = CConfig.bTopMost
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtKeyFile.Text = frm.KeyFile
            End If
        End Using
    End Sub

    Private Sub btnCreateKey_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles btnCreateKey.HelpRequested
        DisplayHelp.ShowHelp("Config_CreateKey")
    End Sub


End Class
