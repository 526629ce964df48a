<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStatus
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblQuestion = New System.Windows.Forms.Label
        Me.btnComplete = New System.Windows.Forms.Button
        Me.btnLeaveOpen = New System.Windows.Forms.Button
        Me.btnErase = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblQuestion
        '
        Me.lblQuestion.Location = New System.Drawing.Point(12, 12)
        Me.lblQuestion.Name = "lblQuestion"
        Me.lblQuestion.Size = New System.Drawing.Size(396, 32)
        Me.lblQuestion.TabIndex = 0
        Me.lblQuestion.Text = "What would you like to do with the current dictation?"
        '
        'btnComplete
        '
        Me.btnComplete.Location = New System.Drawing.Point(12, 52)
        Me.btnComplete.Name = "btnComplete"
        Me.btnComplete.Size = New System.Drawing.Size(96, 23)
        Me.btnComplete.TabIndex = 1
        Me.btnComplete.Text = "&Complete"
        Me.btnComplete.UseVisualStyleBackColor = True
        '
        'btnLeaveOpen
        '
        Me.btnLeaveOpen.Location = New System.Drawing.Point(112, 52)
        Me.btnLeaveOpen.Name = "btnLeaveOpen"
        Me.btnLeaveOpen.Size = New System.Drawing.Size(96, 23)
        Me.btnLeaveOpen.TabIndex = 2
        Me.btnLeaveOpen.Text = "&Leave Open"
        Me.btnLeaveOpen.UseVisualStyleBackColor = True
        '
        'btnErase
        '
        Me.btnErase.Location = New System.Drawing.Point(212, 52)
        Me.btnErase.Name = "btnErase"
        Me.btnErase.Size = New System.Drawing.Size(96, 23)
        Me.btnErase.TabIndex = 3
        Me.btnErase.Text = "&Erase"
        Me.btnErase.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(312, 52)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(420, 87)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnErase)
        Me.Controls.Add(Me.btnLeaveOpen)
        Me.Controls.Add(Me.btnComplete)
        Me.Controls.Add(Me.lblQuestion)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStatus"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dictation Status"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblQuestion As System.Windows.Forms.Label
    Friend WithEvents btnComplete As System.Windows.Forms.Button
    Friend WithEvents btnLeaveOpen As System.Windows.Forms.Button
    Friend WithEvents btnErase As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
