''' <summary>
''' Shows a small notification window that hides itself after a delay. tmrWait runs once while the
''' form is visible, then starts tmrFade, which lowers the opacity step by step until the form
''' hides. Persist blocks the fade, and hovering the pointer stops both timers at full opacity until
''' the pointer leaves. Callers set the title and subtext and call ResetTimers to restart the wait
''' at 80% opacity, and the title text picks the picture box image. The user can drag the form with
''' a mouse button held, and closing it by the user only hides it.
''' </summary>
Public Class frmOnScreenDisplay

    Private _drag As Boolean = False
    ''' <summary>
    ''' Offset of the pointer inside the form at MouseDown, in client coordinates, so dragging keeps
    ''' the grabbed point under the cursor.
    ''' </summary>
    Private _startPoint As New Point
    Public Persist As Boolean = False

    Private Sub frmOnScreenDisplay_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close is turned into a hide, so the form can be shown again later; any other
        ' close reason lets the form really close.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Visible = False
            e.Cancel = True
        End If
    End Sub

    Private Sub frmOnScreenDisplay_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Me.tmrFade.Enabled = False
        ' Showing the form starts the wait before fading, and hiding it stops both timers; hiding
        ' also clears the texts so the next show starts empty.
        Me.tmrWait.Enabled = Me.Visible
        If Me.Visible = False Then
            Me.lblTitle.Text = ""
            Me.txtSubtext.Text = ""
            Me.Refresh()
        End If
    End Sub

    Private Sub frmOnScreenDisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Places the form in the bottom-right corner of the primary screen's working area, 10
        ' pixels in from each edge.
        Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Right - Me.Width - 10, Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height - 10)
    End Sub

    Private Sub frmOnScreenDisplay_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, Me.MouseHover
        Me.tmrWait.Enabled = False
        Me.tmrFade.Enabled = False
        Me.Opacity = 1.0
    End Sub

    Private Sub frmOnScreenDisplay_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        If Me.Persist = False Then
            Me.tmrWait.Enabled = True
        End If

        Me.tmrFade.Enabled = False
        Me.Opacity = 1.0
    End Sub

    Private Sub frmOnScreenDisplay_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If _drag Then
            Dim p As New Point(e.X, e.Y)
            Dim stp As Point = Me.PointToScreen(p)
            ' Converts the pointer to screen coordinates and subtracts the grab offset, e.g.
            ' grabbed at (20,5) with the cursor at screen (500,300) gives a location of (480,295).
            Me.Location = New Point(stp.X - _startPoint.X, stp.Y - _startPoint.Y)
        End If
    End Sub

    Private Sub frmOnScreenDisplay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        _drag = True
        _startPoint = New Point(e.X, e.Y)
    End Sub

    Private Sub frmOnScreenDisplay_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        _drag = False
    End Sub

    Private Sub lblTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.TextChanged
        ' "Record" or any title starting with "Silence" shows the record image; every other title,
        ' including the empty text set on hide, shows the standard one.
        If Me.lblTitle.Text = "Record" Or Me.lblTitle.Text.StartsWith("Silence") Then
            Me.PictureBox1.Image = My.Resources.GearDictate4_Record
        Else
            Me.PictureBox1.Image = My.Resources.GearDictate4_Standard
        End If
    End Sub

    Private Sub tmrFade_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFade.Tick
        ' Each tick takes off 0.05, so from 0.8 the form needs 16 ticks to reach 0; hiding it then
        ' clears its texts through VisibleChanged.
        Me.Opacity = Me.Opacity - 0.05
        If Me.Opacity = 0.0 Then
            Me.tmrFade.Enabled = False
            Me.Visible = False
        End If
    End Sub

    Private Sub tmrWait_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWait.Tick
        ' The wait timer is one-shot: it stops itself and hands over to the fade unless Persist is
        ' set.
        Me.tmrWait.Enabled = False
        If Me.Persist = False Then
            Me.tmrFade.Enabled = True
        End If
    End Sub

    Public Sub ResetTimers()
        ' Turning tmrWait off before turning it on again restarts its full interval, even if it
        ' was already running.
        Me.tmrWait.Enabled = False
        Me.tmrFade.Enabled = False
        Me.Opacity = 0.8
        Me.tmrWait.Enabled = True
    End Sub
End Class
