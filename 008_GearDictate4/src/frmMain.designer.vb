Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblDemo = New System.Windows.Forms.Label
        Me.lblSpectrum = New System.Windows.Forms.Label
        Me.panelControls = New System.Windows.Forms.FlowLayoutPanel
        Me.pbxRecord = New System.Windows.Forms.PictureBox
        Me.pbxRewind = New System.Windows.Forms.PictureBox
        Me.pbxPlay = New System.Windows.Forms.PictureBox
        Me.pbxPause = New System.Windows.Forms.PictureBox
        Me.pbxForward = New System.Windows.Forms.PictureBox
        Me.pbxComplete = New System.Windows.Forms.PictureBox
        Me.panelAudio = New System.Windows.Forms.Panel
        Me.lblRecordMode = New System.Windows.Forms.Label
        Me.lblSilence = New System.Windows.Forms.Label
        Me.StudioControl1 = New Global.GearDictate4.StudioControl
        Me.lblActivity = New System.Windows.Forms.Label
        Me.lblCounters = New System.Windows.Forms.Label
        Me.lblType = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblPriority = New System.Windows.Forms.Label
        Me.footerStrip = New Global.GearDictate4.ToolStripEx
        Me.btnToggleRecordMode = New System.Windows.Forms.ToolStripButton
        Me.btnDictationNote = New System.Windows.Forms.ToolStripButton
        Me.btnOpenDictation = New System.Windows.Forms.ToolStripSplitButton
        Me.toolStrip = New Global.GearDictate4.ToolStripEx
        Me.btnNew = New System.Windows.Forms.ToolStripButton
        Me.btnLeaveOpen = New System.Windows.Forms.ToolStripButton
        Me.btnInsertNormal = New System.Windows.Forms.ToolStripButton
        Me.btnInsertText = New System.Windows.Forms.ToolStripButton
        Me.btnSetDeleteMark = New System.Windows.Forms.ToolStripButton
        Me.btnDemo = New System.Windows.Forms.ToolStripButton
        Me.btnPriority = New System.Windows.Forms.ToolStripButton
        Me.menuStrip = New Global.GearDictate4.MenuStripEx
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpenIncomplete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReviewCompleted = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuResendCompleted = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSaveAsTemplate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSaveAsIncomplete = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuLogOut = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInsertTemplate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInsertTextNote = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetDeleteMark = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuRecordMode = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPriority = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUseDefaultRoute = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDemo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLogs = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSlimMode = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuControls = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuIncreaseJobNumber = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRecordNote = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCheckUpdates = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuKnowledgeBase = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFeature = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.panelActiveX = New System.Windows.Forms.Panel
        Me.Acmcnv1 = New AxACMCNVLib.AxAcmcnv
        Me.lblRecSpectrum = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.HaspWorker = New System.ComponentModel.BackgroundWorker
        Me.tmrAutoOut = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.rcmMin = New System.Windows.Forms.MenuItem
        Me.rcmHelp = New System.Windows.Forms.MenuItem
        Me.rcmSlim = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.rcmAbout = New System.Windows.Forms.MenuItem
        Me.rcmClose = New System.Windows.Forms.MenuItem
        Me.titleStrip = New Global.GearDictate4.TitleStripEx
        Me.btnGear = New System.Windows.Forms.ToolStripDropDownButton
        Me.ctxSlim = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxMin = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxClose = New System.Windows.Forms.ToolStripMenuItem
        Me.lblCaption = New System.Windows.Forms.ToolStripLabel
        Me.btnExit = New System.Windows.Forms.ToolStripButton
        Me.btnMin = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSlim = New System.Windows.Forms.ToolStripButton
        Me.btnHelp = New System.Windows.Forms.ToolStripButton
        Me.Panel1.SuspendLayout()
        Me.panelControls.SuspendLayout()
        CType(Me.pbxRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxRewind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPlay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPause, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxForward, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxComplete, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelAudio.SuspendLayout()
        Me.footerStrip.SuspendLayout()
        Me.toolStrip.SuspendLayout()
        Me.menuStrip.SuspendLayout()
        Me.panelActiveX.SuspendLayout()
        CType(Me.Acmcnv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.titleStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.lblDemo)
        Me.Panel1.Controls.Add(Me.lblSpectrum)
        Me.Panel1.Controls.Add(Me.panelControls)
        Me.Panel1.Controls.Add(Me.panelAudio)
        Me.Panel1.Controls.Add(Me.footerStrip)
        Me.Panel1.Controls.Add(Me.toolStrip)
        Me.Panel1.Controls.Add(Me.menuStrip)
        Me.Panel1.Controls.Add(Me.panelActiveX)
        Me.Panel1.Controls.Add(Me.lblRecSpectrum)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(600, 271)
        Me.Panel1.TabIndex = 3
        '
        'lblDemo
        '
        Me.lblDemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDemo.BackColor = System.Drawing.Color.Black
        Me.lblDemo.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDemo.Location = New System.Drawing.Point(333, 172)
        Me.lblDemo.Name = "lblDemo"
        Me.lblDemo.Size = New System.Drawing.Size(124, 62)
        Me.lblDemo.TabIndex = 4
        Me.lblDemo.Text = "No Demographics"
        '
        'lblSpectrum
        '
        Me.lblSpectrum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpectrum.BackColor = System.Drawing.Color.Black
        Me.lblSpectrum.Location = New System.Drawing.Point(460, 172)
        Me.lblSpectrum.MinimumSize = New System.Drawing.Size(127, 62)
        Me.lblSpectrum.Name = "lblSpectrum"
        Me.lblSpectrum.Size = New System.Drawing.Size(127, 62)
        Me.lblSpectrum.TabIndex = 6
        '
        'panelControls
        '
        Me.panelControls.AutoSize = True
        Me.panelControls.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panelControls.Controls.Add(Me.pbxRecord)
        Me.panelControls.Controls.Add(Me.pbxRewind)
        Me.panelControls.Controls.Add(Me.pbxPlay)
        Me.panelControls.Controls.Add(Me.pbxPause)
        Me.panelControls.Controls.Add(Me.pbxForward)
        Me.panelControls.Controls.Add(Me.pbxComplete)
        Me.panelControls.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelControls.Location = New System.Drawing.Point(0, 176)
        Me.panelControls.Margin = New System.Windows.Forms.Padding(0)
        Me.panelControls.Name = "panelControls"
        Me.panelControls.Padding = New System.Windows.Forms.Padding(11, 0, 0, 4)
        Me.panelControls.Size = New System.Drawing.Size(600, 62)
        Me.panelControls.TabIndex = 3
        Me.panelControls.WrapContents = False
        '
        'pbxRecord
        '
        Me.pbxRecord.Image = My.Resources.Resources.record_a
        Me.pbxRecord.InitialImage = My.Resources.Resources.record_a
        Me.pbxRecord.Location = New System.Drawing.Point(12, 1)
        Me.pbxRecord.Margin = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.pbxRecord.Name = "pbxRecord"
        Me.pbxRecord.Size = New System.Drawing.Size(53, 57)
        Me.pbxRecord.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxRecord.TabIndex = 5
        Me.pbxRecord.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbxRecord, "Record")
        '
        'pbxRewind
        '
        Me.pbxRewind.Image = My.Resources.Resources.rewind_a
        Me.pbxRewind.InitialImage = My.Resources.Resources.rewind_a
        Me.pbxRewind.Location = New System.Drawing.Point(65, 1)
        Me.pbxRewind.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.pbxRewind.Name = "pbxRewind"
        Me.pbxRewind.Size = New System.Drawing.Size(53, 57)
        Me.pbxRewind.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxRewind.TabIndex = 6
        Me.pbxRewind.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbxRewind, "Rewind")
        '
        'pbxPlay
        '
        Me.pbxPlay.Image = My.Resources.Resources.play_a
        Me.pbxPlay.InitialImage = My.Resources.Resources.play_a
        Me.pbxPlay.Location = New System.Drawing.Point(118, 1)
        Me.pbxPlay.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.pbxPlay.Name = "pbxPlay"
        Me.pbxPlay.Size = New System.Drawing.Size(53, 57)
        Me.pbxPlay.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxPlay.TabIndex = 7
        Me.pbxPlay.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbxPlay, "Play")
        '
        'pbxPause
        '
        Me.pbxPause.Image = My.Resources.Resources.pause_a
        Me.pbxPause.InitialImage = My.Resources.Resources.pause_a
        Me.pbxPause.Location = New System.Drawing.Point(171, 1)
        Me.pbxPause.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.pbxPause.Name = "pbxPause"
        Me.pbxPause.Size = New System.Drawing.Size(53, 57)
        Me.pbxPause.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxPause.TabIndex = 8
        Me.pbxPause.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbxPause, "Pause")
        '
        'pbxForward
        '
        Me.pbxForward.Image = My.Resources.Resources.forward_a
        Me.pbxForward.InitialImage = My.Resources.Resources.forward_a
        Me.pbxForward.Location = New System.Drawing.Point(224, 1)
        Me.pbxForward.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.pbxForward.Name = "pbxForward"
        Me.pbxForward.Size = New System.Drawing.Size(53, 57)
        Me.pbxForward.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxForward.TabIndex = 10
        Me.pbxForward.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbxForward, "Fast Forward")
        '
        'pbxComplete
        '
        Me.pbxComplete.Image = My.Resources.Resources.complete_a
        Me.pbxComplete.InitialImage = My.Resources.Resources.complete_a
        Me.pbxComplete.Location = New System.Drawing.Point(277, 1)
        Me.pbxComplete.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.pbxComplete.Name = "pbxComplete"
        Me.pbxComplete.Size = New System.Drawing.Size(53, 57)
        Me.pbxComplete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxComplete.TabIndex = 9
        Me.pbxComplete.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbxComplete, "Save Dictation")
        '
        'panelAudio
        '
        Me.panelAudio.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelAudio.BackColor = System.Drawing.Color.Green
        Me.panelAudio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelAudio.Controls.Add(Me.lblRecordMode)
        Me.panelAudio.Controls.Add(Me.lblSilence)
        Me.panelAudio.Controls.Add(Me.StudioControl1)
        Me.panelAudio.Controls.Add(Me.lblActivity)
        Me.panelAudio.Controls.Add(Me.lblCounters)
        Me.panelAudio.Controls.Add(Me.lblType)
        Me.panelAudio.Controls.Add(Me.lblTitle)
        Me.panelAudio.Controls.Add(Me.lblPriority)
        Me.panelAudio.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panelAudio.ForeColor = System.Drawing.Color.White
        Me.panelAudio.Location = New System.Drawing.Point(12, 58)
        Me.panelAudio.MinimumSize = New System.Drawing.Size(292, 51)
        Me.panelAudio.Name = "panelAudio"
        Me.panelAudio.Size = New System.Drawing.Size(577, 112)
        Me.panelAudio.TabIndex = 2
        '
        'lblRecordMode
        '
        Me.lblRecordMode.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblRecordMode.BackColor = System.Drawing.Color.Transparent
        Me.lblRecordMode.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecordMode.Location = New System.Drawing.Point(254, 83)
        Me.lblRecordMode.Name = "lblRecordMode"
        Me.lblRecordMode.Size = New System.Drawing.Size(62, 14)
        Me.lblRecordMode.TabIndex = 26
        Me.lblRecordMode.Text = "Overwrite"
        Me.lblRecordMode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblRecordMode, "Click here to change recording mode")
        Me.lblRecordMode.Visible = False
        '
        'lblSilence
        '
        Me.lblSilence.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSilence.BackColor = System.Drawing.Color.Black
        Me.lblSilence.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSilence.ForeColor = System.Drawing.Color.White
        Me.lblSilence.Location = New System.Drawing.Point(7, 31)
        Me.lblSilence.MinimumSize = New System.Drawing.Size(16, 16)
        Me.lblSilence.Name = "lblSilence"
        Me.lblSilence.Size = New System.Drawing.Size(560, 41)
        Me.lblSilence.TabIndex = 29
        Me.lblSilence.Text = "Silence Detected"
        Me.lblSilence.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSilence.Visible = False
        '
        'StudioControl1
        '
        Me.StudioControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StudioControl1.BackColor = System.Drawing.Color.Black
        Me.StudioControl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StudioControl1.Location = New System.Drawing.Point(5, 20)
        Me.StudioControl1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.StudioControl1.MinimumSize = New System.Drawing.Size(15, 16)
        Me.StudioControl1.Name = "StudioControl1"
        Me.StudioControl1.PlayerVolume = -1
        Me.StudioControl1.RecordingVolume = -50
        Me.StudioControl1.Size = New System.Drawing.Size(562, 61)
        Me.StudioControl1.TabIndex = 28
        '
        'lblActivity
        '
        Me.lblActivity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblActivity.AutoSize = True
        Me.lblActivity.BackColor = System.Drawing.Color.Transparent
        Me.lblActivity.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivity.Location = New System.Drawing.Point(2, 79)
        Me.lblActivity.Name = "lblActivity"
        Me.lblActivity.Size = New System.Drawing.Size(74, 18)
        Me.lblActivity.TabIndex = 16
        Me.lblActivity.Text = "At Start"
        '
        'lblCounters
        '
        Me.lblCounters.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCounters.BackColor = System.Drawing.Color.Transparent
        Me.lblCounters.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCounters.Location = New System.Drawing.Point(271, 79)
        Me.lblCounters.Name = "lblCounters"
        Me.lblCounters.Size = New System.Drawing.Size(302, 30)
        Me.lblCounters.TabIndex = 20
        Me.lblCounters.Text = "0:00:00 | 0:00:00"
        Me.lblCounters.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblType
        '
        Me.lblType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblType.BackColor = System.Drawing.Color.Transparent
        Me.lblType.Location = New System.Drawing.Point(325, 5)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(246, 14)
        Me.lblType.TabIndex = 17
        Me.lblType.Text = " "
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Location = New System.Drawing.Point(2, 5)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(100, 14)
        Me.lblTitle.TabIndex = 15
        Me.lblTitle.Text = "No File Loaded"
        '
        'lblPriority
        '
        Me.lblPriority.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPriority.AutoSize = True
        Me.lblPriority.BackColor = System.Drawing.Color.White
        Me.lblPriority.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPriority.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriority.ForeColor = System.Drawing.Color.DarkRed
        Me.lblPriority.Location = New System.Drawing.Point(258, 3)
        Me.lblPriority.Name = "lblPriority"
        Me.lblPriority.Size = New System.Drawing.Size(59, 16)
        Me.lblPriority.TabIndex = 22
        Me.lblPriority.Text = "Priority"
        Me.ToolTip1.SetToolTip(Me.lblPriority, "Click here to toggle priority.")
        '
        'footerStrip
        '
        Me.footerStrip.AllowMerge = False
        Me.footerStrip.AutoSize = False
        Me.footerStrip.BackColor = System.Drawing.Color.Green
        Me.footerStrip.CanOverflow = False
        Me.footerStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.footerStrip.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.footerStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.footerStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnToggleRecordMode, Me.btnDictationNote, Me.btnOpenDictation})
        Me.footerStrip.Location = New System.Drawing.Point(0, 238)
        Me.footerStrip.Name = "footerStrip"
        Me.footerStrip.Size = New System.Drawing.Size(600, 33)
        Me.footerStrip.TabIndex = 7
        Me.footerStrip.Text = "ToolStrip1"
        '
        'btnToggleRecordMode
        '
        Me.btnToggleRecordMode.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnToggleRecordMode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnToggleRecordMode.Margin = New System.Windows.Forms.Padding(0)
        Me.btnToggleRecordMode.Name = "btnToggleRecordMode"
        Me.btnToggleRecordMode.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.btnToggleRecordMode.Padding = New System.Windows.Forms.Padding(11, 0, 0, 0)
        Me.btnToggleRecordMode.Size = New System.Drawing.Size(168, 33)
        Me.btnToggleRecordMode.Tag = " Overwrite"
        Me.btnToggleRecordMode.Text = "  Record Mode                "
        Me.btnToggleRecordMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnToggleRecordMode.ToolTipText = "Click here to change recording mode"
        '
        'btnDictationNote
        '
        Me.btnDictationNote.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnDictationNote.Image = CType(resources.GetObject("btnDictationNote.Image"), System.Drawing.Image)
        Me.btnDictationNote.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDictationNote.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDictationNote.Name = "btnDictationNote"
        Me.btnDictationNote.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.btnDictationNote.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.btnDictationNote.Size = New System.Drawing.Size(131, 33)
        Me.btnDictationNote.Text = "Open Dictation Note"
        Me.btnDictationNote.Visible = False
        '
        'btnOpenDictation
        '
        Me.btnOpenDictation.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnOpenDictation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnOpenDictation.DropDownButtonWidth = 20
        Me.btnOpenDictation.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenDictation.Image = My.Resources.Resources.work_list_plus
        Me.btnOpenDictation.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnOpenDictation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpenDictation.Margin = New System.Windows.Forms.Padding(0, 0, 9, 0)
        Me.btnOpenDictation.Name = "btnOpenDictation"
        Me.btnOpenDictation.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.btnOpenDictation.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.btnOpenDictation.Size = New System.Drawing.Size(150, 33)
        Me.btnOpenDictation.Tag = ""
        Me.btnOpenDictation.Text = "888 Open Dictations"
        Me.btnOpenDictation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpenDictation.ToolTipText = "View Open Dictations"
        '
        'toolStrip
        '
        Me.toolStrip.AllowMerge = False
        Me.toolStrip.AutoSize = False
        Me.toolStrip.BackColor = System.Drawing.Color.Transparent
        Me.toolStrip.CanOverflow = False
        Me.toolStrip.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNew, Me.btnLeaveOpen, Me.btnInsertNormal, Me.btnInsertText, Me.btnSetDeleteMark, Me.btnDemo, Me.btnPriority})
        Me.toolStrip.Location = New System.Drawing.Point(0, 24)
        Me.toolStrip.Name = "toolStrip"
        Me.toolStrip.ShowItemToolTips = False
        Me.toolStrip.Size = New System.Drawing.Size(600, 33)
        Me.toolStrip.TabIndex = 1
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.Transparent
        Me.btnNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnNew.ForeColor = System.Drawing.Color.White
        Me.btnNew.Image = CType(resources.GetObject("btnNew.Image"), System.Drawing.Image)
        Me.btnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNew.Margin = New System.Windows.Forms.Padding(0)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Padding = New System.Windows.Forms.Padding(5, 0, 9, 0)
        Me.btnNew.Size = New System.Drawing.Size(49, 33)
        Me.btnNew.Text = "New"
        '
        'btnLeaveOpen
        '
        Me.btnLeaveOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnLeaveOpen.ForeColor = System.Drawing.Color.White
        Me.btnLeaveOpen.Image = CType(resources.GetObject("btnLeaveOpen.Image"), System.Drawing.Image)
        Me.btnLeaveOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLeaveOpen.Margin = New System.Windows.Forms.Padding(0)
        Me.btnLeaveOpen.Name = "btnLeaveOpen"
        Me.btnLeaveOpen.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.btnLeaveOpen.Size = New System.Drawing.Size(87, 33)
        Me.btnLeaveOpen.Text = "Leave Open"
        '
        'btnInsertNormal
        '
        Me.btnInsertNormal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnInsertNormal.ForeColor = System.Drawing.Color.White
        Me.btnInsertNormal.Image = CType(resources.GetObject("btnInsertNormal.Image"), System.Drawing.Image)
        Me.btnInsertNormal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnInsertNormal.Margin = New System.Windows.Forms.Padding(0)
        Me.btnInsertNormal.Name = "btnInsertNormal"
        Me.btnInsertNormal.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.btnInsertNormal.Size = New System.Drawing.Size(110, 33)
        Me.btnInsertNormal.Text = "Insert Template"
        '
        'btnInsertText
        '
        Me.btnInsertText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnInsertText.ForeColor = System.Drawing.Color.White
        Me.btnInsertText.Image = CType(resources.GetObject("btnInsertText.Image"), System.Drawing.Image)
        Me.btnInsertText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnInsertText.Margin = New System.Windows.Forms.Padding(0)
        Me.btnInsertText.Name = "btnInsertText"
        Me.btnInsertText.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.btnInsertText.Size = New System.Drawing.Size(82, 33)
        Me.btnInsertText.Text = "Insert Text"
        Me.btnInsertText.ToolTipText = "Insert Text Bookmark"
        '
        'btnSetDeleteMark
        '
        Me.btnSetDeleteMark.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnSetDeleteMark.ForeColor = System.Drawing.Color.White
        Me.btnSetDeleteMark.Image = CType(resources.GetObject("btnSetDeleteMark.Image"), System.Drawing.Image)
        Me.btnSetDeleteMark.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSetDeleteMark.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSetDeleteMark.Name = "btnSetDeleteMark"
        Me.btnSetDeleteMark.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.btnSetDeleteMark.Size = New System.Drawing.Size(111, 33)
        Me.btnSetDeleteMark.Text = "Set Delete Mark"
        '
        'btnDemo
        '
        Me.btnDemo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnDemo.ForeColor = System.Drawing.Color.White
        Me.btnDemo.Image = CType(resources.GetObject("btnDemo.Image"), System.Drawing.Image)
        Me.btnDemo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDemo.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDemo.Name = "btnDemo"
        Me.btnDemo.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.btnDemo.Size = New System.Drawing.Size(78, 33)
        Me.btnDemo.Text = "Edit Demo"
        '
        'btnPriority
        '
        Me.btnPriority.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnPriority.ForeColor = System.Drawing.Color.White
        Me.btnPriority.Image = CType(resources.GetObject("btnPriority.Image"), System.Drawing.Image)
        Me.btnPriority.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPriority.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPriority.Name = "btnPriority"
        Me.btnPriority.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.btnPriority.Size = New System.Drawing.Size(60, 33)
        Me.btnPriority.Text = "Priority"
        Me.btnPriority.ToolTipText = "Click here to toggle the priority."
        '
        'menuStrip
        '
        Me.menuStrip.BackColor = System.Drawing.Color.Black
        Me.menuStrip.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuStrip.ForeColor = System.Drawing.Color.White
        Me.menuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.menuStrip.Location = New System.Drawing.Point(0, 0)
        Me.menuStrip.Name = "menuStrip"
        Me.menuStrip.Padding = New System.Windows.Forms.Padding(3, 2, 0, 2)
        Me.menuStrip.Size = New System.Drawing.Size(600, 24)
        Me.menuStrip.TabIndex = 0
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpenIncomplete, Me.mnuReviewCompleted, Me.mnuResendCompleted, Me.ToolStripSeparator12, Me.mnuSave, Me.mnuSaveAs, Me.mnuSaveAsTemplate, Me.mnuSaveAsIncomplete, Me.ToolStripSeparator13, Me.mnuLogOut, Me.mnuExit})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(38, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'mnuOpenIncomplete
        '
        Me.mnuOpenIncomplete.Name = "mnuOpenIncomplete"
        Me.mnuOpenIncomplete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuOpenIncomplete.Size = New System.Drawing.Size(230, 22)
        Me.mnuOpenIncomplete.Text = "Open Incomplete..."
        '
        'mnuReviewCompleted
        '
        Me.mnuReviewCompleted.Name = "mnuReviewCompleted"
        Me.mnuReviewCompleted.Size = New System.Drawing.Size(230, 22)
        Me.mnuReviewCompleted.Text = "Review Completed..."
        '
        'mnuResendCompleted
        '
        Me.mnuResendCompleted.Name = "mnuResendCompleted"
        Me.mnuResendCompleted.Size = New System.Drawing.Size(230, 22)
        Me.mnuResendCompleted.Text = "Resend Completed..."
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(227, 6)
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSave.Size = New System.Drawing.Size(230, 22)
        Me.mnuSave.Text = "Save"
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Size = New System.Drawing.Size(230, 22)
        Me.mnuSaveAs.Text = "Save As..."
        '
        'mnuSaveAsTemplate
        '
        Me.mnuSaveAsTemplate.Name = "mnuSaveAsTemplate"
        Me.mnuSaveAsTemplate.Size = New System.Drawing.Size(230, 22)
        Me.mnuSaveAsTemplate.Text = "Save As Template..."
        '
        'mnuSaveAsIncomplete
        '
        Me.mnuSaveAsIncomplete.Name = "mnuSaveAsIncomplete"
        Me.mnuSaveAsIncomplete.Size = New System.Drawing.Size(230, 22)
        Me.mnuSaveAsIncomplete.Text = "Save As Open"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(227, 6)
        '
        'mnuLogOut
        '
        Me.mnuLogOut.Name = "mnuLogOut"
        Me.mnuLogOut.Size = New System.Drawing.Size(230, 22)
        Me.mnuLogOut.Text = "Log Out"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuExit.Size = New System.Drawing.Size(230, 22)
        Me.mnuExit.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInsertTemplate, Me.mnuInsertTextNote, Me.mnuSetDeleteMark, Me.ToolStripSeparator10, Me.mnuRecordMode, Me.mnuPriority, Me.mnuUseDefaultRoute})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'mnuInsertTemplate
        '
        Me.mnuInsertTemplate.Name = "mnuInsertTemplate"
        Me.mnuInsertTemplate.Size = New System.Drawing.Size(190, 22)
        Me.mnuInsertTemplate.Text = "Insert Template"
        '
        'mnuInsertTextNote
        '
        Me.mnuInsertTextNote.Name = "mnuInsertTextNote"
        Me.mnuInsertTextNote.Size = New System.Drawing.Size(190, 22)
        Me.mnuInsertTextNote.Text = "Insert Text Note"
        '
        'mnuSetDeleteMark
        '
        Me.mnuSetDeleteMark.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuSetDeleteMark.Name = "mnuSetDeleteMark"
        Me.mnuSetDeleteMark.Size = New System.Drawing.Size(190, 22)
        Me.mnuSetDeleteMark.Text = "Set Delete Mark"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(187, 6)
        '
        'mnuRecordMode
        '
        Me.mnuRecordMode.Name = "mnuRecordMode"
        Me.mnuRecordMode.Size = New System.Drawing.Size(190, 22)
        Me.mnuRecordMode.Text = "Toggle Record Mode"
        '
        'mnuPriority
        '
        Me.mnuPriority.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuPriority.Name = "mnuPriority"
        Me.mnuPriority.Size = New System.Drawing.Size(190, 22)
        Me.mnuPriority.Text = "Toggle Priority"
        '
        'mnuUseDefaultRoute
        '
        Me.mnuUseDefaultRoute.Checked = True
        Me.mnuUseDefaultRoute.CheckOnClick = True
        Me.mnuUseDefaultRoute.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuUseDefaultRoute.Name = "mnuUseDefaultRoute"
        Me.mnuUseDefaultRoute.Size = New System.Drawing.Size(190, 22)
        Me.mnuUseDefaultRoute.Text = "Use Default Route"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDemo, Me.mnuLogs, Me.ToolStripSeparator8, Me.mnuSlimMode})
        Me.ViewToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'mnuDemo
        '
        Me.mnuDemo.Name = "mnuDemo"
        Me.mnuDemo.Size = New System.Drawing.Size(156, 22)
        Me.mnuDemo.Text = "Demographics"
        '
        'mnuLogs
        '
        Me.mnuLogs.Name = "mnuLogs"
        Me.mnuLogs.Size = New System.Drawing.Size(156, 22)
        Me.mnuLogs.Text = "Today's Log"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(153, 6)
        '
        'mnuSlimMode
        '
        Me.mnuSlimMode.Name = "mnuSlimMode"
        Me.mnuSlimMode.Size = New System.Drawing.Size(156, 22)
        Me.mnuSlimMode.Text = "Slim Mode"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuControls, Me.mnuIncreaseJobNumber, Me.mnuRecordNote, Me.ToolStripSeparator9, Me.mnuOptions})
        Me.ToolsToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'mnuControls
        '
        Me.mnuControls.Name = "mnuControls"
        Me.mnuControls.Size = New System.Drawing.Size(198, 22)
        Me.mnuControls.Text = "Adjust Audio Controls"
        '
        'mnuIncreaseJobNumber
        '
        Me.mnuIncreaseJobNumber.Name = "mnuIncreaseJobNumber"
        Me.mnuIncreaseJobNumber.Size = New System.Drawing.Size(198, 22)
        Me.mnuIncreaseJobNumber.Text = "Increase Job Number"
        '
        'mnuRecordNote
        '
        Me.mnuRecordNote.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuRecordNote.Name = "mnuRecordNote"
        Me.mnuRecordNote.Size = New System.Drawing.Size(198, 22)
        Me.mnuRecordNote.Text = "Record Dictation Note"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(195, 6)
        '
        'mnuOptions
        '
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(198, 22)
        Me.mnuOptions.Text = "Options..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp, Me.ToolStripSeparator11, Me.mnuCheckUpdates, Me.mnuKnowledgeBase, Me.mnuFeature, Me.ToolStripSeparator2, Me.mnuAbout})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(211, 22)
        Me.mnuHelp.Text = "View Help"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(208, 6)
        '
        'mnuCheckUpdates
        '
        Me.mnuCheckUpdates.Name = "mnuCheckUpdates"
        Me.mnuCheckUpdates.Size = New System.Drawing.Size(211, 22)
        Me.mnuCheckUpdates.Text = "Check for Updates"
        '
        'mnuKnowledgeBase
        '
        Me.mnuKnowledgeBase.Name = "mnuKnowledgeBase"
        Me.mnuKnowledgeBase.Size = New System.Drawing.Size(211, 22)
        Me.mnuKnowledgeBase.Text = "Open Online Support"
        '
        'mnuFeature
        '
        Me.mnuFeature.Name = "mnuFeature"
        Me.mnuFeature.Size = New System.Drawing.Size(211, 22)
        Me.mnuFeature.Text = "Submit Feature Request"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(208, 6)
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(211, 22)
        Me.mnuAbout.Text = "About GearDictate 4"
        '
        'panelActiveX
        '
        Me.panelActiveX.AutoSize = True
        Me.panelActiveX.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panelActiveX.Controls.Add(Me.Acmcnv1)
        Me.panelActiveX.Location = New System.Drawing.Point(595, 58)
        Me.panelActiveX.Name = "panelActiveX"
        Me.panelActiveX.Size = New System.Drawing.Size(56, 51)
        Me.panelActiveX.TabIndex = 64
        '
        'Acmcnv1
        '
        Me.Acmcnv1.Enabled = True
        Me.Acmcnv1.Location = New System.Drawing.Point(3, 0)
        Me.Acmcnv1.Name = "Acmcnv1"
        Me.Acmcnv1.OcxState = CType(resources.GetObject("Acmcnv1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Acmcnv1.Size = New System.Drawing.Size(50, 48)
        Me.Acmcnv1.TabIndex = 27
        Me.Acmcnv1.Visible = False
        '
        'lblRecSpectrum
        '
        Me.lblRecSpectrum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRecSpectrum.BackColor = System.Drawing.Color.Black
        Me.lblRecSpectrum.Location = New System.Drawing.Point(460, 172)
        Me.lblRecSpectrum.MinimumSize = New System.Drawing.Size(127, 62)
        Me.lblRecSpectrum.Name = "lblRecSpectrum"
        Me.lblRecSpectrum.Size = New System.Drawing.Size(127, 62)
        Me.lblRecSpectrum.TabIndex = 5
        '
        'tmrUpdate
        '
        Me.tmrUpdate.Interval = 250
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Tag = "46"
        Me.NotifyIcon1.Text = "GearDictate ~ Click to Maximize"
        '
        'tmrAutoOut
        '
        Me.tmrAutoOut.Interval = 250
        '
        'tmrRefresh
        '
        Me.tmrRefresh.Interval = 1
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.rcmMin, Me.rcmHelp, Me.rcmSlim, Me.MenuItem3, Me.rcmAbout, Me.rcmClose})
        '
        'rcmMin
        '
        Me.rcmMin.Index = 0
        Me.rcmMin.Text = "Minimize"
        '
        'rcmHelp
        '
        Me.rcmHelp.Index = 1
        Me.rcmHelp.Text = "Open Help"
        '
        'rcmSlim
        '
        Me.rcmSlim.Index = 2
        Me.rcmSlim.Text = "Slim Mode"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 3
        Me.MenuItem3.Text = "-"
        '
        'rcmAbout
        '
        Me.rcmAbout.Index = 4
        Me.rcmAbout.Text = "About..."
        '
        'rcmClose
        '
        Me.rcmClose.DefaultItem = True
        Me.rcmClose.Index = 5
        Me.rcmClose.Shortcut = System.Windows.Forms.Shortcut.AltF4
        Me.rcmClose.Text = "Close"
        '
        'titleStrip
        '
        Me.titleStrip.AutoSize = False
        Me.titleStrip.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.titleStrip.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.titleStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.titleStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnGear, Me.lblCaption, Me.btnExit, Me.btnMin, Me.ToolStripSeparator1, Me.btnSlim, Me.btnHelp})
        Me.titleStrip.Location = New System.Drawing.Point(0, 0)
        Me.titleStrip.Name = "titleStrip"
        Me.titleStrip.Size = New System.Drawing.Size(600, 24)
        Me.titleStrip.TabIndex = 0
        Me.titleStrip.Text = "ToolStrip1"
        '
        'btnGear
        '
        Me.btnGear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnGear.DoubleClickEnabled = True
        Me.btnGear.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxSlim, Me.ctxMin, Me.ctxClose})
        Me.btnGear.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGear.Image = My.Resources.Resources.GearDictate4_Mini
        Me.btnGear.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnGear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGear.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.btnGear.Name = "btnGear"
        Me.btnGear.ShowDropDownArrow = False
        Me.btnGear.Size = New System.Drawing.Size(20, 21)
        '
        'ctxSlim
        '
        Me.ctxSlim.Image = My.Resources.Resources.slim_mode
        Me.ctxSlim.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ctxSlim.Name = "ctxSlim"
        Me.ctxSlim.Size = New System.Drawing.Size(133, 22)
        Me.ctxSlim.Text = "Slim Mode"
        '
        'ctxMin
        '
        Me.ctxMin.Image = My.Resources.Resources.min
        Me.ctxMin.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ctxMin.Name = "ctxMin"
        Me.ctxMin.Size = New System.Drawing.Size(133, 22)
        Me.ctxMin.Text = "Minimize"
        '
        'ctxClose
        '
        Me.ctxClose.Image = My.Resources.Resources.main_program_close
        Me.ctxClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ctxClose.Name = "ctxClose"
        Me.ctxClose.Size = New System.Drawing.Size(133, 22)
        Me.ctxClose.Text = "Close"
        '
        'lblCaption
        '
        Me.lblCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblCaption.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblCaption.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.Image = CType(resources.GetObject("lblCaption.Image"), System.Drawing.Image)
        Me.lblCaption.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(111, 21)
        Me.lblCaption.Text = sTITLE
        '
        'btnExit
        '
        Me.btnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnExit.Image = My.Resources.Resources.main_program_close
        Me.btnExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExit.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(23, 24)
        Me.btnExit.ToolTipText = "Close"
        '
        'btnMin
        '
        Me.btnMin.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnMin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMin.Image = My.Resources.Resources.min
        Me.btnMin.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnMin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMin.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMin.Name = "btnMin"
        Me.btnMin.Size = New System.Drawing.Size(23, 24)
        Me.btnMin.ToolTipText = "Minimize"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 24)
        '
        'btnSlim
        '
        Me.btnSlim.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnSlim.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSlim.Image = My.Resources.Resources.slim_mode
        Me.btnSlim.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSlim.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSlim.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSlim.Name = "btnSlim"
        Me.btnSlim.Size = New System.Drawing.Size(23, 24)
        Me.btnSlim.ToolTipText = "Slim Mode"
        '
        'btnHelp
        '
        Me.btnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnHelp.DoubleClickEnabled = True
        Me.btnHelp.Image = My.Resources.Resources.help
        Me.btnHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHelp.Margin = New System.Windows.Forms.Padding(0)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(23, 24)
        Me.btnHelp.ToolTipText = "Help"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Green
        Me.ClientSize = New System.Drawing.Size(600, 295)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.titleStrip)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(600, 295)
        Me.Name = "frmMain"
        Me.Opacity = 0
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panelControls.ResumeLayout(False)
        Me.panelControls.PerformLayout()
        CType(Me.pbxRecord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxRewind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPlay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPause, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxForward, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxComplete, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelAudio.ResumeLayout(False)
        Me.panelAudio.PerformLayout()
        Me.footerStrip.ResumeLayout(False)
        Me.footerStrip.PerformLayout()
        Me.toolStrip.ResumeLayout(False)
        Me.toolStrip.PerformLayout()
        Me.menuStrip.ResumeLayout(False)
        Me.menuStrip.PerformLayout()
        Me.panelActiveX.ResumeLayout(False)
        CType(Me.Acmcnv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.titleStrip.ResumeLayout(False)
        Me.titleStrip.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
