Public Class frmTextNote

    ''' <summary>The corner whose arrow points at the note's place on the wave display.</summary>
    Public Enum enumArrowPosition
        UpperLeft
        UpperRight
        LowerLeft
        LowerRight
    End Enum

    Private Const ArrowSize As Integer = 10
    Private _arrowPosition As enumArrowPosition = enumArrowPosition.UpperLeft

    Public Property ArrowPosition() As enumArrowPosition
        Get
            Return _arrowPosition
        End Get
        Set(ByVal Value As enumArrowPosition)
            _arrowPosition = Value
            ' The arrow is drawn in the padding on its side.
            If Value = enumArrowPosition.LowerLeft Or Value = enumArrowPosition.LowerRight Then
                Me.Padding = New Padding(4, 4, 4, ArrowSize + 4)
            Else
                Me.Padding = New Padding(4, ArrowSize + 4, 4, 4)
            End If
            Me.Invalidate()
        End Set
    End Property

    Private Sub frmTextNote_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Mono does not hold the form to its MinimumSize when the caller sizes it: grow it here,
        ' keeping the arrow's corner where the caller put it.
        Dim dx As Integer = Math.Max(0, MinimumSize.Width - Width)
        Dim dy As Integer = Math.Max(0, MinimumSize.Height - Height)
        If _arrowPosition = enumArrowPosition.UpperRight Or _arrowPosition = enumArrowPosition.LowerRight Then Left -= dx
        If _arrowPosition = enumArrowPosition.LowerLeft Or _arrowPosition = enumArrowPosition.LowerRight Then Top -= dy
        Size = New Size(Width + dx, Height + dy)
        TopMost = CConfig.bTopMost
    End Sub

    Private Sub frmTextNote_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim x As Integer = If(_arrowPosition = enumArrowPosition.UpperLeft Or _arrowPosition = enumArrowPosition.LowerLeft, 0, ClientSize.Width - 1)
        Dim y As Integer = If(_arrowPosition = enumArrowPosition.UpperLeft Or _arrowPosition = enumArrowPosition.UpperRight, 0, ClientSize.Height - 1)
        Dim dx As Integer = If(x = 0, 1, -1) * ArrowSize * 2
        Dim dy As Integer = If(y = 0, 1, -1) * ArrowSize
        e.Graphics.FillPolygon(Brushes.DimGray, New Point() {New Point(x, y), New Point(x + dx, y + dy), New Point(x, y + dy)})
        e.Graphics.DrawRectangle(Pens.DimGray, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
    End Sub

    Private Sub frmTextNote_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Invalidate()
    End Sub

End Class
