Imports GearDictate4

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>S1 and S2: the configuration the start reads, and the demo trial that guards every dictation.</summary>

Public Class StartTests

    Friend Shared Function NewAppPath() As String
        Dim p As String = Path.Combine(Path.GetTempPath(), "gd4test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(p)
        Definitions.AppPath = p
        Definitions.CConfig = New SystemConfig()
        Return p
    End Function

    <Fact>
    Public Sub ConfigurationComesBackFromItsFile()
        NewAppPath()
        Dim user As New UserConfig(True) With {.UserName = "Ann", .UserID = 7}
        user.UserPass = "s3cret"
        CConfig.CUser.Add(user)
        CConfig.iFootPedalType = 3
        CConfig.FPMap.Left = MapConstants.mpcRecord
        CConfig.szFileMapping = "<User Name>"
        SystemConfig.SaveDefaultConfiguration()
        Assert.DoesNotContain("s3cret", File.ReadAllText(Path.Combine(AppPath, "GearConfig.xml")))

        Dim read As New SystemConfig()
        SystemConfig.ReadConfiguration(read)
        Assert.Single(read.CUser)
        Assert.Equal("Ann", read.CUser(0).UserName)
        Assert.Equal("s3cret", read.CUser(0).UserPass)
        Assert.Equal(3, read.iFootPedalType)
        Assert.Equal(CInt(MapConstants.mpcRecord), read.FPMap.Left)
        Assert.Equal("<User Name>", read.szFileMapping)
    End Sub

    <Fact>
    Public Sub TrialRunsFromTheFirstDemoStartAndEndsForGood()
        Dim p As String = NewAppPath()
        Assert.False(Registration.ReadHASP())
        Assert.True(Registration.CheckRegInfo())
        Assert.True(Registration.CheckRegInfo())
        Dim trial As String = Path.Combine(p, "GearDictate.trial")

        ' a changed file ends it
        Dim good As String = File.ReadAllText(trial)
        File.WriteAllText(trial, good.Substring(1))
        Assert.False(Registration.CheckRegInfo())

        ' started more than TrialDays ago
        Dim start As Long = Date.UtcNow.AddDays(-(Registration.TrialDays + 1)).Ticks
        Dim data As String = start & "|" & start
        File.WriteAllText(trial, Registration.Encode(data & "|" & Registration.StringCode(data)))
        Assert.False(Registration.CheckRegInfo())
        Assert.False(Registration.CheckRegInfo())

        ' removed once users exist
        File.Delete(trial)
        CConfig.CUser.Add(New UserConfig(True))
        Assert.False(Registration.CheckRegInfo())
    End Sub

End Class
