' Gives the application's tool strips a dark, layered look and lets one click on an inactive
' window both activate it and press a button. ToolStripEx sets its font and installs the nested
' renderer, and its Paint handler draws four one-pixel top lines and two gradient bands across the
' strip. The renderer paints each button and split button over that background. Each item gets the
' same top lines, gradient fills for hover and press, and short vertical edge lines that act as
' separators. A strip named "footerStrip" and an item named "btnToggleRecordMode" get their own
' layout, and the color table changes only the image margin of drop-down menus.
Imports Microsoft.Win32
Public Class ToolStripEx
    Inherits ToolStrip

    ''' <summary>
    ''' WM_MOUSEACTIVATE reaches a window when it is clicked while inactive, and the MA_ values are
    ''' the answers the window can return: activate or not, and whether the click is then discarded
    ''' ("eat") or passed on to the control.
    ''' </summary>
    Const WM_MOUSEACTIVATE As UInteger = &H21
    Const MA_ACTIVATE As UInteger = 1
    Const MA_ACTIVATEANDEAT As UInteger = 2
    Const MA_NOACTIVATE As UInteger = 3
    Const MA_NOACTIVATEANDEAT As UInteger = 4

    ''' <summary>
    ''' Installs the custom font and renderer on every instance, so designer settings for these two
    ''' properties are replaced at construction.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' The size is given in points, so the pixel height of the text follows the screen DPI.
        Me.Font = New Font("Verdana", 9, FontStyle.Regular, GraphicsUnit.Point)
        Me.Renderer = New CToolStripButtonRenderer()
        ' Queues a repaint so the new font and renderer take effect on the first paint.
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' When the mouse cursor is currently the help cursor, a click raises HelpRequested with the
    ''' pointer's screen position instead of Click, so Click handlers do not run for that click.
    ''' </summary>
    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        If Cursor.Current = Cursors.Help Then
            MyBase.OnHelpRequested(New HelpEventArgs(Cursor.Position))
        Else
            MyBase.OnClick(e)
        End If
    End Sub

    ''' <summary>
    ''' The base handler runs first so that m.Result holds the default answer, and only that answer
    ''' is then changed.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)

        ' If the default answer for an inactive window is "activate and discard the click", the
        ' click would only activate the window and the user would have to click the button a
        ' second time.
        If m.Msg = WM_MOUSEACTIVATE And m.Result.ToInt32 = MA_ACTIVATEANDEAT Then
            ' Returning MA_ACTIVATE still activates the window but lets the same click reach the
            ' tool strip item.
            m.Result = CType(MA_ACTIVATE, IntPtr)
        End If

    End Sub

    ''' <summary>
    ''' Paints the strip's own background: rows 0 to 3 are single lines, rows 4 to 16 a lighter band
    ''' and rows 17 to 32 a near-black band. Anything below row 32 is left to other painting. The
    ''' renderer repeats the same rows inside each button so that buttons line up with the strip.
    ''' </summary>
    Private Sub ToolStripEx_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The handler is wired to Me.Paint, so sender is this strip; the size check uses it while
        ' the drawing uses Me.Width.
        Dim ctl As Control = CType(sender, Control)
        ' A LinearGradientBrush cannot be built from a rectangle of zero width or height, so a
        ' collapsed strip skips all painting.
        If ctl.Height > 0 And ctl.Width > 0 Then
            'Outer packground draw
            Using pen0 As New Pen(Color.FromArgb(79, 85, 88)), pen1 As New Pen(Color.FromArgb(86, 94, 98)), pen2 As New Pen(Color.FromArgb(149, 154, 158)), pen3 As New Pen(Color.FromArgb(139, 147, 151))
                ' One colored line per row, from y 0 to y 3, each spanning the full width.
                e.Graphics.DrawLine(pen0, 0, 0, Me.Width, 0)
                e.Graphics.DrawLine(pen1, 0, 1, Me.Width, 1)
                e.Graphics.DrawLine(pen2, 0, 2, Me.Width, 2)
                e.Graphics.DrawLine(pen3, 0, 3, Me.Width, 3)
            End Using
            'Draw highlight bar
            Dim rcHighlight1 As New Rectangle(0, 4, Me.Width, 13)
            ' Vertical gradient over rows 4 to 16 (13 rows), from a lighter blue-gray at the top
            ' to a darker one at the bottom.
            Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(rcHighlight1, Color.FromArgb(97, 116, 124), Color.FromArgb(50, 68, 79), Drawing2D.LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(gb, rcHighlight1)
            End Using
            ' Second band starts at row 17, directly under the first, and is 16 rows tall, so both
            ' bands together cover rows 4 to 32.
            Dim rcHighlight2 As New Rectangle(0, 17, Me.Width, 16)
            Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(rcHighlight2, Color.FromArgb(11, 26, 33), Color.FromArgb(0, 15, 21), Drawing2D.LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(gb, rcHighlight2)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Draws button and split button backgrounds and item text for the dark strip, and leaves
    ''' overflow items and everything it does not override to the professional renderer.
    ''' </summary>
    Private Class CToolStripButtonRenderer
        Inherits ToolStripProfessionalRenderer

        Public Sub New()
            ' Passing the color table to the base constructor makes the inherited professional
            ' drawing, such as drop-down menus, use its overridden colors.
            MyBase.New(New CToolStripColorTable())
        End Sub

        ''' <summary>
        ''' Drawing happens in item coordinates, with 0,0 at the item's top-left corner. The method
        ''' draws the top lines first, then a fill chosen by state: pressed, hovered, or neither and
        ''' disabled. It then draws edge lines and, for the record-mode button, an extra framed
        ''' label.
        ''' </summary>
        Protected Overrides Sub OnRenderButtonBackground(ByVal e As ToolStripItemRenderEventArgs)

            ' Items moved into the overflow drop-down are shown on the menu background rather than
            ' on the dark strip, so they get the default look.
            If e.Item.IsOnOverflow Then
                MyBase.OnRenderButtonBackground(e)
                Return
            End If

            ' On the footer strip the edges are chosen by item alignment and are two pixels wide.
            ' On any other strip they are chosen by the item's position in Items and are one pixel
            ' wide.
            Dim footerStrip As Boolean = (e.ToolStrip.Name = "footerStrip")
            ' Used only as the bounds of the edge-line gradients. The gradient runs over y 7 to 17
            ' and, with the brush's default tiling, repeats outside that range.
            Dim buttonBorder As Rectangle = New Rectangle(0, 7, 1, 10)

            Dim g As Graphics = e.Graphics
            Using pen0 As New Pen(Color.FromArgb(79, 85, 88)), pen1 As New Pen(Color.FromArgb(86, 94, 98)), pen2 As New Pen(Color.FromArgb(149, 154, 158)), pen3 As New Pen(Color.FromArgb(139, 147, 151))
                ' Repeats the strip's four top lines so the top edge continues unbroken across the
                ' button.
                g.DrawLine(pen0, 0, 0, e.Item.Width, 0)
                g.DrawLine(pen1, 0, 1, e.Item.Width, 1)
                g.DrawLine(pen2, 0, 2, e.Item.Width, 2)
                g.DrawLine(pen3, 0, 3, e.Item.Width, 3)
            End Using
            ' Three states: enabled and selected and pressed, enabled and selected only (hover),
            ' or anything else, which gets edge lines but no fill. A disabled item that is
            ' selected falls into the last state.
            If e.Item.Enabled And e.Item.Selected Then
                If e.Item.Pressed Then
                    ' The pressed fill covers the same rows 4 to 32 as the strip's two bands, so
                    ' within the button it replaces them with lighter colors.
                    Dim buttonHighlight As New Rectangle(0, 4, e.Item.Width, 13)
                    Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonHighlight, Color.FromArgb(98, 116, 124), Color.FromArgb(80, 92, 99), Drawing2D.LinearGradientMode.Vertical)
                        e.Graphics.FillRectangle(gb, buttonHighlight)
                    End Using
                    Dim buttonBackground As New Rectangle(0, 17, e.Item.Width, 16)
                    Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBackground, Color.FromArgb(106, 108, 110), Color.FromArgb(118, 120, 121), Drawing2D.LinearGradientMode.Vertical)
                        e.Graphics.FillRectangle(gb, buttonBackground)
                    End Using

                    ' Left edge rule: on the footer strip only right-aligned items get a left
                    ' edge; elsewhere every item except the first in Items does. Example: with
                    ' three items on a normal strip, the first gets only a right edge, the middle
                    ' gets both and the last only a left edge.
                    If (footerStrip = True And e.Item.Alignment = ToolStripItemAlignment.Right) Or (footerStrip = False And Not e.Item Is e.ToolStrip.Items.Item(0)) Then
                        Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(161, 163, 166), Color.FromArgb(109, 112, 116), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                            ' The upper part of the edge, y 7 to 17, uses the lighter gradient,
                            ' and the lower part, y 17 to 26, uses the darker one drawn next.
                            g.DrawLine(pen, 0, 7, 0, 17)
                            If footerStrip = True Then
                                g.DrawLine(pen, 1, 7, 1, 17)
                            End If
                        End Using
                        Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(81, 85, 89), Color.FromArgb(106, 108, 110), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                            g.DrawLine(pen, 0, 17, 0, 26)
                            If footerStrip = True Then
                                g.DrawLine(pen, 1, 17, 1, 26)
                            End If
                        End Using
                    End If
                    ' Right edge rule: on the footer strip only left-aligned items get a right
                    ' edge; elsewhere every item except the last does. The lines sit at x Width-1,
                    ' plus Width-2 on the footer.
                    If (footerStrip = True And e.Item.Alignment = ToolStripItemAlignment.Left) Or (footerStrip = False And Not e.Item Is e.ToolStrip.Items.Item(e.ToolStrip.Items.Count - 1)) Then
                        Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(161, 163, 166), Color.FromArgb(109, 112, 116), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                            g.DrawLine(pen, e.Item.Width - 1, 7, e.Item.Width - 1, 17)
                            If footerStrip = True Then
                                g.DrawLine(pen, e.Item.Width - 2, 7, e.Item.Width - 2, 17)
                            End If
                        End Using
                        Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(81, 85, 89), Color.FromArgb(106, 108, 110), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                            g.DrawLine(pen, e.Item.Width - 1, 17, e.Item.Width - 1, 26)
                            If footerStrip = True Then
                                g.DrawLine(pen, e.Item.Width - 2, 17, e.Item.Width - 2, 26)
                            End If
                        End Using
                    End If
                Else
                    ' Hover fill uses the same rows as the pressed fill with darker colors, close
                    ' to the strip's own bands.
                    Dim buttonHighlight As New Rectangle(0, 4, e.Item.Width, 13)
                    Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonHighlight, Color.FromArgb(97, 116, 124), Color.FromArgb(57, 74, 84), Drawing2D.LinearGradientMode.Vertical)
                        e.Graphics.FillRectangle(gb, buttonHighlight)
                    End Using
                    Dim buttonBackground As New Rectangle(0, 17, e.Item.Width, 16)
                    Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBackground, Color.FromArgb(52, 64, 70), Color.FromArgb(62, 76, 83), Drawing2D.LinearGradientMode.Vertical)
                        e.Graphics.FillRectangle(gb, buttonBackground)
                    End Using

                    ' Edges for the hover state follow the same left and right rules and colors as
                    ' in the pressed state.
                    If (footerStrip = True And e.Item.Alignment = ToolStripItemAlignment.Right) Or (footerStrip = False And Not e.Item Is e.ToolStrip.Items.Item(0)) Then
                        Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(161, 163, 166), Color.FromArgb(109, 112, 116), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                            g.DrawLine(pen, 0, 7, 0, 17)
                            If footerStrip = True Then
                                g.DrawLine(pen, 1, 7, 1, 17)
                            End If
                        End Using
                        Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(81, 85, 89), Color.FromArgb(106, 108, 110), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                            g.DrawLine(pen, 0, 17, 0, 26)
                            If footerStrip = True Then
                                g.DrawLine(pen, 1, 17, 1, 26)
                            End If
                        End Using
                    End If
                    If (footerStrip = True And e.Item.Alignment = ToolStripItemAlignment.Left) Or (footerStrip = False And Not e.Item Is e.ToolStrip.Items.Item(e.ToolStrip.Items.Count - 1)) Then
                        Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(161, 163, 166), Color.FromArgb(109, 112, 116), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                            g.DrawLine(pen, e.Item.Width - 1, 7, e.Item.Width - 1, 17)
                            If footerStrip = True Then
                                g.DrawLine(pen, e.Item.Width - 2, 7, e.Item.Width - 2, 17)
                            End If
                        End Using
                        Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(81, 85, 89), Color.FromArgb(106, 108, 110), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                            g.DrawLine(pen, e.Item.Width - 1, 17, e.Item.Width - 1, 26)
                            If footerStrip = True Then
                                g.DrawLine(pen, e.Item.Width - 2, 17, e.Item.Width - 2, 26)
                            End If
                        End Using
                    End If
                End If
            Else
                ' Items that are not hovered or are disabled still get separator edges, with a
                ' slightly different top gradient and a solid dark lower part.
                If (footerStrip = True And e.Item.Alignment = ToolStripItemAlignment.Right) Or (footerStrip = False And Not e.Item Is e.ToolStrip.Items.Item(0)) Then
                    Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(161, 165, 167), Color.FromArgb(100, 105, 109), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                        g.DrawLine(pen, 0, 7, 0, 17)
                        If footerStrip = True Then
                            g.DrawLine(pen, 1, 7, 1, 17)
                        End If
                    End Using
                    Using pen As New Pen(Color.FromArgb(60, 66, 70))
                        g.DrawLine(pen, 0, 17, 0, 26)
                        If footerStrip = True Then
                            g.DrawLine(pen, 1, 17, 1, 26)
                        End If
                    End Using
                End If
                If (footerStrip = True And e.Item.Alignment = ToolStripItemAlignment.Left) Or (footerStrip = False And Not e.Item Is e.ToolStrip.Items.Item(e.ToolStrip.Items.Count - 1)) Then
                    Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(161, 165, 167), Color.FromArgb(100, 105, 109), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                        g.DrawLine(pen, e.Item.Width - 1, 7, e.Item.Width - 1, 17)
                        If footerStrip = True Then
                            g.DrawLine(pen, e.Item.Width - 2, 7, e.Item.Width - 2, 17)
                        End If
                    End Using
                    Using pen As New Pen(Color.FromArgb(60, 66, 70))
                        g.DrawLine(pen, e.Item.Width - 1, 17, e.Item.Width - 1, 26)
                        If footerStrip = True Then
                            g.DrawLine(pen, e.Item.Width - 2, 17, e.Item.Width - 2, 26)
                        End If
                    End Using
                End If
            End If
            ' The item with this name gets an extra filled, framed box with its Tag text drawn at
            ' a fixed position inside the item, on top of whatever state fill was drawn above.
            If e.Item.Name = "btnToggleRecordMode" Then
                Dim BtnFrm As Rectangle
                ' Only exactly 120 DPI uses the larger box. Its numbers are the 96 DPI ones scaled
                ' by 1.25: 96 by 8 becomes 120 by 10, and 62 by 16 becomes 77.5 by 20, rounded to
                ' 78 by 20. Any other DPI, such as 144, uses the 96 DPI box.
                If e.Graphics.DpiY = 120 Then
                    BtnFrm = New Rectangle(120, 10, 78, 20)
                Else
                    BtnFrm = New Rectangle(96, 8, 62, 16)
                End If

                ' Fills the box from black at the top to the item's BackColor at the bottom, so
                ' changing BackColor changes the lower color of the box.
                Using gbmc As New System.Drawing.Drawing2D.LinearGradientBrush(BtnFrm, Color.Black, e.Item.BackColor, Drawing2D.LinearGradientMode.Vertical)
                    g.FillRectangle(gbmc, BtnFrm)
                    ' Frame color shows state: white when pressed, DodgerBlue on hover, black
                    ' otherwise. This check uses Selected without the Enabled test applied above.
                    If e.Item.Selected Then
                        If e.Item.Pressed Then
                            g.DrawRectangle(Pens.White, BtnFrm)
                        Else
                            g.DrawRectangle(Pens.DodgerBlue, BtnFrm)
                        End If
                    Else
                        g.DrawRectangle(Pens.Black, BtnFrm)
                    End If
                    ' The Tag supplies the label, so code that changes the label sets Tag; with no
                    ' Tag only the empty box is drawn.
                    If e.Item.Tag IsNot Nothing Then
                        If e.Graphics.DpiY = 120 Then
                            ' The text origin is 2 pixels left of the box's left edge and 2 pixels
                            ' below its top at both DPIs (118,12 against 120,10, and 94,10 against
                            ' 96,8).
                            g.DrawString(e.Item.Tag.ToString(), e.Item.Font, Brushes.White, 118, 12)
                        Else
                            g.DrawString(e.Item.Tag.ToString(), e.Item.Font, Brushes.White, 94, 10)
                        End If
                    End If
                End Using
            End If
        End Sub

        ''' <summary>
        ''' Disabled items draw their text in white instead of the default grayed color, which would
        ''' be hard to read on the dark bands; enabled items keep the color they were given.
        ''' </summary>
        Protected Overrides Sub OnRenderItemText(ByVal e As ToolStripItemTextRenderEventArgs)
            Dim c As Color = e.TextColor
            If Not e.Item.Enabled Then c = Color.White
            ' Draws with TextRenderer using the rectangle and format flags the base computed, so
            ' alignment and ellipsis handling stay as the item laid them out.
            TextRenderer.DrawText(e.Graphics, e.Text, e.TextFont, e.TextRectangle, c, e.TextFormat)
        End Sub

        ''' <summary>
        ''' Works like the button background, but the two halves of the split button are handled
        ''' separately. Pressing either half shows the pressed fill, only hovering the main half
        ''' shows the hover fill, and the arrow half gets its own square and a plus or minus icon.
        ''' </summary>
        Protected Overrides Sub OnRenderSplitButtonBackground(ByVal e As ToolStripItemRenderEventArgs)

            ' Overflow split buttons fall back to the default drawing, as plain buttons do.
            If e.Item.IsOnOverflow Then
                MyBase.OnRenderSplitButtonBackground(e)
                Return
            End If

            ' Same footer flag, edge-gradient bounds and top lines as for plain buttons, so both
            ' item kinds look alike side by side.
            Dim footerStrip As Boolean = (e.ToolStrip.Name = "footerStrip")
            Dim buttonBorder As Rectangle = New Rectangle(0, 7, 1, 10)
            Dim g As Graphics = e.Graphics
            Using pen0 As New Pen(Color.FromArgb(79, 85, 88)), pen1 As New Pen(Color.FromArgb(86, 94, 98)), pen2 As New Pen(Color.FromArgb(149, 154, 158)), pen3 As New Pen(Color.FromArgb(139, 147, 151))
                g.DrawLine(pen0, 0, 0, e.Item.Width, 0)
                g.DrawLine(pen1, 0, 1, e.Item.Width, 1)
                g.DrawLine(pen2, 0, 2, e.Item.Width, 2)
                g.DrawLine(pen3, 0, 3, e.Item.Width, 3)
            End Using

            ' The framework calls this override to paint ToolStripSplitButton items, which is what
            ' lets the cast hold for those calls.
            Dim splitItem As ToolStripSplitButton = DirectCast(e.Item, ToolStripSplitButton)
            If e.Item.Enabled And e.Item.Selected Then
                ' Either half being pressed gives the whole item the pressed fill.
                If splitItem.ButtonPressed = True Or splitItem.DropDownButtonPressed = True Then
                    Dim buttonHighlight As New Rectangle(0, 4, e.Item.Width, 13)
                    Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonHighlight, Color.FromArgb(98, 116, 124), Color.FromArgb(80, 92, 99), Drawing2D.LinearGradientMode.Vertical)
                        e.Graphics.FillRectangle(gb, buttonHighlight)
                    End Using
                    Dim buttonBackground As New Rectangle(0, 17, e.Item.Width, 16)
                    Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBackground, Color.FromArgb(106, 108, 110), Color.FromArgb(118, 120, 121), Drawing2D.LinearGradientMode.Vertical)
                        e.Graphics.FillRectangle(gb, buttonBackground)
                    End Using

                    ' Edges use the same left and right rules as plain buttons.
                    If (footerStrip = True And e.Item.Alignment = ToolStripItemAlignment.Right) Or (footerStrip = False And Not e.Item Is e.ToolStrip.Items.Item(0)) Then
                        Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(161, 163, 166), Color.FromArgb(109, 112, 116), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                            g.DrawLine(pen, 0, 7, 0, 17)
                            If footerStrip = True Then
                                g.DrawLine(pen, 1, 7, 1, 17)
                            End If
                        End Using
                        Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(81, 85, 89), Color.FromArgb(106, 108, 110), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                            g.DrawLine(pen, 0, 17, 0, 26)
                            If footerStrip = True Then
                                g.DrawLine(pen, 1, 17, 1, 26)
                            End If
                        End Using
                    End If
                    If (footerStrip = True And e.Item.Alignment = ToolStripItemAlignment.Left) Or (footerStrip = False And Not e.Item Is e.ToolStrip.Items.Item(e.ToolStrip.Items.Count - 1)) Then
                        Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(161, 163, 166), Color.FromArgb(109, 112, 116), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                            g.DrawLine(pen, e.Item.Width - 1, 7, e.Item.Width - 1, 17)
                            If footerStrip = True Then
                                g.DrawLine(pen, e.Item.Width - 2, 7, e.Item.Width - 2, 17)
                            End If
                        End Using
                        Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(81, 85, 89), Color.FromArgb(106, 108, 110), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                            g.DrawLine(pen, e.Item.Width - 1, 17, e.Item.Width - 1, 26)
                            If footerStrip = True Then
                                g.DrawLine(pen, e.Item.Width - 2, 17, e.Item.Width - 2, 26)
                            End If
                        End Using
                    End If
                ElseIf splitItem.ButtonSelected Then
                    Dim buttonHighlight As New Rectangle(0, 4, e.Item.Width, 13)
                    Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonHighlight, Color.FromArgb(97, 116, 124), Color.FromArgb(57, 74, 84), Drawing2D.LinearGradientMode.Vertical)
                        e.Graphics.FillRectangle(gb, buttonHighlight)
                    End Using
                    Dim buttonBackground As New Rectangle(0, 17, e.Item.Width, 16)
                    Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBackground, Color.FromArgb(52, 64, 70), Color.FromArgb(62, 76, 83), Drawing2D.LinearGradientMode.Vertical)
                        e.Graphics.FillRectangle(gb, buttonBackground)
                    End Using

                    ' Edges for the hover state match those of the pressed state.
                    If (footerStrip = True And e.Item.Alignment = ToolStripItemAlignment.Right) Or (footerStrip = False And Not e.Item Is e.ToolStrip.Items.Item(0)) Then
                        Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(161, 163, 166), Color.FromArgb(109, 112, 116), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                            g.DrawLine(pen, 0, 7, 0, 17)
                            If footerStrip = True Then
                                g.DrawLine(pen, 1, 7, 1, 17)
                            End If
                        End Using
                        Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(81, 85, 89), Color.FromArgb(106, 108, 110), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                            g.DrawLine(pen, 0, 17, 0, 26)
                            If footerStrip = True Then
                                g.DrawLine(pen, 1, 17, 1, 26)
                            End If
                        End Using
                    End If
                    If (footerStrip = True And e.Item.Alignment = ToolStripItemAlignment.Left) Or (footerStrip = False And Not e.Item Is e.ToolStrip.Items.Item(e.ToolStrip.Items.Count - 1)) Then
                        Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(161, 163, 166), Color.FromArgb(109, 112, 116), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                            g.DrawLine(pen, e.Item.Width - 1, 7, e.Item.Width - 1, 17)
                            If footerStrip = True Then
                                g.DrawLine(pen, e.Item.Width - 2, 7, e.Item.Width - 2, 17)
                            End If
                        End Using
                        Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(81, 85, 89), Color.FromArgb(106, 108, 110), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                            g.DrawLine(pen, e.Item.Width - 1, 17, e.Item.Width - 1, 26)
                            If footerStrip = True Then
                                g.DrawLine(pen, e.Item.Width - 2, 17, e.Item.Width - 2, 26)
                            End If
                        End Using
                    End If
                End If
                ' The arrow half gets its own highlight whenever it is hovered, whichever fill
                ' branch ran above.
                If splitItem.DropDownButtonSelected Then
                    ' With bounds at left L and top T, the fill covers x L+1 to L+18 and y T+8 to
                    ' T+25.
                    g.FillRectangle(Brushes.DarkBlue, splitItem.DropDownButtonBounds.Left + 1, splitItem.DropDownButtonBounds.Top + 8, 18, 18)
                    If splitItem.DropDownButtonPressed Then
                        ' DrawRectangle with width 19 covers x L to L+19 and y T+7 to T+26, one
                        ' pixel around the 18 by 18 fill. The frame is white when pressed and
                        ' DodgerBlue otherwise.
                        g.DrawRectangle(Pens.White, splitItem.DropDownButtonBounds.Left, splitItem.DropDownButtonBounds.Top + 7, 19, 19)
                    Else
                        g.DrawRectangle(Pens.DodgerBlue, splitItem.DropDownButtonBounds.Left, splitItem.DropDownButtonBounds.Top + 7, 19, 19)
                    End If
                End If

            Else
                ' Split buttons that are not hovered or are disabled get the same plain edges as
                ' buttons.
                If (footerStrip = True And e.Item.Alignment = ToolStripItemAlignment.Right) Or (footerStrip = False And Not e.Item Is e.ToolStrip.Items.Item(0)) Then
                    Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(161, 165, 167), Color.FromArgb(100, 105, 109), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                        g.DrawLine(pen, 0, 7, 0, 17)
                        If footerStrip = True Then
                            g.DrawLine(pen, 1, 7, 1, 17)
                        End If
                    End Using
                    Using pen As New Pen(Color.FromArgb(60, 66, 70))
                        g.DrawLine(pen, 0, 17, 0, 26)
                        If footerStrip = True Then
                            g.DrawLine(pen, 1, 17, 1, 26)
                        End If
                    End Using
                End If
                If (footerStrip = True And e.Item.Alignment = ToolStripItemAlignment.Left) Or (footerStrip = False And Not e.Item Is e.ToolStrip.Items.Item(e.ToolStrip.Items.Count - 1)) Then
                    Using gb As New System.Drawing.Drawing2D.LinearGradientBrush(buttonBorder, Color.FromArgb(161, 165, 167), Color.FromArgb(100, 105, 109), Drawing2D.LinearGradientMode.Vertical), pen As New Pen(gb)
                        g.DrawLine(pen, e.Item.Width - 1, 7, e.Item.Width - 1, 17)
                        If footerStrip = True Then
                            g.DrawLine(pen, e.Item.Width - 2, 7, e.Item.Width - 2, 17)
                        End If
                    End Using
                    Using pen As New Pen(Color.FromArgb(60, 66, 70))
                        g.DrawLine(pen, e.Item.Width - 1, 17, e.Item.Width - 1, 26)
                        If footerStrip = True Then
                            g.DrawLine(pen, e.Item.Width - 2, 17, e.Item.Width - 2, 26)
                        End If
                    End Using
                End If
            End If
            ' The icon is drawn last and in every state, at L+2, T+9 and 16 by 16, so it sits
            ' inside the 18 by 18 square. It shows minus while the drop-down is pressed and plus
            ' otherwise.
            If splitItem.DropDownButtonPressed Then
                g.DrawImage(My.Resources.work_list_minus, splitItem.DropDownButtonBounds.Left + 2, splitItem.DropDownButtonBounds.Top + 9, 16, 16)
            Else
                g.DrawImage(My.Resources.work_list_plus, splitItem.DropDownButtonBounds.Left + 2, splitItem.DropDownButtonBounds.Top + 9, 16, 16)
            End If
        End Sub

        'This prevents rectangle, drawn in ToolStripEx_Paint above from being overwriten by default renderer.
        Protected Overrides Sub OnRenderToolStripBorder(ByVal e As ToolStripRenderEventArgs)
        End Sub

        ''' <summary>
        ''' Overrides only the three image margin colors of drop-down menus, which run from silver
        ''' through light gray to white. Every other color comes from the professional color table.
        ''' </summary>
        Private Class CToolStripColorTable
            Inherits ProfessionalColorTable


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
