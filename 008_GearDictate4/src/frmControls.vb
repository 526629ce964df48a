''' <summary>
''' A settings form for silence detection and microphone and speaker volume, with values held in
''' CCurrent. Load copies CCurrent into the controls, and each later change raises
''' SilenceDetectionChanged or VolumeChanged so listeners can preview it live. Closing either writes
''' the controls back into CCurrent and saves the configuration, or re-raises CCurrent's unchanged
''' values for each group the user touched, so previews are reverted. IsLoaded, the two dirty flags,
''' IsSaved and IsCancelled are the shared state that decides which path closing takes.
''' </summary>
Public Class frmControls
    Dim IsCancelled As Boolean = False
    Dim IsClosing As Boolean = False
    Dim IsLoaded As Boolean = False
    Dim IsSaved As Boolean = False
    Dim IsSilenceDirty As Boolean = False
    Dim IsVolumeDirty As Boolean = False
    Public Event SilenceDetectionChanged(ByVal SilenceDetected As Boolean, ByVal SilenceThreshold As Short, ByVal SilenceMinLength As Integer, ByVal VarEnabled As Boolean)
    Public Event VolumeChanged(ByVal MicrophoneVolume As Short, ByVal SpeakerVolume As Short)

    Private Sub frmControls_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The closing logic runs at most once per form instance.
        If Not IsClosing Then
            IsClosing = True
            ' Only closes that bypass both buttons, such as the title-bar close box, reach this
            ' prompt, and only after a change.
            If Not IsSaved And Not IsCancelled And (IsSilenceDirty Or IsVolumeDirty) Then
                IsSaved = (MessageBox.Show("Do you wish to save your changes to the audio controls?", "Save Changes", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
                If IsSaved Then
                    Call SaveChanges()
                End If
            End If
            If IsSaved Then
                SystemConfig.SaveDefaultConfiguration()
                If CConfig.bAudit Then ApplicationTrace.ToLog("Audio Controls Changed by " & CCurrent.UserName)
            Else
                ' Listeners received preview values, so sending CCurrent's stored values undoes
                ' the preview for each group that changed.
                If IsSilenceDirty Then RaiseEvent SilenceDetectionChanged(CCurrent.EnableSilenceDetection, CCurrent.SilenceThreshold, CCurrent.SilenceMinLength, CCurrent.EnableVAR)
                If IsVolumeDirty Then RaiseEvent VolumeChanged(CCurrent.MicrophoneVolume, CCurrent.SpeakerVolume)
            End If
        End If
    End Sub

    Private Sub frmControls_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-cursor behaviour, so only the help topic is shown.
        e.Cancel = True
        DisplayHelp.ShowHelp("Help_AudioControls")
    End Sub

    Private Sub frmControls_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With CCurrent
            chkEnableSilenceDetection.Checked = .EnableSilenceDetection
            ' The threshold is stored on a 0 to 32767 scale and shown as a percentage, so 16384
            ' becomes 50.
            SilenceThresholdRamp.Value = CInt(.SilenceThreshold / 32767.0R * 100.0R)
            ' Milliseconds become seconds, so 1500 shows as 1.5.
            nudSilentLength.Value = CDec(.SilenceMinLength / 1000.0R)
            chkEnableVAR.Checked = .EnableVAR
            ' Positions are volume divided by 5, which can lose detail: 12 gives 2.4, which rounds
            ' to 2 and saves back as 10.
            MicVolume.Position = CInt(.MicrophoneVolume / 5)
            SpeakerVolume.Position = CInt(.SpeakerVolume / 5)
        End With
        ' This is set last, so change events fired by the assignments above neither raise events
        ' nor mark anything dirty.
        IsLoaded = True
    End Sub

    Private Sub chkEnableSilenceDetection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableSilenceDetection.CheckedChanged
        ' VAR options are editable only while silence detection is on.
        gbxVAR.Enabled = chkEnableSilenceDetection.Checked
        Call RaiseSilenceDetectionChange()
    End Sub
    Private Sub chkEnableVAR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableVAR.CheckedChanged
        Call RaiseSilenceDetectionChange()
    End Sub
    Private Sub SilenceThresholdRamp_RampValueChange(ByVal value As System.Single) Handles SilenceThresholdRamp.RampValueChange
        Call RaiseSilenceDetectionChange()
    End Sub
    Private Sub nudSilentLength_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSilentLength.ValueChanged
        Call RaiseSilenceDetectionChange()
    End Sub

    ''' <summary>
    ''' One handler serves both bars, so it ignores the bar argument and reports both positions.
    ''' </summary>
    Private Function MicVolume_OnUserVolumeChange(ByVal bar As Integer) As Boolean Handles SpeakerVolume.OnUserVolumeChange, MicVolume.OnUserVolumeChange
        If IsLoaded Then
            IsVolumeDirty = True
            RaiseEvent VolumeChanged(CShort(MicVolume.Position * 5), CShort(SpeakerVolume.Position * 5))
        End If
        Return True
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Call SaveChanges()
        ' With IsSaved set, FormClosing skips the prompt and persists the configuration.
        IsSaved = True
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' With IsCancelled set and IsSaved false, closing skips the prompt and reverts any
        ' previewed groups.
        IsCancelled = True
        Me.Close()
    End Sub

    Private Sub RaiseSilenceDetectionChange()
        If IsLoaded Then
            IsSilenceDirty = True
            ' This is the reverse of the Load scaling: 50 percent gives 16383.5, which CShort
            ' rounds to 16384, and 1.5 seconds gives 1500 ms.
            RaiseEvent SilenceDetectionChanged(chkEnableSilenceDetection.Checked, CShort(SilenceThresholdRamp.Value / 100.0R * 32767.0R), CInt(CDbl(nudSilentLength.Value) * 1000.0R), chkEnableVAR.Checked)
        End If
    End Sub
    ''' <summary>
    ''' This updates CCurrent only; writing to disk happens in FormClosing.
    ''' </summary>
    Private Sub SaveChanges()
        With CCurrent
            .EnableSilenceDetection = chkEnableSilenceDetection.Checked
            .SilenceThreshold = CShort(SilenceThresholdRamp.Value / 100.0R * 32767.0R)
            .SilenceMinLength = CInt(CDbl(nudSilentLength.Value) * 1000.0R)
            .EnableVAR = chkEnableVAR.Checked
            .MicrophoneVolume = CShort(MicVolume.Position * 5)
            .SpeakerVolume = CShort(SpeakerVolume.Position * 5)
        End With
    End Sub

    Private Sub lblVideo_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblVideo.LinkClicked
        ' The video opens in whatever application the system associates with it, and the link is
        ' marked visited either way.
        If IO.File.Exists(ResourcePath & "\Help\Video\ac.avi") Then
            System.Diagnostics.Process.Start(ResourcePath & "\Help\Video\ac.avi")
        Else
            MessageBox.Show("Silence Detection video is not included in this installation", "Missing Video", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        e.Link.Visited = True
    End Sub

End Class
