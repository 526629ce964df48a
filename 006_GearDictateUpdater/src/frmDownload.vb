Imports System.IO
Imports System.Net
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Text

''' <summary>
''' Runs the update flow in three panels. The wait panel shows while another instance is running.
''' The prompt panel offers install or save. The progress panel covers the download, and its
''' completion either runs the file, closes the form, or turns the two buttons into Run and Open
''' Folder.
''' </summary>
Public Class frmDownload

    ''' <summary>
    ''' Set only when a download finishes without error or cancellation. It decides the DialogResult
    ''' and what the two buttons do afterwards.
    ''' </summary>
    Dim bDownloaded As Boolean = False
    ''' <summary>
    ''' Stays true from StartDownloading until a completion that was not cancelled, so FormClosing
    ''' knows to call CancelAsync.
    ''' </summary>
    Dim bDownloading As Boolean = False
    ''' <summary>
    ''' True while Timer1 polls for another running instance.
    ''' </summary>
    Dim bWaiting As Boolean = False
    ''' <summary>
    ''' Started just before DownloadFileAsync so that DisplayTimeLeft can compute an average rate
    ''' over the whole transfer.
    ''' </summary>
    Dim cStopWatch As Stopwatch = Nothing
    ''' <summary>
    ''' Holds the download target: a file in the temp folder for Install, or the path picked in the
    ''' save dialog.
    ''' </summary>
    Dim sLocalFile As String = ""

    Private WithEvents cDownloadClient As New WebClient

    Private _DownloadUri As New Uri("http://downloads.example/geardictate/gd4.msi")
    Private _DownloadFile As String = "gd4.msi"

    Private _VersionUri As New Uri("http://downloads.example/geardictate/gd4_version.txt")

    Public WriteOnly Property DownloadUri() As Uri
        Set(ByVal value As Uri)
            _DownloadUri = value
            ' The file name is the last URI segment in lower case. For example, ".../Setup.MSI"
            ' gives "setup.msi", which is then used as the temp file name, the default save name
            ' and the captions.
            _DownloadFile = value.Segments(value.Segments.Length - 1).ToLower
        End Set
    End Property

    Public WriteOnly Property VersionFile() As Uri
        Set(ByVal value As Uri)
            _VersionUri = value
        End Set
    End Property

    ''' <summary>
    ''' A pending download is cancelled, and the caller gets OK only if a download completed.
    ''' </summary>
    Private Sub frmDownload_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bDownloading Then
            cDownloadClient.CancelAsync()
        End If

        If bDownloaded Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub frmDownload_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Fetches the version synchronously during Load, so the form appears only after the
        ' request returns or fails.
        lblVersion.Text = GetVersion()

        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments

        Dim bInstanceRunning As Boolean = False

        Using cInstance As New CAppInstance
            bInstanceRunning = cInstance.InstanceRunning()
        End Using

        ' While an instance is running, the form sits 10 pixels in from the bottom-right corner of
        ' the working area, hides both action buttons, and lets Timer1 poll.
        If bInstanceRunning Then
            Me.Left = My.Computer.Screen.WorkingArea.Right - Me.Width - 10
            Me.Top = My.Computer.Screen.WorkingArea.Bottom - Me.Height - 10
            Me.btnInstall.Visible = False
            Me.btnSaveToFolder.Visible = False
            panelWait.BringToFront()
            bWaiting = True
            Timer1.Enabled = True
        Else
            Me.Left = My.Computer.Screen.WorkingArea.Width / 2 - Me.Width / 2
            Me.Top = My.Computer.Screen.WorkingArea.Height / 2 - Me.Height / 2
            panelPrompt.BringToFront()
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Stops polling so that no Tick runs during the close.
        If bWaiting Then Timer1.Enabled = False
        Me.Close()
    End Sub

    Private Sub btnInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInstall.Click

        ' After a download, this button reads Run and launches the downloaded file instead of
        ' downloading again.
        If bDownloaded Then
            StartFile(sLocalFile)
            Close()
        Else
            ' A disabled chkClose marks the install path. On completion, the handler then runs the
            ' file and closes without consulting the checkbox.
            chkClose.Enabled = False
            sLocalFile = Path.Combine(Path.GetTempPath, _DownloadFile)
            StartDownloading()
        End If

    End Sub

    Private Sub btnSaveToFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveToFolder.Click

        If bDownloaded Then
            StartFile(Path.GetDirectoryName(sLocalFile))
        Else
            Me.SaveFileDialog1.FileName = _DownloadFile
            ' The download starts only if the user confirmed the dialog with a non-empty name.
            If Me.SaveFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK AndAlso SaveFileDialog1.FileName.Length > 0 Then
                chkClose.Enabled = True
                sLocalFile = SaveFileDialog1.FileName
                StartDownloading()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The cancelled case comes from FormClosing, so it is ignored and the form is left to finish
    ''' closing.
    ''' </summary>
    Private Sub cDownloadClient_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles cDownloadClient.DownloadFileCompleted

        cStopWatch.Stop()

        If e.Cancelled = False Then
            bDownloading = False
            If e.Error IsNot Nothing Then
                ' The inner exception, when present, usually carries the more specific network or
                ' file error.
                If e.Error.InnerException IsNot Nothing Then
                    MessageBox.Show(e.Error.InnerException.Message)
                Else
                    MessageBox.Show(e.Error.Message)
                End If
                Me.Close()
            Else
                ' Runs before the file is launched or offered to the user.
                KillGdServer()

                bDownloaded = True
                lblTime.Text = "Completed"
                lblTime.Refresh()

                ' An enabled chkClose means the save path was taken. Then the checkbox decides
                ' between closing and re-enabling Run and Open Folder.
                If chkClose.Enabled Then
                    If chkClose.Checked Then
                        Me.Close()
                    Else
                        btnInstall.Enabled = True
                        btnSaveToFolder.Enabled = True
                        System.Media.SystemSounds.Asterisk.Play()
                    End If
                Else
                    StartFile(sLocalFile)
                    Close()
                End If
            End If
        End If
    End Sub

    Private Sub cDownloadClient_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles cDownloadClient.DownloadProgressChanged

        Me.Text = e.ProgressPercentage.ToString & "% of " & _DownloadFile & " from downloads.example Completed"
        ProgressBar1.Value = e.ProgressPercentage
        ProgressBar1.Refresh()
        DisplayTimeLeft(e.BytesReceived, e.TotalBytesToReceive)

    End Sub

    Private Sub DisplayTimeLeft(ByVal lBytesReceived As Long, ByVal lTotalBytesToReceive As Long)

        If lBytesReceived = 0 Then Return ' no rate yet to divide by
        Dim doWrittenKB As Double = lBytesReceived / 1024
        Dim doWrittenMB As Double = doWrittenKB / 1024
        Dim doTotalBytesKB As Double = lTotalBytesToReceive / 1024
        Dim doTotalBytesMB As Double = doTotalBytesKB / 1024
        ' The rate is an average since the start. For example, 2,097,152 bytes in 4000 ms gives
        ' 524.288 bytes/ms. With 10,485,760 bytes total, 16000 ms remain, so the label shows "16
        ' sec (2MB of 10MB received)" and the rate shows 512KB/sec.
        Dim doBytesPerMs As Double = lBytesReceived / cStopWatch.ElapsedMilliseconds

        Dim doBytesLeft As Double = lTotalBytesToReceive - lBytesReceived
        Dim doMsLeft As Double = doBytesLeft / doBytesPerMs
        Dim remaining As TimeSpan = TimeSpan.FromMilliseconds(doMsLeft)

        Dim sb As New StringBuilder

        ' Minutes and Seconds are TimeSpan components, so 90 seconds shows as "1 min 30 sec".
        If remaining.TotalSeconds > 60 Then
            sb.Append(remaining.Minutes.ToString & " min ")
        End If

        sb.Append(remaining.Seconds.ToString & " sec (")

        ' Sizes switch from KB to MB once they reach 1 MB, rounded to one decimal.
        If doWrittenMB >= 1 Then
            sb.Append(Math.Round(doWrittenMB, 1) & "MB")
        Else
            sb.Append(Math.Round(doWrittenKB, 1) & "KB")
        End If

        sb.Append(" of ")

        If doTotalBytesMB >= 1 Then
            sb.Append(Math.Round(doTotalBytesMB, 1) & "MB")
        Else
            sb.Append(Math.Round(doTotalBytesKB, 1) & "KB")
        End If

        sb.Append(" received)")

        lblTime.Text = sb.ToString
        lblTime.Refresh()

        ' Compute the average transfer rate of the download 
        Me.lblXferRate.Text = Math.Round(doBytesPerMs * 1000 / 1024, 0) & "KB/sec"
        lblXferRate.Refresh()

    End Sub

    ''' <summary>
    ''' Returns the whole text of the version resource. On any failure it returns the exception
    ''' message in parentheses, so the label shows the reason instead of a version.
    ''' </summary>
    Private Function GetVersion() As String
        Try 'Get the version from the service
            Using webClient As New WebClient()
                Using reader As New StreamReader(webClient.OpenRead(_VersionUri))
                    Dim versionText As String = reader.ReadToEnd
                    reader.Close()
                    Return versionText
                End Using
            End Using
        Catch ex As Exception
            Return "(" & ex.Message & ")"
        End Try

    End Function

    Private Sub KillGdServer()

        'This sub will kill the GdServer Process if it is running.
        'This process would be running from an older version.  It should
        'be killed if it is around.

        Dim AllPs() As Process

        Try
            ' The name has no extension. Only the first matching process is killed, and any
            ' failure is swallowed.
            AllPs = Process.GetProcessesByName("gdftserver")

            If AllPs.Length > 0 Then
                AllPs(0).Kill()
            End If

        Catch
            'Don't care about errors.
        End Try

    End Sub

    Private Sub StartFile(ByVal sFile As String)
        Try ' the shell may not open the installer or the folder
            ' The shell opens the path by association, so an installer file launches and a folder
            ' opens in a file window.
            Process.Start(sFile)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub StartDownloading()

        lblFileInfo.Text = String.Format("{0} from downloads.example", _DownloadFile)

        ' A case-insensitive prefix test against the temp folder decides whether to show the path
        ' or just "Temporary File".
        If sLocalFile.ToLower.StartsWith(My.Computer.FileSystem.SpecialDirectories.Temp.ToLower) Then
            lblLocation.Text = "Temporary File"
        Else
            lblLocation.Text = sLocalFile
        End If

        lblLocation.Refresh()

        panelProgress.BringToFront()

        ' Both buttons are relabelled for their post-download roles but stay disabled until
        ' completion. On the install path they are never re-enabled, because the form closes.
        btnInstall.Text = "&Run"
        btnInstall.Enabled = False
        btnInstall.Refresh()

        btnSaveToFolder.Text = "&Open Folder"
        btnSaveToFolder.Enabled = False
        btnSaveToFolder.Refresh()

        bDownloading = True
        ' Sends the current Windows user's credentials if the server asks for authentication.
        cDownloadClient.UseDefaultCredentials = True

        cStopWatch = Stopwatch.StartNew
        cDownloadClient.DownloadFileAsync(_DownloadUri, sLocalFile)

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim bInstanceRunning As Boolean = False

        Using cInstance As New CAppInstance
            bInstanceRunning = cInstance.InstanceRunning()
        End Using

        ' Once no instance is running, polling stops and the form returns to the centred prompt
        ' layout that Load uses when no instance is found.
        If bInstanceRunning = False Then
            Timer1.Enabled = False
            Me.Left = My.Computer.Screen.WorkingArea.Width / 2 - Me.Width / 2
            Me.Top = My.Computer.Screen.WorkingArea.Height / 2 - Me.Height / 2
            panelPrompt.BringToFront()
            btnInstall.Visible = True
            btnSaveToFolder.Visible = True
            bWaiting = False
        End If

    End Sub
End Class
