<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDemographics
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtUD4 = New System.Windows.Forms.MaskedTextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.txtUD3 = New System.Windows.Forms.MaskedTextBox()
        Me.txtUD2 = New System.Windows.Forms.MaskedTextBox()
        Me.txtUD1 = New System.Windows.Forms.MaskedTextBox()
        Me.txtUD0 = New System.Windows.Forms.MaskedTextBox()
        Me.txtDepartment = New System.Windows.Forms.MaskedTextBox()
        Me.txtAccount = New System.Windows.Forms.MaskedTextBox()
        Me.txtLocation = New System.Windows.Forms.MaskedTextBox()
        Me.txtWorkType = New System.Windows.Forms.MaskedTextBox()
        Me.txtReportID = New System.Windows.Forms.MaskedTextBox()
        Me.lblUserID = New System.Windows.Forms.Label()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.lblUD4 = New System.Windows.Forms.Label()
        Me.lblUD2 = New System.Windows.Forms.Label()
        Me.lblUD1 = New System.Windows.Forms.Label()
        Me.lblUD0 = New System.Windows.Forms.Label()
        Me.lblDepartment = New System.Windows.Forms.Label()
        Me.lblUD3 = New System.Windows.Forms.Label()
        Me.lblAccount = New System.Windows.Forms.Label()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.lblWorkType = New System.Windows.Forms.Label()
        Me.lblReportID = New System.Windows.Forms.Label()
        Me.lblUserNameHeading = New System.Windows.Forms.Label()
        Me.lblUserIDHeading = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lstPickList = New System.Windows.Forms.ListBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.titleStrip = New GearDictate4.TitleStripEx
        Me.lblDemographics = New System.Windows.Forms.ToolStripLabel
        Me.btnClose = New System.Windows.Forms.ToolStripButton
        Me.btnHelp = New System.Windows.Forms.ToolStripButton
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.titleStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtUD4)
        Me.GroupBox1.Controls.Add(Me.cmdOK)
        Me.GroupBox1.Controls.Add(Me.txtUD3)
        Me.GroupBox1.Controls.Add(Me.txtUD2)
        Me.GroupBox1.Controls.Add(Me.txtUD1)
        Me.GroupBox1.Controls.Add(Me.txtUD0)
        Me.GroupBox1.Controls.Add(Me.txtDepartment)
        Me.GroupBox1.Controls.Add(Me.txtAccount)
        Me.GroupBox1.Controls.Add(Me.txtLocation)
        Me.GroupBox1.Controls.Add(Me.txtWorkType)
        Me.GroupBox1.Controls.Add(Me.txtReportID)
        Me.GroupBox1.Controls.Add(Me.lblUserID)
        Me.GroupBox1.Controls.Add(Me.lblUserName)
        Me.GroupBox1.Controls.Add(Me.lblUD4)
        Me.GroupBox1.Controls.Add(Me.lblUD2)
        Me.GroupBox1.Controls.Add(Me.lblUD1)
        Me.GroupBox1.Controls.Add(Me.lblUD0)
        Me.GroupBox1.Controls.Add(Me.lblDepartment)
        Me.GroupBox1.Controls.Add(Me.lblUD3)
        Me.GroupBox1.Controls.Add(Me.lblAccount)
        Me.GroupBox1.Controls.Add(Me.lblLocation)
        Me.GroupBox1.Controls.Add(Me.lblWorkType)
        Me.GroupBox1.Controls.Add(Me.lblReportID)
        Me.GroupBox1.Controls.Add(Me.lblUserNameHeading)
        Me.GroupBox1.Controls.Add(Me.lblUserIDHeading)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(329, 381)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtUD4
        '
        Me.txtUD4.CausesValidation = False
        Me.txtUD4.HidePromptOnLeave = True
        Me.txtUD4.Location = New System.Drawing.Point(129, 306)
        Me.txtUD4.Name = "txtUD4"
        Me.txtUD4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtUD4.Size = New System.Drawing.Size(170, 21)
        Me.txtUD4.TabIndex = 23
        '
        'cmdOK
        '
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Location = New System.Drawing.Point(202, 338)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(97, 32)
        Me.cmdOK.TabIndex = 24
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'txtUD3
        '
        Me.txtUD3.CausesValidation = False
        Me.txtUD3.HidePromptOnLeave = True
        Me.txtUD3.Location = New System.Drawing.Point(129, 279)
        Me.txtUD3.Name = "txtUD3"
        Me.txtUD3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtUD3.Size = New System.Drawing.Size(170, 21)
        Me.txtUD3.TabIndex = 22
        '
        'txtUD2
        '
        Me.txtUD2.CausesValidation = False
        Me.txtUD2.HidePromptOnLeave = True
        Me.txtUD2.Location = New System.Drawing.Point(129, 252)
        Me.txtUD2.Name = "txtUD2"
        Me.txtUD2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtUD2.Size = New System.Drawing.Size(170, 21)
        Me.txtUD2.TabIndex = 21
        '
        'txtUD1
        '
        Me.txtUD1.CausesValidation = False
        Me.txtUD1.HidePromptOnLeave = True
        Me.txtUD1.Location = New System.Drawing.Point(129, 225)
        Me.txtUD1.Name = "txtUD1"
        Me.txtUD1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtUD1.Size = New System.Drawing.Size(170, 21)
        Me.txtUD1.TabIndex = 20
        '
        'txtUD0
        '
        Me.txtUD0.CausesValidation = False
        Me.txtUD0.HidePromptOnLeave = True
        Me.txtUD0.Location = New System.Drawing.Point(129, 198)
        Me.txtUD0.Name = "txtUD0"
        Me.txtUD0.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtUD0.Size = New System.Drawing.Size(170, 21)
        Me.txtUD0.TabIndex = 19
        '
        'txtDepartment
        '
        Me.txtDepartment.CausesValidation = False
        Me.txtDepartment.HidePromptOnLeave = True
        Me.txtDepartment.Location = New System.Drawing.Point(129, 171)
        Me.txtDepartment.Name = "txtDepartment"
        Me.txtDepartment.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtDepartment.Size = New System.Drawing.Size(170, 21)
        Me.txtDepartment.TabIndex = 18
        '
        'txtAccount
        '
        Me.txtAccount.CausesValidation = False
        Me.txtAccount.HidePromptOnLeave = True
        Me.txtAccount.Location = New System.Drawing.Point(129, 144)
        Me.txtAccount.Name = "txtAccount"
        Me.txtAccount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtAccount.Size = New System.Drawing.Size(170, 21)
        Me.txtAccount.TabIndex = 17
        '
        'txtLocation
        '
        Me.txtLocation.CausesValidation = False
        Me.txtLocation.HidePromptOnLeave = True
        Me.txtLocation.Location = New System.Drawing.Point(129, 117)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtLocation.Size = New System.Drawing.Size(170, 21)
        Me.txtLocation.TabIndex = 16
        '
        'txtWorkType
        '
        Me.txtWorkType.CausesValidation = False
        Me.txtWorkType.HidePromptOnLeave = True
        Me.txtWorkType.Location = New System.Drawing.Point(129, 90)
        Me.txtWorkType.Name = "txtWorkType"
        Me.txtWorkType.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtWorkType.Size = New System.Drawing.Size(170, 21)
        Me.txtWorkType.TabIndex = 15
        '
        'txtReportID
        '
        Me.txtReportID.CausesValidation = False
        Me.txtReportID.HidePromptOnLeave = True
        Me.txtReportID.Location = New System.Drawing.Point(129, 63)
        Me.txtReportID.Name = "txtReportID"
        Me.txtReportID.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtReportID.Size = New System.Drawing.Size(170, 21)
        Me.txtReportID.TabIndex = 14
        '
        'lblUserID
        '
        Me.lblUserID.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID.Location = New System.Drawing.Point(129, 18)
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.Size = New System.Drawing.Size(170, 17)
        Me.lblUserID.TabIndex = 12
        '
        'lblUserName
        '
        Me.lblUserName.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserName.Location = New System.Drawing.Point(129, 39)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(170, 17)
        Me.lblUserName.TabIndex = 13
        '
        'lblUD4
        '
        Me.lblUD4.Location = New System.Drawing.Point(6, 309)
        Me.lblUD4.Name = "lblUD4"
        Me.lblUD4.Size = New System.Drawing.Size(117, 17)
        Me.lblUD4.TabIndex = 11
        Me.lblUD4.Text = "User Defined 4"
        Me.lblUD4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUD2
        '
        Me.lblUD2.Location = New System.Drawing.Point(6, 255)
        Me.lblUD2.Name = "lblUD2"
        Me.lblUD2.Size = New System.Drawing.Size(117, 17)
        Me.lblUD2.TabIndex = 9
        Me.lblUD2.Text = "User Defined 2"
        Me.lblUD2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUD1
        '
        Me.lblUD1.Location = New System.Drawing.Point(6, 228)
        Me.lblUD1.Name = "lblUD1"
        Me.lblUD1.Size = New System.Drawing.Size(117, 17)
        Me.lblUD1.TabIndex = 8
        Me.lblUD1.Text = "User Defined 1"
        Me.lblUD1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUD0
        '
        Me.lblUD0.Location = New System.Drawing.Point(6, 201)
        Me.lblUD0.Name = "lblUD0"
        Me.lblUD0.Size = New System.Drawing.Size(117, 17)
        Me.lblUD0.TabIndex = 7
        Me.lblUD0.Text = "User Defined 0"
        Me.lblUD0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDepartment
        '
        Me.lblDepartment.Location = New System.Drawing.Point(6, 174)
        Me.lblDepartment.Name = "lblDepartment"
        Me.lblDepartment.Size = New System.Drawing.Size(117, 17)
        Me.lblDepartment.TabIndex = 6
        Me.lblDepartment.Text = "Department"
        Me.lblDepartment.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUD3
        '
        Me.lblUD3.Location = New System.Drawing.Point(6, 282)
        Me.lblUD3.Name = "lblUD3"
        Me.lblUD3.Size = New System.Drawing.Size(117, 17)
        Me.lblUD3.TabIndex = 10
        Me.lblUD3.Text = "User Defined 3"
        Me.lblUD3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAccount
        '
        Me.lblAccount.Location = New System.Drawing.Point(6, 147)
        Me.lblAccount.Name = "lblAccount"
        Me.lblAccount.Size = New System.Drawing.Size(117, 17)
        Me.lblAccount.TabIndex = 5
        Me.lblAccount.Text = "Account"
        Me.lblAccount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLocation
        '
        Me.lblLocation.Location = New System.Drawing.Point(6, 120)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(117, 17)
        Me.lblLocation.TabIndex = 4
        Me.lblLocation.Text = "Location"
        Me.lblLocation.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWorkType
        '
        Me.lblWorkType.Location = New System.Drawing.Point(6, 93)
        Me.lblWorkType.Name = "lblWorkType"
        Me.lblWorkType.Size = New System.Drawing.Size(117, 17)
        Me.lblWorkType.TabIndex = 3
        Me.lblWorkType.Text = "Work Type"
        Me.lblWorkType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblReportID
        '
        Me.lblReportID.Location = New System.Drawing.Point(6, 66)
        Me.lblReportID.Name = "lblReportID"
        Me.lblReportID.Size = New System.Drawing.Size(117, 17)
        Me.lblReportID.TabIndex = 2
        Me.lblReportID.Text = "Report ID"
        Me.lblReportID.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUserNameHeading
        '
        Me.lblUserNameHeading.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserNameHeading.Location = New System.Drawing.Point(6, 39)
        Me.lblUserNameHeading.Name = "lblUserNameHeading"
        Me.lblUserNameHeading.Size = New System.Drawing.Size(117, 17)
        Me.lblUserNameHeading.TabIndex = 1
        Me.lblUserNameHeading.Text = "User Name:"
        Me.lblUserNameHeading.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUserIDHeading
        '
        Me.lblUserIDHeading.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserIDHeading.Location = New System.Drawing.Point(6, 18)
        Me.lblUserIDHeading.Name = "lblUserIDHeading"
        Me.lblUserIDHeading.Size = New System.Drawing.Size(117, 17)
        Me.lblUserIDHeading.TabIndex = 0
        Me.lblUserIDHeading.Text = "User ID:"
        Me.lblUserIDHeading.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.lstPickList)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(353, 6)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Size = New System.Drawing.Size(329, 381)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pick List for"
        Me.GroupBox2.Visible = False
        '
        'lstPickList
        '
        Me.lstPickList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPickList.FormattingEnabled = True
        Me.lstPickList.HorizontalScrollbar = True
        Me.lstPickList.ItemHeight = 14
        Me.lstPickList.Location = New System.Drawing.Point(6, 21)
        Me.lstPickList.Name = "lstPickList"
        Me.lstPickList.Size = New System.Drawing.Size(317, 354)
        Me.lstPickList.TabIndex = 0
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 25)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(688, 393)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'titleStrip
        '
        Me.titleStrip.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.titleStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.titleStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblDemographics, Me.btnClose, Me.btnHelp})
        Me.titleStrip.Location = New System.Drawing.Point(0, 0)
        Me.titleStrip.Name = "titleStrip"
        Me.titleStrip.ShowItemToolTips = False
        Me.titleStrip.Size = New System.Drawing.Size(688, 25)
        Me.titleStrip.TabIndex = 1
        Me.titleStrip.Text = "ToolStrip1"
        '
        'lblDemographics
        '
        Me.lblDemographics.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDemographics.Margin = New System.Windows.Forms.Padding(3, 1, 0, 2)
        Me.lblDemographics.Name = "lblDemographics"
        Me.lblDemographics.Size = New System.Drawing.Size(96, 22)
        Me.lblDemographics.Text = "Demographics"
        '
        'btnClose
        '
        Me.btnClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnClose.Image = My.Resources.Resources.main_program_close
        Me.btnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnClose.Margin = New System.Windows.Forms.Padding(0, 0, 1, 0)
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
        'frmDemographics
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.ClientSize = New System.Drawing.Size(688, 418)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.titleStrip)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(690, 420)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(334, 420)
        Me.Name = "frmDemographics"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.titleStrip.ResumeLayout(False)
        Me.titleStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblUserIDHeading As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblUD4 As System.Windows.Forms.Label
    Friend WithEvents lblUD2 As System.Windows.Forms.Label
    Friend WithEvents lblUD1 As System.Windows.Forms.Label
    Friend WithEvents lblUD0 As System.Windows.Forms.Label
    Friend WithEvents lblDepartment As System.Windows.Forms.Label
    Friend WithEvents lblUD3 As System.Windows.Forms.Label
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents lblWorkType As System.Windows.Forms.Label
    Friend WithEvents lblReportID As System.Windows.Forms.Label
    Friend WithEvents lblUserNameHeading As System.Windows.Forms.Label
    Friend WithEvents lblUserID As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lstPickList As System.Windows.Forms.ListBox
    Friend WithEvents txtReportID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtUD4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtUD3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtUD2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtUD1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtUD0 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDepartment As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtAccount As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtLocation As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtWorkType As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblDemographics As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents titleStrip As GearDictate4.TitleStripEx
    Friend WithEvents btnHelp As System.Windows.Forms.ToolStripButton
End Class
