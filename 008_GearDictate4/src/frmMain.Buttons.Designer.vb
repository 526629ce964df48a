Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMin As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSlim As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGear As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tmrUpdate As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents btnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnLeaveOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnInsertNormal As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnInsertText As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSetDeleteMark As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDemo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPriority As System.Windows.Forms.ToolStripButton
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetDeleteMark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPriority As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents panelAudio As System.Windows.Forms.Panel
    Friend WithEvents lblRecordMode As System.Windows.Forms.Label
    Friend WithEvents lblPriority As System.Windows.Forms.Label
    Friend WithEvents lblCounters As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lblActivity As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Private WithEvents lblRecSpectrum As System.Windows.Forms.Label
    Private WithEvents lblSpectrum As System.Windows.Forms.Label
    Friend WithEvents panelControls As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pbxRecord As System.Windows.Forms.PictureBox
    Friend WithEvents pbxRewind As System.Windows.Forms.PictureBox
    Friend WithEvents pbxPlay As System.Windows.Forms.PictureBox
    Friend WithEvents pbxPause As System.Windows.Forms.PictureBox
    Friend WithEvents pbxForward As System.Windows.Forms.PictureBox
    Friend WithEvents pbxComplete As System.Windows.Forms.PictureBox
    Friend WithEvents Acmcnv1 As AxACMCNVLib.AxAcmcnv
    Friend WithEvents mnuOpenIncomplete As System.Windows.Forms.ToolStripMenuItem
End Class
