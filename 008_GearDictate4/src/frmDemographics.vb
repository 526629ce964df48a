''' <summary>
''' Provides a dialog for viewing and editing the ten default demographic values held in
''' Definitions.CData. On load it labels, masks and configures each masked text box from the
''' matching entry in Definitions.CCurrent.DemographicSetup, then fills the boxes from the current
''' values. Each box's Tag carries its pick list. When a box gets focus, its list is shown in
''' GroupBox2, whose Tag records which box it serves, and clicking an item writes the code back into
''' that box. OK runs validation on every box and writes the normalized values back to CData, while
''' Close cancels.
''' </summary>
Public Class frmDemographics
    ''' <summary>
    ''' Both gradient colors are read once, when the form is constructed, from the current color
    ''' scheme; later scheme changes do not repaint this form differently.
    ''' </summary>
    Private colorLower As Color = Definitions.CConfig.ColorScheme.CurrentColorScheme(Definitions.CConfig.bRotateColor).LowerColor
    Private colorUpper As Color = Definitions.CConfig.ColorScheme.CurrentColorScheme(Definitions.CConfig.bRotateColor).UpperColor
    ''' <summary>
    ''' Defaults to True. It must be set before the form loads, because Load reads it once to decide
    ''' between editable, masked boxes and disabled, display-only boxes.
    ''' </summary>
    Private _IsInProcess As Boolean = True
    Public WriteOnly Property IsInProcess() As Boolean
        Set(ByVal Value As Boolean)
            _IsInProcess = Value
        End Set
    End Property
    Private Sub titleStrip_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) _
        Handles titleStrip.MouseDown, lblDemographics.MouseDown
        ' Double clicks are excluded, so only a single left press starts a drag.
        If e.Button = MouseButtons.Left And e.Clicks <> 2 Then
            ' Capture is released first so that the system, not the strip, handles the following
            ' mouse movement; the message then makes Windows treat the press as one on the title
            ' bar and move the window.
            titleStrip.Capture = False
            'Hack to fool system handle as if top window bar
            DefWndProc(Message.Create(Me.Handle, &HA1, New IntPtr(2), IntPtr.Zero))
        End If
    End Sub
    ''' <summary>
    ''' Paints the table panel with a vertical gradient from colorUpper at the top to colorLower at
    ''' the bottom.
    ''' </summary>
    Private Sub frmDemographics_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
        Handles TableLayoutPanel1.Paint
        Dim ctrl As Control = CType(sender, Control)
        ' A zero-width or zero-height rectangle cannot build a LinearGradientBrush, so painting is
        ' skipped while the panel is collapsed.
        If ctrl.Height > 0 And ctrl.Width > 0 Then
            Dim r As New Rectangle(0, 0, ctrl.Width, ctrl.Height)
            Using b As New System.Drawing.Drawing2D.LinearGradientBrush(r, colorUpper, colorLower, _
                Drawing2D.LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(b, r)
            End Using
        End If
    End Sub
    Private Sub frmDemographics_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Setup Demographics References
        Dim CC As DemographicConfig
        ' Only entries whose ID matches one of the ten cases, ignoring case because of ToUpper,
        ' configure a box; any other ID is skipped, and a box with no entry keeps its designer
        ' text and mask.
        For Each CC In Definitions.CCurrent.DemographicSetup
            Select Case CC.ID.ToUpper()
                Case "ACC"
                    'Prompts
                    lblAccount.Text = CC.Name
                    txtAccount.AccessibleName = CC.Name
                    ' Out of process, the mask, required flag and read-only state are not applied,
                    ' but the pick list is still stored and the box is disabled.
                    If _IsInProcess Then
                        'properties
                        txtAccount.CausesValidation = CC.Required
                        txtAccount.Mask = DemographicMask(CC)
                        ' A box becomes read-only only when the setup forces pick-list use and the
                        ' list is non-empty, so the user can fill it only through
                        ' lstPickList_Click.
                        txtAccount.ReadOnly = (CC.ForceToPickList AndAlso CC.PickList.Count > 0)
                    End If
                    txtAccount.Tag = CC.PickList
                    txtAccount.Enabled = _IsInProcess
                Case "DEPT"
                    'Prompts
                    lblDepartment.Text = CC.Name
                    txtDepartment.AccessibleName = CC.Name
                    If _IsInProcess Then
                        'properties
                        txtDepartment.CausesValidation = CC.Required
                        txtDepartment.Mask = DemographicMask(CC)
                        txtDepartment.ReadOnly = (CC.ForceToPickList AndAlso CC.PickList.Count > 0)
                    End If
                    txtDepartment.Tag = CC.PickList
                    txtDepartment.Enabled = _IsInProcess
                Case "LOC"
                    'Prompts
                    lblLocation.Text = CC.Name
                    txtLocation.AccessibleName = CC.Name
                    If _IsInProcess Then
                        'properties
                        txtLocation.CausesValidation = CC.Required
                        txtLocation.Mask = DemographicMask(CC)
                        txtLocation.ReadOnly = (CC.ForceToPickList AndAlso CC.PickList.Count > 0)
                    End If
                    txtLocation.Tag = CC.PickList
                    txtLocation.Enabled = _IsInProcess
                Case "SUB"
                    'Prompts
                    lblReportID.Text = CC.Name
                    txtReportID.AccessibleName = CC.Name
                    If _IsInProcess Then
                        'properties
                        txtReportID.CausesValidation = CC.Required
                        txtReportID.Mask = DemographicMask(CC)
                        txtReportID.ReadOnly = (CC.ForceToPickList AndAlso CC.PickList.Count > 0)
                    End If
                    txtReportID.Tag = CC.PickList
                    txtReportID.Enabled = _IsInProcess
                Case "WK"
                    'Prompts
                    lblWorkType.Text = CC.Name
                    txtWorkType.AccessibleName = CC.Name
                    If _IsInProcess Then
                        'properties
                        txtWorkType.CausesValidation = CC.Required
                        txtWorkType.Mask = DemographicMask(CC)
                        txtWorkType.ReadOnly = (CC.ForceToPickList AndAlso CC.PickList.Count > 0)
                    End If
                    txtWorkType.Tag = CC.PickList
                    txtWorkType.Enabled = _IsInProcess
                Case "UD0"
                    'Prompts
                    lblUD0.Text = CC.Name
                    txtUD0.AccessibleName = CC.Name
                    If _IsInProcess Then
                        'properties
                        txtUD0.CausesValidation = CC.Required
                        txtUD0.Mask = DemographicMask(CC)
                        txtUD0.ReadOnly = (CC.ForceToPickList AndAlso CC.PickList.Count > 0)
                    End If
                    txtUD0.Tag = CC.PickList
                    txtUD0.Enabled = _IsInProcess
                Case "UD1"
                    'Prompts
                    lblUD1.Text = CC.Name
                    txtUD1.AccessibleName = CC.Name
                    If _IsInProcess Then
                        'properties
                        txtUD1.CausesValidation = CC.Required
                        txtUD1.Mask = DemographicMask(CC)
                        txtUD1.ReadOnly = (CC.ForceToPickList AndAlso CC.PickList.Count > 0)
                    End If
                    txtUD1.Tag = CC.PickList
                    txtUD1.Enabled = _IsInProcess
                Case "UD2"
                    'Prompts
                    lblUD2.Text = CC.Name
                    txtUD2.AccessibleName = CC.Name
                    If _IsInProcess Then
                        'properties
                        txtUD2.CausesValidation = CC.Required
                        txtUD2.Mask = DemographicMask(CC)
                        txtUD2.ReadOnly = (CC.ForceToPickList AndAlso CC.PickList.Count > 0)
                    End If
                    txtUD2.Tag = CC.PickList
                    txtUD2.Enabled = _IsInProcess
                Case "UD3"
                    'Prompts
                    lblUD3.Text = CC.Name
                    txtUD3.AccessibleName = CC.Name
                    If _IsInProcess Then
                        'properties
                        txtUD3.CausesValidation = CC.Required
                        txtUD3.Mask = DemographicMask(CC)
                        txtUD3.ReadOnly = (CC.ForceToPickList AndAlso CC.PickList.Count > 0)
                    End If
                    txtUD3.Tag = CC.PickList
                    txtUD3.Enabled = _IsInProcess
                Case "UD4"
                    'Prompts
                    lblUD4.Text = CC.Name
                    txtUD4.AccessibleName = CC.Name
                    If _IsInProcess Then
                        'properties
                        txtUD4.CausesValidation = CC.Required
                        txtUD4.Mask = DemographicMask(CC)
                        txtUD4.ReadOnly = (CC.ForceToPickList AndAlso CC.PickList.Count > 0)
                    End If
                    txtUD4.Tag = CC.PickList
                    txtUD4.Enabled = _IsInProcess
            End Select
        Next

        ' Under Mono text boxes and lists take the form's white ForeColor; in .NET they keep WindowText.
        For Each ctl As Control In GroupBox1.Controls
            If TypeOf ctl Is MaskedTextBox Then ctl.ForeColor = SystemColors.WindowText
        Next
        lstPickList.ForeColor = SystemColors.WindowText

        'Load Current Demographics (after the masks: under Mono setting Mask clears the text)
        Dim CData As DictationData = Definitions.CData
        txtAccount.Text = CData.DefAccount
        txtDepartment.Text = CData.DefDept
        txtReportID.Text = CData.DefSubject
        txtLocation.Text = CData.DefLocation
        txtWorkType.Text = CData.DefWorkType
        txtUD0.Text = CData.Defuser0
        txtUD1.Text = CData.Defuser1
        txtUD2.Text = CData.Defuser2
        txtUD3.Text = CData.Defuser3
        txtUD4.Text = CData.Defuser4
        lblUserID.Text = CData.UserID
        lblUserName.Text = CData.UserName

        'release reference
        CData = Nothing

        'Set Location and Size
        Me.Top = CInt(frmMain.Top + (0.5 * frmMain.Height))
        If (Me.Top + Me.Height) >= My.Computer.Screen.WorkingArea.Height Then
            Me.Top = My.Computer.Screen.WorkingArea.Height - Me.Height - 10
        End If
        If Me.Top < 10 Then Me.Top = 10

        Me.Left = frmMain.Left + 40
        ' The horizontal check uses MaximumSize.Width rather than the current width, so the clamp
        ' allows for the widest the form can grow.
        If (Me.Left + Me.MaximumSize.Width) >= My.Computer.Screen.WorkingArea.Width Then
            Me.Left = My.Computer.Screen.WorkingArea.Width - Me.MaximumSize.Width - 10
        End If
        If Me.Left < 10 Then Me.Left = 10


    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' Values are written back only when every child validates; otherwise the dialog stays open
        ' with ErrorProvider icons on the failing boxes.
        If Me.ValidateChildren Then
            'Update Definitions
            Dim CData As DictationData = Definitions.CData
            CData.DefAccount = CheckDemographic(txtAccount.Text)
            CData.DefDept = CheckDemographic(txtDepartment.Text)
            CData.DefSubject = CheckDemographic(txtReportID.Text)
            CData.DefLocation = CheckDemographic(txtLocation.Text)
            CData.DefWorkType = CheckDemographic(txtWorkType.Text)
            CData.Defuser0 = CheckDemographic(txtUD0.Text)
            CData.Defuser1 = CheckDemographic(txtUD1.Text)
            CData.Defuser2 = CheckDemographic(txtUD2.Text)
            CData.Defuser3 = CheckDemographic(txtUD3.Text)
            CData.Defuser4 = CheckDemographic(txtUD4.Text)

            ' Setting DialogResult closes a modally shown dialog and reports OK to the caller.
            Me.DialogResult = DialogResult.OK
            CData = Nothing
        End If

    End Sub

    Private Sub lstPickList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPickList.Click
        ' Defaults to "0", the same value CheckDemographic uses for an empty entry.
        Dim plCode As String = "0"
        Try
            If lstPickList.SelectedIndex = -1 Then Exit Sub 'no selection
            plCode = CType(lstPickList.SelectedItem, DemographicConfig.PickListItem).PickListCode
            ' GroupBox2.Tag holds the Name of the box whose list is showing, set in
            ' txtDemo_GotFocus; the control collection is keyed by that name.
            If Me.GroupBox1.Controls.ContainsKey(Me.GroupBox2.Tag.ToString) Then
                With Me.GroupBox1.Controls.Item(Me.GroupBox2.Tag.ToString)
                    .Text = plCode
                    ' Focusing the box raises txtDemo_GotFocus, and because GroupBox2.Tag matches
                    ' it, the list is hidden. The TAB then moves on to the next box, which shows
                    ' its own list.
                    .Focus()
                    SendKeys.Send("{TAB}")
                End With
            End If
        Catch ex As Exception
            ' Errors are logged and displayed rather than rethrown, so a bad item or Tag never
            ' escapes the click handler.
            ApplicationTrace.ToLogandDisplay("lstPickList_Click: " & ex.Message)
        End Try

    End Sub
    Private Sub txtDemo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtAccount.GotFocus, txtDepartment.GotFocus, _
        txtLocation.GotFocus, txtReportID.GotFocus, _
        txtWorkType.GotFocus, txtUD0.GotFocus, _
        txtUD1.GotFocus, txtUD2.GotFocus, _
        txtUD3.GotFocus, txtUD4.GotFocus

        ' Validates the control focus just left before the list changes, so its error state is
        ' refreshed.
        Me.Validate()
        Dim txtb As System.Windows.Forms.MaskedTextBox = _
             CType(sender, System.Windows.Forms.MaskedTextBox)
        Dim okItems As List(Of DemographicConfig.PickListItem) = _
                  CType(txtb.Tag, List(Of DemographicConfig.PickListItem))
        ' A missing or empty pick list hides the list panel and clears its owner.
        If okItems Is Nothing OrElse okItems.Count = 0 Then
            'NOTE: this is empty pick list not none
            'if these text boxes are empty
            If GroupBox2.Visible Then GroupBox2.Visible = False
            GroupBox2.Tag = Nothing
        ElseIf GroupBox2.Tag IsNot Nothing AndAlso GroupBox2.Tag.ToString() = txtb.Name Then
            GroupBox2.Visible = False
            GroupBox2.Tag = Nothing
        Else
            With GroupBox2
                ' Recording the box's Name here is what lstPickList_Click uses to find where a
                ' chosen code goes.
                .Tag = txtb.Name
                .Text = "Pick List For " & txtb.AccessibleName & ":"
            End With
            Dim CC As DemographicConfig.PickListItem
            lstPickList.Items.Clear()
            For Each CC In okItems
                lstPickList.Items.Add(CC)
            Next

            If Not GroupBox2.Visible Then GroupBox2.Visible = True
            ' For a read-only box the list is the only way to enter a value, so focus is moved
            ' toward the list panel.
            If txtb.ReadOnly Then GroupBox2.Focus()
        End If
        txtb.SelectAll()
    End Sub
    ''' <summary>
    ''' Builds a MaskedTextBox mask one character per allowed position. For example, MaxLength 4
    ''' gives "9999" (optional digits) when NumericOnly is set, and "CCCC" (any optional characters)
    ''' otherwise.
    ''' </summary>
    Private Function DemographicMask(ByVal DemoInfo As DemographicConfig) As String
        Dim sb As New System.Text.StringBuilder(DemoInfo.MaxLength)

        If DemoInfo.NumericOnly Then
            sb.Append("9"c, DemoInfo.MaxLength)
        Else
            sb.Append("C"c, DemoInfo.MaxLength)
        End If
        Return sb.ToString()
    End Function

    Private Sub txtAccount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtReportID.Validating, txtAccount.Validating, txtDepartment.Validating, txtLocation.Validating, txtWorkType.Validating, txtUD0.Validating, txtUD1.Validating, txtUD2.Validating, txtUD3.Validating, txtUD4.Validating

        Dim Txtb As MaskedTextBox = CType(sender, MaskedTextBox)
        ' A value that is blank or made only of zeros and spaces, such as "00 0", counts as
        ' missing, so the required error is shown and focus is held.
        If Txtb.Text.Trim().Replace("0", "").Length = 0 Then
            e.Cancel = True
            ErrorProvider1.SetError(Txtb, Txtb.AccessibleName & " is required")
        Else
            ErrorProvider1.SetError(Txtb, "")
        End If

    End Sub
    ''' <summary>
    ''' Normalizes an entry for storage. Text that is empty or made only of zeros and spaces becomes
    ''' "0", so " 00 " gives "0", while any other text, such as "A01", is returned unchanged,
    ''' including its spaces.
    ''' </summary>
    Private Function CheckDemographic(ByVal sDemoValue As String) As String

        If sDemoValue.Trim().Replace("0", "").Length = 0 Then
            Return "0"
        Else
            Return sDemoValue
        End If

    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closes the dialog without writing anything back to Definitions.CData.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help topic keyed "Help_Demographics".
        DisplayHelp.ShowHelp("Help_Demographics")
    End Sub
End Class
