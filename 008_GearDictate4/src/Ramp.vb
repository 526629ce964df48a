' Draws a gauge-style control: a background gradient, a filled triangle whose width and height
' grow with the current position, and the value as a caption. The single source of state is the
' fraction _position. The Value property writes it through SetPositionFromValue and reads it back
' through GetPositionValue. Dragging with the left button sets it from the pointer's X and raises
' RampValueChange. Each position change invalidates the control, and OnPaint redraws everything
' from _position in DrawControl, while resizing rebuilds the background brush that Disposed
' releases.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' <summary>
''' Value is the property used for simple data binding.
''' </summary>
<ComplexBindingProperties("DataSource", "DataMember")>
<DefaultBindingProperty("Value")>
Public Class Ramp
	Inherits Control
	''' <summary>
	''' Carries the fraction _position, not the integer Value; releasing at X = 50 on a
	''' 200-pixel-wide control sends 0.25.
	''' </summary>
	Public Event RampValueChange(value As Single)
	Private _roundcorners As Integer = 4
	''' <summary>
	''' The setter clamps to 1..25, so 30 is stored as 25 and 0 as 1.
	''' </summary>
	<Category("Appearance"), Description("This feature will round the corners of the control by the properties radius value.")> _
	Public Property CornerRadius() As Integer
		Get
			Return _roundcorners
		End Get
		Set(value As Integer)
			If value > 25 Then
				_roundcorners = 25
			ElseIf value < 1 Then
				_roundcorners = 1
			Else
				_roundcorners = value
			End If
		End Set
	End Property

	''' <summary>
	''' Background brush, built by CreateGradientBrushes once the control has a size and replaced on
	''' each resize.
	''' </summary>
	Private _brushFill As Drawing2D.LinearGradientBrush
	Private _colorGradientLow As Color = Color.Black
	Private _colorGradientHigh As Color = Color.DarkGray
	''' <summary>
	''' A shared stock pen, so it is not disposed along with the control.
	''' </summary>
	Private _outlinePen As Pen = Pens.Black
	''' <summary>
	''' Fill fraction behind both the ramp shape and Value; SetPositionFromValue stores Value/100
	''' and the mouse handlers store X/Width.
	''' </summary>
	Private _position As Single
	Private _text As String = String.Empty
	Private _minvalue As Integer = 0
	Private _maxvalue As Integer = 100
	''' <summary>
	''' Composite format for the caption; CalculateTextDisplay fills {0} with the integer value,
	''' giving "40 %" for 40.
	''' </summary>
	Private _formatstring As String = "{0} %"
	''' <summary>
	''' Cached integer value, recomputed from _position by GetPositionValue before each read.
	''' </summary>
	Private _positionvalue As Integer
	''' <summary>
	''' Colour stops for the ramp fill; CreateGradientBrushes replaces its arrays with four colours
	''' and four positions.
	''' </summary>
	Private _blender As New Drawing2D.ColorBlend(3)

#Region "Constructor/Components"
    Public Sub New()
		InitializeComponent()
		' With all painting done in OnPaint and double buffered, redraws after Invalidate skip a
		' separate background erase and do not flicker.
		SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)
		UpdateStyles()
	End Sub


    <Description("Set the Low Color of the Gradient Display."), Category("Appearance")>
	Public Property ColorGradientLow() As Color
		Get
			Return _colorGradientLow
		End Get
		Set(value As Color)
			_colorGradientLow = value
			Me.CreateGradientBrushes()
			Me.Invalidate()
		End Set
	End Property
	<Description("Set the High Color of the Gradient Display."), Category("Appearance")>
	Public Property ColorGradientHigh() As Color
		Get
			Return _colorGradientHigh
		End Get
		Set(value As Color)
			_colorGradientHigh = value
			Me.CreateGradientBrushes()
			Me.Invalidate()
		End Set
	End Property
	<Description("The underlying value of the control."), Category("Appearance")>
	Public Property Value As Integer
		Get
			' Recomputes the integer from _position first, so a value set by dragging is reflected
			' here.
			GetPositionValue()
			Return _positionvalue
		End Get
		Set(newValue As Integer)
			' Out-of-range input is clamped before it becomes a position; setting 150 stores 100.
			SetPositionFromValue(newValue)
			Me.Invalidate()
		End Set
	End Property

	Protected Overrides Sub OnPaint(e As PaintEventArgs)
		DrawControl(e.Graphics)
		MyBase.OnPaint(e)
	End Sub
#End Region
#Region "Private Drawing Methods"
    Private Sub CreateGradientBrushes()
		' A zero-size control is skipped, and the old brush is disposed before it is replaced. The
		' gradient colours are read only here, so the ColorGradientLow/High setters rebuild the
		' brush when they change.
		If Me.Width > 0 AndAlso Me.Height > 0 Then
			If _brushFill IsNot Nothing Then _brushFill.Dispose()
			_brushFill = New Drawing2D.LinearGradientBrush(Me.DisplayRectangle, _colorGradientHigh, _colorGradientLow, LinearGradientMode.Vertical)
            ' The ramp blends from green at the left edge to yellow at the middle, orange at 60%
            ' of the width and red at the right edge.
            _blender.Colors = {Color.Green, Color.Yellow, Color.Orange, Color.Red}
            _blender.Positions = {0.0F, 0.5F, 0.6F, 1.0F}
        End If
	End Sub
	Private Sub DrawControl(g As Graphics)
		Using path = RoundRect(DisplayRectangle, CornerRadius)
			' Background fill and outline come first; the ramp and caption are painted over them.
			g.FillRectangle(_brushFill, DisplayRectangle)
			g.DrawRectangle(_outlinePen, Me.DisplayRectangle)
			Using rampShape = Me.RampPath(Me.DisplayRectangle)
				' The brush spans the whole control rather than the ramp, so each X keeps a fixed
				' colour: a ramp at 0.4 shows only green shading into yellow, and red shows only
				' near the right edge.
				Using rampBrush As New LinearGradientBrush(Me.DisplayRectangle, Color.Blue, Color.Red, 0F, True)
					rampBrush.InterpolationColors = _blender
					g.FillPath(rampBrush, rampShape)
				End Using
				' Recomputed on every paint because drags change _position without touching _text.
				_text = Me.CalculateTextDisplay()
				' An empty string from a failed format suppresses the caption.
				If _text.Length > 0 Then
					Using textFormat As New StringFormat()
						g.DrawString(_text, Me.Font, Brushes.White, 10F, 5F, textFormat)
					End Using
				End If
			End Using
		End Using
	End Sub
	''' <summary>
	''' Builds a closed rounded rectangle from four 90-degree arcs centred on the corners of the
	''' bounds shrunk by the radius. For bounds (0,0,100,40) and radius 4, the inner rectangle is
	''' (4,4,92,32), and the first arc's square is centred at (95,35) and spans 91..99, so the outer
	''' edge lands on the last pixel inside the bounds.
	''' </summary>
	Private Function RoundRect(bounds As Rectangle, roundRadius As Integer) As GraphicsPath
		Dim relativeBounds = Rectangle.Inflate(bounds, -roundRadius, -roundRadius)       ' Need to convert one corner to the top-left by essentially flipping the width/height 
		Dim roundRectPath = New GraphicsPath()  ' Go clockwise with drawing the arcs so order of arguments down here is like rotating around rounded rect
		roundRectPath.StartFigure()
		' GDI+ angles run clockwise from the positive X axis, so 0 to 90 is the bottom-right
		' corner, followed by bottom-left, top-left and top-right; Right and Bottom are exclusive,
		' hence the -1.
		roundRectPath.AddArc(RoundBounds(relativeBounds.Right - 1, relativeBounds.Bottom - 1, roundRadius), 0, 90)
		roundRectPath.AddArc(RoundBounds(relativeBounds.Left, relativeBounds.Bottom - 1, roundRadius), 90, 90)
		roundRectPath.AddArc(RoundBounds(relativeBounds.Left, relativeBounds.Top, roundRadius), 180, 90)
		roundRectPath.AddArc(RoundBounds(relativeBounds.Right - 1, relativeBounds.Top, roundRadius), 270, 90)
		roundRectPath.CloseFigure()
		Return roundRectPath
	End Function
	Private Function RampPath(bounds As Rectangle) As GraphicsPath
		Dim bottom As Single
		Dim rampFigure = New System.Drawing.Drawing2D.GraphicsPath()
		rampFigure.StartFigure()
		' The triangle runs from the bottom-left up to (x, y) and straight down. x is measured
		' from 0, not bounds.Left. For example, a 200x40 control at 0.25 gives x = 50 and y = Bottom
		' - 10.
		Dim x = bounds.Width * _position
		Dim y = bounds.Bottom - bounds.Height * _position
		' One pixel above the exclusive Bottom keeps the base of the triangle inside the control.
		bottom = bounds.Bottom - 1
		rampFigure.AddLine(New PointF(bounds.Left, bottom), New PointF(x, y))
		rampFigure.AddLine(New PointF(x, y), New PointF(x, bottom))
		rampFigure.AddLine(New PointF(x, bottom), New PointF(bounds.Left, bottom))
		rampFigure.CloseFigure()
		Return rampFigure
	End Function
    ''' <summary>
	''' Creates a Rectangle that represents the bounds from a center point and a radius.
	''' </summary>
	''' <param name="x">Center point x value.</param>
	''' <param name="y">Center point y value.</param>
	''' <param name="rounding">Radius from center.</param>
	''' <returns>Rectangle object.</returns>
	Private Function RoundBounds(x As Integer, y As Integer, rounding As Integer) As Rectangle
		Return New Rectangle(x - rounding, y - rounding, (2 * rounding), (2 * rounding))
	End Function
