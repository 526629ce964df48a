Imports System.IO

''' <summary>
''' The link to the transfer daemon (GDftServer, a COM server program) and the routes it sends
''' completed dictations on.
''' </summary>
Module GDHelper
    ''' <summary>Route names from the route wizard; route n (Definitions.Boundry) is Routes(n - 1).</summary>
    Public Routes As String() = New String() {}

    Public Sub GetRoutes(ByVal RouteNames As String())
        Routes = If(RouteNames, New String() {})
    End Sub

    ''' <summary>Shows the daemon's window when the configuration says always display it.</summary>
    Public Sub StartDaemon()
        If CConfig.bDisplayDaemon AndAlso GDService IsNot Nothing Then GDService.DisplayWindow()
    End Sub

    Public Sub HideDaemonInterface()
        If GDService IsNot Nothing Then GDService.HideWindow()
    End Sub

    ''' <summary>After a configuration change: the daemon's window follows bDisplayDaemon.</summary>
    Public Sub ResetDaemon()
        If CConfig.bDisplayDaemon Then StartDaemon() Else HideDaemonInterface()
    End Sub

    ''' <summary>Registers the daemon's COM classes by running it with /regserver.</summary>
    Public Sub RegisterClassObjects()
        Dim sExe As String = Path.Combine(Application.StartupPath, "GDftServer.exe")
        If File.Exists(sExe) Then Process.Start(sExe, "/regserver").WaitForExit(30000)
    End Sub

    ''' <summary>Identifies this installation in a key request (frmCreateKey).</summary>
    Public Function GetProgramID() As String
        Return "GearDictate4:" & Environment.MachineName
    End Function
End Module
