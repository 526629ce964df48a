''' <summary>
''' Shows a list in a modal picker and, when the user clicks a single item, returns its text through
''' SelectedTemplate with an OK result. On load the form centres itself over frmMain, or over the
''' screen when frmMain is hidden, and follows the configured top-most setting. Items flagged as
''' oversized ask for confirmation first, and the custom title strip lets the user drag the form.
''' </summary>
Public Class frmPick

    ' What was selected
    Private _selectedItem As String = ""
    Public ReadOnly Property SelectedTemplate() As String
        Get
            Return _selectedItem
        End Get
    End Property


    Private Sub frmPick_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Position Here
        If frmMain.Visible Then
            ' Centres vertically on frmMain, then keeps the form 10 pixels inside the working
            ' area: with frmMain.Top 100, Height 400 and this form's Height 200, Top becomes 100 +
            ' 200 - 100 = 200.
            Me.Top = (frmMain.Top + (frmMain.Height / 2)) - (Me.Height / 2)
            If Me.Top + Me.Height >= My.Computer.Screen.WorkingArea.Height Then Me.Top = My.Computer.Screen.WorkingArea.Height - Me.Height - 10
            If Me.Top < 10 Then Me.Top = 10

            Me.Left = (frmMain.Left + (frmMain.Width / 2)) - (Me.Width / 2)
            If Me.Left + Me.Width >= My.Computer.Screen.WorkingArea.Width Then Me.Left = My.Computer.Screen.WorkingArea.Width - Me.Width - 10
            If Me.Left < 10 Then Me.Left = 10

        Else ' Center to screen if frmMain is not visible
            ' No clamping is needed here, because a form centred on the working area stays inside
            ' it unless it is larger than the screen.
            Me.Left = (My.Computer.Screen.WorkingArea.Width / 2) - (Me.Width / 2)
            Me.Top = (My.Computer.Screen.WorkingArea.Height / 2) - (Me.Height / 2)
        End If

        TopMost = CConfig.bTopMost

        ListView1.Refresh()
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Setting DialogResult closes the modal form, and SelectedTemplate keeps its previous
        ' value, which is empty if no item was chosen.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Call the generic help utility method
        DisplayHelp.ShowHelp("Help_Templates")
    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        ' Only allow one to be selected, this would skip any accidental drags
        If ListView1.SelectedItems.Count <> 1 Then Return

        ' Check sizes if required
        If ListView1.SelectedItems(0).ImageIndex = 1 Then
            ' Answering No returns without changing the selection or closing, so the user can pick
            ' another item.
            If MessageBox.Show("Inserting this dictation will exceed your maximum dictation size limit." & vbNewLine & _
                               "Do you still wish to insert this dictation?", "Maximum Dictation Size Warning", _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.Yes Then Return
        End If

        _selectedItem = ListView1.SelectedItems(0).Text

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub titleStrip_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles titleStrip.MouseDown, titleLabel.MouseDown
        ' Is this is the left button and it is not a double click
        If e.Button = Windows.Forms.MouseButtons.Left And e.Clicks <> 2 Then
            ' Mouse capture is released so the synthesized message below goes to the form's
            ' default window procedure instead of staying with the strip.
            Me.titleStrip.Capture = False
            Dim msg As System.Windows.Forms.Message = _
                 System.Windows.Forms.Message.Create(Me.Handle, &HA1, New System.IntPtr(2), System.IntPtr.Zero)
            MyBase.DefWndProc(msg)
        End If
    End Sub

End Class
