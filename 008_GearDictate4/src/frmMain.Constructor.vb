Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the id Windows gives to a message name; every caller of the same name gets the same
    ''' id.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Auto)> _
    Private Shared Function RegisterWindowMessage(ByVal lpString As String) As Integer
    End Function

    Public Sub New()
        InitializeComponent()

        ' The barcode scanner's messages, posted by the keyboard hook.
        WMBCStart = RegisterWindowMessage("GearDictate4_WMBCStart")
        WMBCEnd = RegisterWindowMessage("GearDictate4_WMBCEnd")
        WMGotChar = RegisterWindowMessage("GearDictate4_WMGotChar")

        lockObject = New Object
        lockMenu = New Object
        idleTime = New Stopwatch
        pausedTime = New Stopwatch
        _appInstance = New CAppInstance
        FootPedalStateChange = New FootPedalStateChangeDelegate(AddressOf OnFootPedalStateChange)
        saveAsFileName = String.Empty

        normalFont = lblActivity.Font
        largeFont = New Font(normalFont.FontFamily, 14.25!, FontStyle.Bold)
        silenceFont = lblSilence.Font
        slimFont = New Font(normalFont.FontFamily, 6.75!, FontStyle.Bold)
        ' Slim mode keeps the title strip, the wave display and the transport buttons.
        slimSize = New Size(600, 180)
        slimSizeHighDpi = New Size(750, 225)

        ' The designer leaves the form transparent (Opacity 0); Load shows it when start-up is done.
        KeyPreview = True
        AddHandler Load, AddressOf frmMain_LoadOnce
        AddHandler FormClosing, AddressOf frmMain_FormClosing
        AddHandler ResizeEnd, AddressOf frmMain_ResizeEnd
        ' The form's background is the gradient; Panel1 is transparent over it.
        AddHandler Paint, AddressOf gradientPaint
        AddHandler KeyDown, AddressOf frmMain_KeyDown
        AddHandler MouseWheel, AddressOf frmMain_MouseWheel
    End Sub

    ''' <summary>
    ''' Mono raises Load again when the window is re-created (ShowInTaskbar during start): the start
    ''' runs once, just after Load, since a window Mono re-creates within Load stays on screen as an
    ''' empty copy.
    ''' </summary>
    Private Sub frmMain_LoadOnce(ByVal sender As Object, ByVal e As EventArgs)
        RemoveHandler Load, AddressOf frmMain_LoadOnce
        BeginInvoke(New EventHandler(AddressOf frmMain_Load), sender, e)
    End Sub

End Class
