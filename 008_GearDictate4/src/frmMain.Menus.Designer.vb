Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAsTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAsIncomplete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLogOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSlimMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReviewCompleted As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResendCompleted As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsertTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsertTextNote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRecordMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCheckUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecordNote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuControls As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelActiveX As System.Windows.Forms.Panel
    Friend WithEvents lblCaption As System.Windows.Forms.ToolStripLabel
    Friend WithEvents StudioControl1 As StudioControl
    Friend WithEvents lblSilence As System.Windows.Forms.Label
    Friend WithEvents HaspWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmrAutoOut As System.Windows.Forms.Timer
    Friend WithEvents titleStrip As TitleStripEx
    Friend WithEvents footerStrip As ToolStripEx
    Friend WithEvents toolStrip As ToolStripEx
    Friend WithEvents menuStrip As MenuStripEx
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDictationNote As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblDemo As System.Windows.Forms.Label
    Friend WithEvents btnToggleRecordMode As System.Windows.Forms.ToolStripButton

End Class
