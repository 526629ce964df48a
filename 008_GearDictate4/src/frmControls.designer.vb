<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmControls
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmControls))
        Me.chkEnableSilenceDetection = New System.Windows.Forms.CheckBox()
        Me.SpeakerVolume = New Velvavan.Gear.UI.GearVolumeAdjuster()
        Me.MicVolume = New Velvavan.Gear.UI.GearVolumeAdjuster()
        Me.lblSpeakerVolume = New System.Windows.Forms.Label()
        Me.lblMicVolume = New System.Windows.Forms.Label()
        Me.gbxVAR = New System.Windows.Forms.GroupBox()
        Me.chkEnableVAR = New System.Windows.Forms.CheckBox()
        Me.lblSilent = New System.Windows.Forms.Label()
        Me.lblSilenceThreshold = New System.Windows.Forms.Label()
        Me.SilenceThresholdRamp = New GearDictate4.Ramp()
        Me.lblSilenceSeconds = New System.Windows.Forms.Label()
        Me.nudSilentLength = New System.Windows.Forms.NumericUpDown()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblVideo = New System.Windows.Forms.LinkLabel()
        Me.gbxVAR.SuspendLayout()
        CType(Me.nudSilentLength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkEnableSilenceDetection
        '
        Me.chkEnableSilenceDetection.AutoSize = True
        Me.chkEnableSilenceDetection.Location = New System.Drawing.Point(13, 8)
        Me.chkEnableSilenceDetection.Name = "chkEnableSilenceDetection"
        Me.chkEnableSilenceDetection.Size = New System.Drawing.Size(167, 17)
        Me.chkEnableSilenceDetection.TabIndex = 0
        Me.chkEnableSilenceDetection.Text = "Enable Silence Detection"
        Me.chkEnableSilenceDetection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkEnableSilenceDetection.UseVisualStyleBackColor = True
        '
        'SpeakerVolume
        '
        Me.SpeakerVolume.BarBorderColor = System.Drawing.Color.Black
        Me.SpeakerVolume.BarCount = 20
        Me.SpeakerVolume.DrawBarBorder = True
        Me.SpeakerVolume.EndColor = System.Drawing.Color.Red
        Me.SpeakerVolume.Location = New System.Drawing.Point(420, 104)
        Me.SpeakerVolume.Name = "SpeakerVolume"
        Me.SpeakerVolume.PixelPadding = 2
        Me.SpeakerVolume.Position = 9
        Me.SpeakerVolume.Size = New System.Drawing.Size(158, 59)
        Me.SpeakerVolume.StartColor = System.Drawing.Color.Lime
        Me.SpeakerVolume.TabIndex = 5
        Me.SpeakerVolume.UseGradient = True
        '
        'MicVolume
        '
        Me.MicVolume.BarBorderColor = System.Drawing.Color.Black
        Me.MicVolume.BarCount = 20
        Me.MicVolume.DrawBarBorder = True
        Me.MicVolume.EndColor = System.Drawing.Color.Red
        Me.MicVolume.Location = New System.Drawing.Point(420, 17)
        Me.MicVolume.Name = "MicVolume"
        Me.MicVolume.PixelPadding = 2
        Me.MicVolume.Position = 9
        Me.MicVolume.Size = New System.Drawing.Size(158, 59)
        Me.MicVolume.StartColor = System.Drawing.Color.Lime
        Me.MicVolume.TabIndex = 3
        Me.MicVolume.UseGradient = True
        '
        'lblSpeakerVolume
        '
        Me.lblSpeakerVolume.AutoSize = True
        Me.lblSpeakerVolume.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpeakerVolume.Location = New System.Drawing.Point(418, 99)
        Me.lblSpeakerVolume.Name = "lblSpeakerVolume"
        Me.lblSpeakerVolume.Size = New System.Drawing.Size(102, 13)
        Me.lblSpeakerVolume.TabIndex = 4
        Me.lblSpeakerVolume.Text = "Speaker Volume"
        '
        'lblMicVolume
        '
        Me.lblMicVolume.AutoSize = True
        Me.lblMicVolume.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMicVolume.Location = New System.Drawing.Point(417, 9)
        Me.lblMicVolume.Name = "lblMicVolume"
        Me.lblMicVolume.Size = New System.Drawing.Size(119, 13)
        Me.lblMicVolume.TabIndex = 2
        Me.lblMicVolume.Text = "Microphone Volume"
        '
        'gbxVAR
        '
        Me.gbxVAR.Controls.Add(Me.chkEnableVAR)
        Me.gbxVAR.Controls.Add(Me.lblSilent)
        Me.gbxVAR.Controls.Add(Me.lblSilenceThreshold)
        Me.gbxVAR.Controls.Add(Me.SilenceThresholdRamp)
        Me.gbxVAR.Controls.Add(Me.lblSilenceSeconds)
        Me.gbxVAR.Controls.Add(Me.nudSilentLength)
        Me.gbxVAR.Enabled = False
        Me.gbxVAR.Location = New System.Drawing.Point(5, 9)
        Me.gbxVAR.Name = "gbxVAR"
        Me.gbxVAR.Size = New System.Drawing.Size(398, 115)
        Me.gbxVAR.TabIndex = 1
        Me.gbxVAR.TabStop = False
        '
        'chkEnableVAR
        '
        Me.chkEnableVAR.AutoSize = True
        Me.chkEnableVAR.Location = New System.Drawing.Point(8, 91)
        Me.chkEnableVAR.Name = "chkEnableVAR"
        Me.chkEnableVAR.Size = New System.Drawing.Size(325, 17)
        Me.chkEnableVAR.TabIndex = 5
        Me.chkEnableVAR.Text = "Enable Voice Activated Recording for New Dictations"
        Me.chkEnableVAR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkEnableVAR.UseVisualStyleBackColor = True
        '
        'lblSilent
        '
        Me.lblSilent.AutoSize = True
        Me.lblSilent.Location = New System.Drawing.Point(218, 19)
        Me.lblSilent.Name = "lblSilent"
        Me.lblSilent.Size = New System.Drawing.Size(169, 39)
        Me.lblSilent.TabIndex = 2
        Me.lblSilent.Text = "When recording has started," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "stop recording when silence" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "is detect" & _
            "ed over"
        Me.lblSilent.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSilenceThreshold
        '
        Me.lblSilenceThreshold.AutoSize = True
        Me.lblSilenceThreshold.Location = New System.Drawing.Point(40, 19)
        Me.lblSilenceThreshold.Name = "lblSilenceThreshold"
        Me.lblSilenceThreshold.Size = New System.Drawing.Size(108, 13)
        Me.lblSilenceThreshold.TabIndex = 0
        Me.lblSilenceThreshold.Text = "Silence Threshold"
        '
        'SilenceThresholdRamp
        '
        Me.SilenceThresholdRamp.ColorGradientHigh = System.Drawing.Color.DarkGray
        Me.SilenceThresholdRamp.ColorGradientLow = System.Drawing.Color.Black
        Me.SilenceThresholdRamp.CornerRadius = 4
        Me.SilenceThresholdRamp.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.SilenceThresholdRamp.Location = New System.Drawing.Point(8, 35)
        Me.SilenceThresholdRamp.Name = "SilenceThresholdRamp"
        Me.SilenceThresholdRamp.Size = New System.Drawing.Size(189, 42)
        Me.SilenceThresholdRamp.TabIndex = 1
        Me.SilenceThresholdRamp.Value = 0
        '
        'lblSilenceSeconds
        '
        Me.lblSilenceSeconds.AutoSize = True
        Me.lblSilenceSeconds.Location = New System.Drawing.Point(324, 62)
        Me.lblSilenceSeconds.Name = "lblSilenceSeconds"
        Me.lblSilenceSeconds.Size = New System.Drawing.Size(53, 13)
        Me.lblSilenceSeconds.TabIndex = 4
        Me.lblSilenceSeconds.Text = "seconds"
        '
        'nudSilentLength
        '
        Me.nudSilentLength.DecimalPlaces = 1
        Me.nudSilentLength.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudSilentLength.Location = New System.Drawing.Point(242, 60)
        Me.nudSilentLength.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.nudSilentLength.Name = "nudSilentLength"
        Me.nudSilentLength.Size = New System.Drawing.Size(76, 21)
        Me.nudSilentLength.TabIndex = 3
        Me.nudSilentLength.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(5, 130)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(104, 36)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(115, 130)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 36)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblVideo
        '
        Me.lblVideo.AutoSize = True
        Me.lblVideo.Location = New System.Drawing.Point(244, 142)
        Me.lblVideo.Name = "lblVideo"
        Me.lblVideo.Size = New System.Drawing.Size(142, 13)
        Me.lblVideo.TabIndex = 8
        Me.lblVideo.TabStop = True
        Me.lblVideo.Text = "Silence Detection Video"
        '
        'frmControls
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(584, 176)
        Me.Controls.Add(Me.lblVideo)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblSpeakerVolume)
        Me.Controls.Add(Me.SpeakerVolume)
        Me.Controls.Add(Me.lblMicVolume)
        Me.Controls.Add(Me.chkEnableSilenceDetection)
        Me.Controls.Add(Me.MicVolume)
        Me.Controls.Add(Me.gbxVAR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmControls"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Audio Controls"
        Me.gbxVAR.ResumeLayout(False)
        Me.gbxVAR.PerformLayout()
        CType(Me.nudSilentLength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkEnableSilenceDetection As System.Windows.Forms.CheckBox
    Friend WithEvents SpeakerVolume As Velvavan.Gear.UI.GearVolumeAdjuster
    Friend WithEvents MicVolume As Velvavan.Gear.UI.GearVolumeAdjuster
    Friend WithEvents lblSpeakerVolume As System.Windows.Forms.Label
    Friend WithEvents lblMicVolume As System.Windows.Forms.Label
    Friend WithEvents gbxVAR As System.Windows.Forms.GroupBox
    Friend WithEvents chkEnableVAR As System.Windows.Forms.CheckBox
    Friend WithEvents lblSilent As System.Windows.Forms.Label
    Friend WithEvents lblSilenceThreshold As System.Windows.Forms.Label
    Friend WithEvents SilenceThresholdRamp As Ramp
    Friend WithEvents lblSilenceSeconds As System.Windows.Forms.Label
    Friend WithEvents nudSilentLength As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblVideo As System.Windows.Forms.LinkLabel
End Class
