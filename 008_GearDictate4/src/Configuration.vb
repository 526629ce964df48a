' Startup and disk helpers. The module forwards configuration loading and default saving to
' SystemConfig, checks free space on the application's drive, and creates the working folders
' under Definitions.AppPath. It also prunes old log files and temporary .wav files, and turns user
' text into strings usable as paths and file names. CreateDefFolders reads Definitions.CConfig and
' Definitions.CCurrent, so both must be set before it runs.
Option Strict On
Option Explicit On 

Imports System
Imports System.IO
Module Configuration
    Const szPathArchive As String = "\Archive"
    Const szPathComplete As String = "\Complete"
    Const szPathLogs As String = "\Logs"
    Const szPathProcess As String = "\InProcess"
    Const szPathTemplates As String = "\Templates\"

    ' frmMain calls these two without the class name.
    Public Sub ReadConfiguration(ByRef config As SystemConfig)
        SystemConfig.ReadConfiguration(config)
    End Sub

    Public Sub SaveDefaultConfiguration()
        SystemConfig.SaveDefaultConfiguration()
    End Sub

    ''' <summary>
    ''' This returns False only when the drive was measured and under 150 MB is free. A drive that
    ''' cannot be measured, or any exception, counts as enough space.
    ''' </summary>
    Public Function CheckFreeSpace() As Boolean
        Dim l As Long = 0, t As Long = 0
        Try
            If Not Configuration.GetDriveParams(Path.GetPathRoot(Definitions.AppPath), l, t) Then
                Return True
            End If
            If l < 150 Then
                Return False
            End If
        Catch ex As Exception
        End Try
        Return True
    End Function

    Private Function GetDriveParams(ByVal PathName As String, ByRef FreeSpace As Long, ByRef TotalSpace As Long) As Boolean
        Dim bRetVal As Boolean

        Try
            ' A root with no colon after its first character, such as a UNC share, is not
            ' measured. It reports 1 and 1 and returns False, which CheckFreeSpace treats as
            ' enough space.
            If PathName.IndexOf(":"c) <= 0 Then
                FreeSpace = 1
                TotalSpace = 1
                Return False
            End If
            Dim drive As New System.IO.DriveInfo(PathName)
            ' Bytes become megabytes: 157286400 / 1024 / 1024 = 150, and CLng rounds any fraction
            ' to the nearest whole number.
            FreeSpace = CLng(drive.TotalFreeSpace / 1024 / 1024)
            TotalSpace = CLng(drive.TotalSize / 1024 / 1024)
            drive = Nothing
            bRetVal = True
        Catch
            bRetVal = False
        End Try
        Return bRetVal
    End Function

    Public Sub CreateDefFolders()
        ' create default folders if they do not exist
        With My.Computer.FileSystem
            If Not (.DirectoryExists(Definitions.AppPath & szPathArchive)) Then
                .CreateDirectory(Definitions.AppPath & szPathArchive)
            End If

            If Not (.DirectoryExists(Definitions.AppPath & szPathComplete)) Then
                .CreateDirectory(Definitions.AppPath & szPathComplete)
            End If

            If Not (.DirectoryExists(Definitions.AppPath & szPathLogs)) Then
                .CreateDirectory(Definitions.AppPath & szPathLogs)
            End If

            If Not (.DirectoryExists(Definitions.AppPath & szPathProcess)) Then
                .CreateDirectory(Definitions.AppPath & szPathProcess)
            End If

            If Not (.DirectoryExists(Definitions.AppPath & szPathTemplates)) Then
                .CreateDirectory(Definitions.AppPath & szPathTemplates)
            End If

            ' An empty user template path means none is set, so nothing is created for it.
            If Definitions.CCurrent.UserTemplatePath.Length > 0 Then
                If Not (.DirectoryExists(Definitions.CCurrent.UserTemplatePath)) Then
                    .CreateDirectory(Definitions.CCurrent.UserTemplatePath)
                End If
            End If
        End With

        Dim sFile As String

        'remove old log files
        If Definitions.CConfig.iLogDays > 0 Then
            ' Listing is possible here because the Logs folder was created above; an iLogDays of
            ' zero or less keeps every log.
            Dim aFiles() As String = IO.Directory.GetFiles(Definitions.AppPath & szPathLogs, "*.txt")
            For Each sFile In aFiles
                ' DateDiff by Day counts day boundaries crossed since creation. With iLogDays 7, a
                ' log created eight days ago is deleted and one created seven days ago is kept.
                If DateDiff(DateInterval.Day, IO.File.GetCreationTime(sFile), Date.Now) > Definitions.CConfig.iLogDays Then
                    Try
                        ' A file that cannot be deleted, for example one still open, is skipped.
                        IO.File.Delete(sFile)
                    Catch
                    End Try
                End If
            Next
        End If
        ' remove temp files
        Dim aTemps() As String = IO.Directory.GetFiles(Path.GetTempPath, "????????-????-????-????-????????????.wav")
        ' Temp .wav files named in the GUID layout 8-4-4-4-12 are deleted once at least 24 hour
        ' boundaries have passed since their creation; failed deletes are ignored.
        For Each sFile In aTemps
            If DateDiff(DateInterval.Hour, IO.File.GetCreationTime(sFile), Date.Now) >= 24 Then
                Try
                    IO.File.Delete(sFile)
                Catch
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Because value is ByRef, the caller's variable gets the cleaned path even if directory
    ''' creation then fails. Failures are logged and shown in a message box rather than thrown.
    ''' </summary>
    Public Function CreateDirectorySafe(ByRef value As String) As Boolean
        Try
            value = GetDiskSafePathString(value)
            If Not (Directory.Exists(value)) Then
                Directory.CreateDirectory(value)
            End If
        Catch ex As Exception
            ApplicationTrace.ToLogandDisplay("CreateDirectorySafe: " & ex.Message)
        End Try
    End Function

    Public Function GetDiskSafePathString(ByVal value As String) As String
        ' Each invalid path character becomes an underscore, '?' is replaced as well, and outer
        ' spaces are trimmed, so " a|b? " becomes "a_b_".
        For Each c As Char In Path.GetInvalidPathChars()
            If value.Contains(c) Then
                value = value.Replace(c, "_")
            End If

            If value.Contains("?"c) Then
                value = value.Replace("?"c, "_")
            End If
        Next

        Return value.Trim(New Char() {" "c})
    End Function
    Public Function GetDiskSafeNameString(ByRef value As String) As String
        ' File-name rules also reject separators such as \ and /, so "a/b" becomes "a_b". The
        ' ByRef value is rewritten in place, but only the returned result is trimmed.
        For Each c As Char In Path.GetInvalidFileNameChars()
            If value.Contains(c) Then
                value = value.Replace(c, "_")
            End If
        Next

        Return value.Trim(New Char() {" "c})
    End Function

End Module
