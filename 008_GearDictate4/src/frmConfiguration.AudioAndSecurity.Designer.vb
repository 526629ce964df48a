Partial Class frmConfiguration
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnDisplayTransport As System.Windows.Forms.Button
    Friend WithEvents UserTabControl As System.Windows.Forms.TabControl
    Friend WithEvents UserDemographicsTab As System.Windows.Forms.TabPage
    Friend WithEvents UserOptionsTab As System.Windows.Forms.TabPage
    Friend WithEvents btnCopyUser As System.Windows.Forms.Button
    Friend WithEvents gbxTemplates As System.Windows.Forms.GroupBox
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents DemographicsDataView As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancelConfig As System.Windows.Forms.Button

    Friend WithEvents UserAudioTab As System.Windows.Forms.TabPage
    Friend WithEvents gbxVolume As System.Windows.Forms.GroupBox
    Friend WithEvents lblMicPercent As System.Windows.Forms.Label
    Friend WithEvents MicVolume As Velvavan.Gear.UI.GearVolumeAdjuster
    Friend WithEvents lblMicVolume As System.Windows.Forms.Label
    Friend WithEvents gbxVAR As System.Windows.Forms.GroupBox
    Friend WithEvents SpeakerVolume As Velvavan.Gear.UI.GearVolumeAdjuster
    Friend WithEvents lblSpeakerPercent As System.Windows.Forms.Label
    Friend WithEvents lblSpeakerVolume As System.Windows.Forms.Label
    Friend WithEvents chkEnableSilenceDetection As System.Windows.Forms.CheckBox
    Friend WithEvents gbxFileHandling As System.Windows.Forms.GroupBox
    Friend WithEvents lblFileNamingConvention As System.Windows.Forms.Label
    Friend WithEvents txtFileNaming As System.Windows.Forms.TextBox
    Friend WithEvents gbxSecurity As System.Windows.Forms.GroupBox
    Friend WithEvents nudLogPurge As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLogPurge As System.Windows.Forms.Label
    Friend WithEvents chkConfigPass As System.Windows.Forms.CheckBox
    Friend WithEvents txtConfigPass As System.Windows.Forms.TextBox
    Friend WithEvents gbxEncryption As System.Windows.Forms.GroupBox
    Friend WithEvents btnDeleteKey As System.Windows.Forms.Button
    Friend WithEvents txtKeyFile As System.Windows.Forms.TextBox
    Friend WithEvents chkEncrypted As System.Windows.Forms.CheckBox
    Friend WithEvents btnCreateKey As System.Windows.Forms.Button
    Friend WithEvents lblKeyFile As System.Windows.Forms.Label
    Friend WithEvents chkOutputDemographics As System.Windows.Forms.CheckBox
    Friend WithEvents cmbRecFormat As System.Windows.Forms.ComboBox
    Friend WithEvents lblSilenceSeconds As System.Windows.Forms.Label
    Friend WithEvents nudSilentLength As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbxLogging As System.Windows.Forms.GroupBox
    Friend WithEvents chkEnableAudit As System.Windows.Forms.CheckBox
    Friend WithEvents gbxMicrophone As System.Windows.Forms.GroupBox
    Friend WithEvents gbxSystem As System.Windows.Forms.GroupBox
    Friend WithEvents gbxFormat As System.Windows.Forms.GroupBox
    Friend WithEvents gbxDisplay As System.Windows.Forms.GroupBox
    Friend WithEvents lblRecodingFormat As System.Windows.Forms.Label
    Friend WithEvents gbxArchive As System.Windows.Forms.GroupBox
    Friend WithEvents btnArchiveDirectory As System.Windows.Forms.Button
    Friend WithEvents txtArchiveDirectory As System.Windows.Forms.TextBox
End Class