#End Region
#Region "Private Positional Calculation Methods"
    ''' <summary>
    ''' Clamps to the 0..100 range held in _minvalue and _maxvalue, then scales by 0.01, so 75
    ''' becomes 0.75; the caption is refreshed at the same time.
    ''' </summary>
    Private Sub SetPositionFromValue(newValue As Integer)
		If newValue < _minvalue Then
			newValue = _minvalue
		End If
		If newValue > _maxvalue Then
			newValue = _maxvalue
		End If
		_position = CSng(newValue * 0.01)
		_text = Me.CalculateTextDisplay()
	End Sub
	''' <summary>
	''' Refreshes _positionvalue as a side effect; a formatting exception yields an empty string
	''' instead of propagating to the paint code.
	''' </summary>
	Private Function CalculateTextDisplay() As String
		Dim display As String
		Try
			Me.GetPositionValue()
			display = String.Format(_formatstring, _positionvalue)
		Catch
			display = String.Empty
		End Try
		Return display
	End Function
	Private Sub GetPositionValue()
		' CInt rounds to the nearest integer, so 0.376 gives 38 rather than 37; the clamps cover a
		' _position outside 0..1 after dragging past either edge.
		_positionvalue = CInt(_minvalue + (_maxvalue - _minvalue) * _position)
		If _positionvalue > _maxvalue Then
			_positionvalue = _maxvalue
		End If
		If _positionvalue < _minvalue Then
			_positionvalue = _minvalue
		End If
	End Sub
