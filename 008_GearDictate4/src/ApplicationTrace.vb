Option Strict On
Option Explicit On 

Imports System
Imports System.Diagnostics
Imports System.IO

''' <summary>
''' Holds a named mutex so that only one copy runs per Windows user. Dispose it on exit to release
''' the lock.
''' </summary>
Public Class CAppInstance
    Implements IDisposable

    Private Const _globalID As String = "{358C6A8D-CDAF-4597-9A7B-7B3074FC2808}"

    Private _mutex As System.Threading.Mutex
    Private disposed As Boolean = False

    ''' <summary>
    ''' Returns True when a process of the same user already holds the mutex. When it returns False,
    ''' this instance owns the mutex until Dispose.
    ''' </summary>
    Public Function InstanceRunning() As Boolean
        Dim created As Boolean
        ' mutex name must include the username - otherwise will only allow one User to Run GearDictate
        _mutex = New System.Threading.Mutex(True, String.Format("{0}_{1}", _globalID, Environment.UserName), created)
        ' A handle to an existing mutex does not own it, so it is closed at once and Dispose has
        ' nothing to release.
        If Not created Then
            _mutex.Close()
            _mutex = Nothing
        End If
        Return Not created
    End Function
#Region " IDisposable Support "
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Private Sub Dispose(ByVal disposing As Boolean)
        Try
            ' wrap in try catch block to trap any error
            ' if app is explicitly closing
            If Not disposed Then
                If (disposing) AndAlso _mutex IsNot Nothing Then
                    ' release our lock on the mutex
                    _mutex.ReleaseMutex()
                    _mutex.Close()
                    _mutex = Nothing
                End If

                ' set disposed flag so that it will only execute once
                disposed = True
            End If
        Catch
            ' ignore any error - mainly Abandon errors, 
            ' because we want it to die or else!
        End Try
    End Sub
#End Region

End Class
''' <summary>
''' Writes messages to the Windows Application event log and to a daily text file in the Logs
''' folder.
''' </summary>
Friend Class ApplicationTrace
    Private Const _eventSourceName As String = "GearDictate 4"
    Private Const _systemEventLog As String = "Application"
    Public Shared ApplicationTracePath As String = Definitions.AppPath + "\Logs"

    Public Shared Sub Write(ByVal message As String, ByVal EntryType As EventLogEntryType)
        Try
            ' Creating an event source needs administrator rights. If this throws, Finally still
            ' writes the text log and the exception then reaches the caller.
            If Not (EventLog.SourceExists(_eventSourceName)) Then
                EventLog.CreateEventSource(_eventSourceName, _systemEventLog)
            End If
            Using log As New EventLog(_systemEventLog)
                log.Source = _eventSourceName
                log.WriteEntry(message, EntryType)
            End Using
        Finally
            ToLog(message)
        End Try
    End Sub

    Public Shared Sub ToLog(ByRef message As String)
        Try
            If Not Directory.Exists(ApplicationTracePath) Then
                Directory.CreateDirectory(ApplicationTracePath)
            End If
            ' One file per day, named from the month abbreviation, day and four-digit year.
            ' FileShare.ReadWrite lets a viewer or another writer keep the file open.
            Using sw As New StreamWriter(File.Open(String.Format("{0}\{1}.txt", ApplicationTracePath, Format(Now, "MMMddyyyy")), FileMode.Append, FileAccess.Write, FileShare.ReadWrite))
                sw.WriteLine(DateTime.Now.TimeOfDay.ToString & " " & message)
                sw.Close()
            End Using
        Catch
        Finally
            ' Trace output happens even when the file write failed.
            Trace.WriteLine(message)
        End Try
    End Sub
    Public Shared Sub ToLogandDisplay(ByRef message As String)
        ToLog(message)
        Windows.Forms.MessageBox.Show(message, "Warning", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
    End Sub
    ''' <summary>
    ''' Opens a file, folder or page in the program Windows gives it. One that cannot be started (Mono
    ''' has none) is logged, as ViewTodaysLogs does, and the program goes on.
    ''' </summary>
    Public Shared Sub StartProcess(ByVal fileName As String, Optional ByVal arguments As String = "")
        Try
            System.Diagnostics.Process.Start(fileName, arguments)
        Catch ex As Exception
            ToLog(ex.ToString)
        End Try
    End Sub
    Public Shared Sub ViewTodaysLogs()
        Try
            ' Uses the same name format as ToLog, so only the current day's file opens. Nothing
            ' happens if nothing was logged today.
            Dim l As String = String.Format("{0}\{1}.txt", ApplicationTracePath, Format(Now, "MMMddyyyy"))
            If File.Exists(l) Then
                System.Diagnostics.Process.Start("notepad.exe", l)
            End If
        Catch ex As Exception
            ToLog(ex.ToString)
        End Try
    End Sub
End Class
