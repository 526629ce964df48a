Imports System.Drawing.Drawing2D

''' <summary>
''' The spinning busy indicator: NumberSpoke spokes between the two radii, the leading one
''' strongest, turned one step every RotationSpeed milliseconds while Active.
''' </summary>
Public Class VistaProgress
    Inherits Control

    Private WithEvents _timer As New Timer With {.Interval = 100}
    Private _step As Integer

    Public Property Color As Color = System.Drawing.Color.DodgerBlue
    Public Property InnerCircleRadius As Integer = 12
    Public Property OuterCircleRadius As Integer = 20
    Public Property NumberSpoke As Integer = 10
    Public Property SpokeThickness As Integer = 4

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Public Property Active As Boolean
        Get
            Return _timer.Enabled
        End Get
        Set(ByVal value As Boolean)
            _timer.Enabled = value
        End Set
    End Property

    ''' <summary>Milliseconds per step.</summary>
    Public Property RotationSpeed As Integer
        Get
            Return _timer.Interval
        End Get
        Set(ByVal value As Integer)
            _timer.Interval = value
        End Set
    End Property

    Private Sub _timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
        _step = (_step + 1) Mod Math.Max(NumberSpoke, 1)
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If NumberSpoke < 1 Then Return
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        Dim cx As Single = Width / 2.0F, cy As Single = Height / 2.0F
        For i As Integer = 0 To NumberSpoke - 1
            Dim a As Double = 2 * Math.PI * ((_step + i) Mod NumberSpoke) / NumberSpoke
            Using p As New Pen(System.Drawing.Color.FromArgb(255 * (i + 1) \ NumberSpoke, Color), SpokeThickness)
                p.StartCap = LineCap.Round
                p.EndCap = LineCap.Round
                e.Graphics.DrawLine(p, CSng(cx + Math.Cos(a) * InnerCircleRadius), CSng(cy + Math.Sin(a) * InnerCircleRadius),
                                    CSng(cx + Math.Cos(a) * OuterCircleRadius), CSng(cy + Math.Sin(a) * OuterCircleRadius))
            End Using
        Next
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then _timer.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
