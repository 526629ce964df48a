<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVolume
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
        Me.lblVolume = New System.Windows.Forms.Label
        Me.VolumeBar = New Velvavan.Gear.UI.GearVolumeAdjuster()
        Me.SuspendLayout()
        '
        'lblVolume
        '
        Me.lblVolume.AutoSize = True
        Me.lblVolume.Location = New System.Drawing.Point(8, 6)
        Me.lblVolume.Name = "lblVolume"
        Me.lblVolume.Size = New System.Drawing.Size(102, 13)
        Me.lblVolume.TabIndex = 0
        Me.lblVolume.Text = "Speaker Volume"
        '
        'VolumeBar
        '
        Me.VolumeBar.BarBorderColor = System.Drawing.Color.Black
        Me.VolumeBar.BarCount = 20
        Me.VolumeBar.DrawBarBorder = True
        Me.VolumeBar.EndColor = System.Drawing.Color.Red
        Me.VolumeBar.Location = New System.Drawing.Point(10, 26)
        Me.VolumeBar.Name = "VolumeBar"
        Me.VolumeBar.PixelPadding = 2
        Me.VolumeBar.Position = 10
        Me.VolumeBar.Size = New System.Drawing.Size(158, 59)
        Me.VolumeBar.StartColor = System.Drawing.Color.Lime
        Me.VolumeBar.TabIndex = 1
        Me.VolumeBar.UseGradient = True
        '
        'frmVolume
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(178, 95)
        Me.Controls.Add(Me.VolumeBar)
        Me.Controls.Add(Me.lblVolume)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVolume"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Volume"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblVolume As System.Windows.Forms.Label
    Friend WithEvents VolumeBar As Velvavan.Gear.UI.GearVolumeAdjuster
End Class
