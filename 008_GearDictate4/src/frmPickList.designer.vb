<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPickList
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
        Me.lstPickList = New System.Windows.Forms.ListBox
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblCode = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.btnPush = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnPull = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.PickListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.chkForceList = New System.Windows.Forms.CheckBox
        CType(Me.PickListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstPickList
        '
        Me.lstPickList.FormattingEnabled = True
        Me.lstPickList.Location = New System.Drawing.Point(294, 18)
        Me.lstPickList.Name = "lstPickList"
        Me.lstPickList.Size = New System.Drawing.Size(212, 147)
        Me.lstPickList.TabIndex = 5
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(21, 59)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(159, 21)
        Me.txtCode.TabIndex = 1
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(21, 111)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(159, 21)
        Me.txtName.TabIndex = 3
        '
        'lblCode
        '
        Me.lblCode.AutoSize = True
        Me.lblCode.Location = New System.Drawing.Point(18, 43)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(148, 13)
        Me.lblCode.TabIndex = 0
        Me.lblCode.Text = "Enter Department Code:"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(18, 95)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(151, 13)
        Me.lblName.TabIndex = 2
        Me.lblName.Text = "Enter Department Name:"
        '
        'btnPush
        '
        Me.btnPush.Font = New System.Drawing.Font("Wingdings", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnPush.Location = New System.Drawing.Point(201, 18)
        Me.btnPush.Name = "btnPush"
        Me.btnPush.Size = New System.Drawing.Size(73, 29)
        Me.btnPush.TabIndex = 4
        Me.btnPush.Text = "è" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnPush.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(201, 111)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(73, 24)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(201, 141)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(73, 24)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnPull
        '
        Me.btnPull.Font = New System.Drawing.Font("Wingdings", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnPull.Location = New System.Drawing.Point(201, 53)
        Me.btnPull.Name = "btnPull"
        Me.btnPull.Size = New System.Drawing.Size(73, 29)
        Me.btnPull.TabIndex = 6
        Me.btnPull.Text = "ç" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnPull.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(347, 171)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(103, 24)
        Me.btnClear.TabIndex = 9
        Me.btnClear.Text = "Clear All Items"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'PickListBindingSource
        '
        '
        'chkForceList
        '
        Me.chkForceList.AutoSize = True
        Me.chkForceList.Location = New System.Drawing.Point(21, 169)
        Me.chkForceList.Name = "chkForceList"
        Me.chkForceList.Size = New System.Drawing.Size(154, 30)
        Me.chkForceList.TabIndex = 8
        Me.chkForceList.Text = "Only allow entries that" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "match this pick list"
        Me.chkForceList.UseVisualStyleBackColor = True
        '
        'frmPickList
        '
        Me.AcceptButton = Me.btnPush
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(539, 212)
        Me.Controls.Add(Me.chkForceList)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnPull)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPush)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblCode)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.lstPickList)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPickList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit a Pick List"
        CType(Me.PickListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstPickList As System.Windows.Forms.ListBox
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents btnPush As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnPull As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents PickListBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents chkForceList As System.Windows.Forms.CheckBox
End Class
