' Describes one demographic field. That covers its position, ID and label, whether it is enabled
' or required, its default, its length and numeric limits, an optional pick list of code and name
' pairs, and an optional prompt file. The text properties MaxLengthText, PickListText and
' PromptText match string columns of the table DefaultDemoTable builds, so a grid can show the
' settings as text. Instances sort by Order through CompareTo, and Clone rebuilds the pick list
' item by item, so edits to a copy's list do not reach the original.
Option Explicit On

Imports System.IO
Imports System.Data
Imports System.Xml.Serialization

Public Class DemographicConfig
    Implements IComparable(Of DemographicConfig), ICloneable

    ''' <summary>
    ''' Each instance gets its own empty table with the column layout from DefaultDemoTable; this
    ''' class adds no rows.
    ''' </summary>
    Private _DemoTable As DataTable = DefaultDemoTable()
    Private _Order As Integer = 0
    Private _ID As String = ""
    Private _Name As String = ""
    Private _Enabled As Boolean = False
    Private _Required As Boolean = False
    ''' <summary>
    ''' The setter turns an empty string back into "0", so this value is never an empty string.
    ''' </summary>
    Private _DefaultValue As String = "0"
    Private _ForceToPickList As Boolean = False
    ''' <summary>
    ''' MaxLength and MaxLengthText are two views of this one value.
    ''' </summary>
    Private _MaxLength As Integer = 15
    Private _NumericOnly As Boolean = False
    Private _PromptPath As String = ""

    Public ReadOnly Property DemographicTable() As DataTable
        Get
            Return _DemoTable
        End Get
    End Property

    Public Property Order() As Integer
        Get
            Return _Order
        End Get
        Set(ByVal Value As Integer)
            _Order = Value
        End Set
    End Property

    Public Property ID() As String
        Get
            Return _ID
        End Get
        Set(ByVal Value As String)
            _ID = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property

    Public Property Enabled() As Boolean
        Get
            Return _Enabled
        End Get
        Set(ByVal Value As Boolean)
            _Enabled = Value
        End Set
    End Property

    Public Property Required() As Boolean
        Get
            Return _Required
        End Get
        Set(ByVal Value As Boolean)
            _Required = Value
        End Set
    End Property

    Public Property DefaultValue() As String
        Get
            Return _DefaultValue
        End Get
        Set(ByVal Value As String)
            If Value.Length = 0 Then
                _DefaultValue = "0"
            Else
                _DefaultValue = Value
            End If
        End Set
    End Property

    Public Property ForceToPickList() As Boolean
        Get
            Return _ForceToPickList
        End Get
        Set(ByVal Value As Boolean)
            _ForceToPickList = Value
        End Set
    End Property

    Public Property MaxLengthText() As String
        Get
            Return _MaxLength.ToString
        End Get
        Set(ByVal Value As String)
            ' CInt parses the text: "20" gives 20, "12.5" rounds to even and gives 12, and text
            ' that is not a number throws InvalidCastException.
            _MaxLength = CInt(Value)
        End Set
    End Property
    Public Property MaxLength() As Integer
        Get
            Return _MaxLength
        End Get
        Set(ByVal Value As Integer)
            _MaxLength = Value
        End Set
    End Property

    Public Property NumericOnly() As Boolean
        Get
            Return _NumericOnly
        End Get
        Set(ByVal Value As Boolean)
            _NumericOnly = Value
        End Set
    End Property

    ''' <summary>
    ''' XmlElement writes each item as its own PickListItem element directly inside this object's
    ''' element, with no wrapping list element.
    ''' </summary>
    <XmlElement(GetType(PickListItem))> Public PickList As New List(Of PickListItem)
    Public ReadOnly Property PickListText() As String
        Get
            ' An empty list shows "Add ...", and three items show "Edit (3)".
            Return If(PickList.Count = 0, "Add ...", "Edit (" & PickList.Count & ")")
        End Get
    End Property

    Public Property PromptPath() As String
        Get
            ' The path is stored as given, with no check that the file exists.
            Return _PromptPath
        End Get
        Set(ByVal value As String)
            _PromptPath = value
        End Set
    End Property
    Public ReadOnly Property PromptText() As String
        Get
            ' Example: "C:\Prompts\name.wav" shows as "name.wav ...", and an empty path shows
            ' "...".
            Return If(_PromptPath.Length = 0, "...", Path.GetFileName(_PromptPath) & " ...")
        End Get
    End Property

    Public Sub New()
    End Sub
    Public Sub New(ByVal iOrder As Integer, ByVal sID As String, ByVal sName As String)
        _Order = iOrder
        _ID = sID
        _Name = sName

    End Sub
    Public Class PickListItem
        Implements ICloneable

        Public PickListCode As String = ""
        Public PickListName As String = ""

        Public Sub New()
        End Sub
        Public Sub New(ByVal sCode As String, ByVal sName As String)
            PickListCode = sCode
            PickListName = sName
        End Sub
        Public Function IsNumeric() As Boolean
            ' Only digits pass, so "0123" is numeric and "12a" is not. An empty code counts as
            ' numeric because the loop never runs.
            For i As Integer = 0 To PickListCode.Length - 1 Step 1
                If Not Char.IsDigit(PickListCode, i) Then Return False
            Next
            Return True
        End Function
        Public Overrides Function ToString() As String
            ' Example: code "01" with name "Clinic" gives "01 ~ Clinic".
            Return PickListCode & " ~ " & PickListName
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Return MyClass.MemberwiseClone
        End Function
    End Class

    Public Function CompareTo(ByVal other As DemographicConfig) As Integer Implements System.IComparable(Of DemographicConfig).CompareTo
        ' Sorting a list of these orders fields by ascending Order alone; no other field takes
        ' part.
        Return _Order.CompareTo(other.Order)
    End Function

    Public Function Clone() As Object Implements System.ICloneable.Clone
        ' The memberwise copy shares the DataTable reference with the original; only the pick list
        ' is rebuilt below.
        Dim cNew As DemographicConfig = DirectCast(MyClass.MemberwiseClone, DemographicConfig)
        cNew.PickList = New List(Of PickListItem)
        For Each pl As PickListItem In PickList
            cNew.PickList.Add(DirectCast(pl.Clone, PickListItem))
        Next
        Return cNew
    End Function

    Public Function DefaultDemoTable() As DataTable
        Dim tbl As New DataTable
        With tbl
            ' Column names match this class's property names, with the string properties
            ' MaxLengthText, PickListText and PromptText standing in for the number, list and path
            ' values.
            .Columns.Add("Order", GetType(Integer))
            .Columns.Add("ID", GetType(String))
            .Columns.Add("Name", GetType(String))
            .Columns.Add("Enabled", GetType(Boolean))
            .Columns.Add("Required", GetType(Boolean))
            .Columns.Add("DefaultValue", GetType(String))
            .Columns.Add("MaxLengthText", GetType(String))
            .Columns.Add("NumericOnly", GetType(Boolean))
            .Columns.Add("PickListText", GetType(String))
            .Columns.Add("PromptText", GetType(String))
        End With
        Return tbl
    End Function

End Class
