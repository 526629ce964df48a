<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInput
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInput))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.N7 = New System.Windows.Forms.Button()
        Me.N6 = New System.Windows.Forms.Button()
        Me.N5 = New System.Windows.Forms.Button()
        Me.N4 = New System.Windows.Forms.Button()
        Me.N3 = New System.Windows.Forms.Button()
        Me.N2 = New System.Windows.Forms.Button()
        Me.N1 = New System.Windows.Forms.Button()
        Me.valueInput = New System.Windows.Forms.TextBox()
        Me.N8 = New System.Windows.Forms.Button()
        Me.Done = New System.Windows.Forms.Button()
        Me.N0 = New System.Windows.Forms.Button()
        Me.CE = New System.Windows.Forms.Button()
        Me.N9 = New System.Windows.Forms.Button()
        Me.tmrUnload = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.itemList = New System.Windows.Forms.ListBox()
        Me.titleStrip = New GearDictate4.TitleStripEx()
        Me.lblInput = New System.Windows.Forms.ToolStripLabel()
        Me.btnClose = New System.Windows.Forms.ToolStripButton()
        Me.btnHelp = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.titleStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'N7
        '
        Me.N7.BackColor = System.Drawing.SystemColors.Control
        Me.N7.BackgroundImage = CType(resources.GetObject("N7.BackgroundImage"), System.Drawing.Image)
        Me.N7.Cursor = System.Windows.Forms.Cursors.Default
        Me.N7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.N7.Font = New System.Drawing.Font("Verdana", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N7.ForeColor = System.Drawing.Color.White
        Me.N7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.N7.Location = New System.Drawing.Point(1, 147)
        Me.N7.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.N7.MaximumSize = New System.Drawing.Size(57, 57)
        Me.N7.MinimumSize = New System.Drawing.Size(57, 57)
        Me.N7.Name = "N7"
        Me.N7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.N7.Size = New System.Drawing.Size(57, 57)
        Me.N7.TabIndex = 8
        Me.N7.Tag = "7"
        Me.N7.Text = "7"
        Me.N7.UseVisualStyleBackColor = False
        '
        'N6
        '
        Me.N6.BackColor = System.Drawing.SystemColors.Control
        Me.N6.BackgroundImage = CType(resources.GetObject("N6.BackgroundImage"), System.Drawing.Image)
        Me.N6.Cursor = System.Windows.Forms.Cursors.Default
        Me.N6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.N6.Font = New System.Drawing.Font("Verdana", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N6.ForeColor = System.Drawing.Color.White
        Me.N6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.N6.Location = New System.Drawing.Point(117, 89)
        Me.N6.Margin = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.N6.MaximumSize = New System.Drawing.Size(57, 57)
        Me.N6.MinimumSize = New System.Drawing.Size(57, 57)
        Me.N6.Name = "N6"
        Me.N6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.N6.Size = New System.Drawing.Size(57, 57)
        Me.N6.TabIndex = 7
        Me.N6.Tag = "6"
        Me.N6.Text = "6"
        Me.N6.UseVisualStyleBackColor = False
        '
        'N5
        '
        Me.N5.BackColor = System.Drawing.SystemColors.Control
        Me.N5.BackgroundImage = CType(resources.GetObject("N5.BackgroundImage"), System.Drawing.Image)
        Me.N5.Cursor = System.Windows.Forms.Cursors.Default
        Me.N5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.N5.Font = New System.Drawing.Font("Verdana", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N5.ForeColor = System.Drawing.Color.White
        Me.N5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.N5.Location = New System.Drawing.Point(59, 89)
        Me.N5.Margin = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.N5.MaximumSize = New System.Drawing.Size(57, 57)
        Me.N5.MinimumSize = New System.Drawing.Size(57, 57)
        Me.N5.Name = "N5"
        Me.N5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.N5.Size = New System.Drawing.Size(57, 57)
        Me.N5.TabIndex = 6
        Me.N5.Tag = "5"
        Me.N5.Text = "5"
        Me.N5.UseVisualStyleBackColor = False
        '
        'N4
        '
        Me.N4.BackColor = System.Drawing.SystemColors.Control
        Me.N4.BackgroundImage = CType(resources.GetObject("N4.BackgroundImage"), System.Drawing.Image)
        Me.N4.Cursor = System.Windows.Forms.Cursors.Default
        Me.N4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.N4.Font = New System.Drawing.Font("Verdana", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N4.ForeColor = System.Drawing.Color.White
        Me.N4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.N4.Location = New System.Drawing.Point(1, 89)
        Me.N4.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.N4.MaximumSize = New System.Drawing.Size(57, 57)
        Me.N4.MinimumSize = New System.Drawing.Size(57, 57)
        Me.N4.Name = "N4"
        Me.N4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.N4.Size = New System.Drawing.Size(57, 57)
        Me.N4.TabIndex = 5
        Me.N4.Tag = "4"
        Me.N4.Text = "4"
        Me.N4.UseVisualStyleBackColor = False
        '
        'N3
        '
        Me.N3.BackColor = System.Drawing.SystemColors.Control
        Me.N3.BackgroundImage = Global.GearDictate4.My.Resources.Resources.keypad
        Me.N3.Cursor = System.Windows.Forms.Cursors.Default
        Me.N3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.N3.Font = New System.Drawing.Font("Verdana", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N3.ForeColor = System.Drawing.Color.White
        Me.N3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.N3.Location = New System.Drawing.Point(117, 31)
        Me.N3.Margin = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.N3.MaximumSize = New System.Drawing.Size(57, 57)
        Me.N3.MinimumSize = New System.Drawing.Size(57, 57)
        Me.N3.Name = "N3"
        Me.N3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.N3.Size = New System.Drawing.Size(57, 57)
        Me.N3.TabIndex = 4
        Me.N3.Tag = "3"
        Me.N3.Text = "3"
        Me.N3.UseVisualStyleBackColor = False
        '
        'N2
        '
        Me.N2.BackColor = System.Drawing.SystemColors.Control
        Me.N2.BackgroundImage = CType(resources.GetObject("N2.BackgroundImage"), System.Drawing.Image)
        Me.N2.Cursor = System.Windows.Forms.Cursors.Default
        Me.N2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.N2.Font = New System.Drawing.Font("Verdana", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N2.ForeColor = System.Drawing.Color.White
        Me.N2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.N2.Location = New System.Drawing.Point(59, 31)
        Me.N2.Margin = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.N2.MaximumSize = New System.Drawing.Size(57, 57)
        Me.N2.MinimumSize = New System.Drawing.Size(57, 57)
        Me.N2.Name = "N2"
        Me.N2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.N2.Size = New System.Drawing.Size(57, 57)
        Me.N2.TabIndex = 3
        Me.N2.Tag = "2"
        Me.N2.Text = "2"
        Me.N2.UseVisualStyleBackColor = False
        '
        'N1
        '
        Me.N1.BackColor = System.Drawing.SystemColors.Control
        Me.N1.BackgroundImage = CType(resources.GetObject("N1.BackgroundImage"), System.Drawing.Image)
        Me.N1.Cursor = System.Windows.Forms.Cursors.Default
        Me.N1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.N1.Font = New System.Drawing.Font("Verdana", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N1.ForeColor = System.Drawing.Color.White
        Me.N1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.N1.Location = New System.Drawing.Point(1, 31)
        Me.N1.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.N1.MaximumSize = New System.Drawing.Size(57, 57)
        Me.N1.MinimumSize = New System.Drawing.Size(57, 57)
        Me.N1.Name = "N1"
        Me.N1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.N1.Size = New System.Drawing.Size(57, 57)
        Me.N1.TabIndex = 2
        Me.N1.Tag = "1"
        Me.N1.Text = "1"
        Me.N1.UseVisualStyleBackColor = False
        '
        'valueInput
        '
        Me.valueInput.AcceptsReturn = True
        Me.valueInput.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TableLayoutPanel1.SetColumnSpan(Me.valueInput, 3)
        Me.valueInput.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.valueInput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.valueInput.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.valueInput.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.valueInput.Location = New System.Drawing.Point(1, 1)
        Me.valueInput.Margin = New System.Windows.Forms.Padding(1)
        Me.valueInput.MaxLength = 0
        Me.valueInput.Multiline = True
        Me.valueInput.Name = "valueInput"
        Me.valueInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.valueInput.Size = New System.Drawing.Size(173, 29)
        Me.valueInput.TabIndex = 0
        '
        'N8
        '
        Me.N8.BackColor = System.Drawing.SystemColors.Control
        Me.N8.BackgroundImage = CType(resources.GetObject("N8.BackgroundImage"), System.Drawing.Image)
        Me.N8.Cursor = System.Windows.Forms.Cursors.Default
        Me.N8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.N8.Font = New System.Drawing.Font("Verdana", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N8.ForeColor = System.Drawing.Color.White
        Me.N8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.N8.Location = New System.Drawing.Point(59, 147)
        Me.N8.Margin = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.N8.MaximumSize = New System.Drawing.Size(57, 57)
        Me.N8.MinimumSize = New System.Drawing.Size(57, 57)
        Me.N8.Name = "N8"
        Me.N8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.N8.Size = New System.Drawing.Size(57, 57)
        Me.N8.TabIndex = 9
        Me.N8.Tag = "8"
        Me.N8.Text = "8"
        Me.N8.UseVisualStyleBackColor = False
        '
        'Done
        '
        Me.Done.BackColor = System.Drawing.SystemColors.Control
        Me.Done.BackgroundImage = CType(resources.GetObject("Done.BackgroundImage"), System.Drawing.Image)
        Me.Done.Cursor = System.Windows.Forms.Cursors.Default
        Me.Done.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Done.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Done.ForeColor = System.Drawing.Color.White
        Me.Done.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Done.Location = New System.Drawing.Point(117, 205)
        Me.Done.Margin = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.Done.MaximumSize = New System.Drawing.Size(57, 57)
        Me.Done.MinimumSize = New System.Drawing.Size(57, 57)
        Me.Done.Name = "Done"
        Me.Done.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Done.Size = New System.Drawing.Size(57, 57)
        Me.Done.TabIndex = 12
        Me.Done.Text = "Done"
        Me.Done.UseVisualStyleBackColor = False
        '
        'N0
        '
        Me.N0.BackColor = System.Drawing.SystemColors.Control
        Me.N0.BackgroundImage = CType(resources.GetObject("N0.BackgroundImage"), System.Drawing.Image)
        Me.N0.Cursor = System.Windows.Forms.Cursors.Default
        Me.N0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.N0.Font = New System.Drawing.Font("Verdana", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N0.ForeColor = System.Drawing.Color.White
        Me.N0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.N0.Location = New System.Drawing.Point(59, 205)
        Me.N0.Margin = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.N0.MaximumSize = New System.Drawing.Size(57, 57)
        Me.N0.MinimumSize = New System.Drawing.Size(57, 57)
        Me.N0.Name = "N0"
        Me.N0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.N0.Size = New System.Drawing.Size(57, 57)
        Me.N0.TabIndex = 1
        Me.N0.Tag = "0"
        Me.N0.Text = "0"
        Me.N0.UseVisualStyleBackColor = False
        '
        'CE
        '
        Me.CE.BackColor = System.Drawing.SystemColors.Control
        Me.CE.BackgroundImage = CType(resources.GetObject("CE.BackgroundImage"), System.Drawing.Image)
        Me.CE.Cursor = System.Windows.Forms.Cursors.Default
        Me.CE.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CE.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CE.ForeColor = System.Drawing.Color.White
        Me.CE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CE.Location = New System.Drawing.Point(1, 205)
        Me.CE.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.CE.MaximumSize = New System.Drawing.Size(57, 57)
        Me.CE.MinimumSize = New System.Drawing.Size(57, 57)
        Me.CE.Name = "CE"
        Me.CE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CE.Size = New System.Drawing.Size(57, 57)
        Me.CE.TabIndex = 11
        Me.CE.Text = "CE"
        Me.CE.UseVisualStyleBackColor = False
        '
        'N9
        '
        Me.N9.BackColor = System.Drawing.SystemColors.Control
        Me.N9.BackgroundImage = CType(resources.GetObject("N9.BackgroundImage"), System.Drawing.Image)
        Me.N9.Cursor = System.Windows.Forms.Cursors.Default
        Me.N9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.N9.Font = New System.Drawing.Font("Verdana", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N9.ForeColor = System.Drawing.Color.White
        Me.N9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.N9.Location = New System.Drawing.Point(117, 147)
        Me.N9.Margin = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.N9.MaximumSize = New System.Drawing.Size(57, 57)
        Me.N9.MinimumSize = New System.Drawing.Size(57, 57)
        Me.N9.Name = "N9"
        Me.N9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.N9.Size = New System.Drawing.Size(57, 57)
        Me.N9.TabIndex = 10
        Me.N9.Tag = "9"
        Me.N9.Text = "9"
        Me.N9.UseVisualStyleBackColor = False
        '
        'tmrUnload
        '
        Me.tmrUnload.Interval = 1
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.valueInput, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.itemList, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.N8, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Done, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.N7, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.N0, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.N1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CE, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.N6, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.N9, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.N2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.N5, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.N3, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.N4, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 25)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(494, 265)
        Me.TableLayoutPanel1.TabIndex = 42
        '
        'itemList
        '
        Me.itemList.BackColor = System.Drawing.SystemColors.Window
        Me.itemList.Cursor = System.Windows.Forms.Cursors.Default
        Me.itemList.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.itemList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.itemList.HorizontalScrollbar = True
        Me.itemList.ItemHeight = 14
        Me.itemList.Location = New System.Drawing.Point(178, 3)
        Me.itemList.MaximumSize = New System.Drawing.Size(312, 256)
        Me.itemList.MinimumSize = New System.Drawing.Size(312, 256)
        Me.itemList.Name = "itemList"
        Me.itemList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TableLayoutPanel1.SetRowSpan(Me.itemList, 5)
        Me.itemList.Size = New System.Drawing.Size(312, 256)
        Me.itemList.TabIndex = 13
        Me.itemList.Visible = False
        '
        'titleStrip
        '
        Me.titleStrip.CanOverflow = False
        Me.titleStrip.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.titleStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.titleStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblInput, Me.btnClose, Me.btnHelp})
        Me.titleStrip.Location = New System.Drawing.Point(0, 0)
        Me.titleStrip.Name = "titleStrip"
        Me.titleStrip.ShowItemToolTips = False
        Me.titleStrip.Size = New System.Drawing.Size(494, 25)
        Me.titleStrip.TabIndex = 43
        Me.titleStrip.Text = "ToolStrip1"
        '
        'lblInput
        '
        Me.lblInput.ForeColor = System.Drawing.Color.White
        Me.lblInput.Margin = New System.Windows.Forms.Padding(3, 1, 0, 2)
        Me.lblInput.Name = "lblInput"
        Me.lblInput.Size = New System.Drawing.Size(11, 22)
        Me.lblInput.Text = " "
        '
        'btnClose
        '
        Me.btnClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnClose.Image = Global.GearDictate4.My.Resources.Resources.main_program_close
        Me.btnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnClose.Margin = New System.Windows.Forms.Padding(0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(23, 25)
        '
        'btnHelp
        '
        Me.btnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnHelp.Image = Global.GearDictate4.My.Resources.Resources.help
        Me.btnHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHelp.Margin = New System.Windows.Forms.Padding(0)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(23, 25)
        '
        'frmInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(494, 290)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.titleStrip)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInput"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.titleStrip.ResumeLayout(False)
        Me.titleStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents N7 As System.Windows.Forms.Button
    Public WithEvents N6 As System.Windows.Forms.Button
    Public WithEvents N5 As System.Windows.Forms.Button
    Public WithEvents N4 As System.Windows.Forms.Button
    Public WithEvents N3 As System.Windows.Forms.Button
    Public WithEvents N2 As System.Windows.Forms.Button
    Public WithEvents N1 As System.Windows.Forms.Button
    Public WithEvents valueInput As System.Windows.Forms.TextBox
    Public WithEvents N8 As System.Windows.Forms.Button
    Public WithEvents Done As System.Windows.Forms.Button
    Public WithEvents N0 As System.Windows.Forms.Button
    Public WithEvents CE As System.Windows.Forms.Button
    Public WithEvents N9 As System.Windows.Forms.Button
    Public WithEvents tmrUnload As System.Windows.Forms.Timer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents itemList As System.Windows.Forms.ListBox
    Friend WithEvents lblInput As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents titleStrip As GearDictate4.TitleStripEx
    Friend WithEvents btnHelp As System.Windows.Forms.ToolStripButton
End Class
