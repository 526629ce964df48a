' Walks the user through each enabled entry of the current demographic setup, one at a time, and
' stores each accepted value in the matching default field of Definitions.CData. Load sorts the
' setup and calls SelectDisplayCriteria, which moves prpOffset to the next enabled entry and shows
' its name, default, pick list and audio prompt. Done, Enter, a pick-list choice, reaching
' MaxLength or replayed buffered characters all lead to RecordDemographic, which stores the value
' and advances prpOffset, and then SelectDisplayCriteria runs again. When no entries remain, a
' timer sets DialogResult to OK; any other close attempt is cancelled and switches to skipDemo
' mode instead.
Option Strict On
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Runtime.InteropServices.Marshal

Partial Public Class frmInput


    ''' <summary>
    ''' Characters collected before the form loads; Load replays them into the first displayed entry
    ''' through AddCharBuffer and then empties the buffer.
    ''' </summary>
    Public Shared inputBuffer As String = String.Empty

    ''' <summary>
    ''' Read again in Load, so a colour scheme change made after construction still shows on each
    ''' display.
    ''' </summary>
    Private colorLower As Color = Definitions.CConfig.ColorScheme.CurrentColorScheme(Definitions.CConfig.bRotateColor).LowerColor
    Private colorUpper As Color = Definitions.CConfig.ColorScheme.CurrentColorScheme(Definitions.CConfig.bRotateColor).UpperColor

    Private prpConfig As DemographicConfig = Nothing
    ''' <summary>
    ''' Index into the sorted DemographicSetup. It only moves forward: SelectDisplayCriteria
    ''' advances it past disabled entries and RecordDemographic advances it past recorded ones.
    ''' </summary>
    Private prpOffset As Integer = 0
    Private prpPlayer As PromptPlayer = Nothing

    ''' <summary>
    ''' Set when a close is attempted without OK. SelectDisplayCriteria then records defaults for
    ''' optional entries instead of showing them.
    ''' </summary>
    Private skipDemo As Boolean = False

    Private Sub titleStrip_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles titleStrip.MouseDown, lblInput.MouseDown
        ' Double clicks are excluded so they are not turned into a window drag.
        If (e.Button = Windows.Forms.MouseButtons.Left And e.Clicks <> 2) Then
            'Make top form for dragging.
            titleStrip.Capture = False
            ' Sending WM_NCLBUTTONDOWN with HTCAPTION makes Windows treat the press as a press on
            ' the caption and run its normal window drag; mouse capture is released first so the
            ' drag can take the mouse.
            Me.DefWndProc(Message.Create(Me.Handle, &HA1, New IntPtr(2), IntPtr.Zero))
        End If
    End Sub

    Private Sub frmInput_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim layer As Control = CType(sender, Control)

        'set the page area and image that define the gradient fill (solid gradient fills use the entire image)
        If layer.Height > 0 And layer.Width > 0 Then
            Dim rect As Rectangle = New Rectangle(0, 0, layer.Width, layer.Height)

            Using bri As LinearGradientBrush = New LinearGradientBrush(rect, colorUpper, colorLower, LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(bri, rect)
            End Using
        End If
    End Sub

    Private Sub frmInput_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' btnClose, the system close box and similar paths all arrive here. Only the OK set by
        ' tmrUnload lets the form close.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            e.Cancel = True
            skipDemo = True
            ' Submits the current value through FinishedEntry. With skipDemo set, the remaining
            ' optional entries are then filled with defaults.
            Done.PerformClick()
        End If
    End Sub

    Private Sub frmInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        colorLower = Definitions.CConfig.ColorScheme.CurrentColorScheme(Definitions.CConfig.bRotateColor).LowerColor
        colorUpper = Definitions.CConfig.ColorScheme.CurrentColorScheme(Definitions.CConfig.bRotateColor).UpperColor

        'Position on top of parent form.
        If frmMain.Visible Then
            ' Centres on frmMain; for example, frmMain Top 100 and Height 600 with a form Height
            ' of 200 gives Top 100 + 300 - 100 = 300, before clamping to the working area.
            Me.Top = CInt(frmMain.Top + frmMain.Height / 2 - Me.Height / 2)
            If Me.Top + Me.Height >= My.Computer.Screen.WorkingArea.Height Then
                Me.Top = My.Computer.Screen.WorkingArea.Height - Me.Height - 10
            End If
            If Me.Top < 10 Then Me.Top = 10

            Me.Left = CInt(frmMain.Left + (frmMain.Width / 2) - (Me.Width / 2))
            ' The right-edge clamp uses MaximumSize.Width rather than Width, so it leaves room for
            ' the form's largest width.
            If Me.Left + Me.MaximumSize.Width >= My.Computer.Screen.WorkingArea.Width Then
                Me.Left = My.Computer.Screen.WorkingArea.Width - Me.MaximumSize.Width - 10
            End If
            If Me.Left < 10 Then Me.Left = 10
        Else
            'Center
            Me.Left = CInt((My.Computer.Screen.WorkingArea.Width / 2) - (Me.Width / 2))
            Me.Top = CInt((My.Computer.Screen.WorkingArea.Height / 2) - (Me.Height / 2))

        End If

        ' Reset on every load so a reused form instance starts again at the first entry in normal
        ' mode.
        prpOffset = 0
        skipDemo = False

        ' The entries are shown in sorted order, and prpOffset indexes that sorted list.
        Definitions.CCurrent.DemographicSetup.Sort()

        Call SelectDisplayCriteria()
        ' Runs after the first entry is on screen, so the buffered characters are entered into it.
        Call AddCharBuffer()
    End Sub

    Private Sub AddCharBuffer()
        SendCharBuffer(inputBuffer)
        inputBuffer = String.Empty
    End Sub

    ''' <summary>
    ''' Appends one character at a time and calls DoEvents after each one, so TextChanged can finish
    ''' an entry as soon as it reaches MaxLength and the remaining characters go to the next entry.
    ''' Whatever is still in the box at the end is submitted.
    ''' </summary>
    Public Sub SendCharBuffer(ByVal sInput As String)

        Try
            If String.IsNullOrEmpty(sInput) Then Exit Sub

            Dim x As Integer
            For x = 0 To sInput.Length - 1
                valueInput.Text &= sInput.Chars(x)
                Application.DoEvents()
            Next

            If valueInput.Text.Length > 0 Then
                Call FinishedEntry()
            End If
        Catch ex As Exception
            Call ApplicationTrace.ToLog("SendCharBuffer: " & ex.Message)
        End Try

    End Sub

    Private Sub SelectDisplayCriteria()
        Dim objConfig As DemographicConfig

        Try

            While prpOffset < Definitions.CCurrent.DemographicSetup.Count
                objConfig = Definitions.CCurrent.DemographicSetup.Item(prpOffset)
                If objConfig.Enabled Then
                    ' prpConfig must be set before RecordDemographic, because RecordDemographic
                    ' chooses the target field from prpConfig.ID.
                    prpConfig = Definitions.CCurrent.DemographicSetup.Item(prpOffset)
                    ' In skip mode, entries that are required or are forced to a non-empty pick
                    ' list are still shown for input; every other enabled entry is recorded with
                    ' its default.
                    If skipDemo And Not (objConfig.Required Or (objConfig.ForceToPickList And objConfig.PickList.Count > 0)) Then
                        Call RecordDemographic(objConfig.DefaultValue)
                    Else
                        lblInput.Text = objConfig.Name
                        ' MaxLength 0 means no limit, so the TextChanged auto-finish, which needs
                        ' MaxLength > 0, cannot submit the default while it is being assigned; the
                        ' real limit is applied afterwards.
                        valueInput.MaxLength = 0
                        ' The values "-1", "0" and "" are treated as having no default.
                        If objConfig.DefaultValue = "-1" Or objConfig.DefaultValue = "0" Or objConfig.DefaultValue = "" Then
                            valueInput.Text = ""
                        Else
                            valueInput.Text = objConfig.DefaultValue
                            ' Selecting the default lets typing or a digit button replace it
                            ' instead of adding to it.
                            valueInput.SelectAll()
                        End If
                        valueInput.MaxLength = objConfig.MaxLength
                        If objConfig.PromptPath.Length > 0 Then
                            If System.IO.File.Exists(objConfig.PromptPath) Then
                                'Play the prompt if it exists.
                                If prpPlayer Is Nothing Then prpPlayer = New PromptPlayer()
                                prpPlayer.PlayPrompt(objConfig.PromptPath, True)
                            End If
                        End If
                        Call LoadListDisplay()
                        valueInput.Focus()
                        ' Leaves prpOffset on this entry until a value is recorded.
                        Exit Sub
                    End If
                Else
                    prpOffset += 1
                End If
            End While

            ' The close is done through the timer, so DialogResult is set after the handler that
            ' finished the last entry has returned to the message loop.
            tmrUnload.Interval = 1
            tmrUnload.Enabled = True
            Return
        Catch ex As Exception
            Call ApplicationTrace.ToLogandDisplay("SelectDisplayCriteria: " & ex.Message)
        End Try
    End Sub

    Private Sub LoadListDisplay()

        itemList.Items.Clear()
        If prpConfig.PickList.Count > 0 Then
            For i As Integer = 0 To prpConfig.PickList.Count - 1
                itemList.Items.Add(prpConfig.PickList.Item(i).ToString())
            Next
            itemList.Visible = True
        Else
            itemList.Visible = False
        End If
    End Sub

    Private Sub frmInput_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ' Keeps the dialog in front with the caret in the input box.
        Me.Activate()
        valueInput.Focus()
    End Sub

    Private Sub Number_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles N9.Click, N8.Click, N7.Click, N6.Click, N5.Click, N4.Click, N3.Click, N2.Click, N1.Click, N0.Click
        Dim value% = 0

        ' Each digit button carries its digit in Tag.
        If Int32.TryParse(DirectCast(sender, Button).Tag.ToString, value) Then
            With valueInput
                If .SelectionLength > 0 Then
                    .SelectedText = value.ToString
                Else
                    ' Changing Text here raises TextChanged, so a digit that reaches MaxLength
                    ' submits the entry.
                    .Text &= value.ToString
                End If

                .Focus()
                .SelectionStart = .Text.Length
                .SelectionLength = 0
            End With
        End If
    End Sub

    Private Sub CE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CE.Click
        With valueInput
            If (.Text.Length = 0) Then Exit Sub
            ' Removes the last character, wherever the caret is.
            .Text = .Text.Remove(.Text.Length - 1)
            .Focus()
        End With
    End Sub

    Private Sub Done_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Done.Click
        Call FinishedEntry()
    End Sub

    Private Sub itemList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles itemList.SelectedIndexChanged
        Dim sValue As String
        Dim sItem() As String

        Try
            If itemList.SelectedItem Is Nothing Then Exit Sub

            sValue = itemList.SelectedItem.ToString
            ' Only the text before " ~ " is recorded; for example, "12 ~ Cardiology" stores "12".
            ' A pick-list choice skips the checks in FinishedEntry.
            sItem = sValue.Split(New String() {" ~ "}, StringSplitOptions.None)

            Call RecordDemographic(sItem(0))
            Call SelectDisplayCriteria()
        Catch ex As Exception
            Call ApplicationTrace.ToLogandDisplay("itemList_SelectedIndexChanged: " & ex.Message)
        End Try
    End Sub

    Private Sub FinishedEntry()
        Dim sValue As String
        Dim bFound As Boolean

        Try
            sValue = valueInput.Text.Trim

            ' The trimmed value must equal a PickListCode. If none matches, the box is cleared and
            ' prpOffset stays on this entry.
            If prpConfig.ForceToPickList AndAlso prpConfig.PickList.Count > 0 Then
                bFound = False
                For i As Integer = 0 To prpConfig.PickList.Count - 1
                    If prpConfig.PickList.Item(i).PickListCode = sValue Then
                        bFound = True
                        Exit For
                    End If
                Next

                If Not bFound Then
                    MessageBox.Show("The " & prpConfig.Name & " field is not valid.  Please enter a value from the picklist.", "Invalid Demographic", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    valueInput.Text = ""
                    Exit Sub
                End If
            ElseIf prpConfig.Required Then
                ' A value made only of zeros counts as empty; for example, "000" becomes "" and is
                ' rejected, while "102" becomes "12" and is accepted.
                If sValue.Replace("0", "").Length = 0 Then
                    MessageBox.Show("The " & prpConfig.Name & " field is mandatory.  Please enter a value for this field.", "Mandatory Demographic", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If

            ' Cleared before recording; TextChanged returns early when the text is empty.
            valueInput.Text = ""

            Call RecordDemographic(sValue)
            Call SelectDisplayCriteria()
        Catch ex As Exception
            Call ApplicationTrace.ToLogandDisplay("FinishedEntry: " & ex.Message)
        End Try
    End Sub

    Private Sub RecordDemographic(ByVal sValue As String)
        valueInput.Focus()

        If Not prpPlayer Is Nothing Then
            prpPlayer.StopPrompt()
        End If

        prpOffset += 1
        ' An empty value is stored as "0".
        If sValue.Length = 0 Then sValue = "0"

        ' Only fields still holding "-1" are overwritten, so a value already set is kept. An
        ' unknown ID stores nothing, but prpOffset has already advanced.
        Select Case prpConfig.ID
            Case "ACC"
                If Definitions.CData.DefAccount = "-1" Then Definitions.CData.DefAccount = sValue
            Case "DEPT"
                If Definitions.CData.DefDept = "-1" Then Definitions.CData.DefDept = sValue
            Case "LOC"
                If Definitions.CData.DefLocation = "-1" Then Definitions.CData.DefLocation = sValue
            Case "SUB"
                If Definitions.CData.DefSubject = "-1" Then Definitions.CData.DefSubject = sValue
            Case "UD0"
                If Definitions.CData.Defuser0 = "-1" Then Definitions.CData.Defuser0 = sValue
            Case "UD1"
                If Definitions.CData.Defuser1 = "-1" Then Definitions.CData.Defuser1 = sValue
            Case "UD2"
                If Definitions.CData.Defuser2 = "-1" Then Definitions.CData.Defuser2 = sValue
            Case "UD3"
                If Definitions.CData.Defuser3 = "-1" Then Definitions.CData.Defuser3 = sValue
            Case "UD4"
                If Definitions.CData.Defuser4 = "-1" Then Definitions.CData.Defuser4 = sValue
            Case "WK"
                If Definitions.CData.DefWorkType = "-1" Then Definitions.CData.DefWorkType = sValue
        End Select
    End Sub

    Private Sub valueInput_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles valueInput.KeyPress
        With e
            Select Case .KeyChar
                ' Backspace always removes the last character, wherever the caret is.
                Case Convert.ToChar(ConsoleKey.Backspace)
                    If valueInput.Text.Length > 0 Then
                        valueInput.Text = valueInput.Text.Substring(0, valueInput.Text.Length - 1)
                    End If
                    ' Puts the caret at the end of the text.
                    valueInput.Select(valueInput.Text.Length, 1)
                    .Handled = True
                Case Convert.ToChar(ConsoleKey.Enter)
                    Call FinishedEntry()
                    .Handled = True
                Case "0"c To "9"c
                    'Numbers are all right - pass it along.
                Case Else
                    ' When NumericOnly is set, every key other than a digit is blocked here.
                    If prpConfig.NumericOnly Then .Handled = True
            End Select

            'Block all but letters, digits or punctuation.
            If Not (Char.IsLetterOrDigit(.KeyChar) Or Char.IsPunctuation(.KeyChar)) Then
                .Handled = True
            End If
        End With
    End Sub

    Private Sub valueInput_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles valueInput.TextChanged
        Try
            With valueInput
                If .Text.Length = 0 Then Exit Sub
                If .MaxLength > 0 Then
                    ' Reaching the limit submits the entry; for example, with MaxLength 4 the
                    ' fourth character submits it.
                    If .Text.Length = .MaxLength Then
                        Call FinishedEntry()
                    End If
                End If
            End With
        Catch ex As Exception
            Call ApplicationTrace.ToLogandDisplay("valueInput_TextChanged: " & ex.Message)
        End Try
    End Sub

    Private Sub tmrUnload_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrUnload.Tick
        ' Disabled first so the close runs only once.
        tmrUnload.Enabled = False

        If Not prpPlayer Is Nothing Then
            prpPlayer.StopPrompt()
        End If
        ' OK lets FormClosing allow the close.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Cancel goes through FormClosing, which keeps the form open and switches to skipDemo
        ' mode.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Call DisplayHelp.ShowHelp("Help_Demographics")
    End Sub
End Class
