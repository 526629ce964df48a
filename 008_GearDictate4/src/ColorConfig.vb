' Holds the user's color pairs, each an upper and a lower color. Slot 0 is a single scheme used
' all year, and slots 1 to 12 give one scheme per calendar month. The ByMonth flag on the getters
' and the setter picks between slot 0 and the current month's slot, and DefaultColor supplies the
' built-in pair for any slot. Colors go to XML as HTML color strings through the wrapper
' properties.
Imports System.Drawing
Imports System.Xml.Serialization

' this is saved with the user's profile; therefore, it is allowed to be customized

Public Class ColorConfig
    Implements ICloneable

    ''' <summary>
    ''' The upper bound is 12, so there are 13 entries, indexes 0 to 12: the year-round slot 0 plus
    ''' the 1 to 12 range of Date.Month.
    ''' </summary>
    Public ColorMappings(12) As ColorMap

    Public Class ColorMap
        Implements ICloneable

        ''' <summary>
        ''' Color is not written to XML itself; the paired Html property carries it as an attribute
        ''' instead.
        ''' </summary>
        <XmlIgnore()> _
        Public UpperColor As System.Drawing.Color

        <Xml.Serialization.XmlAttribute(AttributeName:="UpperColor")> _
        Public Property UpperColorHtml() As String
            Get
                ' Known colors come out by name and others as #RRGGBB, so Color.FromArgb(5, 67,
                ' 132) becomes "#054384". FromHtml reads both forms back.
                Return ColorTranslator.ToHtml(UpperColor)
            End Get
            Set(ByVal value As String)
                UpperColor = ColorTranslator.FromHtml(value)
            End Set
        End Property

        <XmlIgnore()> _
        Public LowerColor As System.Drawing.Color
        <Xml.Serialization.XmlAttribute(AttributeName:="LowerColor")>
        Public Property LowerColorHtml() As String
            Get
                Return ColorTranslator.ToHtml(LowerColor)
            End Get
            Set(ByVal value As String)
                LowerColor = ColorTranslator.FromHtml(value)

            End Set
        End Property
        Public Sub New()
        End Sub
        Public Sub New(ByVal cUpper As System.Drawing.Color, ByVal cLower As System.Drawing.Color)
            UpperColor = cUpper
            LowerColor = cLower
        End Sub

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Return MyClass.MemberwiseClone
        End Function
    End Class

    Public Sub New()
        ' Every slot starts with its built-in pair, so no entry is Nothing before anything is set.
        For i As Integer = 0 To 12 Step 1
            ColorMappings(i) = MyClass.DefaultColor(i)
        Next
    End Sub
    Public Function CurrentColorScheme(ByVal ByMonth As Boolean) As ColorMap
        If ByMonth Then
            ' This returns the stored object itself, not a copy, so changing its colors changes
            ' this configuration.
            Return ColorMappings(Date.Now.Month)
        Else
            Return ColorMappings(0)
        End If
    End Function
    Public Function DefaultColorScheme(ByVal ByMonth As Boolean) As ColorMap
        If ByMonth Then
            Return MyClass.DefaultColor(Date.Now.Month)
        Else
            Return MyClass.DefaultColor(0)
        End If
    End Function
    Public Sub SetColorScheme(ByVal ByMonth As Boolean, ByVal NewColorScheme As ColorMap)
        If ByMonth Then
            ' The passed object is stored by reference, so later edits to it show up in this
            ' configuration.
            ColorMappings(Now.Month) = NewColorScheme
        Else
            ColorMappings(0) = NewColorScheme
        End If
    End Sub
    Private Function DefaultColor(ByVal iIndex As Integer) As ColorMap
        Select Case iIndex
            Case 1
                ' Alpha &HFF with red 0, green &H80 (128) and blue &HFF (255): an opaque color.
                Return New ColorMap(Color.FromArgb(&HFF, &H0, &H80, &HFF), Color.Black)
            Case 2
                Return New ColorMap(Color.Red, Color.Pink)
            Case 3
                Return New ColorMap(Color.DarkGreen, Color.LightGreen)
            Case 4
                Return New ColorMap(Color.Purple, Color.Black)
            Case 5
                Return New ColorMap(Color.Blue, Color.LightBlue)
            Case 6
                Return New ColorMap(Color.Black, Color.Red)
            Case 7
                Return New ColorMap(Color.Red, Color.Blue)
            Case 8
                Return New ColorMap(Color.Green, Color.Black)
            Case 9
                Return New ColorMap(Color.Black, Color.Yellow)
            Case 10
                Return New ColorMap(Color.Orange, Color.Black)
            Case 11
                Return New ColorMap(Color.Brown, Color.Orange)
            Case 12
                Return New ColorMap(Color.Green, Color.Red)
            Case Else
                ' Index 0 and any value outside 1 to 12 land here and get the year-round default
                ' pair.
                Return New ColorMap(Color.FromArgb(5, 67, 132), Color.FromArgb(0, 115, 189))
        End Select
    End Function

    Public Function Clone() As Object Implements System.ICloneable.Clone
        ' The new instance starts with default pairs, which are then replaced by clones of this
        ' instance's pairs. Color is a structure, so each cloned ColorMap has its own color
        ' values.
        Dim cFinal As New ColorConfig
        For i As Integer = 0 To 12 Step 1
            cFinal.ColorMappings(i) = CType(ColorMappings(i).Clone, ColorMap)
        Next
        Return cFinal
    End Function
End Class
