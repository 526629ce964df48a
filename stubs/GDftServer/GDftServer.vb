' STAND-IN for GDftServer, GearDictate's transfer daemon (a separate COM server program that sends
' completed dictations on their routes). There is no COM here and nothing is transferred: the
' stand-in only shows, in a simple window, the dictations waiting in the Complete folder beside
' the program.
Imports System.IO

Namespace GDftServer

    Public Interface _cFDService
        Sub DisplayWindow()
        Sub HideWindow()
    End Interface

    Public Interface cFDService
        Inherits _cFDService
    End Interface

    Public Class cFDServiceClass
        Implements cFDService

        ''' <summary>The folder whose dictations are listed; by default Complete beside the program.</summary>
        Public Property CompletePath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Complete")

        Private _window As Form
        Private _list As ListBox

        Public Sub DisplayWindow() Implements _cFDService.DisplayWindow
            If _window Is Nothing OrElse _window.IsDisposed Then
                _list = New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}
                _window = New Form With {.Text = "GearDictate Transfer Daemon", .Size = New Size(420, 300),
                                         .StartPosition = FormStartPosition.CenterScreen, .ShowInTaskbar = False}
                _window.Controls.Add(_list)
            End If
            _list.Items.Clear()
            If Directory.Exists(CompletePath) Then
                For Each f As String In Directory.GetFiles(CompletePath, "*.*", SearchOption.AllDirectories)
                    Dim ext As String = Path.GetExtension(f).ToLower
                    If ext <> ".nte" AndAlso ext <> ".xml" Then _list.Items.Add(f.Substring(CompletePath.Length).TrimStart(Path.DirectorySeparatorChar, "\"c))
                Next
            End If
            If _list.Items.Count = 0 Then _list.Items.Add("(no dictations waiting)")
            _window.Show()
            _window.Activate()
        End Sub

        Public Sub HideWindow() Implements _cFDService.HideWindow
            If _window IsNot Nothing AndAlso Not _window.IsDisposed Then _window.Hide()
        End Sub
    End Class

End Namespace
