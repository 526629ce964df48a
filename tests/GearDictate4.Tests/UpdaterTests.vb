Imports System.Reflection
Imports GearDictateUpdater

''' <summary>The updater's frmDownload, fed local file addresses instead of the download site.</summary>
Public Class UpdaterTests

    ''' <summary>
    ''' Searches the whole control tree by name. Indexing the first match throws if there is none,
    ''' which fails the test.
    ''' </summary>
    Private Shared Function Ctl(ByVal f As Form, ByVal name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    ' Shows the form, clicks Install and pumps messages until it closes; message boxes it raises are closed and collected.
    Private Shared Function Install(ByVal f As frmDownload, ByVal messages As List(Of String)) As String
        f.Show()
        Dim version As String = Ctl(f, "lblVersion").Text
        ' Forms already open are remembered, so the timer closes and records only windows raised
        ' after the click, such as message boxes.
        Dim before As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        ' The timer ticks on the UI thread, both in the loop below and inside any modal message
        ' box's own loop, so it can close that box.
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each o As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If o IsNot f AndAlso Not before.Contains(o) Then messages.Add(o.Text) : o.Close()
                                   Next
                               End Sub
            t.Start()
            DirectCast(Ctl(f, "btnInstall"), Button).PerformClick()
            ' Waits at most ten seconds. The assertion after the loop turns a hang into a failure.
            Dim until As Date = Now.AddSeconds(10)
            While f.Visible AndAlso Now < until
                Application.DoEvents() : Threading.Thread.Sleep(10)
            End While
        End Using
        Assert.False(f.Visible)
        Return version
    End Function

    <Fact>
    Public Sub InstallShowsTheVersionDownloadsToTempAndStartsTheInstaller()
        ' A unique folder and file name keep this download from colliding with files from other
        ' runs in the temp directory.
        Dim dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "gd4upd-" & Guid.NewGuid().ToString("N"))).FullName
        Dim name As String = "gd4-" & Guid.NewGuid().ToString("N") & ".msi"
        ' The fixed seed gives the same 200000 bytes on every run, and the downloaded file must
        ' match them exactly.
        Dim bytes(199999) As Byte : Call New Random(3).NextBytes(bytes)
        File.WriteAllBytes(Path.Combine(dir, name), bytes)
        File.WriteAllText(Path.Combine(dir, "v.txt"), "4.1.0")
        Dim target As String = Path.Combine(Path.GetTempPath(), name)
        Dim messages As New List(Of String)
        ' File paths given as Uri make the form read the version and the installer from local
        ' disk.
        Using f As New frmDownload With {.DownloadUri = New Uri(Path.Combine(dir, name)), .VersionFile = New Uri(Path.Combine(dir, "v.txt"))}
            Assert.Equal("4.1.0", Install(f, messages))
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        ' The installer is saved to the temp directory under the same file name it had at its
        ' source.
        Assert.Equal(bytes, File.ReadAllBytes(target))
        ' Mono's shell cannot run a Windows installer: the updater says so and closes instead of dying
        Assert.Single(messages)
        File.Delete(target) : Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub MissingVersionAndDownloadAreReportedAndTheUpdaterCloses()
        ' The folder is never created, so both the version file and the installer are missing.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "gd4upd-" & Guid.NewGuid().ToString("N"))
        Dim messages As New List(Of String)
        Using f As New frmDownload With {.DownloadUri = New Uri(Path.Combine(dir, "gone.msi")), .VersionFile = New Uri(Path.Combine(dir, "v.txt"))}
            ' Without a version file the label shows text starting with "(" instead of a version.
            ' One message box appears, and the form closes with Cancel.
            Assert.StartsWith("(", Install(f, messages))
            Assert.Equal(DialogResult.Cancel, f.DialogResult)
        End Using
        Assert.Single(messages)
    End Sub

    <Fact>
    Public Sub TimeLeftBeforeTheFirstBytesDoesNotThrow()
        Using f As New frmDownload()
            Dim t As Type = GetType(frmDownload), flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
            ' No download runs, so the stopwatch the method reads is started by hand. The first
            ' call reports 0 of 1000 bytes, the case that must not throw. The second reports 500
            ' so a transfer rate is displayed.
            t.GetField("cStopWatch", flags).SetValue(f, Stopwatch.StartNew())
            t.GetMethod("DisplayTimeLeft", flags).Invoke(f, New Object() {0L, 1000L})
            t.GetMethod("DisplayTimeLeft", flags).Invoke(f, New Object() {500L, 1000L})
            Assert.EndsWith("KB/sec", Ctl(f, "lblXferRate").Text)
        End Using
    End Sub

End Class
