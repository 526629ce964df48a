' Gives a ToolStrip a dark title-bar look and changes how clicks reach it. The Paint handler draws
' four gray lines across the top and two stacked vertical gradients below them. A nested renderer
' repeats the top lines behind each button, draws a dark blue highlight on hovered items and a
' small gradient separator, and draws no strip border. Its image-margin colors come from a nested
' color table passed to the base constructor. WndProc lets the first click on an inactive window
' go through, and OnClick turns clicks made in Help-cursor mode into help requests.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Public Class TitleStripEx
	Inherits ToolStrip
	' Can call the OS to get info about this constant
	Private Const WM_MOUSEACTIVATE As UInteger = &H21
	Private Const MA_ACTIVATE As UInteger = &H1
	Private Const MA_ACTIVATEANDEAT As UInteger = &H2
	Private Const MA_NOACTIVATE As UInteger = &H3
	Private Const MA_NOACTIVATEANDEAT As UInteger = &H4

	Public Sub New()
		MyBase.New()

		Font = New System.Drawing.Font("Verdana", 10, FontStyle.Regular, GraphicsUnit.Point)
		' Assigning through MyBase replaces the default renderer, so all button, separator and
		' border drawing goes through the nested class below; Invalidate forces a repaint with the
		' new look.
		MyBase.Renderer = New CToolStripButtonRenderer()
		Invalidate()
	End Sub

	' If user clicks on a ToolStripControl while in "Help" Cursor mode then we need
	' to prevent the click from happening and simply give Help.
	Protected Overrides Sub OnClick(ByVal e As EventArgs)
		If Cursor.Current Is Cursors.Help Then
			' The base OnClick is skipped in this branch, so Click handlers do not run;
			' HelpRequested receives the cursor position in screen coordinates.
			MyBase.OnHelpRequested(New HelpEventArgs(Cursor.Position))
		Else
			MyBase.OnClick(e)
		End If
	End Sub

	' Allow users to click controls without first giving the parent focus
	Protected Overrides Sub WndProc(ByRef m As Message)
		' The base call must run first so that m.Result holds the default answer before it is
		' inspected and possibly rewritten.
		MyBase.WndProc(m)

		If m.Msg = WM_MOUSEACTIVATE And m.Result.ToInt32() = MA_ACTIVATEANDEAT Then
			' MA_ACTIVATE still activates the window but passes the click on, so one click both
			' focuses the form and presses the item.
			m.Result = New IntPtr(MA_ACTIVATE)
		End If
	End Sub

	' Provides a top-line shadow by handling the Paint event
	Private Sub TitleStripEx_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
		' The handler is wired through Handles Me.Paint, so sender is this strip.
		Dim owner As Control = CType(sender, Control)

		' Draw line at the top of the ToolStrip
		If owner.Height > 0 And owner.Width > 0 Then
			Using pen0 As New Pen(Color.FromArgb(79, 85, 88)), pen1 As New Pen(Color.FromArgb(86, 94, 98)), pen2 As New Pen(Color.FromArgb(149, 154, 158)), pen3 As New Pen(Color.FromArgb(139, 147, 151))
				e.Graphics.DrawLine(pen0, 0, 0, Me.Width, 0)
				e.Graphics.DrawLine(pen1, 0, 1, Me.Width, 1)
				e.Graphics.DrawLine(pen2, 0, 2, Me.Width, 2)
				e.Graphics.DrawLine(pen3, 0, 3, Me.Width, 3)
			End Using

			' Draw the "shadow" immediately below the ToolStrip
			Dim rectShadowOne As New Rectangle(0, 4, Me.Width, 10)
			' This band covers rows 4 to 13; the second band starts at row 13, so it paints over
			' this band's last row.
			Using brushShadowOne As New LinearGradientBrush(rectShadowOne, Color.FromArgb(92, 112, 121), Color.FromArgb(51, 71, 81), LinearGradientMode.Vertical)
				e.Graphics.FillRectangle(brushShadowOne, rectShadowOne)
			End Using

			' Draw the second color gradient
			Dim rectShadowTwo As New Rectangle(0, 13, Me.Width, 12)
			Using brushShadowTwo As New LinearGradientBrush(rectShadowTwo, Color.FromArgb(11, 29, 37), Color.FromArgb(1, 17, 24), LinearGradientMode.Vertical)
				e.Graphics.FillRectangle(brushShadowTwo, rectShadowTwo)
			End Using
		End If
	End Sub

	' Provides the fancy ToolStripButton gradient
	' *******************************************************************************
	' CToolStripButtonRenderer
	' *******************************************************************************
	Private Class CToolStripButtonRenderer
		Inherits ToolStripProfessionalRenderer
		Public Sub New()
			MyBase.New(New CTitleStripColorTable())
		End Sub

		Protected Overrides Sub OnRenderButtonBackground(ByVal e As System.Windows.Forms.ToolStripItemRenderEventArgs)
			Dim g As Graphics = e.Graphics
			Using pen0 As New Pen(Color.FromArgb(79, 85, 88)), pen1 As New Pen(Color.FromArgb(86, 94, 98)), pen2 As New Pen(Color.FromArgb(149, 154, 158)), pen3 As New Pen(Color.FromArgb(139, 147, 151))
				' The lines are drawn in item coordinates, so they match the strip's own top lines
				' and the button background blends into the strip.
				g.DrawLine(pen0, 0, 0, e.Item.Width, 0)
				g.DrawLine(pen1, 0, 1, e.Item.Width, 1)
				g.DrawLine(pen2, 0, 2, e.Item.Width, 2)
				g.DrawLine(pen3, 0, 3, e.Item.Width, 3)
			End Using
			If e.Item.Enabled And e.Item.Selected Then
				' For a 23 by 22 item, the fill is 18 by 16 at (2,3), and the outline is 19 by 17
				' at (1,2), which puts it one pixel outside the fill; the outline is white while
				' pressed and DodgerBlue otherwise.
				g.FillRectangle(Brushes.DarkBlue, 2, 3, e.Item.Width - 5, e.Item.Height - 6)
				If e.Item.Pressed Then
					g.DrawRectangle(Pens.White, 1, 2, e.Item.Width - 4, e.Item.Height - 5)
				Else
					g.DrawRectangle(Pens.DodgerBlue, 1, 2, e.Item.Width - 4, e.Item.Height - 5)
				End If
			End If
		End Sub
		Protected Overrides Sub OnRenderDropDownButtonBackground(ByVal e As System.Windows.Forms.ToolStripItemRenderEventArgs)
			Dim g As Graphics = e.Graphics
			If e.Item.Enabled And e.Item.Selected Then
				g.FillRectangle(Brushes.DarkBlue, 1, 1, e.Item.Width - 2, e.Item.Height - 3)
				If e.Item.Pressed Then
					g.DrawRectangle(Pens.White, 0, 0, e.Item.Width - 1, e.Item.Height - 2)
				Else
					g.DrawRectangle(Pens.DodgerBlue, 0, 0, e.Item.Width - 1, e.Item.Height - 2)
				End If
			End If
		End Sub
		''' <summary>
		''' Left empty so no border is drawn around the strip.
		''' </summary>
		Protected Overrides Sub OnRenderToolStripBorder(ByVal e As System.Windows.Forms.ToolStripRenderEventArgs)
		End Sub
		Protected Overrides Sub OnRenderSeparator(ByVal e As System.Windows.Forms.ToolStripSeparatorRenderEventArgs)
			' The brush rectangles only set the vertical span of each gradient; the fills are 2
			' pixels wide at x 2, covering rows 7 to 12 and rows 13 to 16.
			Dim rectShadowOne As New Rectangle(0, 7, 1, 6)
			Using brushShadowOne As New LinearGradientBrush(rectShadowOne, Color.FromArgb(163, 166, 167), Color.FromArgb(107, 111, 114), LinearGradientMode.Vertical)
				e.Graphics.FillRectangle(brushShadowOne, 2, 7, 2, 6)
			End Using
			Dim rectShadowTwo As New Rectangle(0, 13, 1, 4)
			Using brushShadowTwo As New LinearGradientBrush(rectShadowTwo, Color.FromArgb(64, 69, 73), Color.FromArgb(64, 68, 72), LinearGradientMode.Vertical)
				e.Graphics.FillRectangle(brushShadowTwo, 2, 13, 2, 4)
			End Using
		End Sub

		' *****************************************************************************
		' CTitleStripColorTable
		' *****************************************************************************
		Private Class CTitleStripColorTable
			Inherits ProfessionalColorTable
			''' <summary>
			''' Silver, LightGray and White form the image-margin gradient of drop-down menus drawn
			''' by this renderer.
			''' </summary>
			Public Overrides ReadOnly Property ImageMarginGradientBegin() As Color
				Get
					Return Color.Silver
				End Get
			End Property
			Public Overrides ReadOnly Property ImageMarginGradientMiddle() As Color
				Get
					Return Color.LightGray
				End Get
			End Property
			Public Overrides ReadOnly Property ImageMarginGradientEnd() As Color
				Get
					Return Color.White
				End Get
			End Property
		End Class

	End Class
End Class
