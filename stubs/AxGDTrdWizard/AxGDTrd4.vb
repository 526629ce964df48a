' STAND-IN for the route wizard ActiveX (GDTrdWizard.GDTrd4 in its AxHost wrapper AxGDTrdWizard.AxGDTrd4)
' on frmConfiguration's File Handling tab. There is no COM here (and AxHost cannot host a control
' under Mono), so this is a plain UserControl: the routes are read from a text file, one route name
' a line (Routes.txt beside the program unless RoutesFile says otherwise), and listed.
Imports System.ComponentModel

Namespace AxGDTrdWizard

    Public Class AxGDTrd4
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly _list As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}

        Public Sub New()
            Controls.Add(_list)
            ShowRoutes()
        End Sub

        ''' <summary>The ActiveX's saved state; kept but not used.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property RoutesFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Routes.txt")

        ''' <summary>The route names, in file order; blank lines are skipped.</summary>
        Public ReadOnly Property RouteNames As String()
            Get
                If Not File.Exists(RoutesFile) Then Return New String() {}
                Dim names As New List(Of String)
                For Each line As String In File.ReadAllLines(RoutesFile)
                    If line.Trim.Length > 0 Then names.Add(line.Trim)
                Next
                Return names.ToArray
            End Get
        End Property

        Private Sub ShowRoutes()
            _list.Items.Clear()
            Dim names As String() = RouteNames
            For i As Integer = 0 To names.Length - 1
                _list.Items.Add((i + 1).ToString & "  " & names(i))
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowRoutes()
        End Sub
    End Class

End Namespace
