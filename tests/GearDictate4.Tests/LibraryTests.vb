Imports Velvavan.Gear.UI
Imports Velvavan.HASP

''' <summary>The playback bar asks before it moves; the dongle stand-in grants nothing.</summary>
Public Class LibraryTests

    ''' <summary>
    ''' UserBar makes the bar's protected mouse handlers callable from a test: a left-button click,
    ''' or a move with no clicks, at the given x and always at y 5.
    ''' </summary>
    Private Class UserBar
        Inherits GearPlaybackBar
        Public Sub Click(ByVal x As Integer)
            OnMouseClick(New MouseEventArgs(MouseButtons.Left, 1, x, 5, 0))
        End Sub
        Public Sub Drag(ByVal x As Integer)
            OnMouseMove(New MouseEventArgs(MouseButtons.Left, 0, x, 5, 0))
        End Sub
    End Class

    <Fact>
    Public Sub PlaybackBarMovesOnlyWhenTheHostAccepts()
        ' With a width of 101 pixels, the assertions expect x to read straight as a position: x 50
        ' gives 50.0, and x 150 past the right edge gives 100.0.
        Using bar As New UserBar With {.Width = 101}
            Dim asked As New List(Of Double)
            Dim accept As Boolean = True
            ' The handler logs each position the bar proposes and answers with the current accept
            ' flag. The bar takes the position only when the answer is True.
            AddHandler bar.OnUserPositionChange, Function(p)
                                                     asked.Add(p)
                                                     Return accept
                                                 End Function
            bar.Click(50)
            Assert.Equal(50.0, bar.Position, 3)
            ' While refused, the drag to 80 and the click at 20 are still asked about, giving {50,
            ' 80, 20}, but Position stays at 50.
            accept = False
            bar.Drag(80)
            bar.Click(20)
            Assert.Equal(New Double() {50, 80, 20}, asked.ToArray())
            Assert.Equal(50.0, bar.Position, 3)
            accept = True
            bar.Drag(150)
            Assert.Equal(100.0, bar.Position, 3)
        End Using
    End Sub

    <Fact>
    Public Sub DongleStandInAnswersNoKey()
        Dim hasp As New cHASP()
        ' Both the read and the write are expected to fail and leave the same Message.
        Assert.False(hasp.ReadUSBKey("", "0x10", "0x20"))
        Assert.Equal("No USB key is present.", hasp.Message)
        Assert.False(hasp.WriteUSBKey("secret", "0x10", "0x20"))
        Assert.Equal("No USB key is present.", hasp.Message)
    End Sub

End Class
