''' <summary>
''' Shows the speaker or microphone volume as a percent label and a bar, and lets the user change it
''' with the mouse wheel or on the bars. Every set of Volume clamps it to 0..100 and redraws both;
''' only user changes raise VolumeChanged, so the caller then reads Volume and applies it. The form
''' opens near the pointer and closes once it is deactivated.
''' </summary>
Public Class frmVolume

    ''' <summary>Raised after the user changed Volume with the wheel or on the bars.</summary>
    Public Event VolumeChanged()

    Private _isRecordingVolume As Boolean = False
    Private _volume As Short = 50

    ''' <summary>True: the microphone's volume is shown; False: the speaker's.</summary>
    Public Property IsRecordingVolume() As Boolean
        Get
            Return _isRecordingVolume
        End Get
        Set(ByVal Value As Boolean)
            _isRecordingVolume = Value
            ShowVolume()
        End Set
    End Property

    ''' <summary>0 to 100, in steps of 5 (one bar).</summary>
    Public Property Volume() As Short
        Get
            Return _volume
        End Get
        Set(ByVal Value As Short)
            ' Clamped through Integer, so wheeling past 100 or below 0 stays at the edge. A value
            ' between steps is kept: 52 shows 52% and a bar at 52 \ 5 = 10.
            _volume = CShort(Math.Max(0, Math.Min(100, CInt(Value))))
            ShowVolume()
        End Set
    End Property

    Private Sub ShowVolume()
        lblVolume.Text = If(_isRecordingVolume, "Microphone", "Speaker") & " Volume: " & _volume & "%"
        VolumeBar.Position = _volume \ 5
    End Sub

    Private Sub frmVolume_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Opens beside the mouse pointer, inside the working area.
        Dim area As Rectangle = Screen.FromPoint(MousePosition).WorkingArea
        ' Places the form 10 px right of the pointer, or less if that would cross the right edge.
        ' If the form is wider than the area, the outer Max keeps its left edge on screen.
        Me.Left = Math.Max(area.Left, Math.Min(MousePosition.X + 10, area.Right - Me.Width))
        Me.Top = Math.Max(area.Top, Math.Min(MousePosition.Y + 10, area.Bottom - Me.Height))
        TopMost = CConfig.bTopMost
    End Sub

    Private Sub frmVolume_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        If e.Delta = 0 Then Exit Sub
        ' Math.Sign makes any notch, whatever its Delta, exactly one bar: Delta 240 at 50% gives
        ' 55%.
        Volume = CShort(_volume + 5 * Math.Sign(e.Delta))
        RaiseEvent VolumeChanged()
    End Sub

    Private Function VolumeBar_OnUserVolumeChange(ByVal bar As Integer) As Boolean Handles VolumeBar.OnUserVolumeChange
        Volume = CShort(VolumeBar.Position * 5)
        RaiseEvent VolumeChanged()
        Return True
    End Function

    Private Sub frmVolume_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Me.Close()
    End Sub

End Class
