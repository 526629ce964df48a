<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAudioNote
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAudioNote))
        Me.panelControls = New System.Windows.Forms.FlowLayoutPanel()
        Me.pbxRewindNote = New System.Windows.Forms.PictureBox()
        Me.pbxRecord = New System.Windows.Forms.PictureBox()
        Me.pbxPause = New System.Windows.Forms.PictureBox()
        Me.pbxPlay = New System.Windows.Forms.PictureBox()
        Me.pbxForwardNote = New System.Windows.Forms.PictureBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.MM = New AxMCI.AxMMControl()
        Me.gbxProgress = New System.Windows.Forms.GroupBox()
        Me.GearPlaybackBar1 = New Velvavan.Gear.UI.GearPlaybackBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.lblRecording = New System.Windows.Forms.Label()
        Me.titleStrip = New GearDictate4.TitleStripEx()
        Me.btnAudioNote = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.titleLabel = New System.Windows.Forms.ToolStripLabel()
        Me.btnClose = New System.Windows.Forms.ToolStripButton()
        Me.btnHelp = New System.Windows.Forms.ToolStripButton()
        Me.panelControls.SuspendLayout()
        CType(Me.pbxRewindNote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPause, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPlay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxForwardNote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxProgress.SuspendLayout()
        Me.titleStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelControls
        '
        Me.panelControls.AutoSize = True
        Me.panelControls.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panelControls.BackColor = System.Drawing.Color.Black
        Me.panelControls.Controls.Add(Me.pbxRecord)
        Me.panelControls.Controls.Add(Me.pbxRewindNote)
        Me.panelControls.Controls.Add(Me.pbxPlay)
        Me.panelControls.Controls.Add(Me.pbxPause)
        Me.panelControls.Controls.Add(Me.pbxForwardNote)
        Me.panelControls.Location = New System.Drawing.Point(12, 91)
        Me.panelControls.Margin = New System.Windows.Forms.Padding(0)
        Me.panelControls.Name = "panelControls"
        Me.panelControls.Size = New System.Drawing.Size(229, 33)
        Me.panelControls.TabIndex = 0
        '
        'pbxRewindNote
        '
        Me.pbxRewindNote.Image = My.Resources.Resources.slim_rewindnote_a
        Me.pbxRewindNote.InitialImage = My.Resources.Resources.slim_rewindnote_a
        Me.pbxRewindNote.Location = New System.Drawing.Point(46, 1)
        Me.pbxRewindNote.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.pbxRewindNote.Name = "pbxRewindNote"
        Me.pbxRewindNote.Size = New System.Drawing.Size(46, 31)
        Me.pbxRewindNote.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxRewindNote.TabIndex = 0
        Me.pbxRewindNote.TabStop = False
        '
        'pbxRecord
        '
        Me.pbxRecord.Image = My.Resources.Resources.slim_record_a
        Me.pbxRecord.InitialImage = My.Resources.Resources.slim_record_a
        Me.pbxRecord.Location = New System.Drawing.Point(0, 1)
        Me.pbxRecord.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.pbxRecord.Name = "pbxRecord"
        Me.pbxRecord.Size = New System.Drawing.Size(46, 31)
        Me.pbxRecord.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxRecord.TabIndex = 1
        Me.pbxRecord.TabStop = False
        '
        'pbxPause
        '
        Me.pbxPause.Image = My.Resources.Resources.slim_pause_a
        Me.pbxPause.InitialImage = My.Resources.Resources.slim_pause_a
        Me.pbxPause.Location = New System.Drawing.Point(138, 1)
        Me.pbxPause.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.pbxPause.Name = "pbxPause"
        Me.pbxPause.Size = New System.Drawing.Size(46, 31)
        Me.pbxPause.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxPause.TabIndex = 2
        Me.pbxPause.TabStop = False
        '
        'pbxPlay
        '
        Me.pbxPlay.Image = My.Resources.Resources.slim_play_a
        Me.pbxPlay.InitialImage = My.Resources.Resources.slim_play_a
        Me.pbxPlay.Location = New System.Drawing.Point(92, 1)
        Me.pbxPlay.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.pbxPlay.Name = "pbxPlay"
        Me.pbxPlay.Size = New System.Drawing.Size(46, 31)
        Me.pbxPlay.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxPlay.TabIndex = 3
        Me.pbxPlay.TabStop = False
        '
        'pbxForwardNote
        '
        Me.pbxForwardNote.Image = My.Resources.Resources.slim_forwardnote_a
        Me.pbxForwardNote.InitialImage = My.Resources.Resources.slim_forwardnote_a
        Me.pbxForwardNote.Location = New System.Drawing.Point(184, 1)
        Me.pbxForwardNote.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.pbxForwardNote.Name = "pbxForwardNote"
        Me.pbxForwardNote.Size = New System.Drawing.Size(45, 31)
        Me.pbxForwardNote.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxForwardNote.TabIndex = 4
        Me.pbxForwardNote.TabStop = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(260, 43)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(130, 33)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.Text = "&Save/Overwrite"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(260, 91)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(130, 33)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "&Cancel Note"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'MM
        '
        Me.MM.Enabled = True
        Me.MM.Location = New System.Drawing.Point(412, 35)
        Me.MM.Name = "MM"
        Me.MM.OcxState = CType(resources.GetObject("MM.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MM.Size = New System.Drawing.Size(28, 23)
        Me.MM.TabIndex = 6
        Me.MM.Visible = False
        '
        'gbxProgress
        '
        Me.gbxProgress.BackColor = System.Drawing.Color.Transparent
        Me.gbxProgress.Controls.Add(Me.GearPlaybackBar1)
        Me.gbxProgress.ForeColor = System.Drawing.Color.White
        Me.gbxProgress.Location = New System.Drawing.Point(12, 35)
        Me.gbxProgress.Name = "gbxProgress"
        Me.gbxProgress.Size = New System.Drawing.Size(229, 43)
        Me.gbxProgress.TabIndex = 4
        Me.gbxProgress.TabStop = False
        Me.gbxProgress.Text = "000:00 / 000:00"
        '
        'GearPlaybackBar1
        '
        Me.GearPlaybackBar1.BackColor = System.Drawing.Color.Black
        Me.GearPlaybackBar1.DrawInnerBorder = True
        Me.GearPlaybackBar1.DrawOuterBorder = True
        Me.GearPlaybackBar1.EndColor = System.Drawing.Color.White
        Me.GearPlaybackBar1.InnerBorderColor = System.Drawing.Color.Black
        Me.GearPlaybackBar1.Location = New System.Drawing.Point(6, 17)
        Me.GearPlaybackBar1.Name = "GearPlaybackBar1"
        Me.GearPlaybackBar1.OuterBorderColor = System.Drawing.Color.White
        Me.GearPlaybackBar1.Position = 0.0R
        Me.GearPlaybackBar1.Size = New System.Drawing.Size(217, 17)
        Me.GearPlaybackBar1.StartColor = System.Drawing.Color.Green
        Me.GearPlaybackBar1.TabIndex = 8
        Me.GearPlaybackBar1.UseGradient = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'Timer2
        '
        Me.Timer2.Interval = 300
        '
        'lblRecording
        '
        Me.lblRecording.BackColor = System.Drawing.Color.Transparent
        Me.lblRecording.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecording.ForeColor = System.Drawing.Color.White
        Me.lblRecording.Location = New System.Drawing.Point(18, 75)
        Me.lblRecording.Name = "lblRecording"
        Me.lblRecording.Size = New System.Drawing.Size(225, 16)
        Me.lblRecording.TabIndex = 8
        Me.lblRecording.Text = "Recording"
        Me.lblRecording.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblRecording.Visible = False
        '
        'titleStrip
        '
        Me.titleStrip.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.titleStrip.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.titleStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.titleStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAudioNote, Me.titleLabel, Me.btnClose, Me.btnHelp})
        Me.titleStrip.Location = New System.Drawing.Point(0, 0)
        Me.titleStrip.Name = "titleStrip"
        Me.titleStrip.Size = New System.Drawing.Size(406, 25)
        Me.titleStrip.TabIndex = 3
        Me.titleStrip.Text = "ToolStrip1"
        '
        'btnAudioNote
        '
        Me.btnAudioNote.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAudioNote.DoubleClickEnabled = True
        Me.btnAudioNote.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuClose})
        Me.btnAudioNote.Image = My.Resources.Resources.GearDictate4_Mini
        Me.btnAudioNote.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAudioNote.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAudioNote.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.btnAudioNote.Name = "btnAudioNote"
        Me.btnAudioNote.ShowDropDownArrow = False
        Me.btnAudioNote.Size = New System.Drawing.Size(20, 22)
        '
        'mnuClose
        '
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.Size = New System.Drawing.Size(109, 22)
        Me.mnuClose.Text = "Close"
        '
        'titleLabel
        '
        Me.titleLabel.Name = "titleLabel"
        Me.titleLabel.Size = New System.Drawing.Size(143, 22)
        Me.titleLabel.Text = "Record Dictation Note"
        '
        'btnClose
        '
        Me.btnClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnClose.Image = My.Resources.Resources.slim_close
        Me.btnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnClose.Margin = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(23, 25)
        '
        'btnHelp
        '
        Me.btnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnHelp.Image = My.Resources.Resources.help
        Me.btnHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHelp.Margin = New System.Windows.Forms.Padding(0)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(23, 25)
        '
        'frmAudioNote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(406, 139)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbxProgress)
        Me.Controls.Add(Me.MM)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.titleStrip)
        Me.Controls.Add(Me.panelControls)
        Me.Controls.Add(Me.lblRecording)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAudioNote"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.panelControls.ResumeLayout(False)
        Me.panelControls.PerformLayout()
        CType(Me.pbxRewindNote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxRecord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPause, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPlay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxForwardNote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxProgress.ResumeLayout(False)
        Me.titleStrip.ResumeLayout(False)
        Me.titleStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panelControls As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents titleLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnAudioNote As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pbxRewindNote As System.Windows.Forms.PictureBox
    Friend WithEvents pbxRecord As System.Windows.Forms.PictureBox
    Friend WithEvents pbxPause As System.Windows.Forms.PictureBox
    Friend WithEvents pbxPlay As System.Windows.Forms.PictureBox
    Friend WithEvents pbxForwardNote As System.Windows.Forms.PictureBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents MM As AxMCI.AxMMControl
    Friend WithEvents gbxProgress As System.Windows.Forms.GroupBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents GearPlaybackBar1 As Velvavan.Gear.UI.GearPlaybackBar
    Friend WithEvents lblRecording As System.Windows.Forms.Label
    Friend WithEvents titleStrip As GearDictate4.TitleStripEx
    Friend WithEvents btnHelp As System.Windows.Forms.ToolStripButton
End Class
