''' <summary>
''' A MenuStrip that reacts to the first click and supports help mode.
''' </summary>
''' <remarks></remarks>
Public Class MenuStripEx
	Inherits MenuStrip

	Public Sub New()
		MyBase.New()

		' The custom renderer supplies the colour table below.
		Me.Renderer = New CMenuStripButtonRenderer
		Me.Invalidate()
	End Sub

	Protected Overrides Sub OnClick(e As EventArgs)

		' In help mode the cursor is the Help cursor, so the click raises HelpRequested at the
		' cursor's screen position instead of Click.
		If Cursor.Current = Cursors.Help Then
			' grab current cursor location and generate the necessary event
			MyBase.OnHelpRequested(New HelpEventArgs(Cursor.Position))
		Else
			' nope, just do default work
			MyBase.OnClick(e)
		End If
	End Sub

	Private Class CMenuStripButtonRenderer
		Inherits ToolStripProfessionalRenderer

		Public Sub New()
			MyBase.New(New CMenuStripColorTable())
		End Sub

		''' <summary>
		''' Only disabled items that own drop-down items are drawn in white, and every other item
		''' uses the default rendering.
		''' </summary>
		Protected Overrides Sub OnRenderItemText(e As ToolStripItemTextRenderEventArgs)
			' if this is a) a ToolStripMenuItem b) is top-level item (it has child items that are displayed when parent item is dropped down, and c) it's disabled
			If TypeOf (e.Item) Is ToolStripMenuItem AndAlso _
			 CType(e.Item, ToolStripMenuItem).DropDownItems.Count > 0 AndAlso Not e.Item.Enabled Then
				' draw its text in white
				TextRenderer.DrawText(e.Graphics, e.Text, e.TextFont, e.TextRectangle, Color.White, e.TextFormat)
			Else
				MyBase.OnRenderItemText(e)
			End If
		End Sub

		Private Class CMenuStripColorTable
			Inherits ProfessionalColorTable

			Public Overrides ReadOnly Property CheckBackground() As Color
				Get
					Return Color.Transparent
				End Get
			End Property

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

			Public Overrides ReadOnly Property MenuItemSelectedGradientBegin() As Color
				Get
					Return Color.DarkBlue
				End Get
			End Property

			Public Overrides ReadOnly Property MenuItemSelectedGradientEnd() As Color
				Get
					Return Color.DarkBlue
				End Get
			End Property
		End Class
	End Class

	Private Const WM_MOUSEACTIVATE As UInteger = &H21
	Private Const MA_ACTIVATE As UInteger = &H1
	Private Const MA_ACTIVATEANDEAT As UInteger = &H2

	Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
		MyBase.WndProc(m)
		' The base call sets the reply first. MA_ACTIVATEANDEAT activates the window but drops the
		' click, so returning MA_ACTIVATE lets the first click on an inactive form reach the menu.
		If m.Msg = WM_MOUSEACTIVATE And m.Result.ToInt32 = MA_ACTIVATEANDEAT Then
			m.Result = New IntPtr(MA_ACTIVATE) ' activate without discarding the mouse click
		End If
	End Sub

End Class
