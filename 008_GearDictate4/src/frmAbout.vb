Imports System.IO

Public NotInheritable Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim applicationTitle As String
        ' An empty title falls back to the assembly name.
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        titleStrip.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright.Replace("2008", DateTime.Now.Year.ToString)
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        If frmMain.Visible Then
            Me.Top = frmMain.Top + frmMain.Height / 2 - Me.Height / 2
            If Me.Top + Me.Height >= My.Computer.Screen.WorkingArea.Height Then
                'This should stay just above main form (so it doesn't show on other monitor)
                Me.Top = My.Computer.Screen.WorkingArea.Height - Me.Height - 10
            End If
            ' This runs after the bottom check, so a form taller than the working area keeps its
            ' top at 10 pixels.
            If Me.Top < 10 Then
                Me.Top = 10
            End If
            Me.Left = frmMain.Left + frmMain.Width / 2 - Me.Width / 2
            If Me.Left + Me.MaximumSize.Width >= My.Computer.Screen.WorkingArea.Width Then
                'Don't let it go off the right side of the screen
                Me.Left = My.Computer.Screen.WorkingArea.Width - Me.MaximumSize.Width - 10
            End If
            If Me.Left < 10 Then
                Me.Left = 10
            End If
        Else
            ' We'll get center of screen instead
            Me.Left = My.Computer.Screen.WorkingArea.Width / 2 - Me.Width / 2
            Me.Top = My.Computer.Screen.WorkingArea.Height / 2 - Me.Height / 2
        End If

    End Sub

    ''' <summary>
    ''' Both the OK button and the strip's close button close the box.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click, btnClose.Click
        Me.Close()
    End Sub

    'Handle just like we do in main Form
    Private Sub titleStrip_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles titleStrip.MouseDown, titleLabel.MouseDown
        ' Double-clicks are skipped, so only a single left press starts a drag.
        If e.Button = Windows.Forms.MouseButtons.Left And (e.Clicks <> 2) Then
            ' Mouse capture is released first so the window, not the strip, takes the mouse while
            ' the form is dragged.
            titleStrip.Capture = False
            Dim m As Message = Message.Create(Me.Handle, &HA1, New System.IntPtr(2), IntPtr.Zero)
            Me.DefWndProc(m)
        End If

    End Sub

End Class
