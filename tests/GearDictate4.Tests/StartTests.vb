Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices
Imports GearDictate4

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The program's first start, and the demo trial that guards every dictation.</summary>

Public Class StartTests

    ''' <summary>
    ''' Gives each test its own empty folder in the temp directory, named with a new GUID so tests
    ''' do not see each other's files. It points Definitions.AppPath at the folder and replaces
    ''' CConfig with a new SystemConfig, so no users or settings carry over from an earlier test.
    ''' </summary>
    Friend Shared Function NewAppPath() As String
        Dim p As String = Path.Combine(Path.GetTempPath(), "gd4test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(p)
        Definitions.AppPath = p
        Definitions.CConfig = New SystemConfig()
        Return p
    End Function

    <Fact>
    Public Sub FirstStartOffersTheDemoTakesTheFirstUserAndOpensTheirDictation()
        Dim p As String = NewAppPath()
        ' The start takes the program's folder from My.Application.Info: a copy of the program in p.
        File.Copy(GetType(frmMain).Assembly.Location, Path.Combine(p, "GearDictate4.exe"))
        ' ApplicationBase keeps its AssemblyInfo in the private m_AssemblyInfo field, so
        ' reflection overwrites it with info for the copied executable. The Finally block sets the
        ' field back to Nothing so the substitution ends with this test.
        Dim info As FieldInfo = GetType(ApplicationBase).GetField("m_AssemblyInfo", BindingFlags.NonPublic Or BindingFlags.Instance)
        info.SetValue(GearDictate4.My.MyProject.Application, New AssemblyInfo(Assembly.LoadFile(Path.Combine(p, "GearDictate4.exe"))))
        Try
            ' Both answers are queued on timers before frmMain is shown, because the start raises
            ' these dialogs modally. The wizard callback fills in a user whose password and
            ' confirmation match, so OK is accepted.
            WindowTests.Answer("frmRegister", "btnContinue")
            WindowTests.Answer("frmWizard", "btnOK", Sub(f)
                                                         Dim w As frmWizard = f
                                                         w.txtUserName.Text = "Bob"
                                                         w.txtUserID.Text = "5"
                                                         w.txtPassword.Text = "pw"
                                                         w.txtReEnterPassword.Text = "pw"
                                                     End Sub)
            Using frm As New frmMain
                frm.Show()
                Application.DoEvents()
                Dim saved As New SystemConfig()
                SystemConfig.ReadConfiguration(saved)
                ' The configuration is read back from disk, not from CConfig, so this proves the
                ' wizard's single user was saved with the entered name, id and password.
                Assert.Equal("Bob|5|pw", String.Join("|", saved.CUser.Select(Function(u) u.UserName & "|" & u.UserID & "|" & u.UserPass)))
                ' The open dictation must be the only file in the new user's InProcess folder.
                ' Backslashes in FileName are turned into forward slashes to match the paths
                ' GetFiles returns here.
                Assert.Equal(frm.StudioControl1.FileName.Replace("\", "/"), Assert.Single(Directory.GetFiles(Path.Combine(p, "InProcess", "Bob"))))
                Assert.Equal(1.0, frm.Opacity)
                frm.Close()
            End Using
        Finally
            info.SetValue(GearDictate4.My.MyProject.Application, Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub TrialRunsFromTheFirstDemoStartAndEndsForGood()
        Dim p As String = NewAppPath()
        Assert.False(Registration.ReadHASP())
        ' No hardware key is found, so the demo trial decides. The second call reads back the
        ' trial file the first one left and must still pass.
        Assert.True(Registration.CheckRegInfo())
        Assert.True(Registration.CheckRegInfo())
        Dim trial As String = Path.Combine(p, "GearDictate.trial")

        ' a changed file ends it
        Dim good As String = File.ReadAllText(trial)
        ' Dropping one character from the encoded text makes it fail its check.
        File.WriteAllText(trial, good.Substring(1))
        Assert.False(Registration.CheckRegInfo())

        ' started more than TrialDays ago
        Dim start As Long = Date.UtcNow.AddDays(-(Registration.TrialDays + 1)).Ticks
        ' Builds a well-formed record with Registration's own encoding: start ticks twice, their
        ' StringCode, then Encode. Only the age is out of range, and checking twice shows the
        ' trial stays ended.
        Dim data As String = start & "|" & start
        File.WriteAllText(trial, Registration.Encode(data & "|" & Registration.StringCode(data)))
        Assert.False(Registration.CheckRegInfo())
        Assert.False(Registration.CheckRegInfo())

        ' removed once users exist
        File.Delete(trial)
        ' Once a user exists, a missing trial file fails the check instead of starting a new
        ' trial.
        CConfig.CUser.Add(New UserConfig(True))
        Assert.False(Registration.CheckRegInfo())
    End Sub

End Class
