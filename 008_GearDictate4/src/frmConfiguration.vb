' Declares the configuration window as a Windows Forms form split across partial class
' declarations, with the DesignerGenerated attribute marking this part as owned by the Visual
' Studio designer. It holds the form's controls and helper components: buttons, check boxes, radio
' buttons, numeric spinners, grid columns, dialogs, menu items and two ActiveX wrappers. Every
' control is declared WithEvents so that event procedures in the other parts of the class can bind
' to it. Its last five fields hold configuration objects, and all of them start as Nothing.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typed as the IContainer interface, so any container implementation can be assigned; it stays
    ''' Nothing until some code assigns one.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets procedures with Handles clauses on this field receive its events, and
    ''' assigning a new control to the field moves those handlers to the new instance. The same
    ''' holds for every WithEvents field below.
    ''' </summary>
    Friend WithEvents btnPreviousLog As System.Windows.Forms.Button
    Friend WithEvents btnCurrentLog As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents chkRotateColors As System.Windows.Forms.CheckBox
    Friend WithEvents lblLogButtons As System.Windows.Forms.Label
    Friend WithEvents btnResetLower As System.Windows.Forms.Button
    Friend WithEvents btnResetUpper As System.Windows.Forms.Button
    Friend WithEvents btnMoveDown As System.Windows.Forms.Button
    Friend WithEvents btnMoveUp As System.Windows.Forms.Button
    Friend WithEvents chkEnableVAR As System.Windows.Forms.CheckBox
    Friend WithEvents chkLogin As System.Windows.Forms.CheckBox
    Friend WithEvents lblSpecialButton As System.Windows.Forms.Label
    ''' <summary>
    ''' Radio buttons that share a parent container are mutually exclusive, so checking one of these
    ''' three unchecks the others in that container.
    ''' </summary>
    Friend WithEvents rbnDACFourPedal As System.Windows.Forms.RadioButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TemplateList As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chkConvert As System.Windows.Forms.CheckBox
    Friend WithEvents btnSelectConvertFormat As System.Windows.Forms.Button
    ''' <summary>
    ''' The Ax prefix marks a Windows Forms wrapper that hosts an ActiveX control, so the underlying
    ''' COM component must be registered on the machine for the form to load.
    ''' </summary>
    Friend WithEvents Acmcnv1 As AxACMCNVLib.AxAcmcnv
    Friend WithEvents lblFooterText As System.Windows.Forms.Label
    Friend WithEvents lblNamingHelper As System.Windows.Forms.Label
    Friend WithEvents TextFieldMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxSubjectID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxWorktype As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxLocation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxDepartment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxUserDef0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxUserDef1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxUserDef2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxUserDef3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxUserDef4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxDate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxUserID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxUserName As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' An ErrorProvider shows an error icon next to a control for which SetError has been given
    ''' message text.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnRemoveFiller As System.Windows.Forms.Button
    Friend WithEvents btnAddFiller As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents DemoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ColorTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents chkInsertMode As System.Windows.Forms.CheckBox
    Friend WithEvents gbxSize As System.Windows.Forms.GroupBox
    Friend WithEvents chkEnforceMax As System.Windows.Forms.CheckBox
    Friend WithEvents lblMaxHours As System.Windows.Forms.Label
    Friend WithEvents lblMaximum As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal kept between the control's Minimum and Maximum, so using it
    ''' as a whole number needs an explicit conversion.
    ''' </summary>
    Friend WithEvents nudMaxDictationSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkDisplayHours As System.Windows.Forms.CheckBox
    Friend WithEvents lblDescribeMax As System.Windows.Forms.Label
    Friend WithEvents btnDemoReset As System.Windows.Forms.Button
    ''' <summary>
    ''' Each column field's type sets its cell kind: text and combo box cells hold edited values,
    ''' and check box cells hold Boolean state. Button cells raise CellContentClick when pressed
    ''' rather than storing an edited value.
    ''' </summary>
    Friend WithEvents OrderColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EnablePromptColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents RequiredPromptColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DefaultColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PromptLengthColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents NumericOnlyColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PromptOrder As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents PromptSoundColumn As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents nudAutoLogOut As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAutoLogOut As System.Windows.Forms.Label
    Friend WithEvents chkAppendMode As System.Windows.Forms.CheckBox
    Friend WithEvents txtConvertFormat As System.Windows.Forms.TextBox
    Friend WithEvents chkHook As System.Windows.Forms.CheckBox
    Friend WithEvents chkLargerFont As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents chkForceTopMost As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' TRDWizard1 is another ActiveX-hosting wrapper and has the same registration requirement as
    ''' Acmcnv1.
    ''' </summary>
    Friend WithEvents TRDWizard1 As AxGDTrdWizard.AxGDTrd4
    ''' <summary>
    ''' The alert grid's columns are a text column, a check box column and a button column, so a row
    ''' pairs a name with a flag and a clickable action.
    ''' </summary>
    Friend WithEvents AlertsGridView As System.Windows.Forms.DataGridView
    Friend WithEvents AlertName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AlertSystemTray As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents AlertPrompt As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents chkPlayNotification As System.Windows.Forms.CheckBox
    Friend WithEvents ctxPriority As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rbnPhilipsHandPedal As System.Windows.Forms.RadioButton
    Friend WithEvents chkSpeechMikeBlink As System.Windows.Forms.CheckBox
    Friend WithEvents rbnPhilips2330 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Declared with no bounds, so the array is Nothing until it is assigned or sized with ReDim.
    ''' Any indexing or Length check before that raises a NullReferenceException.
    ''' </summary>
    Private DemographicArray() As DemographicConfig
    ''' <summary>
    ''' Stays Nothing until a New List is assigned, so calling Add or Count before then fails.
    ''' </summary>
    Private ClonedUser As List(Of UserConfig)
    Private ClonedColorScheme As ColorConfig
    Private ClonedConvertFormat As WaveFormat
    ''' <summary>
    ''' FootPedalMap and SpeechMicMap are types nested inside SystemConfig, so they are referenced
    ''' through that qualifier.
    ''' </summary>
    Private ClonedFPMap As SystemConfig.FootPedalMap
    Private ClonedSPMap As SystemConfig.SpeechMicMap

End Class
