Partial Class frmConfiguration
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguration))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.FileHandlingTab = New System.Windows.Forms.TabPage
        Me.gbxFileHandling = New System.Windows.Forms.GroupBox
        Me.gbxFileCreation = New System.Windows.Forms.GroupBox
        Me.lblNamingHelper = New System.Windows.Forms.Label
        Me.lblFileNamingConvention = New System.Windows.Forms.Label
        Me.chkOutputDemographics = New System.Windows.Forms.CheckBox
        Me.txtFileNaming = New System.Windows.Forms.TextBox
        Me.TextFieldMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxUserID = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxUserName = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxSubjectID = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxWorktype = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxLocation = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxAccount = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxDepartment = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxUserDef0 = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxUserDef1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxUserDef2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxUserDef3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxUserDef4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxDate = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxTime = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxPriority = New System.Windows.Forms.ToolStripMenuItem
        Me.gbxRouting = New System.Windows.Forms.GroupBox
        Me.TRDWizard1 = New AxGDTrdWizard.AxGDTrd4
        Me.chkOneRoute = New System.Windows.Forms.CheckBox
        Me.chkDefaultRoute = New System.Windows.Forms.CheckBox
        Me.btnDisplayTransport = New System.Windows.Forms.Button
        Me.chkAlwaysDisplayDaemon = New System.Windows.Forms.CheckBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.MicPedalTab = New System.Windows.Forms.TabPage
        Me.gbxMicrophone = New System.Windows.Forms.GroupBox
        Me.lblMicrophoneType = New System.Windows.Forms.Label
        Me.chkClipping = New System.Windows.Forms.CheckBox
        Me.cmbMicrophoneType = New System.Windows.Forms.ComboBox
        Me.gbxSpeechMike = New System.Windows.Forms.GroupBox
        Me.chkSpeechMikeBlink = New System.Windows.Forms.CheckBox
        Me.chkHook = New System.Windows.Forms.CheckBox
        Me.cmbTriggerSwitch = New System.Windows.Forms.ComboBox
        Me.cmbF4 = New System.Windows.Forms.ComboBox
        Me.cmbF3 = New System.Windows.Forms.ComboBox
        Me.cmbF2 = New System.Windows.Forms.ComboBox
        Me.cmbF1 = New System.Windows.Forms.ComboBox
        Me.cmbPlay = New System.Windows.Forms.ComboBox
        Me.cmbRecord = New System.Windows.Forms.ComboBox
        Me.cmbFF = New System.Windows.Forms.ComboBox
        Me.cmbRewind = New System.Windows.Forms.ComboBox
        Me.cmbEOL = New System.Windows.Forms.ComboBox
        Me.cmbInstruction = New System.Windows.Forms.ComboBox
        Me.cmbInsertOverwrite = New System.Windows.Forms.ComboBox
        Me.lblTriggerSwitchBtn = New System.Windows.Forms.Label
        Me.lblF4Btn = New System.Windows.Forms.Label
        Me.gbxMicFunction = New System.Windows.Forms.GroupBox
        Me.rbnMicUp = New System.Windows.Forms.RadioButton
        Me.rbnMicDown = New System.Windows.Forms.RadioButton
        Me.lblF3Btn = New System.Windows.Forms.Label
        Me.lblF2Btn = New System.Windows.Forms.Label
        Me.lblF1Btn = New System.Windows.Forms.Label
        Me.lblPlayBtn = New System.Windows.Forms.Label
        Me.lblRecordBtn = New System.Windows.Forms.Label
        Me.lblFFBtn = New System.Windows.Forms.Label
        Me.lblRewindBtn = New System.Windows.Forms.Label
        Me.lblEOLBtn = New System.Windows.Forms.Label
        Me.lblInstructionBtn = New System.Windows.Forms.Label
        Me.lblInsertOverwriteBtn = New System.Windows.Forms.Label
        Me.UserTab = New System.Windows.Forms.TabPage
        Me.gbxUserInfo = New System.Windows.Forms.GroupBox
        Me.UserTabControl = New System.Windows.Forms.TabControl
        Me.UserDemographicsTab = New System.Windows.Forms.TabPage
        Me.btnDemoReset = New System.Windows.Forms.Button
        Me.btnRemoveFiller = New System.Windows.Forms.Button
        Me.btnAddFiller = New System.Windows.Forms.Button
        Me.btnMoveDown = New System.Windows.Forms.Button
        Me.btnMoveUp = New System.Windows.Forms.Button
        Me.DemographicsDataView = New System.Windows.Forms.DataGridView
        Me.OrderColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.EnablePromptColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.RequiredPromptColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DefaultColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PromptLengthColumn = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.NumericOnlyColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.PromptOrder = New System.Windows.Forms.DataGridViewButtonColumn
        Me.PromptSoundColumn = New System.Windows.Forms.DataGridViewButtonColumn
        Me.UserAudioTab = New System.Windows.Forms.TabPage
        Me.chkEnableSilenceDetection = New System.Windows.Forms.CheckBox
        Me.gbxSize = New System.Windows.Forms.GroupBox
        Me.chkDisplayHours = New System.Windows.Forms.CheckBox
        Me.lblDescribeMax = New System.Windows.Forms.Label
        Me.chkEnforceMax = New System.Windows.Forms.CheckBox
        Me.lblMaxHours = New System.Windows.Forms.Label
        Me.lblMaximum = New System.Windows.Forms.Label
        Me.nudMaxDictationSize = New System.Windows.Forms.NumericUpDown
        Me.lblMinSeconds = New System.Windows.Forms.Label
        Me.lblMinimum = New System.Windows.Forms.Label
        Me.nudMinDictationSize = New System.Windows.Forms.NumericUpDown
        Me.grbRewindFF = New System.Windows.Forms.GroupBox
        Me.lblSeconds = New System.Windows.Forms.Label
        Me.nudRewindFFInc = New System.Windows.Forms.NumericUpDown
        Me.panelRewindFF = New System.Windows.Forms.Panel
        Me.rbnSingle = New System.Windows.Forms.RadioButton
        Me.rbnCont = New System.Windows.Forms.RadioButton
        Me.rbnProp = New System.Windows.Forms.RadioButton
        Me.lblIncrement = New System.Windows.Forms.Label
        Me.gbxVolume = New System.Windows.Forms.GroupBox
        Me.SpeakerVolume = New Velvavan.Gear.UI.GearVolumeAdjuster
        Me.lblSpeakerPercent = New System.Windows.Forms.Label
        Me.MicVolume = New Velvavan.Gear.UI.GearVolumeAdjuster
        Me.lblMicPercent = New System.Windows.Forms.Label
        Me.lblSpeakerVolume = New System.Windows.Forms.Label
        Me.lblMicVolume = New System.Windows.Forms.Label
        Me.gbxVAR = New System.Windows.Forms.GroupBox
        Me.chkEnableVAR = New System.Windows.Forms.CheckBox
        Me.lblSilent = New System.Windows.Forms.Label
        Me.lblSilenceThreshold = New System.Windows.Forms.Label
        Me.lblSilenceSeconds = New System.Windows.Forms.Label
        Me.nudSilentLength = New System.Windows.Forms.NumericUpDown
        Me.UserOptionsTab = New System.Windows.Forms.TabPage
        Me.chkPlayNotification = New System.Windows.Forms.CheckBox
        Me.AlertsGridView = New System.Windows.Forms.DataGridView
        Me.AlertName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AlertSystemTray = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.AlertPrompt = New System.Windows.Forms.DataGridViewButtonColumn
        Me.chkAppendMode = New System.Windows.Forms.CheckBox
        Me.chkInsertMode = New System.Windows.Forms.CheckBox
        Me.chkProtected = New System.Windows.Forms.CheckBox
        Me.gbxStartMode = New System.Windows.Forms.GroupBox
        Me.rbnSystemTray = New System.Windows.Forms.RadioButton
        Me.rbnSlimMode = New System.Windows.Forms.RadioButton
        Me.rbnFullSize = New System.Windows.Forms.RadioButton
        Me.gbxTemplates = New System.Windows.Forms.GroupBox
        Me.TemplateList = New System.Windows.Forms.ListView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnCopyUser = New System.Windows.Forms.Button
        Me.btnTemplatePath = New System.Windows.Forms.Button
        Me.txtTemplatePath = New System.Windows.Forms.TextBox
        Me.lblTemplatePath = New System.Windows.Forms.Label
        Me.btnDeleteUser = New System.Windows.Forms.Button
        Me.btnCreateUser = New System.Windows.Forms.Button
        Me.btnResetPass = New System.Windows.Forms.Button
        Me.txtUserID = New System.Windows.Forms.TextBox
        Me.lblUserIdNumber = New System.Windows.Forms.Label
        Me.cmbUserName = New System.Windows.Forms.ComboBox
        Me.lblUserName = New System.Windows.Forms.Label
        Me.ConfigurationTabControl = New System.Windows.Forms.TabControl
        Me.SystemTab = New System.Windows.Forms.TabPage
        Me.gbxSystem = New System.Windows.Forms.GroupBox
        Me.chkForceTopMost = New System.Windows.Forms.CheckBox
        Me.chkLargerFont = New System.Windows.Forms.CheckBox
        Me.gbxDisplay = New System.Windows.Forms.GroupBox
        Me.btnResetLower = New System.Windows.Forms.Button
        Me.btnResetUpper = New System.Windows.Forms.Button
        Me.chkRotateColors = New System.Windows.Forms.CheckBox
        Me.lblPreview = New System.Windows.Forms.Label
        Me.PreviewPanel = New System.Windows.Forms.Panel
        Me.lblFooterText = New System.Windows.Forms.Label
        Me.PreviewTextPanel = New System.Windows.Forms.Panel
        Me.lblPreviewText = New System.Windows.Forms.Label
        Me.btnLowerColor = New System.Windows.Forms.Button
        Me.pbxLowerColor = New System.Windows.Forms.PictureBox
        Me.btnUpperColor = New System.Windows.Forms.Button
        Me.pbxUpperColor = New System.Windows.Forms.PictureBox
        Me.ColorTrackBar = New System.Windows.Forms.TrackBar
        Me.chkLogin = New System.Windows.Forms.CheckBox
        Me.gbxArchive = New System.Windows.Forms.GroupBox
        Me.btnArchiveDirectory = New System.Windows.Forms.Button
        Me.txtArchiveDirectory = New System.Windows.Forms.TextBox
        Me.lblArchiveDirectory = New System.Windows.Forms.Label
        Me.nudArchiveDays = New System.Windows.Forms.NumericUpDown
        Me.lblArchiveDays = New System.Windows.Forms.Label
        Me.gbxFormat = New System.Windows.Forms.GroupBox
        Me.Acmcnv1 = New AxACMCNVLib.AxAcmcnv
        Me.txtConvertFormat = New System.Windows.Forms.TextBox
        Me.btnSelectConvertFormat = New System.Windows.Forms.Button
        Me.chkConvert = New System.Windows.Forms.CheckBox
        Me.lblRecodingFormat = New System.Windows.Forms.Label
        Me.cmbRecFormat = New System.Windows.Forms.ComboBox
        Me.chkCheckForUpdates = New System.Windows.Forms.CheckBox
        Me.FootPedalTab = New System.Windows.Forms.TabPage
        Me.gbxFootPedal = New System.Windows.Forms.GroupBox
        Me.gbxFootPedalType = New System.Windows.Forms.GroupBox
        Me.rbnPhilips2330 = New System.Windows.Forms.RadioButton
        Me.rbnPhilipsHandPedal = New System.Windows.Forms.RadioButton
        Me.rbnDACFourPedal = New System.Windows.Forms.RadioButton
        Me.lblSerialPort = New System.Windows.Forms.Label
        Me.rbnNoPedal = New System.Windows.Forms.RadioButton
        Me.SerialPortUpDown = New System.Windows.Forms.NumericUpDown
        Me.pbSerial = New System.Windows.Forms.PictureBox
        Me.pbUSB = New System.Windows.Forms.PictureBox
        Me.btnTestFootpedal = New System.Windows.Forms.Button
        Me.rbnDACSerial = New System.Windows.Forms.RadioButton
        Me.rbnDACUSB = New System.Windows.Forms.RadioButton
        Me.rbnGenericUSB = New System.Windows.Forms.RadioButton
        Me.rbnGenericSerial = New System.Windows.Forms.RadioButton
        Me.gbxFootPedalMapping = New System.Windows.Forms.GroupBox
        Me.lblSpecialButton = New System.Windows.Forms.Label
        Me.gbxPedalFunction = New System.Windows.Forms.GroupBox
        Me.rbnPedalUp = New System.Windows.Forms.RadioButton
        Me.rbnPedalDown = New System.Windows.Forms.RadioButton
        Me.cmbLeftPedal = New System.Windows.Forms.ComboBox
        Me.cmbSpecialPedal = New System.Windows.Forms.ComboBox
        Me.cmbRightPedal = New System.Windows.Forms.ComboBox
        Me.lblCenterPedal = New System.Windows.Forms.Label
        Me.lblRightButton = New System.Windows.Forms.Label
        Me.lblLeftPedal = New System.Windows.Forms.Label
        Me.cmbCenterPedal = New System.Windows.Forms.ComboBox
        Me.SecurityTab = New System.Windows.Forms.TabPage
        Me.gbxSecurity = New System.Windows.Forms.GroupBox
        Me.nudAutoLogOut = New System.Windows.Forms.NumericUpDown
        Me.lblAutoLogOut = New System.Windows.Forms.Label
        Me.gbxLogging = New System.Windows.Forms.GroupBox
        Me.lblLogButtons = New System.Windows.Forms.Label
        Me.btnFileTransferLog = New System.Windows.Forms.Button
        Me.btnPreviousLog = New System.Windows.Forms.Button
        Me.btnCurrentLog = New System.Windows.Forms.Button
        Me.chkEnableAudit = New System.Windows.Forms.CheckBox
        Me.lblLogPurge = New System.Windows.Forms.Label
        Me.nudLogPurge = New System.Windows.Forms.NumericUpDown
        Me.chkConfigPass = New System.Windows.Forms.CheckBox
        Me.chkEncrypted = New System.Windows.Forms.CheckBox
        Me.txtConfigPass = New System.Windows.Forms.TextBox
        Me.gbxEncryption = New System.Windows.Forms.GroupBox
        Me.btnDeleteKey = New System.Windows.Forms.Button
        Me.txtKeyFile = New System.Windows.Forms.TextBox
        Me.btnCreateKey = New System.Windows.Forms.Button
        Me.lblKeyFile = New System.Windows.Forms.Label
        Me.btnSaveConfig = New System.Windows.Forms.Button
        Me.btnCancelConfig = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnHelp = New System.Windows.Forms.Button
        Me.DemoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SilenceThresholdRamp = New GearDictate4.Ramp
        Me.FileHandlingTab.SuspendLayout()
        Me.gbxFileHandling.SuspendLayout()
        Me.gbxFileCreation.SuspendLayout()
        Me.TextFieldMenuStrip.SuspendLayout()
        Me.gbxRouting.SuspendLayout()
        CType(Me.TRDWizard1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MicPedalTab.SuspendLayout()
        Me.gbxMicrophone.SuspendLayout()
        Me.gbxSpeechMike.SuspendLayout()
        Me.gbxMicFunction.SuspendLayout()
        Me.UserTab.SuspendLayout()
        Me.gbxUserInfo.SuspendLayout()
        Me.UserTabControl.SuspendLayout()
        Me.UserDemographicsTab.SuspendLayout()
        CType(Me.DemographicsDataView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UserAudioTab.SuspendLayout()
        Me.gbxSize.SuspendLayout()
        CType(Me.nudMaxDictationSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMinDictationSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbRewindFF.SuspendLayout()
        CType(Me.nudRewindFFInc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelRewindFF.SuspendLayout()
        Me.gbxVolume.SuspendLayout()
        Me.gbxVAR.SuspendLayout()
        CType(Me.nudSilentLength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UserOptionsTab.SuspendLayout()
        CType(Me.AlertsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxStartMode.SuspendLayout()
        Me.gbxTemplates.SuspendLayout()
        Me.ConfigurationTabControl.SuspendLayout()
        Me.SystemTab.SuspendLayout()
        Me.gbxSystem.SuspendLayout()
        Me.gbxDisplay.SuspendLayout()
        Me.PreviewPanel.SuspendLayout()
        Me.PreviewTextPanel.SuspendLayout()
        CType(Me.pbxLowerColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxUpperColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColorTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxArchive.SuspendLayout()
        CType(Me.nudArchiveDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxFormat.SuspendLayout()
        CType(Me.Acmcnv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FootPedalTab.SuspendLayout()
        Me.gbxFootPedal.SuspendLayout()
        Me.gbxFootPedalType.SuspendLayout()
        CType(Me.SerialPortUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbUSB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxFootPedalMapping.SuspendLayout()
        Me.gbxPedalFunction.SuspendLayout()
        Me.SecurityTab.SuspendLayout()
        Me.gbxSecurity.SuspendLayout()
        CType(Me.nudAutoLogOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxLogging.SuspendLayout()
        CType(Me.nudLogPurge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxEncryption.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DemoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FileHandlingTab
        '
        Me.FileHandlingTab.AutoScroll = True
        Me.FileHandlingTab.BackColor = System.Drawing.SystemColors.Control
        Me.FileHandlingTab.Controls.Add(Me.gbxFileHandling)
        Me.FileHandlingTab.Location = New System.Drawing.Point(4, 22)
        Me.FileHandlingTab.Name = "FileHandlingTab"
        Me.FileHandlingTab.Padding = New System.Windows.Forms.Padding(3)
        Me.FileHandlingTab.Size = New System.Drawing.Size(614, 370)
        Me.FileHandlingTab.TabIndex = 3
        Me.FileHandlingTab.Text = "File Handling"
        '
        'gbxFileHandling
        '
        Me.gbxFileHandling.Controls.Add(Me.gbxFileCreation)
        Me.gbxFileHandling.Controls.Add(Me.gbxRouting)
        Me.gbxFileHandling.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxFileHandling.Location = New System.Drawing.Point(3, 3)
        Me.gbxFileHandling.Name = "gbxFileHandling"
        Me.gbxFileHandling.Size = New System.Drawing.Size(608, 364)
        Me.gbxFileHandling.TabIndex = 0
        Me.gbxFileHandling.TabStop = False
        Me.gbxFileHandling.Text = "File Handling Options"
        '
        'gbxFileCreation
        '
        Me.gbxFileCreation.Controls.Add(Me.lblNamingHelper)
        Me.gbxFileCreation.Controls.Add(Me.lblFileNamingConvention)
        Me.gbxFileCreation.Controls.Add(Me.chkOutputDemographics)
        Me.gbxFileCreation.Controls.Add(Me.txtFileNaming)
        Me.gbxFileCreation.Location = New System.Drawing.Point(6, 20)
        Me.gbxFileCreation.Name = "gbxFileCreation"
        Me.gbxFileCreation.Size = New System.Drawing.Size(596, 102)
        Me.gbxFileCreation.TabIndex = 0
        Me.gbxFileCreation.TabStop = False
        Me.gbxFileCreation.Text = "File Creation Options"
        '
        'lblNamingHelper
        '
        Me.lblNamingHelper.AutoSize = True
        Me.lblNamingHelper.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNamingHelper.Location = New System.Drawing.Point(24, 66)
        Me.lblNamingHelper.Name = "lblNamingHelper"
        Me.lblNamingHelper.Size = New System.Drawing.Size(536, 24)
        Me.lblNamingHelper.TabIndex = 3
        Me.lblNamingHelper.Text = resources.GetString("lblNamingHelper.Text")
        '
        'lblFileNamingConvention
        '
        Me.lblFileNamingConvention.AutoSize = True
        Me.lblFileNamingConvention.Location = New System.Drawing.Point(23, 25)
        Me.lblFileNamingConvention.Name = "lblFileNamingConvention"
        Me.lblFileNamingConvention.Size = New System.Drawing.Size(176, 13)
        Me.lblFileNamingConvention.TabIndex = 0
        Me.lblFileNamingConvention.Text = "Enter File Naming Convention"
        '
        'chkOutputDemographics
        '
        Me.chkOutputDemographics.AutoSize = True
        Me.chkOutputDemographics.Location = New System.Drawing.Point(374, 25)
        Me.chkOutputDemographics.Name = "chkOutputDemographics"
        Me.chkOutputDemographics.Size = New System.Drawing.Size(215, 17)
        Me.chkOutputDemographics.TabIndex = 2
        Me.chkOutputDemographics.Text = "Output Demographics to XML File"
        Me.chkOutputDemographics.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkOutputDemographics.UseVisualStyleBackColor = True
        '
        'txtFileNaming
        '
        Me.txtFileNaming.ContextMenuStrip = Me.TextFieldMenuStrip
        Me.ErrorProvider1.SetIconAlignment(Me.txtFileNaming, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.txtFileNaming.Location = New System.Drawing.Point(26, 42)
        Me.txtFileNaming.Name = "txtFileNaming"
        Me.txtFileNaming.Size = New System.Drawing.Size(563, 21)
        Me.txtFileNaming.TabIndex = 1
        '
        'TextFieldMenuStrip
        '
        Me.TextFieldMenuStrip.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFieldMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxUserID, Me.ctxUserName, Me.ctxSubjectID, Me.ctxWorktype, Me.ctxLocation, Me.ctxAccount, Me.ctxDepartment, Me.ctxUserDef0, Me.ctxUserDef1, Me.ctxUserDef2, Me.ctxUserDef3, Me.ctxUserDef4, Me.ctxDate, Me.ctxTime, Me.ctxPriority})
        Me.TextFieldMenuStrip.Name = "TextFieldMenuStrip"
        Me.TextFieldMenuStrip.ShowImageMargin = False
        Me.TextFieldMenuStrip.Size = New System.Drawing.Size(155, 334)
        '
        'ctxUserID
        '
        Me.ctxUserID.Name = "ctxUserID"
        Me.ctxUserID.Size = New System.Drawing.Size(154, 22)
        Me.ctxUserID.Tag = ""
        Me.ctxUserID.Text = "User ID"
        '
        'ctxUserName
        '
        Me.ctxUserName.Name = "ctxUserName"
        Me.ctxUserName.Size = New System.Drawing.Size(154, 22)
        Me.ctxUserName.Tag = ""
        Me.ctxUserName.Text = "User Name"
        '
        'ctxSubjectID
        '
        Me.ctxSubjectID.Name = "ctxSubjectID"
        Me.ctxSubjectID.Size = New System.Drawing.Size(154, 22)
        Me.ctxSubjectID.Tag = ""
        Me.ctxSubjectID.Text = "Report ID"
        '
        'ctxWorktype
        '
        Me.ctxWorktype.Name = "ctxWorktype"
        Me.ctxWorktype.Size = New System.Drawing.Size(154, 22)
        Me.ctxWorktype.Tag = ""
        Me.ctxWorktype.Text = "WorkType"
        '
        'ctxLocation
        '
        Me.ctxLocation.Name = "ctxLocation"
        Me.ctxLocation.Size = New System.Drawing.Size(154, 22)
        Me.ctxLocation.Tag = ""
        Me.ctxLocation.Text = "Location"
        '
        'ctxAccount
        '
        Me.ctxAccount.Name = "ctxAccount"
        Me.ctxAccount.Size = New System.Drawing.Size(154, 22)
        Me.ctxAccount.Tag = ""
        Me.ctxAccount.Text = "Account"
        '
        'ctxDepartment
        '
        Me.ctxDepartment.Name = "ctxDepartment"
        Me.ctxDepartment.Size = New System.Drawing.Size(154, 22)
        Me.ctxDepartment.Tag = ""
        Me.ctxDepartment.Text = "Department"
        '
        'ctxUserDef0
        '
        Me.ctxUserDef0.Name = "ctxUserDef0"
        Me.ctxUserDef0.Size = New System.Drawing.Size(154, 22)
        Me.ctxUserDef0.Tag = ""
        Me.ctxUserDef0.Text = "User Defined 0"
        '
        'ctxUserDef1
        '
        Me.ctxUserDef1.Name = "ctxUserDef1"
        Me.ctxUserDef1.Size = New System.Drawing.Size(154, 22)
        Me.ctxUserDef1.Tag = ""
        Me.ctxUserDef1.Text = "User Defined 1"
        '
        'ctxUserDef2
        '
        Me.ctxUserDef2.Name = "ctxUserDef2"
        Me.ctxUserDef2.Size = New System.Drawing.Size(154, 22)
        Me.ctxUserDef2.Tag = ""
        Me.ctxUserDef2.Text = "User Defined 2"
        '
        'ctxUserDef3
        '
        Me.ctxUserDef3.Name = "ctxUserDef3"
        Me.ctxUserDef3.Size = New System.Drawing.Size(154, 22)
        Me.ctxUserDef3.Tag = ""
        Me.ctxUserDef3.Text = "User Defined 3"
        '
        'ctxUserDef4
        '
        Me.ctxUserDef4.Name = "ctxUserDef4"
        Me.ctxUserDef4.Size = New System.Drawing.Size(154, 22)
        Me.ctxUserDef4.Tag = ""
        Me.ctxUserDef4.Text = "User Defined 4"
        '
        'ctxDate
        '
        Me.ctxDate.Name = "ctxDate"
        Me.ctxDate.Size = New System.Drawing.Size(154, 22)
        Me.ctxDate.Tag = ""
        Me.ctxDate.Text = "Date (YYYYMMDD)"
        '
        'ctxTime
        '
        Me.ctxTime.Name = "ctxTime"
        Me.ctxTime.Size = New System.Drawing.Size(154, 22)
        Me.ctxTime.Text = "Time (HHMMSS)"
        '
        'ctxPriority
        '
        Me.ctxPriority.Name = "ctxPriority"
        Me.ctxPriority.Size = New System.Drawing.Size(154, 22)
        Me.ctxPriority.Text = "Priority"
        '
        'gbxRouting
        '
        Me.gbxRouting.Controls.Add(Me.TRDWizard1)
        Me.gbxRouting.Controls.Add(Me.chkOneRoute)
        Me.gbxRouting.Controls.Add(Me.chkDefaultRoute)
        Me.gbxRouting.Controls.Add(Me.btnDisplayTransport)
        Me.gbxRouting.Controls.Add(Me.chkAlwaysDisplayDaemon)
        Me.gbxRouting.Controls.Add(Me.PictureBox1)
        Me.gbxRouting.Location = New System.Drawing.Point(6, 128)
        Me.gbxRouting.Name = "gbxRouting"
        Me.gbxRouting.Size = New System.Drawing.Size(596, 230)
        Me.gbxRouting.TabIndex = 1
        Me.gbxRouting.TabStop = False
        Me.gbxRouting.Text = "Routing Configuration"
        '
        'TRDWizard1
        '
        Me.TRDWizard1.Enabled = True
        Me.TRDWizard1.Location = New System.Drawing.Point(6, 29)
        Me.TRDWizard1.Name = "TRDWizard1"
        Me.TRDWizard1.OcxState = CType(resources.GetObject("TRDWizard1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TRDWizard1.Size = New System.Drawing.Size(465, 182)
        Me.TRDWizard1.TabIndex = 0
        '
        'chkOneRoute
        '
        Me.chkOneRoute.AutoSize = True
        Me.chkOneRoute.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOneRoute.Location = New System.Drawing.Point(477, 20)
        Me.chkOneRoute.Name = "chkOneRoute"
        Me.chkOneRoute.Size = New System.Drawing.Size(111, 52)
        Me.chkOneRoute.TabIndex = 1
        Me.chkOneRoute.Text = "Do not prompt for" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "destination when" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "only one route is" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "defined"
        Me.chkOneRoute.UseVisualStyleBackColor = True
        '
        'chkDefaultRoute
        '
        Me.chkDefaultRoute.AutoSize = True
        Me.chkDefaultRoute.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDefaultRoute.Location = New System.Drawing.Point(477, 78)
        Me.chkDefaultRoute.Name = "chkDefaultRoute"
        Me.chkDefaultRoute.Size = New System.Drawing.Size(115, 16)
        Me.chkDefaultRoute.TabIndex = 2
        Me.chkDefaultRoute.Text = "Use Default Route"
        Me.chkDefaultRoute.UseVisualStyleBackColor = True
        '
        'btnDisplayTransport
        '
        Me.btnDisplayTransport.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDisplayTransport.Location = New System.Drawing.Point(478, 146)
        Me.btnDisplayTransport.Name = "btnDisplayTransport"
        Me.btnDisplayTransport.Size = New System.Drawing.Size(110, 66)
        Me.btnDisplayTransport.TabIndex = 4
        Me.btnDisplayTransport.Text = "Display Transport Daemon Window"
        Me.btnDisplayTransport.UseVisualStyleBackColor = True
        '
        'chkAlwaysDisplayDaemon
        '
        Me.chkAlwaysDisplayDaemon.AutoSize = True
        Me.chkAlwaysDisplayDaemon.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAlwaysDisplayDaemon.Location = New System.Drawing.Point(477, 100)
        Me.chkAlwaysDisplayDaemon.Name = "chkAlwaysDisplayDaemon"
        Me.chkAlwaysDisplayDaemon.Size = New System.Drawing.Size(117, 40)
        Me.chkAlwaysDisplayDaemon.TabIndex = 3
        Me.chkAlwaysDisplayDaemon.Text = "Always Display" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Transport Daemon" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Window"
        Me.chkAlwaysDisplayDaemon.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Location = New System.Drawing.Point(5, 28)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(467, 184)
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'MicPedalTab
        '
        Me.MicPedalTab.AutoScroll = True
        Me.MicPedalTab.BackColor = System.Drawing.SystemColors.Control
        Me.MicPedalTab.Controls.Add(Me.gbxMicrophone)
        Me.MicPedalTab.Location = New System.Drawing.Point(4, 22)
        Me.MicPedalTab.Name = "MicPedalTab"
        Me.MicPedalTab.Padding = New System.Windows.Forms.Padding(3)
        Me.MicPedalTab.Size = New System.Drawing.Size(614, 370)
        Me.MicPedalTab.TabIndex = 1
        Me.MicPedalTab.Text = "Microphone"
        '
        'gbxMicrophone
        '
        Me.gbxMicrophone.Controls.Add(Me.lblMicrophoneType)
        Me.gbxMicrophone.Controls.Add(Me.chkClipping)
        Me.gbxMicrophone.Controls.Add(Me.cmbMicrophoneType)
        Me.gbxMicrophone.Controls.Add(Me.gbxSpeechMike)
        Me.gbxMicrophone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxMicrophone.Location = New System.Drawing.Point(3, 3)
        Me.gbxMicrophone.Name = "gbxMicrophone"
        Me.gbxMicrophone.Size = New System.Drawing.Size(608, 364)
        Me.gbxMicrophone.TabIndex = 0
        Me.gbxMicrophone.TabStop = False
        Me.gbxMicrophone.Text = "Microphone Configuration"
        '
        'lblMicrophoneType
        '
        Me.lblMicrophoneType.AutoSize = True
        Me.lblMicrophoneType.Location = New System.Drawing.Point(15, 26)
        Me.lblMicrophoneType.Name = "lblMicrophoneType"
        Me.lblMicrophoneType.Size = New System.Drawing.Size(143, 13)
        Me.lblMicrophoneType.TabIndex = 0
        Me.lblMicrophoneType.Text = "Select Microphone Type"
        '
        'chkClipping
        '
        Me.chkClipping.AutoSize = True
        Me.chkClipping.Location = New System.Drawing.Point(18, 50)
        Me.chkClipping.Name = "chkClipping"
        Me.chkClipping.Size = New System.Drawing.Size(630, 17)
        Me.chkClipping.TabIndex = 2
        Me.chkClipping.Text = "Prevent Microphone Clipping on Low-end Sound Cards. Do not use this option with P" & _
            "hilips SpeechMikes™."
        Me.chkClipping.UseVisualStyleBackColor = True
        Me.chkClipping.Visible = False
        '
        'cmbMicrophoneType
        '
        Me.cmbMicrophoneType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMicrophoneType.FormattingEnabled = True
        Me.cmbMicrophoneType.Items.AddRange(New Object() {"Non-SpeechMike™ Microphone", "Philips SpeechMike™ (6174/6184/6274)", "Philips SpeechMike™ Classic (6173/6264/6164/6294/DPM)", "Philips SpeechMike™ Scanner (6284/6200)", "Philips SpeechMike™ II / Air (3000/5262/5270/5272/5282/5284)", "Philips SpeechMike™ II / Air (3010/5274/5276)"})
        Me.cmbMicrophoneType.Location = New System.Drawing.Point(182, 23)
        Me.cmbMicrophoneType.Name = "cmbMicrophoneType"
        Me.cmbMicrophoneType.Size = New System.Drawing.Size(405, 21)
        Me.cmbMicrophoneType.TabIndex = 1
        '
        'gbxSpeechMike
        '
        Me.gbxSpeechMike.Controls.Add(Me.chkSpeechMikeBlink)
        Me.gbxSpeechMike.Controls.Add(Me.chkHook)
        Me.gbxSpeechMike.Controls.Add(Me.cmbTriggerSwitch)
        Me.gbxSpeechMike.Controls.Add(Me.cmbF4)
        Me.gbxSpeechMike.Controls.Add(Me.cmbF3)
        Me.gbxSpeechMike.Controls.Add(Me.cmbF2)
        Me.gbxSpeechMike.Controls.Add(Me.cmbF1)
        Me.gbxSpeechMike.Controls.Add(Me.cmbPlay)
        Me.gbxSpeechMike.Controls.Add(Me.cmbRecord)
        Me.gbxSpeechMike.Controls.Add(Me.cmbFF)
        Me.gbxSpeechMike.Controls.Add(Me.cmbRewind)
        Me.gbxSpeechMike.Controls.Add(Me.cmbEOL)
        Me.gbxSpeechMike.Controls.Add(Me.cmbInstruction)
        Me.gbxSpeechMike.Controls.Add(Me.cmbInsertOverwrite)
        Me.gbxSpeechMike.Controls.Add(Me.lblTriggerSwitchBtn)
        Me.gbxSpeechMike.Controls.Add(Me.lblF4Btn)
        Me.gbxSpeechMike.Controls.Add(Me.gbxMicFunction)
        Me.gbxSpeechMike.Controls.Add(Me.lblF3Btn)
        Me.gbxSpeechMike.Controls.Add(Me.lblF2Btn)
        Me.gbxSpeechMike.Controls.Add(Me.lblF1Btn)
        Me.gbxSpeechMike.Controls.Add(Me.lblPlayBtn)
        Me.gbxSpeechMike.Controls.Add(Me.lblRecordBtn)
        Me.gbxSpeechMike.Controls.Add(Me.lblFFBtn)
        Me.gbxSpeechMike.Controls.Add(Me.lblRewindBtn)
        Me.gbxSpeechMike.Controls.Add(Me.lblEOLBtn)
        Me.gbxSpeechMike.Controls.Add(Me.lblInstructionBtn)
        Me.gbxSpeechMike.Controls.Add(Me.lblInsertOverwriteBtn)
        Me.gbxSpeechMike.Location = New System.Drawing.Point(6, 73)
        Me.gbxSpeechMike.Name = "gbxSpeechMike"
        Me.gbxSpeechMike.Size = New System.Drawing.Size(596, 285)
        Me.gbxSpeechMike.TabIndex = 3
        Me.gbxSpeechMike.TabStop = False
        Me.gbxSpeechMike.Text = "Philips SpeechMike™ Button Configuration - Click on a button to change the mappin" & _
            "g"
        Me.gbxSpeechMike.Visible = False
        '
        'chkSpeechMikeBlink
        '
        Me.chkSpeechMikeBlink.AutoSize = True
        Me.chkSpeechMikeBlink.Location = New System.Drawing.Point(430, 46)
        Me.chkSpeechMikeBlink.Name = "chkSpeechMikeBlink"
        Me.chkSpeechMikeBlink.Size = New System.Drawing.Size(159, 30)
        Me.chkSpeechMikeBlink.TabIndex = 1
        Me.chkSpeechMikeBlink.Text = "Enable blinking of LEDs" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when audio is paused"
        Me.chkSpeechMikeBlink.UseVisualStyleBackColor = True
        '
        'chkHook
        '
        Me.chkHook.AutoSize = True
        Me.chkHook.Location = New System.Drawing.Point(10, 257)
        Me.chkHook.Name = "chkHook"
        Me.chkHook.Size = New System.Drawing.Size(552, 17)
        Me.chkHook.TabIndex = 26
        Me.chkHook.Text = "Auto Next Job (will automatically save and start a new dictation when a barcode i" & _
            "s scanned)"
        Me.chkHook.UseVisualStyleBackColor = True
        Me.chkHook.Visible = False
        '
        'cmbTriggerSwitch
        '
        Me.cmbTriggerSwitch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTriggerSwitch.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTriggerSwitch.FormattingEnabled = True
        Me.cmbTriggerSwitch.Location = New System.Drawing.Point(430, 227)
        Me.cmbTriggerSwitch.Name = "cmbTriggerSwitch"
        Me.cmbTriggerSwitch.Size = New System.Drawing.Size(155, 20)
        Me.cmbTriggerSwitch.TabIndex = 25
        '
        'cmbF4
        '
        Me.cmbF4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbF4.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbF4.FormattingEnabled = True
        Me.cmbF4.Location = New System.Drawing.Point(430, 201)
        Me.cmbF4.Name = "cmbF4"
        Me.cmbF4.Size = New System.Drawing.Size(155, 20)
        Me.cmbF4.TabIndex = 23
        '
        'cmbF3
        '
        Me.cmbF3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbF3.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbF3.FormattingEnabled = True
        Me.cmbF3.Location = New System.Drawing.Point(430, 175)
        Me.cmbF3.Name = "cmbF3"
        Me.cmbF3.Size = New System.Drawing.Size(155, 20)
        Me.cmbF3.TabIndex = 21
        '
        'cmbF2
        '
        Me.cmbF2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbF2.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbF2.FormattingEnabled = True
        Me.cmbF2.Location = New System.Drawing.Point(430, 149)
        Me.cmbF2.Name = "cmbF2"
        Me.cmbF2.Size = New System.Drawing.Size(155, 20)
        Me.cmbF2.TabIndex = 19
        '
        'cmbF1
        '
        Me.cmbF1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbF1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbF1.FormattingEnabled = True
        Me.cmbF1.Location = New System.Drawing.Point(430, 123)
        Me.cmbF1.Name = "cmbF1"
        Me.cmbF1.Size = New System.Drawing.Size(155, 20)
        Me.cmbF1.TabIndex = 17
        '
        'cmbPlay
        '
        Me.cmbPlay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlay.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPlay.FormattingEnabled = True
        Me.cmbPlay.Location = New System.Drawing.Point(430, 97)
        Me.cmbPlay.Name = "cmbPlay"
        Me.cmbPlay.Size = New System.Drawing.Size(155, 20)
        Me.cmbPlay.TabIndex = 15
        '
        'cmbRecord
        '
        Me.cmbRecord.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRecord.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRecord.FormattingEnabled = True
        Me.cmbRecord.Location = New System.Drawing.Point(159, 227)
        Me.cmbRecord.Name = "cmbRecord"
        Me.cmbRecord.Size = New System.Drawing.Size(155, 20)
        Me.cmbRecord.TabIndex = 13
        '
        'cmbFF
        '
        Me.cmbFF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFF.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFF.FormattingEnabled = True
        Me.cmbFF.Location = New System.Drawing.Point(159, 201)
        Me.cmbFF.Name = "cmbFF"
        Me.cmbFF.Size = New System.Drawing.Size(155, 20)
        Me.cmbFF.TabIndex = 11
        '
        'cmbRewind
        '
        Me.cmbRewind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRewind.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRewind.FormattingEnabled = True
        Me.cmbRewind.Location = New System.Drawing.Point(159, 175)
        Me.cmbRewind.Name = "cmbRewind"
        Me.cmbRewind.Size = New System.Drawing.Size(155, 20)
        Me.cmbRewind.TabIndex = 9
        '
        'cmbEOL
        '
        Me.cmbEOL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEOL.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEOL.FormattingEnabled = True
        Me.cmbEOL.Location = New System.Drawing.Point(159, 149)
        Me.cmbEOL.Name = "cmbEOL"
        Me.cmbEOL.Size = New System.Drawing.Size(155, 20)
        Me.cmbEOL.TabIndex = 7
        '
        'cmbInstruction
        '
        Me.cmbInstruction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInstruction.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInstruction.FormattingEnabled = True
        Me.cmbInstruction.Location = New System.Drawing.Point(159, 123)
        Me.cmbInstruction.Name = "cmbInstruction"
        Me.cmbInstruction.Size = New System.Drawing.Size(155, 20)
        Me.cmbInstruction.TabIndex = 5
        '
        'cmbInsertOverwrite
        '
        Me.cmbInsertOverwrite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInsertOverwrite.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInsertOverwrite.FormattingEnabled = True
        Me.cmbInsertOverwrite.Location = New System.Drawing.Point(159, 97)
        Me.cmbInsertOverwrite.Name = "cmbInsertOverwrite"
        Me.cmbInsertOverwrite.Size = New System.Drawing.Size(155, 20)
        Me.cmbInsertOverwrite.TabIndex = 3
        '
        'lblTriggerSwitchBtn
        '
        Me.lblTriggerSwitchBtn.AutoSize = True
        Me.lblTriggerSwitchBtn.Location = New System.Drawing.Point(340, 230)
        Me.lblTriggerSwitchBtn.Name = "lblTriggerSwitchBtn"
        Me.lblTriggerSwitchBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTriggerSwitchBtn.Size = New System.Drawing.Size(89, 13)
        Me.lblTriggerSwitchBtn.TabIndex = 24
        Me.lblTriggerSwitchBtn.Text = "Trigger Switch"
        '
        'lblF4Btn
        '
        Me.lblF4Btn.AutoSize = True
        Me.lblF4Btn.Location = New System.Drawing.Point(340, 204)
        Me.lblF4Btn.Name = "lblF4Btn"
        Me.lblF4Btn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblF4Btn.Size = New System.Drawing.Size(61, 13)
        Me.lblF4Btn.TabIndex = 22
        Me.lblF4Btn.Text = "F4 Button"
        '
        'gbxMicFunction
        '
        Me.gbxMicFunction.Controls.Add(Me.rbnMicUp)
        Me.gbxMicFunction.Controls.Add(Me.rbnMicDown)
        Me.gbxMicFunction.Location = New System.Drawing.Point(6, 20)
        Me.gbxMicFunction.Name = "gbxMicFunction"
        Me.gbxMicFunction.Size = New System.Drawing.Size(237, 69)
        Me.gbxMicFunction.TabIndex = 0
        Me.gbxMicFunction.TabStop = False
        Me.gbxMicFunction.Text = "Select Function Mode"
        '
        'rbnMicUp
        '
        Me.rbnMicUp.AutoSize = True
        Me.rbnMicUp.Location = New System.Drawing.Point(17, 42)
        Me.rbnMicUp.Name = "rbnMicUp"
        Me.rbnMicUp.Size = New System.Drawing.Size(184, 17)
        Me.rbnMicUp.TabIndex = 1
        Me.rbnMicUp.Text = "Display Button Up Functions"
        Me.rbnMicUp.UseVisualStyleBackColor = True
        '
        'rbnMicDown
        '
        Me.rbnMicDown.AutoSize = True
        Me.rbnMicDown.Checked = True
        Me.rbnMicDown.Location = New System.Drawing.Point(17, 20)
        Me.rbnMicDown.Name = "rbnMicDown"
        Me.rbnMicDown.Size = New System.Drawing.Size(201, 17)
        Me.rbnMicDown.TabIndex = 0
        Me.rbnMicDown.TabStop = True
        Me.rbnMicDown.Text = "Display Button Down Functions"
        Me.rbnMicDown.UseVisualStyleBackColor = True
        '
        'lblF3Btn
        '
        Me.lblF3Btn.AutoSize = True
        Me.lblF3Btn.Location = New System.Drawing.Point(340, 178)
        Me.lblF3Btn.Name = "lblF3Btn"
        Me.lblF3Btn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblF3Btn.Size = New System.Drawing.Size(61, 13)
        Me.lblF3Btn.TabIndex = 20
        Me.lblF3Btn.Text = "F3 Button"
        '
        'lblF2Btn
        '
        Me.lblF2Btn.AutoSize = True
        Me.lblF2Btn.Location = New System.Drawing.Point(340, 151)
        Me.lblF2Btn.Name = "lblF2Btn"
        Me.lblF2Btn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblF2Btn.Size = New System.Drawing.Size(61, 13)
        Me.lblF2Btn.TabIndex = 18
        Me.lblF2Btn.Text = "F2 Button"
        '
        'lblF1Btn
        '
        Me.lblF1Btn.AutoSize = True
        Me.lblF1Btn.Location = New System.Drawing.Point(340, 125)
        Me.lblF1Btn.Name = "lblF1Btn"
        Me.lblF1Btn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblF1Btn.Size = New System.Drawing.Size(61, 13)
        Me.lblF1Btn.TabIndex = 16
        Me.lblF1Btn.Text = "F1 Button"
        '
        'lblPlayBtn
        '
        Me.lblPlayBtn.AutoSize = True
        Me.lblPlayBtn.Location = New System.Drawing.Point(340, 100)
        Me.lblPlayBtn.Name = "lblPlayBtn"
        Me.lblPlayBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPlayBtn.Size = New System.Drawing.Size(72, 13)
        Me.lblPlayBtn.TabIndex = 14
        Me.lblPlayBtn.Text = "Play Button"
        '
        'lblRecordBtn
        '
        Me.lblRecordBtn.AutoSize = True
        Me.lblRecordBtn.Location = New System.Drawing.Point(6, 230)
        Me.lblRecordBtn.Name = "lblRecordBtn"
        Me.lblRecordBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRecordBtn.Size = New System.Drawing.Size(88, 13)
        Me.lblRecordBtn.TabIndex = 12
        Me.lblRecordBtn.Text = "Record Button"
        '
        'lblFFBtn
        '
        Me.lblFFBtn.AutoSize = True
        Me.lblFFBtn.Location = New System.Drawing.Point(6, 203)
        Me.lblFFBtn.Name = "lblFFBtn"
        Me.lblFFBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFFBtn.Size = New System.Drawing.Size(60, 13)
        Me.lblFFBtn.TabIndex = 10
        Me.lblFFBtn.Text = "FF Button"
        '
        'lblRewindBtn
        '
        Me.lblRewindBtn.AutoSize = True
        Me.lblRewindBtn.Location = New System.Drawing.Point(6, 178)
        Me.lblRewindBtn.Name = "lblRewindBtn"
        Me.lblRewindBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRewindBtn.Size = New System.Drawing.Size(89, 13)
        Me.lblRewindBtn.TabIndex = 8
        Me.lblRewindBtn.Text = "Rewind Button"
        '
        'lblEOLBtn
        '
        Me.lblEOLBtn.AutoSize = True
        Me.lblEOLBtn.Location = New System.Drawing.Point(6, 151)
        Me.lblEOLBtn.Name = "lblEOLBtn"
        Me.lblEOLBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEOLBtn.Size = New System.Drawing.Size(70, 13)
        Me.lblEOLBtn.TabIndex = 6
        Me.lblEOLBtn.Text = "EOL Button"
        '
        'lblInstructionBtn
        '
        Me.lblInstructionBtn.AutoSize = True
        Me.lblInstructionBtn.Location = New System.Drawing.Point(6, 127)
        Me.lblInstructionBtn.Name = "lblInstructionBtn"
        Me.lblInstructionBtn.Size = New System.Drawing.Size(109, 13)
        Me.lblInstructionBtn.TabIndex = 4
        Me.lblInstructionBtn.Text = "Instruction Button"
        '
        'lblInsertOverwriteBtn
        '
        Me.lblInsertOverwriteBtn.AutoSize = True
        Me.lblInsertOverwriteBtn.Location = New System.Drawing.Point(6, 100)
        Me.lblInsertOverwriteBtn.Name = "lblInsertOverwriteBtn"
        Me.lblInsertOverwriteBtn.Size = New System.Drawing.Size(143, 13)
        Me.lblInsertOverwriteBtn.TabIndex = 2
        Me.lblInsertOverwriteBtn.Text = "Insert/Overwrite Button"
        '
        'UserTab
        '
        Me.UserTab.AutoScroll = True
        Me.UserTab.BackColor = System.Drawing.SystemColors.Control
        Me.UserTab.Controls.Add(Me.gbxUserInfo)
        Me.UserTab.Location = New System.Drawing.Point(4, 22)
        Me.UserTab.Name = "UserTab"
        Me.UserTab.Padding = New System.Windows.Forms.Padding(3)
        Me.UserTab.Size = New System.Drawing.Size(614, 370)
        Me.UserTab.TabIndex = 0
        Me.UserTab.Text = "User Configuration"
        '
        'gbxUserInfo
        '
        Me.gbxUserInfo.Controls.Add(Me.UserTabControl)
        Me.gbxUserInfo.Controls.Add(Me.btnCopyUser)
        Me.gbxUserInfo.Controls.Add(Me.btnTemplatePath)
        Me.gbxUserInfo.Controls.Add(Me.txtTemplatePath)
        Me.gbxUserInfo.Controls.Add(Me.lblTemplatePath)
        Me.gbxUserInfo.Controls.Add(Me.btnDeleteUser)
        Me.gbxUserInfo.Controls.Add(Me.btnCreateUser)
        Me.gbxUserInfo.Controls.Add(Me.btnResetPass)
        Me.gbxUserInfo.Controls.Add(Me.txtUserID)
        Me.gbxUserInfo.Controls.Add(Me.lblUserIdNumber)
        Me.gbxUserInfo.Controls.Add(Me.cmbUserName)
        Me.gbxUserInfo.Controls.Add(Me.lblUserName)
        Me.gbxUserInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxUserInfo.Location = New System.Drawing.Point(3, 3)
        Me.gbxUserInfo.Name = "gbxUserInfo"
        Me.gbxUserInfo.Size = New System.Drawing.Size(608, 364)
        Me.gbxUserInfo.TabIndex = 0
        Me.gbxUserInfo.TabStop = False
        Me.gbxUserInfo.Text = "User Configuration"
        '
        'UserTabControl
        '
        Me.UserTabControl.Controls.Add(Me.UserDemographicsTab)
        Me.UserTabControl.Controls.Add(Me.UserAudioTab)
        Me.UserTabControl.Controls.Add(Me.UserOptionsTab)
        Me.UserTabControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.UserTabControl.Location = New System.Drawing.Point(3, 75)
        Me.UserTabControl.Name = "UserTabControl"
        Me.UserTabControl.Padding = New System.Drawing.Point(15, 3)
        Me.UserTabControl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.UserTabControl.RightToLeftLayout = True
        Me.UserTabControl.SelectedIndex = 0
        Me.UserTabControl.Size = New System.Drawing.Size(602, 286)
        Me.UserTabControl.TabIndex = 11
        '
        'UserDemographicsTab
        '
        Me.UserDemographicsTab.BackColor = System.Drawing.SystemColors.Control
        Me.UserDemographicsTab.Controls.Add(Me.btnDemoReset)
        Me.UserDemographicsTab.Controls.Add(Me.btnRemoveFiller)
        Me.UserDemographicsTab.Controls.Add(Me.btnAddFiller)
        Me.UserDemographicsTab.Controls.Add(Me.btnMoveDown)
        Me.UserDemographicsTab.Controls.Add(Me.btnMoveUp)
        Me.UserDemographicsTab.Controls.Add(Me.DemographicsDataView)
        Me.UserDemographicsTab.Location = New System.Drawing.Point(4, 22)
        Me.UserDemographicsTab.Name = "UserDemographicsTab"
        Me.UserDemographicsTab.Padding = New System.Windows.Forms.Padding(3)
        Me.UserDemographicsTab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UserDemographicsTab.Size = New System.Drawing.Size(594, 260)
        Me.UserDemographicsTab.TabIndex = 1
        Me.UserDemographicsTab.Text = "Demographics"
        '
        'btnDemoReset
        '
        Me.btnDemoReset.Location = New System.Drawing.Point(495, 200)
        Me.btnDemoReset.Name = "btnDemoReset"
        Me.btnDemoReset.Size = New System.Drawing.Size(89, 52)
        Me.btnDemoReset.TabIndex = 5
        Me.btnDemoReset.Text = "Reset to Default"
        Me.btnDemoReset.UseVisualStyleBackColor = True
        '
        'btnRemoveFiller
        '
        Me.btnRemoveFiller.Location = New System.Drawing.Point(321, 229)
        Me.btnRemoveFiller.Name = "btnRemoveFiller"
        Me.btnRemoveFiller.Size = New System.Drawing.Size(168, 23)
        Me.btnRemoveFiller.TabIndex = 4
        Me.btnRemoveFiller.Text = "Remove Filler Character"
        Me.btnRemoveFiller.UseVisualStyleBackColor = True
        '
        'btnAddFiller
        '
        Me.btnAddFiller.Location = New System.Drawing.Point(321, 200)
        Me.btnAddFiller.Name = "btnAddFiller"
        Me.btnAddFiller.Size = New System.Drawing.Size(168, 23)
        Me.btnAddFiller.TabIndex = 3
        Me.btnAddFiller.Text = "Insert Filler Character"
        Me.btnAddFiller.UseVisualStyleBackColor = True
        '
        'btnMoveDown
        '
        Me.btnMoveDown.Location = New System.Drawing.Point(8, 229)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(89, 23)
        Me.btnMoveDown.TabIndex = 2
        Me.btnMoveDown.Text = "Move Down"
        Me.btnMoveDown.UseVisualStyleBackColor = True
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Location = New System.Drawing.Point(8, 200)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(89, 23)
        Me.btnMoveUp.TabIndex = 1
        Me.btnMoveUp.Text = "Move Up"
        Me.btnMoveUp.UseVisualStyleBackColor = True
        '
        'DemographicsDataView
        '
        Me.DemographicsDataView.AllowUserToAddRows = False
        Me.DemographicsDataView.AllowUserToDeleteRows = False
        Me.DemographicsDataView.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DemographicsDataView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DemographicsDataView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DemographicsDataView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DemographicsDataView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DemographicsDataView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OrderColumn, Me.IDColumn, Me.NameColumn, Me.EnablePromptColumn, Me.RequiredPromptColumn, Me.DefaultColumn, Me.PromptLengthColumn, Me.NumericOnlyColumn, Me.PromptOrder, Me.PromptSoundColumn})
        Me.DemographicsDataView.Dock = System.Windows.Forms.DockStyle.Top
        Me.DemographicsDataView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DemographicsDataView.Location = New System.Drawing.Point(3, 3)
        Me.DemographicsDataView.MultiSelect = False
        Me.DemographicsDataView.Name = "DemographicsDataView"
        Me.DemographicsDataView.RowHeadersVisible = False
        Me.DemographicsDataView.RowHeadersWidth = 4
        Me.DemographicsDataView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DemographicsDataView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DemographicsDataView.Size = New System.Drawing.Size(588, 191)
        Me.DemographicsDataView.TabIndex = 1
        '
        'OrderColumn
        '
        Me.OrderColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.OrderColumn.DataPropertyName = "Order"
        Me.OrderColumn.Frozen = True
        Me.OrderColumn.HeaderText = "Order"
        Me.OrderColumn.MaxInputLength = 2
        Me.OrderColumn.Name = "OrderColumn"
        Me.OrderColumn.ReadOnly = True
        Me.OrderColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.OrderColumn.Width = 50
        '
        'IDColumn
        '
        Me.IDColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.IDColumn.DataPropertyName = "ID"
        Me.IDColumn.Frozen = True
        Me.IDColumn.HeaderText = "ID"
        Me.IDColumn.MaxInputLength = 3
        Me.IDColumn.Name = "IDColumn"
        Me.IDColumn.ReadOnly = True
        Me.IDColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.IDColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.IDColumn.Width = 27
        '
        'NameColumn
        '
        Me.NameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.NameColumn.DataPropertyName = "Name"
        Me.NameColumn.Frozen = True
        Me.NameColumn.HeaderText = "Name"
        Me.NameColumn.MaxInputLength = 15
        Me.NameColumn.Name = "NameColumn"
        Me.NameColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.NameColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NameColumn.Width = 46
        '
        'EnablePromptColumn
        '
        Me.EnablePromptColumn.DataPropertyName = "Enabled"
        Me.EnablePromptColumn.HeaderText = "Enabled"
        Me.EnablePromptColumn.Name = "EnablePromptColumn"
        Me.EnablePromptColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.EnablePromptColumn.Width = 58
        '
        'RequiredPromptColumn
        '
        Me.RequiredPromptColumn.DataPropertyName = "Required"
        Me.RequiredPromptColumn.HeaderText = "Required"
        Me.RequiredPromptColumn.Name = "RequiredPromptColumn"
        Me.RequiredPromptColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RequiredPromptColumn.Width = 64
        '
        'DefaultColumn
        '
        Me.DefaultColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DefaultColumn.DataPropertyName = "DefaultValue"
        Me.DefaultColumn.HeaderText = "Default"
        Me.DefaultColumn.Name = "DefaultColumn"
        Me.DefaultColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DefaultColumn.Width = 54
        '
        'PromptLengthColumn
        '
        Me.PromptLengthColumn.DataPropertyName = "MaxLengthText"
        Me.PromptLengthColumn.HeaderText = "Max Length"
        Me.PromptLengthColumn.Items.AddRange(New Object() {"15", "14", "13", "12", "11", "10", "9", "8", "7", "6", "5", "4", "3", "2", "1"})
        Me.PromptLengthColumn.Name = "PromptLengthColumn"
        Me.PromptLengthColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PromptLengthColumn.Width = 78
        '
        'NumericOnlyColumn
        '
        Me.NumericOnlyColumn.DataPropertyName = "NumericOnly"
        Me.NumericOnlyColumn.HeaderText = "Numeric Only"
        Me.NumericOnlyColumn.Name = "NumericOnlyColumn"
        Me.NumericOnlyColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.NumericOnlyColumn.Width = 90
        '
        'PromptOrder
        '
        Me.PromptOrder.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PromptOrder.DataPropertyName = "PickListText"
        Me.PromptOrder.HeaderText = "Pick List"
        Me.PromptOrder.Name = "PromptOrder"
        Me.PromptOrder.Text = ""
        Me.PromptOrder.Width = 59
        '
        'PromptSoundColumn
        '
        Me.PromptSoundColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PromptSoundColumn.DataPropertyName = "PromptText"
        Me.PromptSoundColumn.HeaderText = "Prompt"
        Me.PromptSoundColumn.Name = "PromptSoundColumn"
        Me.PromptSoundColumn.Width = 54
        '
        'UserAudioTab
        '
        Me.UserAudioTab.BackColor = System.Drawing.SystemColors.Control
        Me.UserAudioTab.Controls.Add(Me.chkEnableSilenceDetection)
        Me.UserAudioTab.Controls.Add(Me.gbxSize)
        Me.UserAudioTab.Controls.Add(Me.grbRewindFF)
        Me.UserAudioTab.Controls.Add(Me.gbxVolume)
        Me.UserAudioTab.Controls.Add(Me.gbxVAR)
        Me.UserAudioTab.Location = New System.Drawing.Point(4, 22)
        Me.UserAudioTab.Name = "UserAudioTab"
        Me.UserAudioTab.Padding = New System.Windows.Forms.Padding(3)
        Me.UserAudioTab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UserAudioTab.Size = New System.Drawing.Size(594, 260)
        Me.UserAudioTab.TabIndex = 3
        Me.UserAudioTab.Text = "Audio Controls"
        '
        'chkEnableSilenceDetection
        '
        Me.chkEnableSilenceDetection.AutoSize = True
        Me.chkEnableSilenceDetection.Location = New System.Drawing.Point(227, 132)
        Me.chkEnableSilenceDetection.Name = "chkEnableSilenceDetection"
        Me.chkEnableSilenceDetection.Size = New System.Drawing.Size(167, 17)
        Me.chkEnableSilenceDetection.TabIndex = 4
        Me.chkEnableSilenceDetection.Text = "Enable Silence Detection"
        Me.chkEnableSilenceDetection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkEnableSilenceDetection.UseVisualStyleBackColor = False
        '
        'gbxSize
        '
        Me.gbxSize.Controls.Add(Me.chkDisplayHours)
        Me.gbxSize.Controls.Add(Me.lblDescribeMax)
        Me.gbxSize.Controls.Add(Me.chkEnforceMax)
        Me.gbxSize.Controls.Add(Me.lblMaxHours)
        Me.gbxSize.Controls.Add(Me.lblMaximum)
        Me.gbxSize.Controls.Add(Me.nudMaxDictationSize)
        Me.gbxSize.Controls.Add(Me.lblMinSeconds)
        Me.gbxSize.Controls.Add(Me.lblMinimum)
        Me.gbxSize.Controls.Add(Me.nudMinDictationSize)
        Me.gbxSize.Location = New System.Drawing.Point(6, 6)
        Me.gbxSize.Name = "gbxSize"
        Me.gbxSize.Size = New System.Drawing.Size(297, 120)
        Me.gbxSize.TabIndex = 1
        Me.gbxSize.TabStop = False
        Me.gbxSize.Text = "Audio Length Control"
        '
        'chkDisplayHours
        '
        Me.chkDisplayHours.AutoSize = True
        Me.chkDisplayHours.Location = New System.Drawing.Point(12, 19)
        Me.chkDisplayHours.Name = "chkDisplayHours"
        Me.chkDisplayHours.Size = New System.Drawing.Size(188, 17)
        Me.chkDisplayHours.TabIndex = 0
        Me.chkDisplayHours.Text = "Display Counters with Hours"
        Me.chkDisplayHours.UseVisualStyleBackColor = True
        '
        'lblDescribeMax
        '
        Me.lblDescribeMax.AutoSize = True
        Me.lblDescribeMax.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescribeMax.Location = New System.Drawing.Point(31, 101)
        Me.lblDescribeMax.Name = "lblDescribeMax"
        Me.lblDescribeMax.Size = New System.Drawing.Size(251, 12)
        Me.lblDescribeMax.TabIndex = 7
        Me.lblDescribeMax.Text = "(will stop recording instead of displaying warning)"
        Me.lblDescribeMax.Visible = False
        '
        'chkEnforceMax
        '
        Me.chkEnforceMax.AutoSize = True
        Me.chkEnforceMax.Location = New System.Drawing.Point(13, 86)
        Me.chkEnforceMax.Name = "chkEnforceMax"
        Me.chkEnforceMax.Size = New System.Drawing.Size(254, 17)
        Me.chkEnforceMax.TabIndex = 6
        Me.chkEnforceMax.Text = "Strictly Enforce Maximum Dictation Size"
        Me.chkEnforceMax.UseVisualStyleBackColor = True
        Me.chkEnforceMax.Visible = False
        '
        'lblMaxHours
        '
        Me.lblMaxHours.AutoSize = True
        Me.lblMaxHours.Location = New System.Drawing.Point(235, 64)
        Me.lblMaxHours.Name = "lblMaxHours"
        Me.lblMaxHours.Size = New System.Drawing.Size(40, 13)
        Me.lblMaxHours.TabIndex = 5
        Me.lblMaxHours.Text = "Hours"
        '
        'lblMaximum
        '
        Me.lblMaximum.AutoSize = True
        Me.lblMaximum.Location = New System.Drawing.Point(10, 64)
        Me.lblMaximum.Name = "lblMaximum"
        Me.lblMaximum.Size = New System.Drawing.Size(149, 13)
        Me.lblMaximum.TabIndex = 3
        Me.lblMaximum.Text = "Maximum Dictation Size:"
        '
        'nudMaxDictationSize
        '
        Me.nudMaxDictationSize.DecimalPlaces = 1
        Me.nudMaxDictationSize.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudMaxDictationSize.Location = New System.Drawing.Point(164, 62)
        Me.nudMaxDictationSize.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudMaxDictationSize.Name = "nudMaxDictationSize"
        Me.nudMaxDictationSize.Size = New System.Drawing.Size(65, 21)
        Me.nudMaxDictationSize.TabIndex = 4
        '
        'lblMinSeconds
        '
        Me.lblMinSeconds.AutoSize = True
        Me.lblMinSeconds.Location = New System.Drawing.Point(235, 41)
        Me.lblMinSeconds.Name = "lblMinSeconds"
        Me.lblMinSeconds.Size = New System.Drawing.Size(55, 13)
        Me.lblMinSeconds.TabIndex = 2
        Me.lblMinSeconds.Text = "Seconds"
        '
        'lblMinimum
        '
        Me.lblMinimum.AutoSize = True
        Me.lblMinimum.Location = New System.Drawing.Point(10, 41)
        Me.lblMinimum.Name = "lblMinimum"
        Me.lblMinimum.Size = New System.Drawing.Size(145, 13)
        Me.lblMinimum.TabIndex = 0
        Me.lblMinimum.Text = "Minimum Dictation Size:"
        '
        'nudMinDictationSize
        '
        Me.nudMinDictationSize.DecimalPlaces = 1
        Me.nudMinDictationSize.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudMinDictationSize.Location = New System.Drawing.Point(164, 39)
        Me.nudMinDictationSize.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.nudMinDictationSize.Name = "nudMinDictationSize"
        Me.nudMinDictationSize.Size = New System.Drawing.Size(65, 21)
        Me.nudMinDictationSize.TabIndex = 1
        '
        'grbRewindFF
        '
        Me.grbRewindFF.Controls.Add(Me.lblSeconds)
        Me.grbRewindFF.Controls.Add(Me.nudRewindFFInc)
        Me.grbRewindFF.Controls.Add(Me.panelRewindFF)
        Me.grbRewindFF.Controls.Add(Me.lblIncrement)
        Me.grbRewindFF.Location = New System.Drawing.Point(7, 132)
        Me.grbRewindFF.Name = "grbRewindFF"
        Me.grbRewindFF.Size = New System.Drawing.Size(199, 122)
        Me.grbRewindFF.TabIndex = 3
        Me.grbRewindFF.TabStop = False
        Me.grbRewindFF.Text = "Rewind/FF Mode"
        '
        'lblSeconds
        '
        Me.lblSeconds.AutoSize = True
        Me.lblSeconds.Location = New System.Drawing.Point(94, 99)
        Me.lblSeconds.Name = "lblSeconds"
        Me.lblSeconds.Size = New System.Drawing.Size(55, 13)
        Me.lblSeconds.TabIndex = 3
        Me.lblSeconds.Text = "Seconds"
        '
        'nudRewindFFInc
        '
        Me.nudRewindFFInc.Location = New System.Drawing.Point(42, 97)
        Me.nudRewindFFInc.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudRewindFFInc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRewindFFInc.Name = "nudRewindFFInc"
        Me.nudRewindFFInc.Size = New System.Drawing.Size(46, 21)
        Me.nudRewindFFInc.TabIndex = 2
        Me.nudRewindFFInc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'panelRewindFF
        '
        Me.panelRewindFF.Controls.Add(Me.rbnSingle)
        Me.panelRewindFF.Controls.Add(Me.rbnCont)
        Me.panelRewindFF.Controls.Add(Me.rbnProp)
        Me.panelRewindFF.Location = New System.Drawing.Point(8, 17)
        Me.panelRewindFF.Name = "panelRewindFF"
        Me.panelRewindFF.Size = New System.Drawing.Size(171, 64)
        Me.panelRewindFF.TabIndex = 0
        '
        'rbnSingle
        '
        Me.rbnSingle.AutoSize = True
        Me.rbnSingle.Checked = True
        Me.rbnSingle.Location = New System.Drawing.Point(3, 3)
        Me.rbnSingle.Name = "rbnSingle"
        Me.rbnSingle.Size = New System.Drawing.Size(122, 17)
        Me.rbnSingle.TabIndex = 0
        Me.rbnSingle.TabStop = True
        Me.rbnSingle.Text = "Single Rewind/FF"
        Me.rbnSingle.UseVisualStyleBackColor = True
        '
        'rbnCont
        '
        Me.rbnCont.AutoSize = True
        Me.rbnCont.Location = New System.Drawing.Point(3, 22)
        Me.rbnCont.Name = "rbnCont"
        Me.rbnCont.Size = New System.Drawing.Size(151, 17)
        Me.rbnCont.TabIndex = 1
        Me.rbnCont.Text = "Continuous Rewind/FF"
        Me.rbnCont.UseVisualStyleBackColor = True
        '
        'rbnProp
        '
        Me.rbnProp.AutoSize = True
        Me.rbnProp.Location = New System.Drawing.Point(3, 42)
        Me.rbnProp.Name = "rbnProp"
        Me.rbnProp.Size = New System.Drawing.Size(156, 17)
        Me.rbnProp.TabIndex = 2
        Me.rbnProp.Text = "Proportional Rewind/FF"
        Me.rbnProp.UseVisualStyleBackColor = True
        '
        'lblIncrement
        '
        Me.lblIncrement.AutoSize = True
        Me.lblIncrement.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncrement.Location = New System.Drawing.Point(34, 83)
        Me.lblIncrement.Name = "lblIncrement"
        Me.lblIncrement.Size = New System.Drawing.Size(128, 13)
        Me.lblIncrement.TabIndex = 1
        Me.lblIncrement.Text = "Rewind/FF Increment"
        '
        'gbxVolume
        '
        Me.gbxVolume.Controls.Add(Me.SpeakerVolume)
        Me.gbxVolume.Controls.Add(Me.lblSpeakerPercent)
        Me.gbxVolume.Controls.Add(Me.MicVolume)
        Me.gbxVolume.Controls.Add(Me.lblMicPercent)
        Me.gbxVolume.Controls.Add(Me.lblSpeakerVolume)
        Me.gbxVolume.Controls.Add(Me.lblMicVolume)
        Me.gbxVolume.Location = New System.Drawing.Point(311, 6)
        Me.gbxVolume.Name = "gbxVolume"
        Me.gbxVolume.Size = New System.Drawing.Size(277, 120)
        Me.gbxVolume.TabIndex = 2
        Me.gbxVolume.TabStop = False
        Me.gbxVolume.Text = "Volume Control"
        '
        'SpeakerVolume
        '
        Me.SpeakerVolume.BarBorderColor = System.Drawing.Color.Black
        Me.SpeakerVolume.BarCount = 20
        Me.SpeakerVolume.DrawBarBorder = True
        Me.SpeakerVolume.EndColor = System.Drawing.Color.Red
        Me.SpeakerVolume.Location = New System.Drawing.Point(139, 40)
        Me.SpeakerVolume.Name = "SpeakerVolume"
        Me.SpeakerVolume.PixelPadding = 2
        Me.SpeakerVolume.Position = 9
        Me.SpeakerVolume.Size = New System.Drawing.Size(118, 56)
        Me.SpeakerVolume.StartColor = System.Drawing.Color.Lime
        Me.SpeakerVolume.TabIndex = 4
        Me.SpeakerVolume.UseGradient = True
        '
        'lblSpeakerPercent
        '
        Me.lblSpeakerPercent.AutoSize = True
        Me.lblSpeakerPercent.Location = New System.Drawing.Point(173, 96)
        Me.lblSpeakerPercent.Name = "lblSpeakerPercent"
        Me.lblSpeakerPercent.Size = New System.Drawing.Size(50, 13)
        Me.lblSpeakerPercent.TabIndex = 5
        Me.lblSpeakerPercent.Text = "Percent"
        '
        'MicVolume
        '
        Me.MicVolume.BarBorderColor = System.Drawing.Color.Black
        Me.MicVolume.BarCount = 20
        Me.MicVolume.DrawBarBorder = True
        Me.MicVolume.EndColor = System.Drawing.Color.Red
        Me.MicVolume.Location = New System.Drawing.Point(9, 40)
        Me.MicVolume.Name = "MicVolume"
        Me.MicVolume.PixelPadding = 2
        Me.MicVolume.Position = 9
        Me.MicVolume.Size = New System.Drawing.Size(118, 56)
        Me.MicVolume.StartColor = System.Drawing.Color.Lime
        Me.MicVolume.TabIndex = 1
        Me.MicVolume.UseGradient = True
        '
        'lblMicPercent
        '
        Me.lblMicPercent.AutoSize = True
        Me.lblMicPercent.Location = New System.Drawing.Point(43, 95)
        Me.lblMicPercent.Name = "lblMicPercent"
        Me.lblMicPercent.Size = New System.Drawing.Size(50, 13)
        Me.lblMicPercent.TabIndex = 2
        Me.lblMicPercent.Text = "Percent"
        '
        'lblSpeakerVolume
        '
        Me.lblSpeakerVolume.AutoSize = True
        Me.lblSpeakerVolume.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpeakerVolume.Location = New System.Drawing.Point(147, 23)
        Me.lblSpeakerVolume.Name = "lblSpeakerVolume"
        Me.lblSpeakerVolume.Size = New System.Drawing.Size(102, 13)
        Me.lblSpeakerVolume.TabIndex = 3
        Me.lblSpeakerVolume.Text = "Speaker Volume"
        '
        'lblMicVolume
        '
        Me.lblMicVolume.AutoSize = True
        Me.lblMicVolume.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMicVolume.Location = New System.Drawing.Point(9, 23)
        Me.lblMicVolume.Name = "lblMicVolume"
        Me.lblMicVolume.Size = New System.Drawing.Size(119, 13)
        Me.lblMicVolume.TabIndex = 0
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
        Me.gbxVAR.Location = New System.Drawing.Point(220, 132)
        Me.gbxVAR.Name = "gbxVAR"
        Me.gbxVAR.Size = New System.Drawing.Size(368, 122)
        Me.gbxVAR.TabIndex = 4
        Me.gbxVAR.TabStop = False
        Me.gbxVAR.Visible = False
        '
        'chkEnableVAR
        '
        Me.chkEnableVAR.AutoSize = True
        Me.chkEnableVAR.Location = New System.Drawing.Point(20, 96)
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
        Me.lblSilent.Location = New System.Drawing.Point(186, 23)
        Me.lblSilent.Name = "lblSilent"
        Me.lblSilent.Size = New System.Drawing.Size(169, 39)
        Me.lblSilent.TabIndex = 2
        Me.lblSilent.Text = "When recording has started," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "stop recording when silence" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "is detected over"
        Me.lblSilent.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSilenceThreshold
        '
        Me.lblSilenceThreshold.AutoSize = True
        Me.lblSilenceThreshold.Location = New System.Drawing.Point(39, 23)
        Me.lblSilenceThreshold.Name = "lblSilenceThreshold"
        Me.lblSilenceThreshold.Size = New System.Drawing.Size(108, 13)
        Me.lblSilenceThreshold.TabIndex = 0
        Me.lblSilenceThreshold.Text = "Silence Threshold"
        '
        'lblSilenceSeconds
        '
        Me.lblSilenceSeconds.AutoSize = True
        Me.lblSilenceSeconds.Location = New System.Drawing.Point(275, 67)
        Me.lblSilenceSeconds.Name = "lblSilenceSeconds"
        Me.lblSilenceSeconds.Size = New System.Drawing.Size(53, 13)
        Me.lblSilenceSeconds.TabIndex = 4
        Me.lblSilenceSeconds.Text = "seconds"
        '
        'nudSilentLength
        '
        Me.nudSilentLength.DecimalPlaces = 1
        Me.nudSilentLength.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudSilentLength.Location = New System.Drawing.Point(204, 65)
        Me.nudSilentLength.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.nudSilentLength.Name = "nudSilentLength"
        Me.nudSilentLength.Size = New System.Drawing.Size(65, 21)
        Me.nudSilentLength.TabIndex = 3
        Me.nudSilentLength.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UserOptionsTab
        '
        Me.UserOptionsTab.BackColor = System.Drawing.SystemColors.Control
        Me.UserOptionsTab.Controls.Add(Me.chkPlayNotification)
        Me.UserOptionsTab.Controls.Add(Me.AlertsGridView)
        Me.UserOptionsTab.Controls.Add(Me.chkAppendMode)
        Me.UserOptionsTab.Controls.Add(Me.chkInsertMode)
        Me.UserOptionsTab.Controls.Add(Me.chkProtected)
        Me.UserOptionsTab.Controls.Add(Me.gbxStartMode)
        Me.UserOptionsTab.Controls.Add(Me.gbxTemplates)
        Me.UserOptionsTab.Location = New System.Drawing.Point(4, 22)
        Me.UserOptionsTab.Name = "UserOptionsTab"
        Me.UserOptionsTab.Padding = New System.Windows.Forms.Padding(3)
        Me.UserOptionsTab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UserOptionsTab.Size = New System.Drawing.Size(594, 260)
        Me.UserOptionsTab.TabIndex = 2
        Me.UserOptionsTab.Text = "User Options"
        '
        'chkPlayNotification
        '
        Me.chkPlayNotification.AutoSize = True
        Me.chkPlayNotification.Location = New System.Drawing.Point(6, 237)
        Me.chkPlayNotification.Name = "chkPlayNotification"
        Me.chkPlayNotification.Size = New System.Drawing.Size(281, 17)
        Me.chkPlayNotification.TabIndex = 1
        Me.chkPlayNotification.Text = "System Tray Notification when Playing Audio"
        Me.chkPlayNotification.UseVisualStyleBackColor = True
        '
        'AlertsGridView
        '
        Me.AlertsGridView.AllowUserToAddRows = False
        Me.AlertsGridView.AllowUserToDeleteRows = False
        Me.AlertsGridView.AllowUserToResizeRows = False
        Me.AlertsGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.AlertsGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.AlertsGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.AlertName, Me.AlertSystemTray, Me.AlertPrompt})
        Me.AlertsGridView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.AlertsGridView.Location = New System.Drawing.Point(6, 8)
        Me.AlertsGridView.MultiSelect = False
        Me.AlertsGridView.Name = "AlertsGridView"
        Me.AlertsGridView.RowHeadersVisible = False
        Me.AlertsGridView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.AlertsGridView.Size = New System.Drawing.Size(279, 225)
        Me.AlertsGridView.TabIndex = 0
        '
        'AlertName
        '
        Me.AlertName.DataPropertyName = "AlertName"
        Me.AlertName.Frozen = True
        Me.AlertName.HeaderText = "Notification"
        Me.AlertName.Name = "AlertName"
        Me.AlertName.ReadOnly = True
        Me.AlertName.Width = 95
        '
        'AlertSystemTray
        '
        Me.AlertSystemTray.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.AlertSystemTray.DataPropertyName = "SystemTray"
        Me.AlertSystemTray.HeaderText = "System Tray"
        Me.AlertSystemTray.Name = "AlertSystemTray"
        Me.AlertSystemTray.Width = 86
        '
        'AlertPrompt
        '
        Me.AlertPrompt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.AlertPrompt.DataPropertyName = "PromptText"
        Me.AlertPrompt.HeaderText = "Prompt"
        Me.AlertPrompt.Name = "AlertPrompt"
        Me.AlertPrompt.Width = 54
        '
        'chkAppendMode
        '
        Me.chkAppendMode.AutoSize = True
        Me.chkAppendMode.Location = New System.Drawing.Point(301, 8)
        Me.chkAppendMode.Name = "chkAppendMode"
        Me.chkAppendMode.Size = New System.Drawing.Size(289, 17)
        Me.chkAppendMode.TabIndex = 2
        Me.chkAppendMode.Text = "Append Mode (only record at end of dictation)"
        Me.chkAppendMode.UseVisualStyleBackColor = True
        '
        'chkInsertMode
        '
        Me.chkInsertMode.AutoSize = True
        Me.chkInsertMode.Location = New System.Drawing.Point(301, 27)
        Me.chkInsertMode.Name = "chkInsertMode"
        Me.chkInsertMode.Size = New System.Drawing.Size(225, 17)
        Me.chkInsertMode.TabIndex = 3
        Me.chkInsertMode.Text = "Default Recording Mode to ""Insert"""
        Me.chkInsertMode.UseVisualStyleBackColor = True
        '
        'chkProtected
        '
        Me.chkProtected.AutoSize = True
        Me.chkProtected.Enabled = False
        Me.chkProtected.Location = New System.Drawing.Point(301, 46)
        Me.chkProtected.Name = "chkProtected"
        Me.chkProtected.Size = New System.Drawing.Size(277, 17)
        Me.chkProtected.TabIndex = 4
        Me.chkProtected.Text = "Protected Mode (prevents deletion of audio)"
        Me.chkProtected.UseVisualStyleBackColor = True
        '
        'gbxStartMode
        '
        Me.gbxStartMode.Controls.Add(Me.rbnSystemTray)
        Me.gbxStartMode.Controls.Add(Me.rbnSlimMode)
        Me.gbxStartMode.Controls.Add(Me.rbnFullSize)
        Me.gbxStartMode.Location = New System.Drawing.Point(300, 69)
        Me.gbxStartMode.Name = "gbxStartMode"
        Me.gbxStartMode.Size = New System.Drawing.Size(288, 50)
        Me.gbxStartMode.TabIndex = 5
        Me.gbxStartMode.TabStop = False
        Me.gbxStartMode.Text = "Startup Mode"
        '
        'rbnSystemTray
        '
        Me.rbnSystemTray.AutoSize = True
        Me.rbnSystemTray.Location = New System.Drawing.Point(180, 20)
        Me.rbnSystemTray.Name = "rbnSystemTray"
        Me.rbnSystemTray.Size = New System.Drawing.Size(98, 17)
        Me.rbnSystemTray.TabIndex = 2
        Me.rbnSystemTray.Text = "System Tray"
        Me.rbnSystemTray.UseVisualStyleBackColor = True
        '
        'rbnSlimMode
        '
        Me.rbnSlimMode.AutoSize = True
        Me.rbnSlimMode.Location = New System.Drawing.Point(90, 20)
        Me.rbnSlimMode.Name = "rbnSlimMode"
        Me.rbnSlimMode.Size = New System.Drawing.Size(84, 17)
        Me.rbnSlimMode.TabIndex = 1
        Me.rbnSlimMode.Text = "Slim Mode"
        Me.rbnSlimMode.UseVisualStyleBackColor = True
        '
        'rbnFullSize
        '
        Me.rbnFullSize.AutoSize = True
        Me.rbnFullSize.Checked = True
        Me.rbnFullSize.Location = New System.Drawing.Point(12, 20)
        Me.rbnFullSize.Name = "rbnFullSize"
        Me.rbnFullSize.Size = New System.Drawing.Size(72, 17)
        Me.rbnFullSize.TabIndex = 0
        Me.rbnFullSize.TabStop = True
        Me.rbnFullSize.Text = "Full Size"
        Me.rbnFullSize.UseVisualStyleBackColor = True
        '
        'gbxTemplates
        '
        Me.gbxTemplates.Controls.Add(Me.TemplateList)
        Me.gbxTemplates.Controls.Add(Me.btnRemove)
        Me.gbxTemplates.Location = New System.Drawing.Point(300, 125)
        Me.gbxTemplates.Name = "gbxTemplates"
        Me.gbxTemplates.Size = New System.Drawing.Size(288, 129)
        Me.gbxTemplates.TabIndex = 6
        Me.gbxTemplates.TabStop = False
        Me.gbxTemplates.Text = "Template Configuration"
        '
        'TemplateList
        '
        Me.TemplateList.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.TemplateList.LabelEdit = True
        Me.TemplateList.LabelWrap = False
        Me.TemplateList.Location = New System.Drawing.Point(6, 20)
        Me.TemplateList.MultiSelect = False
        Me.TemplateList.Name = "TemplateList"
        Me.TemplateList.Size = New System.Drawing.Size(276, 75)
        Me.TemplateList.SmallImageList = Me.ImageList1
        Me.TemplateList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.TemplateList.TabIndex = 0
        Me.TemplateList.UseCompatibleStateImageBehavior = False
        Me.TemplateList.View = System.Windows.Forms.View.List
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "GenericMusicDoc.ico")
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemove.Location = New System.Drawing.Point(67, 101)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(155, 22)
        Me.btnRemove.TabIndex = 1
        Me.btnRemove.Text = "Remove Template"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnCopyUser
        '
        Me.btnCopyUser.Location = New System.Drawing.Point(494, 22)
        Me.btnCopyUser.Name = "btnCopyUser"
        Me.btnCopyUser.Size = New System.Drawing.Size(107, 22)
        Me.btnCopyUser.TabIndex = 8
        Me.btnCopyUser.Text = "Copy User"
        Me.btnCopyUser.UseVisualStyleBackColor = True
        '
        'btnTemplatePath
        '
        Me.btnTemplatePath.Location = New System.Drawing.Point(346, 48)
        Me.btnTemplatePath.Name = "btnTemplatePath"
        Me.btnTemplatePath.Size = New System.Drawing.Size(28, 21)
        Me.btnTemplatePath.TabIndex = 6
        Me.btnTemplatePath.Text = "..."
        Me.btnTemplatePath.UseVisualStyleBackColor = True
        '
        'txtTemplatePath
        '
        Me.txtTemplatePath.BackColor = System.Drawing.Color.White
        Me.txtTemplatePath.Location = New System.Drawing.Point(144, 48)
        Me.txtTemplatePath.Name = "txtTemplatePath"
        Me.txtTemplatePath.ReadOnly = True
        Me.txtTemplatePath.Size = New System.Drawing.Size(192, 21)
        Me.txtTemplatePath.TabIndex = 5
        '
        'lblTemplatePath
        '
        Me.lblTemplatePath.AutoSize = True
        Me.lblTemplatePath.Location = New System.Drawing.Point(19, 51)
        Me.lblTemplatePath.Name = "lblTemplatePath"
        Me.lblTemplatePath.Size = New System.Drawing.Size(119, 13)
        Me.lblTemplatePath.TabIndex = 4
        Me.lblTemplatePath.Text = "User Template Path"
        '
        'btnDeleteUser
        '
        Me.btnDeleteUser.Location = New System.Drawing.Point(494, 48)
        Me.btnDeleteUser.Name = "btnDeleteUser"
        Me.btnDeleteUser.Size = New System.Drawing.Size(107, 22)
        Me.btnDeleteUser.TabIndex = 10
        Me.btnDeleteUser.Text = "Delete User"
        Me.btnDeleteUser.UseVisualStyleBackColor = True
        '
        'btnCreateUser
        '
        Me.btnCreateUser.Location = New System.Drawing.Point(381, 22)
        Me.btnCreateUser.Name = "btnCreateUser"
        Me.btnCreateUser.Size = New System.Drawing.Size(107, 22)
        Me.btnCreateUser.TabIndex = 7
        Me.btnCreateUser.Text = "Create User"
        Me.btnCreateUser.UseVisualStyleBackColor = True
        '
        'btnResetPass
        '
        Me.btnResetPass.Location = New System.Drawing.Point(381, 48)
        Me.btnResetPass.Name = "btnResetPass"
        Me.btnResetPass.Size = New System.Drawing.Size(107, 22)
        Me.btnResetPass.TabIndex = 9
        Me.btnResetPass.Text = "Reset Password"
        Me.btnResetPass.UseVisualStyleBackColor = True
        '
        'txtUserID
        '
        Me.txtUserID.BackColor = System.Drawing.Color.White
        Me.txtUserID.Location = New System.Drawing.Point(283, 23)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.ReadOnly = True
        Me.txtUserID.Size = New System.Drawing.Size(91, 21)
        Me.txtUserID.TabIndex = 3
        '
        'lblUserIdNumber
        '
        Me.lblUserIdNumber.AutoSize = True
        Me.lblUserIdNumber.Location = New System.Drawing.Point(226, 26)
        Me.lblUserIdNumber.Name = "lblUserIdNumber"
        Me.lblUserIdNumber.Size = New System.Drawing.Size(51, 13)
        Me.lblUserIdNumber.TabIndex = 2
        Me.lblUserIdNumber.Text = "User ID"
        '
        'cmbUserName
        '
        Me.cmbUserName.FormattingEnabled = True
        Me.cmbUserName.Location = New System.Drawing.Point(95, 23)
        Me.cmbUserName.MaxLength = 50
        Me.cmbUserName.Name = "cmbUserName"
        Me.cmbUserName.Size = New System.Drawing.Size(118, 21)
        Me.cmbUserName.TabIndex = 1
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.Location = New System.Drawing.Point(19, 26)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(70, 13)
        Me.lblUserName.TabIndex = 0
        Me.lblUserName.Text = "User Name"
        '
        'ConfigurationTabControl
        '
        Me.ConfigurationTabControl.Controls.Add(Me.SystemTab)
        Me.ConfigurationTabControl.Controls.Add(Me.UserTab)
        Me.ConfigurationTabControl.Controls.Add(Me.MicPedalTab)
        Me.ConfigurationTabControl.Controls.Add(Me.FootPedalTab)
        Me.ConfigurationTabControl.Controls.Add(Me.FileHandlingTab)
        Me.ConfigurationTabControl.Controls.Add(Me.SecurityTab)
        Me.ConfigurationTabControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.ConfigurationTabControl.Location = New System.Drawing.Point(0, 0)
        Me.ConfigurationTabControl.Name = "ConfigurationTabControl"
        Me.ConfigurationTabControl.SelectedIndex = 0
        Me.ConfigurationTabControl.Size = New System.Drawing.Size(622, 396)
        Me.ConfigurationTabControl.TabIndex = 0
        '
        'SystemTab
        '
        Me.SystemTab.AutoScroll = True
        Me.SystemTab.Controls.Add(Me.gbxSystem)
        Me.SystemTab.Location = New System.Drawing.Point(4, 22)
        Me.SystemTab.Name = "SystemTab"
        Me.SystemTab.Padding = New System.Windows.Forms.Padding(3)
        Me.SystemTab.Size = New System.Drawing.Size(614, 370)
        Me.SystemTab.TabIndex = 5
        Me.SystemTab.Text = "System Configuration"
        '
        'gbxSystem
        '
        Me.gbxSystem.BackColor = System.Drawing.SystemColors.Control
        Me.gbxSystem.Controls.Add(Me.chkForceTopMost)
        Me.gbxSystem.Controls.Add(Me.chkLargerFont)
        Me.gbxSystem.Controls.Add(Me.gbxDisplay)
        Me.gbxSystem.Controls.Add(Me.chkLogin)
        Me.gbxSystem.Controls.Add(Me.gbxArchive)
        Me.gbxSystem.Controls.Add(Me.gbxFormat)
        Me.gbxSystem.Controls.Add(Me.chkCheckForUpdates)
        Me.gbxSystem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxSystem.Location = New System.Drawing.Point(3, 3)
        Me.gbxSystem.Name = "gbxSystem"
        Me.gbxSystem.Size = New System.Drawing.Size(608, 364)
        Me.gbxSystem.TabIndex = 0
        Me.gbxSystem.TabStop = False
        Me.gbxSystem.Text = "System Configuration"
        '
        'chkForceTopMost
        '
        Me.chkForceTopMost.AutoSize = True
        Me.chkForceTopMost.Location = New System.Drawing.Point(15, 315)
        Me.chkForceTopMost.Name = "chkForceTopMost"
        Me.chkForceTopMost.Size = New System.Drawing.Size(275, 17)
        Me.chkForceTopMost.TabIndex = 4
        Me.chkForceTopMost.Text = "Keep GearDictate on Top of Other Windows"
        Me.chkForceTopMost.UseVisualStyleBackColor = True
        '
        'chkLargerFont
        '
        Me.chkLargerFont.AutoSize = True
        Me.chkLargerFont.Location = New System.Drawing.Point(15, 333)
        Me.chkLargerFont.Name = "chkLargerFont"
        Me.chkLargerFont.Size = New System.Drawing.Size(291, 17)
        Me.chkLargerFont.TabIndex = 5
        Me.chkLargerFont.Text = "Use Larger Font Size for Activity and Counters"
        Me.chkLargerFont.UseVisualStyleBackColor = True
        '
        'gbxDisplay
        '
        Me.gbxDisplay.Controls.Add(Me.btnResetLower)
        Me.gbxDisplay.Controls.Add(Me.btnResetUpper)
        Me.gbxDisplay.Controls.Add(Me.chkRotateColors)
        Me.gbxDisplay.Controls.Add(Me.lblPreview)
        Me.gbxDisplay.Controls.Add(Me.PreviewPanel)
        Me.gbxDisplay.Controls.Add(Me.btnLowerColor)
        Me.gbxDisplay.Controls.Add(Me.pbxLowerColor)
        Me.gbxDisplay.Controls.Add(Me.btnUpperColor)
        Me.gbxDisplay.Controls.Add(Me.pbxUpperColor)
        Me.gbxDisplay.Controls.Add(Me.ColorTrackBar)
        Me.gbxDisplay.Location = New System.Drawing.Point(325, 121)
        Me.gbxDisplay.Name = "gbxDisplay"
        Me.gbxDisplay.Size = New System.Drawing.Size(277, 237)
        Me.gbxDisplay.TabIndex = 6
        Me.gbxDisplay.TabStop = False
        Me.gbxDisplay.Text = "Display Options"
        '
        'btnResetLower
        '
        Me.btnResetLower.Location = New System.Drawing.Point(217, 60)
        Me.btnResetLower.Name = "btnResetLower"
        Me.btnResetLower.Size = New System.Drawing.Size(51, 23)
        Me.btnResetLower.TabIndex = 3
        Me.btnResetLower.Text = "Reset"
        Me.btnResetLower.UseVisualStyleBackColor = True
        '
        'btnResetUpper
        '
        Me.btnResetUpper.Location = New System.Drawing.Point(217, 26)
        Me.btnResetUpper.Name = "btnResetUpper"
        Me.btnResetUpper.Size = New System.Drawing.Size(51, 23)
        Me.btnResetUpper.TabIndex = 1
        Me.btnResetUpper.Text = "Reset"
        Me.btnResetUpper.UseVisualStyleBackColor = True
        '
        'chkRotateColors
        '
        Me.chkRotateColors.AutoSize = True
        Me.chkRotateColors.Location = New System.Drawing.Point(32, 176)
        Me.chkRotateColors.Name = "chkRotateColors"
        Me.chkRotateColors.Size = New System.Drawing.Size(220, 17)
        Me.chkRotateColors.TabIndex = 6
        Me.chkRotateColors.Text = "Rotate color scheme every month"
        Me.chkRotateColors.UseVisualStyleBackColor = True
        Me.chkRotateColors.Visible = False
        '
        'lblPreview
        '
        Me.lblPreview.AutoSize = True
        Me.lblPreview.Location = New System.Drawing.Point(112, 90)
        Me.lblPreview.Name = "lblPreview"
        Me.lblPreview.Size = New System.Drawing.Size(52, 13)
        Me.lblPreview.TabIndex = 4
        Me.lblPreview.Text = "Preview"
        '
        'PreviewPanel
        '
        Me.PreviewPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreviewPanel.Controls.Add(Me.lblFooterText)
        Me.PreviewPanel.Controls.Add(Me.PreviewTextPanel)
        Me.PreviewPanel.Location = New System.Drawing.Point(12, 106)
        Me.PreviewPanel.Name = "PreviewPanel"
        Me.PreviewPanel.Size = New System.Drawing.Size(253, 64)
        Me.PreviewPanel.TabIndex = 5
        '
        'lblFooterText
        '
        Me.lblFooterText.AutoSize = True
        Me.lblFooterText.BackColor = System.Drawing.Color.Transparent
        Me.lblFooterText.ForeColor = System.Drawing.Color.White
        Me.lblFooterText.Location = New System.Drawing.Point(66, 49)
        Me.lblFooterText.Name = "lblFooterText"
        Me.lblFooterText.Size = New System.Drawing.Size(119, 13)
        Me.lblFooterText.TabIndex = 1
        Me.lblFooterText.Text = "Command Bar Text"
        '
        'PreviewTextPanel
        '
        Me.PreviewTextPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreviewTextPanel.Controls.Add(Me.lblPreviewText)
        Me.PreviewTextPanel.Location = New System.Drawing.Point(30, 5)
        Me.PreviewTextPanel.Name = "PreviewTextPanel"
        Me.PreviewTextPanel.Size = New System.Drawing.Size(190, 32)
        Me.PreviewTextPanel.TabIndex = 0
        '
        'lblPreviewText
        '
        Me.lblPreviewText.AutoSize = True
        Me.lblPreviewText.ForeColor = System.Drawing.Color.White
        Me.lblPreviewText.Location = New System.Drawing.Point(54, 8)
        Me.lblPreviewText.Name = "lblPreviewText"
        Me.lblPreviewText.Size = New System.Drawing.Size(81, 13)
        Me.lblPreviewText.TabIndex = 0
        Me.lblPreviewText.Text = "Preview Text"
        '
        'btnLowerColor
        '
        Me.btnLowerColor.Location = New System.Drawing.Point(15, 60)
        Me.btnLowerColor.Name = "btnLowerColor"
        Me.btnLowerColor.Size = New System.Drawing.Size(140, 23)
        Me.btnLowerColor.TabIndex = 2
        Me.btnLowerColor.Text = "Change Lower Color"
        Me.btnLowerColor.UseVisualStyleBackColor = True
        '
        'pbxLowerColor
        '
        Me.pbxLowerColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxLowerColor.Location = New System.Drawing.Point(170, 60)
        Me.pbxLowerColor.Name = "pbxLowerColor"
        Me.pbxLowerColor.Size = New System.Drawing.Size(39, 23)
        Me.pbxLowerColor.TabIndex = 3
        Me.pbxLowerColor.TabStop = False
        '
        'btnUpperColor
        '
        Me.btnUpperColor.Location = New System.Drawing.Point(15, 26)
        Me.btnUpperColor.Name = "btnUpperColor"
        Me.btnUpperColor.Size = New System.Drawing.Size(140, 23)
        Me.btnUpperColor.TabIndex = 0
        Me.btnUpperColor.Text = "Change Upper Color"
        Me.btnUpperColor.UseVisualStyleBackColor = True
        '
        'pbxUpperColor
        '
        Me.pbxUpperColor.BackColor = System.Drawing.Color.White
        Me.pbxUpperColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxUpperColor.Location = New System.Drawing.Point(170, 26)
        Me.pbxUpperColor.Name = "pbxUpperColor"
        Me.pbxUpperColor.Size = New System.Drawing.Size(39, 23)
        Me.pbxUpperColor.TabIndex = 1
        Me.pbxUpperColor.TabStop = False
        '
        'ColorTrackBar
        '
        Me.ColorTrackBar.Location = New System.Drawing.Point(21, 198)
        Me.ColorTrackBar.Maximum = 12
        Me.ColorTrackBar.Minimum = 1
        Me.ColorTrackBar.Name = "ColorTrackBar"
        Me.ColorTrackBar.Size = New System.Drawing.Size(241, 45)
        Me.ColorTrackBar.TabIndex = 7
        Me.ColorTrackBar.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.ColorTrackBar.Value = 1
        Me.ColorTrackBar.Visible = False
        '
        'chkLogin
        '
        Me.chkLogin.AutoSize = True
        Me.chkLogin.Location = New System.Drawing.Point(15, 297)
        Me.chkLogin.Name = "chkLogin"
        Me.chkLogin.Size = New System.Drawing.Size(248, 17)
        Me.chkLogin.TabIndex = 3
        Me.chkLogin.Text = "Enable User Name and Password Login"
        Me.chkLogin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkLogin.UseVisualStyleBackColor = True
        '
        'gbxArchive
        '
        Me.gbxArchive.Controls.Add(Me.btnArchiveDirectory)
        Me.gbxArchive.Controls.Add(Me.txtArchiveDirectory)
        Me.gbxArchive.Controls.Add(Me.lblArchiveDirectory)
        Me.gbxArchive.Controls.Add(Me.nudArchiveDays)
        Me.gbxArchive.Controls.Add(Me.lblArchiveDays)
        Me.gbxArchive.Location = New System.Drawing.Point(6, 20)
        Me.gbxArchive.Name = "gbxArchive"
        Me.gbxArchive.Size = New System.Drawing.Size(596, 88)
        Me.gbxArchive.TabIndex = 0
        Me.gbxArchive.TabStop = False
        Me.gbxArchive.Text = "Archive Options"
        '
        'btnArchiveDirectory
        '
        Me.btnArchiveDirectory.Location = New System.Drawing.Point(488, 23)
        Me.btnArchiveDirectory.Name = "btnArchiveDirectory"
        Me.btnArchiveDirectory.Size = New System.Drawing.Size(74, 21)
        Me.btnArchiveDirectory.TabIndex = 2
        Me.btnArchiveDirectory.Text = "Browse ..."
        Me.btnArchiveDirectory.UseVisualStyleBackColor = True
        '
        'txtArchiveDirectory
        '
        Me.txtArchiveDirectory.BackColor = System.Drawing.SystemColors.Window
        Me.txtArchiveDirectory.Location = New System.Drawing.Point(119, 23)
        Me.txtArchiveDirectory.Name = "txtArchiveDirectory"
        Me.txtArchiveDirectory.ReadOnly = True
        Me.txtArchiveDirectory.Size = New System.Drawing.Size(353, 21)
        Me.txtArchiveDirectory.TabIndex = 1
        '
        'lblArchiveDirectory
        '
        Me.lblArchiveDirectory.AutoSize = True
        Me.lblArchiveDirectory.Location = New System.Drawing.Point(6, 26)
        Me.lblArchiveDirectory.Name = "lblArchiveDirectory"
        Me.lblArchiveDirectory.Size = New System.Drawing.Size(107, 13)
        Me.lblArchiveDirectory.TabIndex = 0
        Me.lblArchiveDirectory.Text = "Archive Directory"
        '
        'nudArchiveDays
        '
        Me.nudArchiveDays.Location = New System.Drawing.Point(353, 54)
        Me.nudArchiveDays.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nudArchiveDays.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudArchiveDays.Name = "nudArchiveDays"
        Me.nudArchiveDays.Size = New System.Drawing.Size(62, 21)
        Me.nudArchiveDays.TabIndex = 4
        Me.nudArchiveDays.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'lblArchiveDays
        '
        Me.lblArchiveDays.AutoSize = True
        Me.lblArchiveDays.Location = New System.Drawing.Point(6, 56)
        Me.lblArchiveDays.Name = "lblArchiveDays"
        Me.lblArchiveDays.Size = New System.Drawing.Size(319, 13)
        Me.lblArchiveDays.TabIndex = 3
        Me.lblArchiveDays.Text = "Number of Days to Store Archive Files Before Deletion"
        '
        'gbxFormat
        '
        Me.gbxFormat.Controls.Add(Me.Acmcnv1)
        Me.gbxFormat.Controls.Add(Me.txtConvertFormat)
        Me.gbxFormat.Controls.Add(Me.btnSelectConvertFormat)
        Me.gbxFormat.Controls.Add(Me.chkConvert)
        Me.gbxFormat.Controls.Add(Me.lblRecodingFormat)
        Me.gbxFormat.Controls.Add(Me.cmbRecFormat)
        Me.gbxFormat.Location = New System.Drawing.Point(6, 121)
        Me.gbxFormat.Name = "gbxFormat"
        Me.gbxFormat.Size = New System.Drawing.Size(313, 152)
        Me.gbxFormat.TabIndex = 1
        Me.gbxFormat.TabStop = False
        Me.gbxFormat.Text = "Audio and Recording Options"
        '
        'Acmcnv1
        '
        Me.Acmcnv1.Enabled = True
        Me.Acmcnv1.Location = New System.Drawing.Point(245, 20)
        Me.Acmcnv1.Name = "Acmcnv1"
        Me.Acmcnv1.OcxState = CType(resources.GetObject("Acmcnv1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Acmcnv1.Size = New System.Drawing.Size(50, 15)
        Me.Acmcnv1.TabIndex = 6
        Me.Acmcnv1.Visible = False
        '
        'txtConvertFormat
        '
        Me.txtConvertFormat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtConvertFormat.Location = New System.Drawing.Point(16, 99)
        Me.txtConvertFormat.Name = "txtConvertFormat"
        Me.txtConvertFormat.ReadOnly = True
        Me.txtConvertFormat.Size = New System.Drawing.Size(279, 14)
        Me.txtConvertFormat.TabIndex = 6
        Me.txtConvertFormat.Text = "PCM, 11.025 kHz, 16 Bit, Mono"
        Me.txtConvertFormat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtConvertFormat.Visible = False
        '
        'btnSelectConvertFormat
        '
        Me.btnSelectConvertFormat.Location = New System.Drawing.Point(53, 115)
        Me.btnSelectConvertFormat.Name = "btnSelectConvertFormat"
        Me.btnSelectConvertFormat.Size = New System.Drawing.Size(206, 23)
        Me.btnSelectConvertFormat.TabIndex = 5
        Me.btnSelectConvertFormat.Text = "Select Conversion Format"
        Me.btnSelectConvertFormat.UseVisualStyleBackColor = True
        Me.btnSelectConvertFormat.Visible = False
        '
        'chkConvert
        '
        Me.chkConvert.AutoSize = True
        Me.chkConvert.Location = New System.Drawing.Point(9, 73)
        Me.chkConvert.Name = "chkConvert"
        Me.chkConvert.Size = New System.Drawing.Size(286, 17)
        Me.chkConvert.TabIndex = 2
        Me.chkConvert.Text = "Convert Recording when Submitting Dictation"
        Me.chkConvert.UseVisualStyleBackColor = True
        '
        'lblRecodingFormat
        '
        Me.lblRecodingFormat.AutoSize = True
        Me.lblRecodingFormat.Location = New System.Drawing.Point(6, 26)
        Me.lblRecodingFormat.Name = "lblRecodingFormat"
        Me.lblRecodingFormat.Size = New System.Drawing.Size(113, 13)
        Me.lblRecodingFormat.TabIndex = 0
        Me.lblRecodingFormat.Text = "Recording Format:"
        '
        'cmbRecFormat
        '
        Me.cmbRecFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRecFormat.FormattingEnabled = True
        Me.cmbRecFormat.Location = New System.Drawing.Point(9, 42)
        Me.cmbRecFormat.Name = "cmbRecFormat"
        Me.cmbRecFormat.Size = New System.Drawing.Size(286, 21)
        Me.cmbRecFormat.TabIndex = 1
        '
        'chkCheckForUpdates
        '
        Me.chkCheckForUpdates.AutoSize = True
        Me.chkCheckForUpdates.Location = New System.Drawing.Point(15, 279)
        Me.chkCheckForUpdates.Name = "chkCheckForUpdates"
        Me.chkCheckForUpdates.Size = New System.Drawing.Size(268, 17)
        Me.chkCheckForUpdates.TabIndex = 2
        Me.chkCheckForUpdates.Text = "Automatically Check for Software Updates"
        Me.chkCheckForUpdates.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkCheckForUpdates.UseVisualStyleBackColor = True
        '
        'FootPedalTab
        '
        Me.FootPedalTab.BackColor = System.Drawing.SystemColors.Control
        Me.FootPedalTab.Controls.Add(Me.gbxFootPedal)
        Me.FootPedalTab.Location = New System.Drawing.Point(4, 22)
        Me.FootPedalTab.Name = "FootPedalTab"
        Me.FootPedalTab.Padding = New System.Windows.Forms.Padding(3)
        Me.FootPedalTab.Size = New System.Drawing.Size(614, 370)
        Me.FootPedalTab.TabIndex = 9
        Me.FootPedalTab.Text = "Foot Pedal"
        '
        'gbxFootPedal
        '
        Me.gbxFootPedal.Controls.Add(Me.gbxFootPedalType)
        Me.gbxFootPedal.Controls.Add(Me.gbxFootPedalMapping)
        Me.gbxFootPedal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxFootPedal.Location = New System.Drawing.Point(3, 3)
        Me.gbxFootPedal.Name = "gbxFootPedal"
        Me.gbxFootPedal.Size = New System.Drawing.Size(608, 364)
        Me.gbxFootPedal.TabIndex = 0
        Me.gbxFootPedal.TabStop = False
        Me.gbxFootPedal.Text = "Foot Pedal Configuration"
        '
        'gbxFootPedalType
        '
        Me.gbxFootPedalType.Controls.Add(Me.rbnPhilips2330)
        Me.gbxFootPedalType.Controls.Add(Me.rbnPhilipsHandPedal)
        Me.gbxFootPedalType.Controls.Add(Me.rbnDACFourPedal)
        Me.gbxFootPedalType.Controls.Add(Me.lblSerialPort)
        Me.gbxFootPedalType.Controls.Add(Me.rbnNoPedal)
        Me.gbxFootPedalType.Controls.Add(Me.SerialPortUpDown)
        Me.gbxFootPedalType.Controls.Add(Me.pbSerial)
        Me.gbxFootPedalType.Controls.Add(Me.pbUSB)
        Me.gbxFootPedalType.Controls.Add(Me.btnTestFootpedal)
        Me.gbxFootPedalType.Controls.Add(Me.rbnDACSerial)
        Me.gbxFootPedalType.Controls.Add(Me.rbnDACUSB)
        Me.gbxFootPedalType.Controls.Add(Me.rbnGenericUSB)
        Me.gbxFootPedalType.Controls.Add(Me.rbnGenericSerial)
        Me.gbxFootPedalType.Location = New System.Drawing.Point(6, 29)
        Me.gbxFootPedalType.Name = "gbxFootPedalType"
        Me.gbxFootPedalType.Size = New System.Drawing.Size(281, 256)
        Me.gbxFootPedalType.TabIndex = 0
        Me.gbxFootPedalType.TabStop = False
        Me.gbxFootPedalType.Text = "Select Foot Pedal Type"
        '
        'rbnPhilips2330
        '
        Me.rbnPhilips2330.AutoSize = True
        Me.rbnPhilips2330.Location = New System.Drawing.Point(12, 204)
        Me.rbnPhilips2330.Name = "rbnPhilips2330"
        Me.rbnPhilips2330.Size = New System.Drawing.Size(117, 17)
        Me.rbnPhilips2330.TabIndex = 14
        Me.rbnPhilips2330.Tag = "7"
        Me.rbnPhilips2330.Text = "Philips LFH 2330"
        Me.rbnPhilips2330.UseVisualStyleBackColor = True
        '
        'rbnPhilipsHandPedal
        '
        Me.rbnPhilipsHandPedal.AutoSize = True
        Me.rbnPhilipsHandPedal.Location = New System.Drawing.Point(12, 181)
        Me.rbnPhilipsHandPedal.Name = "rbnPhilipsHandPedal"
        Me.rbnPhilipsHandPedal.Size = New System.Drawing.Size(169, 17)
        Me.rbnPhilipsHandPedal.TabIndex = 13
        Me.rbnPhilipsHandPedal.Tag = "6"
        Me.rbnPhilipsHandPedal.Text = "Philips Foot/Hand Control"
        Me.rbnPhilipsHandPedal.UseVisualStyleBackColor = True
        '
        'rbnDACFourPedal
        '
        Me.rbnDACFourPedal.AutoSize = True
        Me.rbnDACFourPedal.Location = New System.Drawing.Point(12, 158)
        Me.rbnDACFourPedal.Name = "rbnDACFourPedal"
        Me.rbnDACFourPedal.Size = New System.Drawing.Size(98, 17)
        Me.rbnDACFourPedal.TabIndex = 3
        Me.rbnDACFourPedal.Tag = "5"
        Me.rbnDACFourPedal.Text = "DAC 4-Pedal"
        Me.rbnDACFourPedal.UseVisualStyleBackColor = True
        '
        'lblSerialPort
        '
        Me.lblSerialPort.AutoSize = True
        Me.lblSerialPort.Location = New System.Drawing.Point(155, 160)
        Me.lblSerialPort.Name = "lblSerialPort"
        Me.lblSerialPort.Size = New System.Drawing.Size(61, 13)
        Me.lblSerialPort.TabIndex = 6
        Me.lblSerialPort.Text = "COM Port"
        Me.lblSerialPort.Visible = False
        '
        'rbnNoPedal
        '
        Me.rbnNoPedal.AutoSize = True
        Me.rbnNoPedal.Checked = True
        Me.rbnNoPedal.Location = New System.Drawing.Point(12, 24)
        Me.rbnNoPedal.Name = "rbnNoPedal"
        Me.rbnNoPedal.Size = New System.Drawing.Size(103, 17)
        Me.rbnNoPedal.TabIndex = 0
        Me.rbnNoPedal.TabStop = True
        Me.rbnNoPedal.Tag = "0"
        Me.rbnNoPedal.Text = "No Foot Pedal"
        Me.rbnNoPedal.UseVisualStyleBackColor = True
        '
        'SerialPortUpDown
        '
        Me.SerialPortUpDown.Location = New System.Drawing.Point(222, 158)
        Me.SerialPortUpDown.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.SerialPortUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SerialPortUpDown.Name = "SerialPortUpDown"
        Me.SerialPortUpDown.Size = New System.Drawing.Size(44, 21)
        Me.SerialPortUpDown.TabIndex = 7
        Me.SerialPortUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SerialPortUpDown.Visible = False
        '
        'pbSerial
        '
        Me.pbSerial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbSerial.Image = CType(resources.GetObject("pbSerial.Image"), System.Drawing.Image)
        Me.pbSerial.Location = New System.Drawing.Point(179, 56)
        Me.pbSerial.Name = "pbSerial"
        Me.pbSerial.Size = New System.Drawing.Size(58, 50)
        Me.pbSerial.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbSerial.TabIndex = 12
        Me.pbSerial.TabStop = False
        '
        'pbUSB
        '
        Me.pbUSB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbUSB.Image = CType(resources.GetObject("pbUSB.Image"), System.Drawing.Image)
        Me.pbUSB.Location = New System.Drawing.Point(32, 56)
        Me.pbUSB.Name = "pbUSB"
        Me.pbUSB.Size = New System.Drawing.Size(58, 50)
        Me.pbUSB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbUSB.TabIndex = 11
        Me.pbUSB.TabStop = False
        '
        'btnTestFootpedal
        '
        Me.btnTestFootpedal.Location = New System.Drawing.Point(81, 224)
        Me.btnTestFootpedal.Name = "btnTestFootpedal"
        Me.btnTestFootpedal.Size = New System.Drawing.Size(119, 21)
        Me.btnTestFootpedal.TabIndex = 8
        Me.btnTestFootpedal.Text = "Test Foot Pedal"
        Me.btnTestFootpedal.UseVisualStyleBackColor = True
        Me.btnTestFootpedal.Visible = False
        '
        'rbnDACSerial
        '
        Me.rbnDACSerial.AutoSize = True
        Me.rbnDACSerial.Location = New System.Drawing.Point(160, 135)
        Me.rbnDACSerial.Name = "rbnDACSerial"
        Me.rbnDACSerial.Size = New System.Drawing.Size(88, 17)
        Me.rbnDACSerial.TabIndex = 5
        Me.rbnDACSerial.Tag = "4"
        Me.rbnDACSerial.Text = "DAC Serial"
        Me.rbnDACSerial.UseVisualStyleBackColor = True
        '
        'rbnDACUSB
        '
        Me.rbnDACUSB.AutoSize = True
        Me.rbnDACUSB.Location = New System.Drawing.Point(12, 135)
        Me.rbnDACUSB.Name = "rbnDACUSB"
        Me.rbnDACUSB.Size = New System.Drawing.Size(79, 17)
        Me.rbnDACUSB.TabIndex = 2
        Me.rbnDACUSB.Tag = "2"
        Me.rbnDACUSB.Text = "DAC USB"
        Me.rbnDACUSB.UseVisualStyleBackColor = True
        '
        'rbnGenericUSB
        '
        Me.rbnGenericUSB.AutoSize = True
        Me.rbnGenericUSB.Location = New System.Drawing.Point(12, 112)
        Me.rbnGenericUSB.Name = "rbnGenericUSB"
        Me.rbnGenericUSB.Size = New System.Drawing.Size(97, 17)
        Me.rbnGenericUSB.TabIndex = 1
        Me.rbnGenericUSB.Tag = "1"
        Me.rbnGenericUSB.Text = "Generic USB"
        Me.rbnGenericUSB.UseVisualStyleBackColor = True
        '
        'rbnGenericSerial
        '
        Me.rbnGenericSerial.AutoSize = True
        Me.rbnGenericSerial.Location = New System.Drawing.Point(160, 112)
        Me.rbnGenericSerial.Name = "rbnGenericSerial"
        Me.rbnGenericSerial.Size = New System.Drawing.Size(106, 17)
        Me.rbnGenericSerial.TabIndex = 4
        Me.rbnGenericSerial.Tag = "3"
        Me.rbnGenericSerial.Text = "Generic Serial"
        Me.rbnGenericSerial.UseVisualStyleBackColor = True
        '
        'gbxFootPedalMapping
        '
        Me.gbxFootPedalMapping.Controls.Add(Me.lblSpecialButton)
        Me.gbxFootPedalMapping.Controls.Add(Me.gbxPedalFunction)
        Me.gbxFootPedalMapping.Controls.Add(Me.cmbLeftPedal)
        Me.gbxFootPedalMapping.Controls.Add(Me.cmbSpecialPedal)
        Me.gbxFootPedalMapping.Controls.Add(Me.cmbRightPedal)
        Me.gbxFootPedalMapping.Controls.Add(Me.lblCenterPedal)
        Me.gbxFootPedalMapping.Controls.Add(Me.lblRightButton)
        Me.gbxFootPedalMapping.Controls.Add(Me.lblLeftPedal)
        Me.gbxFootPedalMapping.Controls.Add(Me.cmbCenterPedal)
        Me.gbxFootPedalMapping.Location = New System.Drawing.Point(293, 29)
        Me.gbxFootPedalMapping.Name = "gbxFootPedalMapping"
        Me.gbxFootPedalMapping.Size = New System.Drawing.Size(309, 256)
        Me.gbxFootPedalMapping.TabIndex = 1
        Me.gbxFootPedalMapping.TabStop = False
        Me.gbxFootPedalMapping.Text = "Foot Pedal Mapping"
        Me.gbxFootPedalMapping.Visible = False
        '
        'lblSpecialButton
        '
        Me.lblSpecialButton.AutoSize = True
        Me.lblSpecialButton.Location = New System.Drawing.Point(15, 104)
        Me.lblSpecialButton.Name = "lblSpecialButton"
        Me.lblSpecialButton.Size = New System.Drawing.Size(83, 13)
        Me.lblSpecialButton.TabIndex = 1
        Me.lblSpecialButton.Text = "Special Pedal"
        Me.lblSpecialButton.Visible = False
        '
        'gbxPedalFunction
        '
        Me.gbxPedalFunction.Controls.Add(Me.rbnPedalUp)
        Me.gbxPedalFunction.Controls.Add(Me.rbnPedalDown)
        Me.gbxPedalFunction.Location = New System.Drawing.Point(17, 24)
        Me.gbxPedalFunction.Name = "gbxPedalFunction"
        Me.gbxPedalFunction.Size = New System.Drawing.Size(217, 71)
        Me.gbxPedalFunction.TabIndex = 0
        Me.gbxPedalFunction.TabStop = False
        Me.gbxPedalFunction.Text = "Select Function Mode"
        '
        'rbnPedalUp
        '
        Me.rbnPedalUp.AutoSize = True
        Me.rbnPedalUp.Location = New System.Drawing.Point(6, 42)
        Me.rbnPedalUp.Name = "rbnPedalUp"
        Me.rbnPedalUp.Size = New System.Drawing.Size(178, 17)
        Me.rbnPedalUp.TabIndex = 1
        Me.rbnPedalUp.Text = "Display Pedal Up Functions"
        Me.rbnPedalUp.UseVisualStyleBackColor = True
        '
        'rbnPedalDown
        '
        Me.rbnPedalDown.AutoSize = True
        Me.rbnPedalDown.Checked = True
        Me.rbnPedalDown.Location = New System.Drawing.Point(6, 20)
        Me.rbnPedalDown.Name = "rbnPedalDown"
        Me.rbnPedalDown.Size = New System.Drawing.Size(195, 17)
        Me.rbnPedalDown.TabIndex = 0
        Me.rbnPedalDown.TabStop = True
        Me.rbnPedalDown.Text = "Display Pedal Down Functions"
        Me.rbnPedalDown.UseVisualStyleBackColor = True
        '
        'cmbLeftPedal
        '
        Me.cmbLeftPedal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLeftPedal.FormattingEnabled = True
        Me.cmbLeftPedal.Location = New System.Drawing.Point(107, 128)
        Me.cmbLeftPedal.Name = "cmbLeftPedal"
        Me.cmbLeftPedal.Size = New System.Drawing.Size(181, 21)
        Me.cmbLeftPedal.TabIndex = 4
        '
        'cmbSpecialPedal
        '
        Me.cmbSpecialPedal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpecialPedal.FormattingEnabled = True
        Me.cmbSpecialPedal.Location = New System.Drawing.Point(107, 101)
        Me.cmbSpecialPedal.Name = "cmbSpecialPedal"
        Me.cmbSpecialPedal.Size = New System.Drawing.Size(181, 21)
        Me.cmbSpecialPedal.TabIndex = 2
        Me.cmbSpecialPedal.Visible = False
        '
        'cmbRightPedal
        '
        Me.cmbRightPedal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRightPedal.FormattingEnabled = True
        Me.cmbRightPedal.Location = New System.Drawing.Point(107, 180)
        Me.cmbRightPedal.Name = "cmbRightPedal"
        Me.cmbRightPedal.Size = New System.Drawing.Size(181, 21)
        Me.cmbRightPedal.TabIndex = 8
        '
        'lblCenterPedal
        '
        Me.lblCenterPedal.AutoSize = True
        Me.lblCenterPedal.Location = New System.Drawing.Point(15, 157)
        Me.lblCenterPedal.Name = "lblCenterPedal"
        Me.lblCenterPedal.Size = New System.Drawing.Size(81, 13)
        Me.lblCenterPedal.TabIndex = 5
        Me.lblCenterPedal.Text = "Center Pedal"
        '
        'lblRightButton
        '
        Me.lblRightButton.AutoSize = True
        Me.lblRightButton.Location = New System.Drawing.Point(15, 183)
        Me.lblRightButton.Name = "lblRightButton"
        Me.lblRightButton.Size = New System.Drawing.Size(71, 13)
        Me.lblRightButton.TabIndex = 7
        Me.lblRightButton.Text = "Right Pedal"
        '
        'lblLeftPedal
        '
        Me.lblLeftPedal.AutoSize = True
        Me.lblLeftPedal.Location = New System.Drawing.Point(15, 131)
        Me.lblLeftPedal.Name = "lblLeftPedal"
        Me.lblLeftPedal.Size = New System.Drawing.Size(63, 13)
        Me.lblLeftPedal.TabIndex = 3
        Me.lblLeftPedal.Text = "Left Pedal"
        '
        'cmbCenterPedal
        '
        Me.cmbCenterPedal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCenterPedal.FormattingEnabled = True
        Me.cmbCenterPedal.Location = New System.Drawing.Point(107, 154)
        Me.cmbCenterPedal.Name = "cmbCenterPedal"
        Me.cmbCenterPedal.Size = New System.Drawing.Size(181, 21)
        Me.cmbCenterPedal.TabIndex = 6
        '
        'SecurityTab
        '
        Me.SecurityTab.AutoScroll = True
        Me.SecurityTab.BackColor = System.Drawing.SystemColors.Control
        Me.SecurityTab.Controls.Add(Me.gbxSecurity)
        Me.SecurityTab.Location = New System.Drawing.Point(4, 22)
        Me.SecurityTab.Name = "SecurityTab"
        Me.SecurityTab.Padding = New System.Windows.Forms.Padding(3)
        Me.SecurityTab.Size = New System.Drawing.Size(614, 370)
        Me.SecurityTab.TabIndex = 8
        Me.SecurityTab.Text = "Audit Trail/Security"
        '
        'gbxSecurity
        '
        Me.gbxSecurity.Controls.Add(Me.nudAutoLogOut)
        Me.gbxSecurity.Controls.Add(Me.lblAutoLogOut)
        Me.gbxSecurity.Controls.Add(Me.gbxLogging)
        Me.gbxSecurity.Controls.Add(Me.chkConfigPass)
        Me.gbxSecurity.Controls.Add(Me.chkEncrypted)
        Me.gbxSecurity.Controls.Add(Me.txtConfigPass)
        Me.gbxSecurity.Controls.Add(Me.gbxEncryption)
        Me.gbxSecurity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxSecurity.Location = New System.Drawing.Point(3, 3)
        Me.gbxSecurity.Name = "gbxSecurity"
        Me.gbxSecurity.Size = New System.Drawing.Size(608, 364)
        Me.gbxSecurity.TabIndex = 0
        Me.gbxSecurity.TabStop = False
        Me.gbxSecurity.Text = "Security Options"
        '
        'nudAutoLogOut
        '
        Me.nudAutoLogOut.Location = New System.Drawing.Point(176, 51)
        Me.nudAutoLogOut.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.nudAutoLogOut.Name = "nudAutoLogOut"
        Me.nudAutoLogOut.Size = New System.Drawing.Size(55, 21)
        Me.nudAutoLogOut.TabIndex = 3
        '
        'lblAutoLogOut
        '
        Me.lblAutoLogOut.AutoSize = True
        Me.lblAutoLogOut.Location = New System.Drawing.Point(15, 53)
        Me.lblAutoLogOut.Name = "lblAutoLogOut"
        Me.lblAutoLogOut.Size = New System.Drawing.Size(345, 13)
        Me.lblAutoLogOut.TabIndex = 2
        Me.lblAutoLogOut.Text = "Automatically log out after                  minutes of inactivity"
        '
        'gbxLogging
        '
        Me.gbxLogging.Controls.Add(Me.lblLogButtons)
        Me.gbxLogging.Controls.Add(Me.btnFileTransferLog)
        Me.gbxLogging.Controls.Add(Me.btnPreviousLog)
        Me.gbxLogging.Controls.Add(Me.btnCurrentLog)
        Me.gbxLogging.Controls.Add(Me.chkEnableAudit)
        Me.gbxLogging.Controls.Add(Me.lblLogPurge)
        Me.gbxLogging.Controls.Add(Me.nudLogPurge)
        Me.gbxLogging.Location = New System.Drawing.Point(18, 79)
        Me.gbxLogging.Name = "gbxLogging"
        Me.gbxLogging.Size = New System.Drawing.Size(414, 163)
        Me.gbxLogging.TabIndex = 4
        Me.gbxLogging.TabStop = False
        Me.gbxLogging.Text = "Auditing and Logging Options"
        '
        'lblLogButtons
        '
        Me.lblLogButtons.AutoSize = True
        Me.lblLogButtons.Location = New System.Drawing.Point(232, 58)
        Me.lblLogButtons.Name = "lblLogButtons"
        Me.lblLogButtons.Size = New System.Drawing.Size(146, 65)
        Me.lblLogButtons.TabIndex = 5
        Me.lblLogButtons.Text = "Clicking on one of the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "buttons to the left will " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "allow you to view log " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "files for certain program" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and us" & _
            "er activities."
        '
        'btnFileTransferLog
        '
        Me.btnFileTransferLog.Location = New System.Drawing.Point(12, 117)
        Me.btnFileTransferLog.Name = "btnFileTransferLog"
        Me.btnFileTransferLog.Size = New System.Drawing.Size(189, 27)
        Me.btnFileTransferLog.TabIndex = 4
        Me.btnFileTransferLog.Text = "View File Transfer Log File"
        Me.btnFileTransferLog.UseVisualStyleBackColor = True
        '
        'btnPreviousLog
        '
        Me.btnPreviousLog.Location = New System.Drawing.Point(12, 84)
        Me.btnPreviousLog.Name = "btnPreviousLog"
        Me.btnPreviousLog.Size = New System.Drawing.Size(189, 27)
        Me.btnPreviousLog.TabIndex = 3
        Me.btnPreviousLog.Text = "View Previous Log File"
        Me.btnPreviousLog.UseVisualStyleBackColor = True
        '
        'btnCurrentLog
        '
        Me.btnCurrentLog.Location = New System.Drawing.Point(12, 51)
        Me.btnCurrentLog.Name = "btnCurrentLog"
        Me.btnCurrentLog.Size = New System.Drawing.Size(189, 27)
        Me.btnCurrentLog.TabIndex = 2
        Me.btnCurrentLog.Text = "View Current Log File"
        Me.btnCurrentLog.UseVisualStyleBackColor = True
        '
        'chkEnableAudit
        '
        Me.chkEnableAudit.AutoSize = True
        Me.chkEnableAudit.Checked = True
        Me.chkEnableAudit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableAudit.Location = New System.Drawing.Point(232, 127)
        Me.chkEnableAudit.Name = "chkEnableAudit"
        Me.chkEnableAudit.Size = New System.Drawing.Size(132, 17)
        Me.chkEnableAudit.TabIndex = 6
        Me.chkEnableAudit.Text = "Enable Audit Trails"
        Me.chkEnableAudit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkEnableAudit.UseVisualStyleBackColor = True
        Me.chkEnableAudit.Visible = False
        '
        'lblLogPurge
        '
        Me.lblLogPurge.AutoSize = True
        Me.lblLogPurge.Location = New System.Drawing.Point(9, 26)
        Me.lblLogPurge.Name = "lblLogPurge"
        Me.lblLogPurge.Size = New System.Drawing.Size(296, 13)
        Me.lblLogPurge.TabIndex = 0
        Me.lblLogPurge.Text = "Number of Days to Store Log Files Before Deletion"
        '
        'nudLogPurge
        '
        Me.nudLogPurge.Location = New System.Drawing.Point(321, 24)
        Me.nudLogPurge.Name = "nudLogPurge"
        Me.nudLogPurge.Size = New System.Drawing.Size(62, 21)
        Me.nudLogPurge.TabIndex = 1
        '
        'chkConfigPass
        '
        Me.chkConfigPass.AutoSize = True
        Me.chkConfigPass.Location = New System.Drawing.Point(18, 24)
        Me.chkConfigPass.Name = "chkConfigPass"
        Me.chkConfigPass.Size = New System.Drawing.Size(203, 17)
        Me.chkConfigPass.TabIndex = 0
        Me.chkConfigPass.Text = "Enable Configuration Password"
        Me.chkConfigPass.UseVisualStyleBackColor = True
        '
        'chkEncrypted
        '
        Me.chkEncrypted.AutoSize = True
        Me.chkEncrypted.Location = New System.Drawing.Point(24, 248)
        Me.chkEncrypted.Name = "chkEncrypted"
        Me.chkEncrypted.Size = New System.Drawing.Size(151, 17)
        Me.chkEncrypted.TabIndex = 5
        Me.chkEncrypted.Text = "Enable File Encryption"
        Me.chkEncrypted.UseVisualStyleBackColor = False
        '
        'txtConfigPass
        '
        Me.txtConfigPass.Location = New System.Drawing.Point(249, 22)
        Me.txtConfigPass.Name = "txtConfigPass"
        Me.txtConfigPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfigPass.Size = New System.Drawing.Size(166, 21)
        Me.txtConfigPass.TabIndex = 1
        Me.txtConfigPass.UseSystemPasswordChar = True
        Me.txtConfigPass.Visible = False
        '
        'gbxEncryption
        '
        Me.gbxEncryption.Controls.Add(Me.btnDeleteKey)
        Me.gbxEncryption.Controls.Add(Me.txtKeyFile)
        Me.gbxEncryption.Controls.Add(Me.btnCreateKey)
        Me.gbxEncryption.Controls.Add(Me.lblKeyFile)
        Me.gbxEncryption.Location = New System.Drawing.Point(18, 248)
        Me.gbxEncryption.Name = "gbxEncryption"
        Me.gbxEncryption.Size = New System.Drawing.Size(414, 101)
        Me.gbxEncryption.TabIndex = 6
        Me.gbxEncryption.TabStop = False
        Me.gbxEncryption.Visible = False
        '
        'btnDeleteKey
        '
        Me.btnDeleteKey.Image = My.Resources.Resources.decrypted
        Me.btnDeleteKey.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDeleteKey.Location = New System.Drawing.Point(238, 49)
        Me.btnDeleteKey.Name = "btnDeleteKey"
        Me.btnDeleteKey.Size = New System.Drawing.Size(168, 42)
        Me.btnDeleteKey.TabIndex = 4
        Me.btnDeleteKey.Text = "Delete Current Key File"
        Me.btnDeleteKey.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDeleteKey.UseVisualStyleBackColor = True
        '
        'txtKeyFile
        '
        Me.txtKeyFile.BackColor = System.Drawing.SystemColors.Window
        Me.txtKeyFile.Location = New System.Drawing.Point(66, 23)
        Me.txtKeyFile.Name = "txtKeyFile"
        Me.txtKeyFile.ReadOnly = True
        Me.txtKeyFile.Size = New System.Drawing.Size(340, 21)
        Me.txtKeyFile.TabIndex = 2
        '
        'btnCreateKey
        '
        Me.btnCreateKey.Image = My.Resources.Resources.encrypted
        Me.btnCreateKey.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCreateKey.Location = New System.Drawing.Point(64, 49)
        Me.btnCreateKey.Name = "btnCreateKey"
        Me.btnCreateKey.Size = New System.Drawing.Size(168, 42)
        Me.btnCreateKey.TabIndex = 3
        Me.btnCreateKey.Text = "Create/Export Key File"
        Me.btnCreateKey.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCreateKey.UseVisualStyleBackColor = True
        '
        'lblKeyFile
        '
        Me.lblKeyFile.AutoSize = True
        Me.lblKeyFile.Location = New System.Drawing.Point(7, 26)
        Me.lblKeyFile.Name = "lblKeyFile"
        Me.lblKeyFile.Size = New System.Drawing.Size(52, 13)
        Me.lblKeyFile.TabIndex = 1
        Me.lblKeyFile.Text = "Key File"
        '
        'btnSaveConfig
        '
        Me.btnSaveConfig.Location = New System.Drawing.Point(497, 398)
        Me.btnSaveConfig.Name = "btnSaveConfig"
        Me.btnSaveConfig.Size = New System.Drawing.Size(118, 23)
        Me.btnSaveConfig.TabIndex = 1
        Me.btnSaveConfig.Text = "&OK"
        Me.btnSaveConfig.UseVisualStyleBackColor = True
        '
        'btnCancelConfig
        '
        Me.btnCancelConfig.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelConfig.Location = New System.Drawing.Point(350, 398)
        Me.btnCancelConfig.Name = "btnCancelConfig"
        Me.btnCancelConfig.Size = New System.Drawing.Size(121, 23)
        Me.btnCancelConfig.TabIndex = 2
        Me.btnCancelConfig.Text = "&Cancel"
        Me.btnCancelConfig.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "wav"
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "WAV files|*.wav"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(7, 398)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(56, 23)
        Me.btnHelp.TabIndex = 3
        Me.btnHelp.Text = "&Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'DemoBindingSource
        '
        Me.DemoBindingSource.Sort = ""
        '
        'SilenceThresholdRamp
        '
        Me.SilenceThresholdRamp.ColorGradientHigh = System.Drawing.Color.DarkGray
        Me.SilenceThresholdRamp.ColorGradientLow = System.Drawing.Color.Black
        Me.SilenceThresholdRamp.CornerRadius = 4
        Me.SilenceThresholdRamp.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.SilenceThresholdRamp.Location = New System.Drawing.Point(12, 39)
        Me.SilenceThresholdRamp.Name = "SilenceThresholdRamp"
        Me.SilenceThresholdRamp.Size = New System.Drawing.Size(162, 42)
        Me.SilenceThresholdRamp.TabIndex = 1
        Me.SilenceThresholdRamp.Value = 0
        '
        'frmConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(622, 423)
        Me.Controls.Add(Me.ConfigurationTabControl)
        Me.Controls.Add(Me.btnSaveConfig)
        Me.Controls.Add(Me.btnCancelConfig)
        Me.Controls.Add(Me.btnHelp)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfiguration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GearDictate Configuration"
        Me.FileHandlingTab.ResumeLayout(False)
        Me.gbxFileHandling.ResumeLayout(False)
        Me.gbxFileCreation.ResumeLayout(False)
        Me.gbxFileCreation.PerformLayout()
        Me.TextFieldMenuStrip.ResumeLayout(False)
        Me.gbxRouting.ResumeLayout(False)
        Me.gbxRouting.PerformLayout()
        CType(Me.TRDWizard1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MicPedalTab.ResumeLayout(False)
        Me.gbxMicrophone.ResumeLayout(False)
        Me.gbxMicrophone.PerformLayout()
        Me.gbxSpeechMike.ResumeLayout(False)
        Me.gbxSpeechMike.PerformLayout()
        Me.gbxMicFunction.ResumeLayout(False)
        Me.gbxMicFunction.PerformLayout()
        Me.UserTab.ResumeLayout(False)
        Me.gbxUserInfo.ResumeLayout(False)
        Me.gbxUserInfo.PerformLayout()
        Me.UserTabControl.ResumeLayout(False)
        Me.UserDemographicsTab.ResumeLayout(False)
        CType(Me.DemographicsDataView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UserAudioTab.ResumeLayout(False)
        Me.UserAudioTab.PerformLayout()
        Me.gbxSize.ResumeLayout(False)
        Me.gbxSize.PerformLayout()
        CType(Me.nudMaxDictationSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMinDictationSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbRewindFF.ResumeLayout(False)
        Me.grbRewindFF.PerformLayout()
        CType(Me.nudRewindFFInc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelRewindFF.ResumeLayout(False)
        Me.panelRewindFF.PerformLayout()
        Me.gbxVolume.ResumeLayout(False)
        Me.gbxVolume.PerformLayout()
        Me.gbxVAR.ResumeLayout(False)
        Me.gbxVAR.PerformLayout()
        CType(Me.nudSilentLength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UserOptionsTab.ResumeLayout(False)
        Me.UserOptionsTab.PerformLayout()
        CType(Me.AlertsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxStartMode.ResumeLayout(False)
        Me.gbxStartMode.PerformLayout()
        Me.gbxTemplates.ResumeLayout(False)
        Me.ConfigurationTabControl.ResumeLayout(False)
        Me.SystemTab.ResumeLayout(False)
        Me.gbxSystem.ResumeLayout(False)
        Me.gbxSystem.PerformLayout()
        Me.gbxDisplay.ResumeLayout(False)
        Me.gbxDisplay.PerformLayout()
        Me.PreviewPanel.ResumeLayout(False)
        Me.PreviewPanel.PerformLayout()
        Me.PreviewTextPanel.ResumeLayout(False)
        Me.PreviewTextPanel.PerformLayout()
        CType(Me.pbxLowerColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxUpperColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColorTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxArchive.ResumeLayout(False)
        Me.gbxArchive.PerformLayout()
        CType(Me.nudArchiveDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxFormat.ResumeLayout(False)
        Me.gbxFormat.PerformLayout()
        CType(Me.Acmcnv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FootPedalTab.ResumeLayout(False)
        Me.gbxFootPedal.ResumeLayout(False)
        Me.gbxFootPedalType.ResumeLayout(False)
        Me.gbxFootPedalType.PerformLayout()
        CType(Me.SerialPortUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSerial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbUSB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxFootPedalMapping.ResumeLayout(False)
        Me.gbxFootPedalMapping.PerformLayout()
        Me.gbxPedalFunction.ResumeLayout(False)
        Me.gbxPedalFunction.PerformLayout()
        Me.SecurityTab.ResumeLayout(False)
        Me.gbxSecurity.ResumeLayout(False)
        Me.gbxSecurity.PerformLayout()
        CType(Me.nudAutoLogOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxLogging.ResumeLayout(False)
        Me.gbxLogging.PerformLayout()
        CType(Me.nudLogPurge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxEncryption.ResumeLayout(False)
        Me.gbxEncryption.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DemoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
