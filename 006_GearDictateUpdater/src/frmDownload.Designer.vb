<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownload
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDownload))
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.lblQuestion = New System.Windows.Forms.Label
        Me.lblFileInfo = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblTime = New System.Windows.Forms.Label
        Me.lblLocation = New System.Windows.Forms.Label
        Me.chkClose = New System.Windows.Forms.CheckBox
        Me.btnInstall = New System.Windows.Forms.Button
        Me.btnSaveToFolder = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.panelProgress = New System.Windows.Forms.Panel
        Me.lblXferRate = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.panelPrompt = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblProgram = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.panelWait = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.VistaProgress1 = New GearDictateUpdater.VistaProgress
        Me.Label6 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.panelProgress.SuspendLayout()
        Me.panelPrompt.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelWait.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(15, 25)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(417, 14)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 0
        '
        'lblQuestion
        '
        Me.lblQuestion.AutoSize = True
        Me.lblQuestion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuestion.Location = New System.Drawing.Point(104, 18)
        Me.lblQuestion.Name = "lblQuestion"
        Me.lblQuestion.Size = New System.Drawing.Size(317, 13)
        Me.lblQuestion.TabIndex = 2
        Me.lblQuestion.Text = "Do you wish to install or save this new version?"
        '
        'lblFileInfo
        '
        Me.lblFileInfo.AutoSize = True
        Me.lblFileInfo.Location = New System.Drawing.Point(12, 9)
        Me.lblFileInfo.Name = "lblFileInfo"
        Me.lblFileInfo.Size = New System.Drawing.Size(166, 13)
        Me.lblFileInfo.TabIndex = 7
        Me.lblFileInfo.Text = "gd4.msi from downloads.example"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Estimated time left:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Download to:"
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Location = New System.Drawing.Point(137, 42)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(59, 13)
        Me.lblTime.TabIndex = 11
        Me.lblTime.Text = "Unknown"
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Location = New System.Drawing.Point(137, 55)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(93, 13)
        Me.lblLocation.TabIndex = 12
        Me.lblLocation.Text = "Temporary File"
        '
        'chkClose
        '
        Me.chkClose.AutoSize = True
        Me.chkClose.Enabled = False
        Me.chkClose.Location = New System.Drawing.Point(15, 80)
        Me.chkClose.Name = "chkClose"
        Me.chkClose.Size = New System.Drawing.Size(299, 17)
        Me.chkClose.TabIndex = 0
        Me.chkClose.Text = "Close this dialog box when download completes"
        Me.chkClose.UseVisualStyleBackColor = True
        '
        'btnInstall
        '
        Me.btnInstall.BackColor = System.Drawing.SystemColors.Control
        Me.btnInstall.Location = New System.Drawing.Point(107, 106)
        Me.btnInstall.Name = "btnInstall"
        Me.btnInstall.Size = New System.Drawing.Size(95, 23)
        Me.btnInstall.TabIndex = 0
        Me.btnInstall.Text = "&Install"
        Me.btnInstall.UseVisualStyleBackColor = False
        '
        'btnSaveToFolder
        '
        Me.btnSaveToFolder.BackColor = System.Drawing.SystemColors.Control
        Me.btnSaveToFolder.Location = New System.Drawing.Point(216, 106)
        Me.btnSaveToFolder.Name = "btnSaveToFolder"
        Me.btnSaveToFolder.Size = New System.Drawing.Size(95, 23)
        Me.btnSaveToFolder.TabIndex = 1
        Me.btnSaveToFolder.Text = "&Save"
        Me.btnSaveToFolder.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(325, 106)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(95, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'panelProgress
        '
        Me.panelProgress.Controls.Add(Me.lblXferRate)
        Me.panelProgress.Controls.Add(Me.Label7)
        Me.panelProgress.Controls.Add(Me.lblLocation)
        Me.panelProgress.Controls.Add(Me.lblTime)
        Me.panelProgress.Controls.Add(Me.Label2)
        Me.panelProgress.Controls.Add(Me.Label1)
        Me.panelProgress.Controls.Add(Me.chkClose)
        Me.panelProgress.Controls.Add(Me.lblFileInfo)
        Me.panelProgress.Controls.Add(Me.ProgressBar1)
        Me.panelProgress.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelProgress.Location = New System.Drawing.Point(0, 0)
        Me.panelProgress.Name = "panelProgress"
        Me.panelProgress.Size = New System.Drawing.Size(444, 100)
        Me.panelProgress.TabIndex = 17
        '
        'lblXferRate
        '
        Me.lblXferRate.AutoSize = True
        Me.lblXferRate.Location = New System.Drawing.Point(355, 9)
        Me.lblXferRate.Name = "lblXferRate"
        Me.lblXferRate.Size = New System.Drawing.Size(56, 13)
        Me.lblXferRate.TabIndex = 15
        Me.lblXferRate.Text = "0KB/Sec"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(262, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Transfer rate:"
        '
        'panelPrompt
        '
        Me.panelPrompt.Controls.Add(Me.Label8)
        Me.panelPrompt.Controls.Add(Me.lblVersion)
        Me.panelPrompt.Controls.Add(Me.lblProgram)
        Me.panelPrompt.Controls.Add(Me.Label5)
        Me.panelPrompt.Controls.Add(Me.Label4)
        Me.panelPrompt.Controls.Add(Me.Label3)
        Me.panelPrompt.Controls.Add(Me.PictureBox1)
        Me.panelPrompt.Controls.Add(Me.lblQuestion)
        Me.panelPrompt.Location = New System.Drawing.Point(0, 0)
        Me.panelPrompt.Name = "panelPrompt"
        Me.panelPrompt.Size = New System.Drawing.Size(444, 100)
        Me.panelPrompt.TabIndex = 18
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(202, 67)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "downloads.example"
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(202, 54)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(47, 13)
        Me.lblVersion.TabIndex = 11
        Me.lblVersion.Text = "4.0.1.9"
        '
        'lblProgram
        '
        Me.lblProgram.AutoSize = True
        Me.lblProgram.Location = New System.Drawing.Point(202, 41)
        Me.lblProgram.Name = "lblProgram"
        Me.lblProgram.Size = New System.Drawing.Size(134, 13)
        Me.lblProgram.TabIndex = 10
        Me.lblProgram.Text = "gd4.msi (GearDictate)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(137, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "From:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(137, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Version:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(137, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Name:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.GearDictate4
        Me.PictureBox1.Location = New System.Drawing.Point(21, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "msi"
        Me.SaveFileDialog1.Filter = "Windows Installer Package|*.msi|All Files|*.*"
        Me.SaveFileDialog1.Title = "Save As"
        '
        'panelWait
        '
        Me.panelWait.Controls.Add(Me.Label9)
        Me.panelWait.Controls.Add(Me.VistaProgress1)
        Me.panelWait.Controls.Add(Me.Label6)
        Me.panelWait.Location = New System.Drawing.Point(0, 0)
        Me.panelWait.Name = "panelWait"
        Me.panelWait.Size = New System.Drawing.Size(444, 100)
        Me.panelWait.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(104, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(215, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Waiting for GearDictate to close"
        '
        'VistaProgress1
        '
        Me.VistaProgress1.Active = True
        Me.VistaProgress1.Color = System.Drawing.Color.DodgerBlue
        Me.VistaProgress1.InnerCircleRadius = 12
        Me.VistaProgress1.Location = New System.Drawing.Point(21, 18)
        Me.VistaProgress1.Name = "VistaProgress1"
        Me.VistaProgress1.NumberSpoke = 10
        Me.VistaProgress1.OuterCircleRadius = 20
        Me.VistaProgress1.RotationSpeed = 100
        Me.VistaProgress1.Size = New System.Drawing.Size(64, 64)
        Me.VistaProgress1.SpokeThickness = 4
        Me.VistaProgress1.TabIndex = 11
        Me.VistaProgress1.TabStop = False
        Me.VistaProgress1.Text = "VistaProgress1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(104, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(314, 39)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "If GearDictate is displaying a prompt, please answer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the prompt " & _
            "to close GearDictate.  You can still cancel " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "this process by clicking the " & _
            "'Cancel' button below."
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'frmDownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(444, 134)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSaveToFolder)
        Me.Controls.Add(Me.btnInstall)
        Me.Controls.Add(Me.panelPrompt)
        Me.Controls.Add(Me.panelProgress)
        Me.Controls.Add(Me.panelWait)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmDownload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "GearDictate Download Utility"
        Me.panelProgress.ResumeLayout(False)
        Me.panelProgress.PerformLayout()
        Me.panelPrompt.ResumeLayout(False)
        Me.panelPrompt.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelWait.ResumeLayout(False)
        Me.panelWait.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblQuestion As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblFileInfo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents chkClose As System.Windows.Forms.CheckBox
    Friend WithEvents btnInstall As System.Windows.Forms.Button
    Friend WithEvents btnSaveToFolder As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents panelProgress As System.Windows.Forms.Panel
    Friend WithEvents panelPrompt As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblProgram As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblXferRate As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents panelWait As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents VistaProgress1 As GearDictateUpdater.VistaProgress
    Friend WithEvents Label9 As System.Windows.Forms.Label

End Class