#End Region
#Region "Event Handlers"
    ''' <summary>
    ''' Only a left press arms dragging; without it, moves and releases leave the value alone.
    ''' </summary>
    Private Sub Ramp_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
		If (e.Button = Windows.Forms.MouseButtons.Left) Then
			FromMouseDown = True
		End If
	End Sub
	Private Sub Ramp_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
		If FromMouseDown And e.Button = Windows.Forms.MouseButtons.Left Then
			' The fraction comes from X alone, so X = 50 on a 200-pixel-wide control gives 0.25
			' and Value 25.
			_position = CSng(e.X / CDbl(Me.Width))
			Me.GetPositionValue()
			Me.Invalidate()
			RaiseEvent RampValueChange(_position)
		End If
	End Sub
	Private Sub Ramp_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
		' The release repeats the move update, so a click with no movement still sets the value at
		' the click point.
		If FromMouseDown And e.Button = Windows.Forms.MouseButtons.Left Then
			_position = CSng(e.X / CDbl(Me.Width))
			Me.GetPositionValue()
			Me.Invalidate()
			RaiseEvent RampValueChange(_position)
		End If
		' Cleared for any button, so the next drag needs a fresh left press.
		FromMouseDown = False
	End Sub
	Private Sub Ramp_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
		' The background brush is sized to DisplayRectangle, so it must be rebuilt for the new
		' size.
		Me.CreateGradientBrushes()
	End Sub
	Private Sub Ramp_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
		If _brushFill IsNot Nothing Then
			_brushFill.Dispose()
			_brushFill = Nothing
		End If
	End Sub
#End Region

	''' <summary>
	''' True between a left press and the next mouse release.
	''' </summary>
	Private FromMouseDown As Boolean = False

End Class
