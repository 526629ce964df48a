' Holds one alert's settings: a name, a system-tray flag and an optional prompt file path that is
' kept only while that file exists on disk. PromptText turns the stored path into a short label,
' and Clone gives a memberwise copy.
Imports System.IO

Public Class AlertConfig
    Implements ICloneable

    Private _AlertName As String = ""
    Private _SystemTray As Boolean = False
    Private _PromptPath As String = ""

    Public Property AlertName() As String
        Get
            Return _AlertName
        End Get
        Set(ByVal Value As String)
            _AlertName = Value
        End Set
    End Property

    Public Property SystemTray() As Boolean
        Get
            Return _SystemTray
        End Get
        Set(ByVal Value As Boolean)
            _SystemTray = Value
        End Set
    End Property

    Public Property PromptPath() As String
        Get
            ' If the file has gone, the field itself is wiped here, so later reads, including
            ' PromptText, see an empty path.
            If Not File.Exists(_PromptPath) Then
                _PromptPath = ""
            End If
            Return _PromptPath
        End Get
        Set(ByVal value As String)
            ' An empty string clears the path, while a non-empty path to a missing file is ignored
            ' and the previous value stays.
            If value.Length = 0 Then
                _PromptPath = ""
            ElseIf File.Exists(value) Then
                _PromptPath = value
            End If
        End Set
    End Property

    Public ReadOnly Property PromptText() As String
        Get
            ' Example: "C:\Sounds\beep.wav" shows as "beep.wav ...", and no path shows just "...".
            Return If(_PromptPath.Length = 0, "...", Path.GetFileName(_PromptPath) & " ...")
        End Get
    End Property

    Public Sub New()
    End Sub
    Public Sub New(ByVal sAlertName As String)
        _AlertName = sAlertName
    End Sub

    Public Function Clone() As Object Implements System.ICloneable.Clone
        Return MyClass.MemberwiseClone
    End Function
End Class
