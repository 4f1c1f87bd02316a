Partial Friend Class Fund
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Fund))
        Me.Teis.SetIndex(Me._Teis_15, CType(15, Short))
        Me._Teis_15.Location = New System.Drawing.Point(183, 88)
        Me._Teis_15.MaxLength = 0
        Me._Teis_15.Name = "_Teis_15"
        Me._Teis_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Teis_15.Size = New System.Drawing.Size(137, 22)
        Me._Teis_15.TabIndex = 36
        Me._Teis_15.Text = "Text3"
        Me._Teis_15.Visible = False
        Me._Teis_14.AcceptsReturn = True
        Me._Teis_14.BackColor = System.Drawing.SystemColors.Window
        Me._Teis_14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Teis_14.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Teis_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Teis.SetIndex(Me._Teis_14, CType(14, Short))
        Me._Teis_14.Location = New System.Drawing.Point(141, 97)
        Me._Teis_14.MaxLength = 0
        Me._Teis_14.Name = "_Teis_14"
        Me._Teis_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Teis_14.Size = New System.Drawing.Size(137, 22)
        Me._Teis_14.TabIndex = 35
        Me._Teis_14.Text = "Text3"
        Me._Teis_14.Visible = False
        Me._Teis_13.AcceptsReturn = True
        Me._Teis_13.BackColor = System.Drawing.SystemColors.Window
        Me._Teis_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Teis_13.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Teis_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Teis.SetIndex(Me._Teis_13, CType(13, Short))
        Me._Teis_13.Location = New System.Drawing.Point(178, 85)
        Me._Teis_13.MaxLength = 0
        Me._Teis_13.Name = "_Teis_13"
        Me._Teis_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Teis_13.Size = New System.Drawing.Size(137, 22)
        Me._Teis_13.TabIndex = 34
        Me._Teis_13.Text = "Text3"
        Me._Teis_13.Visible = False
        Me._Teis_12.AcceptsReturn = True
        Me._Teis_12.BackColor = System.Drawing.SystemColors.Window
        Me._Teis_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Teis_12.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Teis_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Teis.SetIndex(Me._Teis_12, CType(12, Short))
        Me._Teis_12.Location = New System.Drawing.Point(136, 84)
        Me._Teis_12.MaxLength = 0
        Me._Teis_12.Name = "_Teis_12"
        Me._Teis_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Teis_12.Size = New System.Drawing.Size(137, 22)
        Me._Teis_12.TabIndex = 33
        Me._Teis_12.Text = "Text3"
        Me._Teis_12.Visible = False
        Me._Teis_11.AcceptsReturn = True
        Me._Teis_11.BackColor = System.Drawing.SystemColors.Window
        Me._Teis_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Teis_11.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Teis_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Teis.SetIndex(Me._Teis_11, CType(11, Short))
        Me._Teis_11.Location = New System.Drawing.Point(182, 86)
        Me._Teis_11.MaxLength = 0
        Me._Teis_11.Name = "_Teis_11"
        Me._Teis_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Teis_11.Size = New System.Drawing.Size(137, 22)
        Me._Teis_11.TabIndex = 32
        Me._Teis_11.Text = "Text3"
        Me._Teis_11.Visible = False
        Me._Teis_10.AcceptsReturn = True
        Me._Teis_10.BackColor = System.Drawing.SystemColors.Window
        Me._Teis_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Teis_10.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Teis_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Teis.SetIndex(Me._Teis_10, CType(10, Short))
        Me._Teis_10.Location = New System.Drawing.Point(157, 85)
        Me._Teis_10.MaxLength = 0
        Me._Teis_10.Name = "_Teis_10"
        Me._Teis_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Teis_10.Size = New System.Drawing.Size(137, 22)
        Me._Teis_10.TabIndex = 31
        Me._Teis_10.Text = "Text3"
        Me._Teis_10.Visible = False
        Me._Teis_9.AcceptsReturn = True
        Me._Teis_9.BackColor = System.Drawing.SystemColors.Window
        Me._Teis_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Teis_9.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Teis_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Teis.SetIndex(Me._Teis_9, CType(9, Short))
        Me._Teis_9.Location = New System.Drawing.Point(160, 99)
        Me._Teis_9.MaxLength = 0
        Me._Teis_9.Name = "_Teis_9"
        Me._Teis_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Teis_9.Size = New System.Drawing.Size(137, 22)
        Me._Teis_9.TabIndex = 30
        Me._Teis_9.Text = "Text3"
        Me._Teis_9.Visible = False
        Me._Teis_8.AcceptsReturn = True
        Me._Teis_8.BackColor = System.Drawing.SystemColors.Window
        Me._Teis_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Teis_8.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Teis_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Teis.SetIndex(Me._Teis_8, CType(8, Short))
        Me._Teis_8.Location = New System.Drawing.Point(198, 89)
        Me._Teis_8.MaxLength = 0
        Me._Teis_8.Name = "_Teis_8"
        Me._Teis_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Teis_8.Size = New System.Drawing.Size(137, 22)
        Me._Teis_8.TabIndex = 29
        Me._Teis_8.Text = "Text3"
        Me._Teis_8.Visible = False
        Me._Teis_7.AcceptsReturn = True
        Me._Teis_7.BackColor = System.Drawing.SystemColors.Window
        Me._Teis_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Teis_7.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Teis_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Teis.SetIndex(Me._Teis_7, CType(7, Short))
        Me._Teis_7.Location = New System.Drawing.Point(176, 28)
        Me._Teis_7.MaxLength = 0
        Me._Teis_7.Name = "_Teis_7"
        Me._Teis_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Teis_7.Size = New System.Drawing.Size(137, 22)
        Me._Teis_7.TabIndex = 28
        Me._Teis_7.Text = "Text3"
        Me._Teis_7.Visible = False
        Me._Teis_6.AcceptsReturn = True
        Me._Teis_6.BackColor = System.Drawing.SystemColors.Window
        Me._Teis_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Teis_6.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Teis_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Teis.SetIndex(Me._Teis_6, CType(6, Short))
        Me._Teis_6.Location = New System.Drawing.Point(212, 96)
        Me._Teis_6.MaxLength = 0
        Me._Teis_6.Name = "_Teis_6"
        Me._Teis_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Teis_6.Size = New System.Drawing.Size(137, 22)
        Me._Teis_6.TabIndex = 27
        Me._Teis_6.Text = "Text3"
        Me._Teis_6.Visible = False
        Me._Teis_5.AcceptsReturn = True
        Me._Teis_5.BackColor = System.Drawing.SystemColors.Window
        Me._Teis_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Teis_5.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Teis_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Teis.SetIndex(Me._Teis_5, CType(5, Short))
        Me._Teis_5.Location = New System.Drawing.Point(164, 80)
        Me._Teis_5.MaxLength = 0
        Me._Teis_5.Name = "_Teis_5"
        Me._Teis_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Teis_5.Size = New System.Drawing.Size(137, 22)
        Me._Teis_5.TabIndex = 26
        Me._Teis_5.Text = "Text3"
        Me._Teis_5.Visible = False
        Me._Teis_4.AcceptsReturn = True
        Me._Teis_4.BackColor = System.Drawing.SystemColors.Window
        Me._Teis_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Teis_4.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Teis_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Teis.SetIndex(Me._Teis_4, CType(4, Short))
        Me._Teis_4.Location = New System.Drawing.Point(184, 64)
        Me._Teis_4.MaxLength = 0
        Me._Teis_4.Name = "_Teis_4"
        Me._Teis_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Teis_4.Size = New System.Drawing.Size(137, 22)
        Me._Teis_4.TabIndex = 25
        Me._Teis_4.Text = "Text3"
        Me._Teis_4.Visible = False
        Me._Teis_3.AcceptsReturn = True
        Me._Teis_3.BackColor = System.Drawing.SystemColors.Window
        Me._Teis_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Teis_3.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Teis_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Teis.SetIndex(Me._Teis_3, CType(3, Short))
        Me._Teis_3.Location = New System.Drawing.Point(156, 60)
        Me._Teis_3.MaxLength = 0
        Me._Teis_3.Name = "_Teis_3"
        Me._Teis_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Teis_3.Size = New System.Drawing.Size(137, 22)
        Me._Teis_3.TabIndex = 24
        Me._Teis_3.Text = "Text3"
        Me._Teis_3.Visible = False
        Me._Teis_2.AcceptsReturn = True
        Me._Teis_2.BackColor = System.Drawing.SystemColors.Window
        Me._Teis_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Teis_2.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Teis_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Teis.SetIndex(Me._Teis_2, CType(2, Short))
        Me._Teis_2.Location = New System.Drawing.Point(208, 116)
        Me._Teis_2.MaxLength = 0
        Me._Teis_2.Name = "_Teis_2"
        Me._Teis_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Teis_2.Size = New System.Drawing.Size(137, 22)
        Me._Teis_2.TabIndex = 23
        Me._Teis_2.Text = "Text3"
        Me._Teis_2.Visible = False
        Me._Teis_1.AcceptsReturn = True
        Me._Teis_1.BackColor = System.Drawing.SystemColors.Window
        Me._Teis_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Teis_1.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Teis_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Teis.SetIndex(Me._Teis_1, CType(1, Short))
        Me._Teis_1.Location = New System.Drawing.Point(184, 84)
        Me._Teis_1.MaxLength = 0
        Me._Teis_1.Name = "_Teis_1"
        Me._Teis_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Teis_1.Size = New System.Drawing.Size(137, 22)
        Me._Teis_1.TabIndex = 22
        Me._Teis_1.Text = "Text3"
        Me._Teis_1.Visible = False
        Me._Teis_0.AcceptsReturn = True
        Me._Teis_0.BackColor = System.Drawing.SystemColors.Window
        Me._Teis_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Teis_0.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Teis_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Teis.SetIndex(Me._Teis_0, CType(0, Short))
        Me._Teis_0.Location = New System.Drawing.Point(96, 140)
        Me._Teis_0.MaxLength = 0
        Me._Teis_0.Name = "_Teis_0"
        Me._Teis_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Teis_0.Size = New System.Drawing.Size(137, 22)
        Me._Teis_0.TabIndex = 21
        Me._Teis_0.Text = "Text3"
        Me._Teis_0.Visible = False
        Me.Dir1.BackColor = System.Drawing.SystemColors.Window
        Me.Dir1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Dir1.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Dir1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Dir1.FormattingEnabled = True
        Me.Dir1.IntegralHeight = False
        Me.Dir1.Location = New System.Drawing.Point(188, 36)
        Me.Dir1.Name = "Dir1"
        Me.Dir1.Size = New System.Drawing.Size(49, 32)
        Me.Dir1.TabIndex = 20
        Me.Dir1.Visible = False
        Me.MarkScrollBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.MarkScrollBar.LargeChange = 1
        Me.MarkScrollBar.Location = New System.Drawing.Point(1080, 24)
        Me.MarkScrollBar.Maximum = 0
        Me.MarkScrollBar.Name = "VS1"
        Me.MarkScrollBar.Size = New System.Drawing.Size(21, 208)
        Me.MarkScrollBar.TabIndex = 19
        Me.MarkScrollBar.TabStop = True
        Me.Te3TextBox15.AcceptsReturn = True
        Me.Te3TextBox15.BackColor = System.Drawing.SystemColors.Window
        Me.Te3TextBox15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Te3TextBox15.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Te3TextBox15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEntry3.SetIndex(Me.Te3TextBox15, CType(15, Short))
        Me.Te3TextBox15.Location = New System.Drawing.Point(124, 112)
        Me.Te3TextBox15.MaxLength = 0
        Me.Te3TextBox15.Name = "_Te3_15"
        Me.Te3TextBox15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Te3TextBox15.Size = New System.Drawing.Size(129, 22)
        Me.Te3TextBox15.TabIndex = 18
        Me.Te3TextBox15.Text = "Text3"
        Me.Te3TextBox15.Visible = False
        Me.Te3TextBox14.AcceptsReturn = True
        Me.Te3TextBox14.BackColor = System.Drawing.SystemColors.Window
        Me.Te3TextBox14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Te3TextBox14.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Te3TextBox14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEntry3.SetIndex(Me.Te3TextBox14, CType(14, Short))
        Me.Te3TextBox14.Location = New System.Drawing.Point(284, 148)
        Me.Te3TextBox14.MaxLength = 0
        Me.Te3TextBox14.Name = "_Te3_14"
        Me.Te3TextBox14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Te3TextBox14.Size = New System.Drawing.Size(129, 22)
        Me.Te3TextBox14.TabIndex = 17
        Me.Te3TextBox14.Text = "Text3"
        Me.Te3TextBox14.Visible = False
        Me.Te3TextBox13.AcceptsReturn = True
        Me.Te3TextBox13.BackColor = System.Drawing.SystemColors.Window
        Me.Te3TextBox13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Te3TextBox13.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Te3TextBox13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEntry3.SetIndex(Me.Te3TextBox13, CType(13, Short))
        Me.Te3TextBox13.Location = New System.Drawing.Point(340, 116)
        Me.Te3TextBox13.MaxLength = 0
        Me.Te3TextBox13.Name = "_Te3_13"
        Me.Te3TextBox13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Te3TextBox13.Size = New System.Drawing.Size(129, 22)
        Me.Te3TextBox13.TabIndex = 16
        Me.Te3TextBox13.Text = "Text3"
        Me.Te3TextBox13.Visible = False
        Me.Te3TextBox12.AcceptsReturn = True
        Me.Te3TextBox12.BackColor = System.Drawing.SystemColors.Window
        Me.Te3TextBox12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Te3TextBox12.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Te3TextBox12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEntry3.SetIndex(Me.Te3TextBox12, CType(12, Short))
        Me.Te3TextBox12.Location = New System.Drawing.Point(240, 92)
        Me.Te3TextBox12.MaxLength = 0
        Me.Te3TextBox12.Name = "_Te3_12"
        Me.Te3TextBox12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Te3TextBox12.Size = New System.Drawing.Size(129, 22)
        Me.Te3TextBox12.TabIndex = 15
        Me.Te3TextBox12.Text = "Text3"
        Me.Te3TextBox12.Visible = False
        Me.Te3TextBox11.AcceptsReturn = True
        Me.Te3TextBox11.BackColor = System.Drawing.SystemColors.Window
        Me.Te3TextBox11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Te3TextBox11.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Te3TextBox11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEntry3.SetIndex(Me.Te3TextBox11, CType(11, Short))
        Me.Te3TextBox11.Location = New System.Drawing.Point(320, 56)
        Me.Te3TextBox11.MaxLength = 0
        Me.Te3TextBox11.Name = "_Te3_11"
        Me.Te3TextBox11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Te3TextBox11.Size = New System.Drawing.Size(129, 22)
        Me.Te3TextBox11.TabIndex = 14
        Me.Te3TextBox11.Text = "Text3"
        Me.Te3TextBox11.Visible = False
        Me.Te3TextBox10.AcceptsReturn = True
        Me.Te3TextBox10.BackColor = System.Drawing.SystemColors.Window
        Me.Te3TextBox10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Te3TextBox10.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Te3TextBox10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEntry3.SetIndex(Me.Te3TextBox10, CType(10, Short))
        Me.Te3TextBox10.Location = New System.Drawing.Point(132, 96)
        Me.Te3TextBox10.MaxLength = 0
        Me.Te3TextBox10.Name = "_Te3_10"
        Me.Te3TextBox10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Te3TextBox10.Size = New System.Drawing.Size(129, 22)
        Me.Te3TextBox10.TabIndex = 13
        Me.Te3TextBox10.Text = "Text3"
        Me.Te3TextBox10.Visible = False
        Me.Te3TextBox9.AcceptsReturn = True
        Me.Te3TextBox9.BackColor = System.Drawing.SystemColors.Window
        Me.Te3TextBox9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Te3TextBox9.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Te3TextBox9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEntry3.SetIndex(Me.Te3TextBox9, CType(9, Short))
        Me.Te3TextBox9.Location = New System.Drawing.Point(144, 88)
        Me.Te3TextBox9.MaxLength = 0
        Me.Te3TextBox9.Name = "_Te3_9"
        Me.Te3TextBox9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Te3TextBox9.Size = New System.Drawing.Size(129, 22)
        Me.Te3TextBox9.TabIndex = 12
        Me.Te3TextBox9.Text = "Text3"
        Me.Te3TextBox9.Visible = False
        Me.Te3TextBox8.AcceptsReturn = True
        Me.Te3TextBox8.BackColor = System.Drawing.SystemColors.Window
        Me.Te3TextBox8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Te3TextBox8.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Te3TextBox8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEntry3.SetIndex(Me.Te3TextBox8, CType(8, Short))
        Me.Te3TextBox8.Location = New System.Drawing.Point(92, 68)
        Me.Te3TextBox8.MaxLength = 0
        Me.Te3TextBox8.Name = "_Te3_8"
        Me.Te3TextBox8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Te3TextBox8.Size = New System.Drawing.Size(129, 22)
        Me.Te3TextBox8.TabIndex = 11
        Me.Te3TextBox8.Text = "Text3"
        Me.Te3TextBox8.Visible = False
        Me.Te3TextBox7.AcceptsReturn = True
        Me.Te3TextBox7.BackColor = System.Drawing.SystemColors.Window
        Me.Te3TextBox7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Te3TextBox7.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Te3TextBox7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEntry3.SetIndex(Me.Te3TextBox7, CType(7, Short))
        Me.Te3TextBox7.Location = New System.Drawing.Point(96, 88)
        Me.Te3TextBox7.MaxLength = 0
        Me.Te3TextBox7.Name = "_Te3_7"
        Me.Te3TextBox7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Te3TextBox7.Size = New System.Drawing.Size(129, 22)
        Me.Te3TextBox7.TabIndex = 10
        Me.Te3TextBox7.Text = "Text3"
        Me.Te3TextBox7.Visible = False
        Me.Te3TextBox6.AcceptsReturn = True
        Me.Te3TextBox6.BackColor = System.Drawing.SystemColors.Window
        Me.Te3TextBox6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Te3TextBox6.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Te3TextBox6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEntry3.SetIndex(Me.Te3TextBox6, CType(6, Short))
        Me.Te3TextBox6.Location = New System.Drawing.Point(96, 80)
        Me.Te3TextBox6.MaxLength = 0
        Me.Te3TextBox6.Name = "_Te3_6"
        Me.Te3TextBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Te3TextBox6.Size = New System.Drawing.Size(129, 22)
        Me.Te3TextBox6.TabIndex = 9
        Me.Te3TextBox6.Text = "Text3"
        Me.Te3TextBox6.Visible = False
        Me.Te3TextBox5.AcceptsReturn = True
        Me.Te3TextBox5.BackColor = System.Drawing.SystemColors.Window
        Me.Te3TextBox5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Te3TextBox5.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Te3TextBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEntry3.SetIndex(Me.Te3TextBox5, CType(5, Short))
        Me.Te3TextBox5.Location = New System.Drawing.Point(64, 108)
        Me.Te3TextBox5.MaxLength = 0
        Me.Te3TextBox5.Name = "_Te3_5"
        Me.Te3TextBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Te3TextBox5.Size = New System.Drawing.Size(129, 22)
        Me.Te3TextBox5.TabIndex = 8
        Me.Te3TextBox5.Text = "Text3"
        Me.Te3TextBox5.Visible = False
        Me.Te3TextBox4.AcceptsReturn = True
        Me.Te3TextBox4.BackColor = System.Drawing.SystemColors.Window
        Me.Te3TextBox4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Te3TextBox4.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Te3TextBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEntry3.SetIndex(Me.Te3TextBox4, CType(4, Short))
        Me.Te3TextBox4.Location = New System.Drawing.Point(140, 120)
        Me.Te3TextBox4.MaxLength = 0
        Me.Te3TextBox4.Name = "_Te3_4"
        Me.Te3TextBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Te3TextBox4.Size = New System.Drawing.Size(129, 22)
        Me.Te3TextBox4.TabIndex = 7
        Me.Te3TextBox4.Text = "Text3"
        Me.Te3TextBox4.Visible = False
        Me.Te3TextBox3.AcceptsReturn = True
        Me.Te3TextBox3.BackColor = System.Drawing.SystemColors.Window
        Me.Te3TextBox3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Te3TextBox3.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Te3TextBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEntry3.SetIndex(Me.Te3TextBox3, CType(3, Short))
        Me.Te3TextBox3.Location = New System.Drawing.Point(100, 88)
        Me.Te3TextBox3.MaxLength = 0
        Me.Te3TextBox3.Name = "_Te3_3"
        Me.Te3TextBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Te3TextBox3.Size = New System.Drawing.Size(129, 22)
        Me.Te3TextBox3.TabIndex = 6
        Me.Te3TextBox3.Text = "Text3"
        Me.Te3TextBox3.Visible = False
        Me.Te3TextBox2.AcceptsReturn = True
        Me.Te3TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.Te3TextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Te3TextBox2.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Te3TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEntry3.SetIndex(Me.Te3TextBox2, CType(2, Short))
        Me.Te3TextBox2.Location = New System.Drawing.Point(64, 72)
        Me.Te3TextBox2.MaxLength = 0
        Me.Te3TextBox2.Name = "_Te3_2"
        Me.Te3TextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Te3TextBox2.Size = New System.Drawing.Size(129, 22)
        Me.Te3TextBox2.TabIndex = 5
        Me.Te3TextBox2.Text = "Text3"
        Me.Te3TextBox2.Visible = False
        Me.Te3TextBox1.AcceptsReturn = True
        Me.Te3TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.Te3TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Te3TextBox1.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Te3TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEntry3.SetIndex(Me.Te3TextBox1, CType(1, Short))
        Me.Te3TextBox1.Location = New System.Drawing.Point(80, 88)
        Me.Te3TextBox1.MaxLength = 0
        Me.Te3TextBox1.Name = "_Te3_1"
        Me.Te3TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Te3TextBox1.Size = New System.Drawing.Size(129, 22)
        Me.Te3TextBox1.TabIndex = 4
        Me.Te3TextBox1.Text = "Text3"
        Me.Te3TextBox1.Visible = False
        Me.Te3TextBox0.AcceptsReturn = True
        Me.Te3TextBox0.BackColor = System.Drawing.SystemColors.Window
        Me.Te3TextBox0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Te3TextBox0.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Te3TextBox0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEntry3.SetIndex(Me.Te3TextBox0, CType(0, Short))
        Me.Te3TextBox0.Location = New System.Drawing.Point(104, 80)
        Me.Te3TextBox0.MaxLength = 0
        Me.Te3TextBox0.Name = "_Te3_0"
        Me.Te3TextBox0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Te3TextBox0.Size = New System.Drawing.Size(129, 22)
        Me.Te3TextBox0.TabIndex = 3
        Me.Te3TextBox0.Text = "Text3"
        Me.Te3TextBox0.Visible = False
        Me.Data1.BackColor = System.Drawing.Color.Red
        Me.Data1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Data1.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Data1.ForeColor = System.Drawing.Color.Black
        Me.Data1.Location = New System.Drawing.Point(60, 40)
        Me.Data1.Name = "Data1"
        Me.Data1.Size = New System.Drawing.Size(61, 21)
        Me.Data1.TabIndex = 235
        Me.Data1.Text = "Data1"
        Me.Data1.Visible = False
        Me._Image3_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image3_12.Image = CType(resources.GetObject("_Image3_12.Image"), System.Drawing.Image)
        Me.Image3.SetIndex(Me._Image3_12, CType(12, Short))
        Me._Image3_12.Location = New System.Drawing.Point(92, 99)
        Me._Image3_12.Name = "_Image3_12"
        Me._Image3_12.Size = New System.Drawing.Size(65, 27)
        Me._Image3_12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._Image3_12.TabIndex = 236
        Me._Image3_12.TabStop = False
        Me._Image3_12.Visible = False
        Me._Image3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image3.SetIndex(Me._Image3_0, CType(0, Short))
        Me._Image3_0.Location = New System.Drawing.Point(648, 402)
        Me._Image3_0.Name = "_Image3_0"
        Me._Image3_0.Size = New System.Drawing.Size(113, 48)
        Me._Image3_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._Image3_0.TabIndex = 237
        Me._Image3_0.TabStop = False
        Me._Image3_0.Visible = False
        Me._Image3_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image3_8.Image = CType(resources.GetObject("_Image3_8.Image"), System.Drawing.Image)
        Me.Image3.SetIndex(Me._Image3_8, CType(8, Short))
        Me._Image3_8.Location = New System.Drawing.Point(198, 151)
        Me._Image3_8.Name = "_Image3_8"
        Me._Image3_8.Size = New System.Drawing.Size(161, 119)
        Me._Image3_8.TabIndex = 238
        Me._Image3_8.TabStop = False
        Me._Image3_8.Visible = False
        Me._Image3_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image3_7.Image = CType(resources.GetObject("_Image3_7.Image"), System.Drawing.Image)
        Me.Image3.SetIndex(Me._Image3_7, CType(7, Short))
        Me._Image3_7.Location = New System.Drawing.Point(112, 99)
        Me._Image3_7.Name = "_Image3_7"
        Me._Image3_7.Size = New System.Drawing.Size(141, 117)
        Me._Image3_7.TabIndex = 239
        Me._Image3_7.TabStop = False
        Me._Image3_7.Visible = False
        Me._Image3_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image3_6.Image = CType(resources.GetObject("_Image3_6.Image"), System.Drawing.Image)
        Me.Image3.SetIndex(Me._Image3_6, CType(6, Short))
        Me._Image3_6.Location = New System.Drawing.Point(81, 78)
        Me._Image3_6.Name = "_Image3_6"
        Me._Image3_6.Size = New System.Drawing.Size(164, 136)
        Me._Image3_6.TabIndex = 240
        Me._Image3_6.TabStop = False
        Me._Image3_6.Visible = False
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(75, 213)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(85, 25)
        Me.Label40.TabIndex = 144
        Me.Label40.Text = "Label14"
        Me.Label40.Visible = False
        Me._Image3_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image3.SetIndex(Me._Image3_5, CType(5, Short))
        Me._Image3_5.Location = New System.Drawing.Point(65, 94)
        Me._Image3_5.Name = "_Image3_5"
        Me._Image3_5.Size = New System.Drawing.Size(65, 27)
        Me._Image3_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._Image3_5.TabIndex = 241
        Me._Image3_5.TabStop = False
        Me._Image3_5.Visible = False
        Me._Image3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image3.SetIndex(Me._Image3_2, CType(2, Short))
        Me._Image3_2.Location = New System.Drawing.Point(44, 91)
        Me._Image3_2.Name = "_Image3_2"
        Me._Image3_2.Size = New System.Drawing.Size(65, 9)
        Me._Image3_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._Image3_2.TabIndex = 242
        Me._Image3_2.TabStop = False
        Me._Image3_2.Visible = False
        Me._Image3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image3.SetIndex(Me._Image3_1, CType(1, Short))
        Me._Image3_1.Location = New System.Drawing.Point(-7, 78)
        Me._Image3_1.Name = "_Image3_1"
        Me._Image3_1.Size = New System.Drawing.Size(65, 9)
        Me._Image3_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._Image3_1.TabIndex = 243
        Me._Image3_1.TabStop = False
        Me._Image3_1.Visible = False
        Me.KrpoMenuItems.SetIndex(Me.MenuItem30, CType(0, Short))
        Me.MenuItem30.Name = "_krpo_0"
        Me.MenuItem30.Size = New System.Drawing.Size(272, 26)
        Me.MenuItem30.Text = "Круглая подошва"
        Me.MenuItem30.Visible = False
        Me.GradeMenuItems.SetIndex(Me.MenuItemSlot1, CType(1, Short))
        Me.MenuItemSlot1.Name = "_m_1"
        Me.MenuItemSlot1.Size = New System.Drawing.Size(536, 26)
        Me.MenuItemSlot1.Text = "Бетон В2.5 (yb1=0.9)"
        Me.MenuItemSlot1.Visible = False
        Me.GradeMenuItems.SetIndex(Me.MenuItemSlot2, CType(2, Short))
        Me.MenuItemSlot2.Name = "_m_2"
        Me.MenuItemSlot2.Size = New System.Drawing.Size(536, 26)
        Me.MenuItemSlot2.Text = "Бетон В3.5 (yb1=0.9)"
        Me.MenuItemSlot2.Visible = False
        Me.GradeMenuItems.SetIndex(Me.MenuItemSlot3, CType(3, Short))
        Me.MenuItemSlot3.Name = "_m_3"
        Me.MenuItemSlot3.Size = New System.Drawing.Size(536, 26)
        Me.MenuItemSlot3.Text = "Бетон В5 (yb1=0.9)"
        Me.MenuItemSlot3.Visible = False
        Me.GradeMenuItems.SetIndex(Me.MenuItemSlot4, CType(4, Short))
        Me.MenuItemSlot4.Name = "_m_4"
        Me.MenuItemSlot4.Size = New System.Drawing.Size(536, 26)
        Me.MenuItemSlot4.Text = "Бетон В7.5 (yb1=0.9)"
        Me.MenuItemSlot4.Visible = False
        Me.GradeMenuItems.SetIndex(Me.MenuItemSlot5, CType(5, Short))
        Me.MenuItemSlot5.Name = "_m_5"
        Me.MenuItemSlot5.Size = New System.Drawing.Size(536, 26)
        Me.MenuItemSlot5.Text = "Бетон В10 (yb1=0.9)"
        Me.GradeMenuItems.SetIndex(Me.MenuItemSlot6, CType(6, Short))
        Me.MenuItemSlot6.Name = "_m_6"
        Me.MenuItemSlot6.Size = New System.Drawing.Size(536, 26)
        Me.MenuItemSlot6.Text = "Бетон В12.5 (yb1=0.9)"
        Me.MenuItemSlot7.Checked = True
        Me.MenuItemSlot7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.GradeMenuItems.SetIndex(Me.MenuItemSlot7, CType(7, Short))
        Me.MenuItemSlot7.Name = "_m_7"
        Me.MenuItemSlot7.Size = New System.Drawing.Size(536, 26)
        Me.MenuItemSlot7.Text = "Бетон В15 (yb1=0.9)"
        Me.GradeMenuItems.SetIndex(Me.MenuItemSlot8, CType(8, Short))
        Me.MenuItemSlot8.Name = "_m_8"
        Me.MenuItemSlot8.Size = New System.Drawing.Size(536, 26)
        Me.MenuItemSlot8.Text = "Бетон В20 (yb1=0.9)"
        Me.GradeMenuItems.SetIndex(Me.MenuItemSlot9, CType(9, Short))
        Me.MenuItemSlot9.Name = "_m_9"
        Me.MenuItemSlot9.Size = New System.Drawing.Size(536, 26)
        Me.MenuItemSlot9.Text = "Бетон В25 (yb1=0.9)"
        Me.GradeMenuItems.SetIndex(Me.MenuItemSlot10, CType(10, Short))
        Me.MenuItemSlot10.Name = "_m_10"
        Me.MenuItemSlot10.Size = New System.Drawing.Size(536, 26)
        Me.MenuItemSlot10.Text = "Бетон В30 (yb1=0.9)"
        Me.GradeMenuItems.SetIndex(Me.MenuItemSlot11, CType(11, Short))
        Me.MenuItemSlot11.Name = "_m_11"
        Me.MenuItemSlot11.Size = New System.Drawing.Size(536, 26)
        Me.MenuItemSlot11.Text = "Бетон В35 (yb1=0.9)"
        Me.GradeMenuItems.SetIndex(Me.MenuItemSlot12, CType(12, Short))
        Me.MenuItemSlot12.Name = "_m_12"
        Me.MenuItemSlot12.Size = New System.Drawing.Size(536, 26)
        Me.MenuItemSlot12.Text = "Бетон В40 (yb1=0.9)"
        Me.GradeMenuItems.SetIndex(Me.MenuItemSlot13, CType(13, Short))
        Me.MenuItemSlot13.Name = "_m_13"
        Me.MenuItemSlot13.Size = New System.Drawing.Size(536, 26)
        Me.MenuItemSlot13.Text = "Бетон В45 (yb1=0.9)"
        Me.GradeMenuItems.SetIndex(Me.MenuItemSlot14, CType(14, Short))
        Me.MenuItemSlot14.Name = "_m_14"
        Me.MenuItemSlot14.Size = New System.Drawing.Size(536, 26)
        Me.MenuItemSlot14.Text = "Бетон В50 (yb1=0.9)"
        Me.GradeMenuItems.SetIndex(Me.MenuItemSlot15, CType(15, Short))
        Me.MenuItemSlot15.Name = "_m_15"
        Me.MenuItemSlot15.Size = New System.Drawing.Size(536, 26)
        Me.MenuItemSlot15.Text = "Бетон В55 (yb1=0.9)"
        Me.GradeMenuItems.SetIndex(Me.MenuItemSlot16, CType(16, Short))
        Me.MenuItemSlot16.Name = "_m_16"
        Me.MenuItemSlot16.Size = New System.Drawing.Size(536, 26)
        Me.MenuItemSlot16.Text = "Бетон В60 (yb1=0.9)"
        Me.QpMenuItems.SetIndex(Me.SeventhMenuItem, CType(0, Short))
        Me.SeventhMenuItem.Name = "_m_qp_0"
        Me.SeventhMenuItem.Size = New System.Drawing.Size(968, 26)
        Me.SeventhMenuItem.Text = "Общая полезная нагрузка qп"
        Me.QpMenuItems.SetIndex(Me.EighthMenuItem, CType(2, Short))
        Me.EighthMenuItem.Name = "_m_qp_2"
        Me.EighthMenuItem.Size = New System.Drawing.Size(968, 26)
        Me.EighthMenuItem.Text = "Метод расчета углового Gmax и отрыва подошвы (при Mb > 0, Ma > 0)"
        Me.EighthMenuItem.Visible = False
        Me.QpMenuItems.SetIndex(Me.NinthMenuItem, CType(4, Short))
        Me.NinthMenuItem.Name = "_m_qp_4"
        Me.NinthMenuItem.Size = New System.Drawing.Size(968, 26)
        Me.NinthMenuItem.Text = "Умножить на коэффициент значения нагрузок текущей марки фундамента"
        Me.QpMenuItems.SetIndex(Me.TenthMenuItem, CType(5, Short))
        Me.TenthMenuItem.Name = "_m_qp_5"
        Me.TenthMenuItem.Size = New System.Drawing.Size(968, 26)
        Me.TenthMenuItem.Text = "Умножить на (-1) значение нагрузки (P) текущей марки фундамента"
        Me.QpMenuItems.SetIndex(Me.EleventhMenuItem, CType(6, Short))
        Me.EleventhMenuItem.Name = "_m_qp_6"
        Me.EleventhMenuItem.Size = New System.Drawing.Size(968, 26)
        Me.EleventhMenuItem.Text = "Умножить на (-1) значения нагрузок (M,T) текущей марки фундамента"
        Me.QpMenuItems.SetIndex(Me.TwelfthMenuItem, CType(8, Short))
        Me.TwelfthMenuItem.Name = "_m_qp_8"
        Me.TwelfthMenuItem.Size = New System.Drawing.Size(968, 26)
        Me.TwelfthMenuItem.Text = "МАХ допустимая осадка"
        Me.QpMenuItems.SetIndex(Me.ThirteenthMenuItem, CType(9, Short))
        Me.ThirteenthMenuItem.Name = "_m_qp_9"
        Me.ThirteenthMenuItem.Size = New System.Drawing.Size(968, 26)
        Me.ThirteenthMenuItem.Text = "МАХ допустимый крен"
        Me.QpMenuItems.SetIndex(Me.FourteenthMenuItem, CType(11, Short))
        Me.FourteenthMenuItem.Name = "_m_qp_11"
        Me.FourteenthMenuItem.Size = New System.Drawing.Size(968, 26)
        Me.FourteenthMenuItem.Text = "Повернуть нагрузки на 90 градусов по часовой стрелке"
        Me.QpMenuItems.SetIndex(Me.FifteenthMenuItem, CType(12, Short))
        Me.FifteenthMenuItem.Name = "_m_qp_12"
        Me.FifteenthMenuItem.Size = New System.Drawing.Size(968, 26)
        Me.FifteenthMenuItem.Text = "Повернуть нагрузки на 90 градусов против часовой стрелки"
        Me.QpMenuItems.SetIndex(Me.SixteenthMenuItem, CType(14, Short))
        Me.SixteenthMenuItem.Name = "_m_qp_14"
        Me.SixteenthMenuItem.Size = New System.Drawing.Size(968, 26)
        Me.SixteenthMenuItem.Text = "Минимальный диаметр в подколоннике, мм"
        Me.QpMenuItems.SetIndex(Me.SeventeenthMenuItem, CType(16, Short))
        Me.SeventeenthMenuItem.Name = "_m_qp_16"
        Me.SeventeenthMenuItem.Size = New System.Drawing.Size(968, 26)
        Me.SeventeenthMenuItem.Text = "Стоимость материалов и строительных работ"
        Me.QpMenuItems.SetIndex(Me.AbMenuItem, CType(18, Short))
        Me.AbMenuItem.Name = "m_ab"
        Me.AbMenuItem.Size = New System.Drawing.Size(968, 26)
        Me.AbMenuItem.Text = "Присвоить всем незаблокированным маркам А,В min = A,B с фиксацией размера подошв" &
    "ы"
        Me.NineteenthMenuItem.Image = CType(resources.GetObject("_m_qp_20.Image"), System.Drawing.Image)
        Me.QpMenuItems.SetIndex(Me.NineteenthMenuItem, CType(20, Short))
        Me.NineteenthMenuItem.Name = "_m_qp_20"
        Me.NineteenthMenuItem.Size = New System.Drawing.Size(968, 26)
        Me.NineteenthMenuItem.Text = "Сортамент применяемой арматуры по диаметрам"
        Me.ModeMenuItems.SetIndex(Me.MenuItem24, CType(0, Short))
        Me.MenuItem24.Name = "_mksewji_0"
        Me.MenuItem24.Size = New System.Drawing.Size(631, 26)
        Me.MenuItem24.Text = "0.4 (мм) - Допустимая ширина непродолжительного раскрытия"
        Me.ModeMenuItems.SetIndex(Me.MenuItem25, CType(1, Short))
        Me.MenuItem25.Name = "_mksewji_1"
        Me.MenuItem25.Size = New System.Drawing.Size(631, 26)
        Me.MenuItem25.Text = "0.3 (мм) - Допустимая ширина продолжительного раскрытия"
        Me.ModeMenuItems.SetIndex(Me.MenuItem26, CType(3, Short))
        Me.MenuItem26.Name = "_mksewji_3"
        Me.MenuItem26.Size = New System.Drawing.Size(631, 26)
        Me.MenuItem26.Text = "1.15 - Коэффициент привидения расчетного момента к нормативному"
        Me.MenuItem26.Visible = False
        Me.MenuItem27.Checked = True
        Me.MenuItem27.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ModeMenuItems.SetIndex(Me.MenuItem27, CType(5, Short))
        Me.MenuItem27.Name = "_mksewji_5"
        Me.MenuItem27.Size = New System.Drawing.Size(631, 26)
        Me.MenuItem27.Text = "Выполнять расчет на трещинообразование"
        Me.ModeMenuItems.SetIndex(Me.MenuItem28, CType(7, Short))
        Me.MenuItem28.Name = "_mksewji_7"
        Me.MenuItem28.Size = New System.Drawing.Size(631, 26)
        Me.MenuItem28.Text = "Выполнять расчет на трещинообразование на особое сочетание (сейсмика)"
        Me.LicenseMenuItems.SetIndex(Me.MrsMenuItemFirst, CType(0, Short))
        Me.MrsMenuItemFirst.Name = "_mrs_0"
        Me.MrsMenuItemFirst.Size = New System.Drawing.Size(550, 26)
        Me.MrsMenuItemFirst.Text = "9.9 = MAX размер стороны, м"
        Me.LicenseMenuItems.SetIndex(Me.MrsMenuItemSecond, CType(1, Short))
        Me.MrsMenuItemSecond.Name = "_mrs_1"
        Me.MrsMenuItemSecond.Size = New System.Drawing.Size(550, 26)
        Me.MrsMenuItemSecond.Text = "0 = MIN размер стороны, м"
        Me.FileMenuItems.SetIndex(Me.Nfi1Item0, CType(0, Short))
        Me.Nfi1Item0.Name = "_nfi1_0"
        Me.Nfi1Item0.Size = New System.Drawing.Size(533, 26)
        Me.Nfi1Item0.Text = "Новый"
        Me.FileMenuItems.SetIndex(Me.Nfi1Item2, CType(2, Short))
        Me.Nfi1Item2.Name = "_nfi1_2"
        Me.Nfi1Item2.Size = New System.Drawing.Size(533, 26)
        Me.Nfi1Item2.Text = "Открыть файл"
        Me.FileMenuItems.SetIndex(Me.ExportMenuItem, CType(3, Short))
        Me.ExportMenuItem.Name = "_nfi1_3"
        Me.ExportMenuItem.Size = New System.Drawing.Size(533, 26)
        Me.ExportMenuItem.Text = "Сохранить файл"
        Me.FileMenuItems.SetIndex(Me.Nfi1Item4, CType(4, Short))
        Me.Nfi1Item4.Name = "_nfi1_4"
        Me.Nfi1Item4.Size = New System.Drawing.Size(533, 26)
        Me.Nfi1Item4.Text = "Сохранить файл как"
        Me.FileMenuItems.SetIndex(Me.Nfi1Item6, CType(6, Short))
        Me.Nfi1Item6.Name = "_nfi1_6"
        Me.Nfi1Item6.Size = New System.Drawing.Size(533, 26)
        Me.Nfi1Item6.Text = "Загрузить таблицу марок"
        Me.FileMenuItems.SetIndex(Me.Nfi1Item7, CType(7, Short))
        Me.Nfi1Item7.Name = "_nfi1_7"
        Me.Nfi1Item7.Size = New System.Drawing.Size(533, 26)
        Me.Nfi1Item7.Text = "Сохранить таблицу марок"
        Me.FileMenuItems.SetIndex(Me.Nfi1Item9, CType(9, Short))
        Me.Nfi1Item9.Name = "_nfi1_9"
        Me.Nfi1Item9.Size = New System.Drawing.Size(533, 26)
        Me.Nfi1Item9.Text = "Вывод таблицы нагрузок в автокад"
        Me.ModulusMenuItems.SetIndex(Me.RgtrMenuItemFirst, CType(1, Short))
        Me.RgtrMenuItemFirst.Name = "_rgtr_1"
        Me.RgtrMenuItemFirst.Size = New System.Drawing.Size(536, 26)
        Me.RgtrMenuItemFirst.Text = "2450000 - Eb  (т/м2)"
        Me.ModulusMenuItems.SetIndex(Me.RgtrMenuItemSecond, CType(3, Short))
        Me.RgtrMenuItemSecond.Name = "_rgtr_3"
        Me.RgtrMenuItemSecond.Size = New System.Drawing.Size(536, 26)
        Me.RgtrMenuItemSecond.Text = "2.5 т/м3 - объемный вес материала подбетонки"
        Me.ModulusMenuItems.SetIndex(Me.RgtrMenuItemThird, CType(4, Short))
        Me.RgtrMenuItemThird.Name = "_rgtr_4"
        Me.RgtrMenuItemThird.Size = New System.Drawing.Size(536, 26)
        Me.RgtrMenuItemThird.Text = "100 мм - отступ края подбетонки от края подошвы фундамента"
        Me._seys6_6.Checked = True
        Me._seys6_6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seys6.SetIndex(Me._seys6_6, CType(6, Short))
        Me._seys6_6.Name = "_seys6_6"
        Me._seys6_6.Size = New System.Drawing.Size(866, 26)
        Me._seys6_6.Text = "менее 7 баллов"
        Me.seys6.SetIndex(Me._seys6_7, CType(7, Short))
        Me._seys6_7.Name = "_seys6_7"
        Me._seys6_7.Size = New System.Drawing.Size(866, 26)
        Me._seys6_7.Text = "7 баллов"
        Me.seys6.SetIndex(Me._seys6_8, CType(8, Short))
        Me._seys6_8.Name = "_seys6_8"
        Me._seys6_8.Size = New System.Drawing.Size(866, 26)
        Me._seys6_8.Text = "8 баллов"
        Me.seys6.SetIndex(Me._seys6_9, CType(9, Short))
        Me._seys6_9.Name = "_seys6_9"
        Me._seys6_9.Size = New System.Drawing.Size(866, 26)
        Me._seys6_9.Text = "9 баллов"
        Me.OptionMenuItems.SetIndex(Me._yuty_1, CType(1, Short))
        Me._yuty_1.Name = "_yuty_1"
        Me._yuty_1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me._yuty_1.Size = New System.Drawing.Size(533, 26)
        Me._yuty_1.Text = "Назначение фактических марок и расход материалов"
        Me.OptionMenuItems.SetIndex(Me._yuty_3, CType(3, Short))
        Me._yuty_3.Name = "_yuty_3"
        Me._yuty_3.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me._yuty_3.Size = New System.Drawing.Size(533, 26)
        Me._yuty_3.Text = "Открыть DWG Конструктор "
        Me.OptionMenuItems.SetIndex(Me._yuty_5, CType(5, Short))
        Me._yuty_5.Name = "_yuty_5"
        Me._yuty_5.Size = New System.Drawing.Size(533, 26)
        Me._yuty_5.Text = "Жесткостные характеристики"
        Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnufile, Me.MenuItemN1, Me.RecalcMenuItem, Me.JsdhfuMenuItem, Me.MenuItem23, Me.EditMenuItem, Me.erfeh, Me.MenuItem31, Me.mnuspravka, Me.sseemm, Me.shemm, Me.m_redak, Me.KeyMenuItem})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1106, 28)
        Me.MainMenu1.TabIndex = 244
        Me.mnufile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Nfi1Item0, Me.Nfi1Separator1, Me.Nfi1Item2, Me.m_save_rezerv, Me.ToolStripSeparator13, Me.ExportMenuItem, Me.Nfi1Item4, Me.Nfi1Separator5, Me.Nfi1Item6, Me.Nfi1Item7, Me.Nfi1Separator8, Me.Nfi1Item9, Me.Nfi1Separator10, Me.PrintMenuItem, Me.VnpMenuItem2, Me.VnpMenuItem3, Me.ResultsListMenuItem, Me.UyjrjSeparator, Me.VnpMenuItem4, Me._yuty_0, Me._yuty_1, Me._yuty_2, Me._yuty_3, Me._yuty_4, Me._yuty_5, Me.ToolStripSeparator3, Me.MarksTableMenuItem, Me.ToolStripSeparator4, Me.m_torev19, Me.ToolStripSeparator9, Me.m_papka, Me.m_papka1})
        Me.mnufile.Name = "mnufile"
        Me.mnufile.Size = New System.Drawing.Size(59, 24)
        Me.mnufile.Text = "Файл"
        Me.Nfi1Separator1.Name = "_nfi1_1"
        Me.Nfi1Separator1.Size = New System.Drawing.Size(530, 6)
        Me.m_save_rezerv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_save_r0, Me.m_save_r1, Me.m_save_r2, Me.m_save_r3, Me.m_save_r4, Me.m_save_r5, Me.m_save_r6, Me.m_save_r7, Me.m_save_r8, Me.m_save_r9, Me.ToolStripSeparator17, Me.BackupCountItem})
        Me.m_save_rezerv.Image = CType(resources.GetObject("m_save_rezerv.Image"), System.Drawing.Image)
        Me.m_save_rezerv.Name = "m_save_rezerv"
        Me.m_save_rezerv.Size = New System.Drawing.Size(533, 26)
        Me.m_save_rezerv.Text = "Резервные копии"
        Me.m_save_r0.Name = "m_save_r0"
        Me.m_save_r0.Size = New System.Drawing.Size(673, 26)
        Me.m_save_r0.Text = "ToolStripMenuItem4"
        Me.m_save_r1.Name = "m_save_r1"
        Me.m_save_r1.Size = New System.Drawing.Size(673, 26)
        Me.m_save_r1.Text = "ToolStripMenuItem5"
        Me.m_save_r2.Name = "m_save_r2"
        Me.m_save_r2.Size = New System.Drawing.Size(673, 26)
        Me.m_save_r2.Text = "ToolStripMenuItem6"
        Me.m_save_r3.Name = "m_save_r3"
        Me.m_save_r3.Size = New System.Drawing.Size(673, 26)
        Me.m_save_r3.Text = "ToolStripMenuItem7"
        Me.m_save_r4.Name = "m_save_r4"
        Me.m_save_r4.Size = New System.Drawing.Size(673, 26)
        Me.m_save_r4.Text = "ToolStripMenuItem8"
        Me.m_save_r5.Name = "m_save_r5"
        Me.m_save_r5.Size = New System.Drawing.Size(673, 26)
        Me.m_save_r5.Text = "ToolStripMenuItem9"
        Me.m_save_r6.Name = "m_save_r6"
        Me.m_save_r6.Size = New System.Drawing.Size(673, 26)
        Me.m_save_r6.Text = "ToolStripMenuItem10"
        Me.m_save_r7.Name = "m_save_r7"
        Me.m_save_r7.Size = New System.Drawing.Size(673, 26)
        Me.m_save_r7.Text = "ToolStripMenuItem11"
        Me.m_save_r8.Name = "m_save_r8"
        Me.m_save_r8.Size = New System.Drawing.Size(673, 26)
        Me.m_save_r8.Text = "ToolStripMenuItem12"
        Me.m_save_r9.Name = "m_save_r9"
        Me.m_save_r9.Size = New System.Drawing.Size(673, 26)
        Me.m_save_r9.Text = "ToolStripMenuItem13"
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(670, 6)
        Me.BackupCountItem.Name = "rezrv"
        Me.BackupCountItem.Size = New System.Drawing.Size(673, 26)
        Me.BackupCountItem.Text = "9 - количество резервных копирований при сохранении файлов с расчетом (*.fu#)"
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(530, 6)
        Me.Nfi1Separator5.Name = "_nfi1_5"
        Me.Nfi1Separator5.Size = New System.Drawing.Size(530, 6)
        Me.Nfi1Separator8.Name = "_nfi1_8"
        Me.Nfi1Separator8.Size = New System.Drawing.Size(530, 6)
        Me.Nfi1Separator10.Name = "_nfi1_10"
        Me.Nfi1Separator10.Size = New System.Drawing.Size(530, 6)
        Me.PrintMenuItem.Name = "vnp"
        Me.PrintMenuItem.Size = New System.Drawing.Size(533, 26)
        Me.PrintMenuItem.Text = "Вывод на печать \ Результаты расчета"
        Me.VnpMenuItem2.Name = "vnp2"
        Me.VnpMenuItem2.Size = New System.Drawing.Size(533, 26)
        Me.VnpMenuItem2.Text = "Вывод на печать \ Разложение нагрузок"
        Me.VnpMenuItem3.Name = "vnp3"
        Me.VnpMenuItem3.Size = New System.Drawing.Size(533, 26)
        Me.VnpMenuItem3.Text = "Вывод на печать \ Расчет ступеней и подколонника"
        Me.ResultsListMenuItem.Name = "vnp5"
        Me.ResultsListMenuItem.Size = New System.Drawing.Size(533, 26)
        Me.ResultsListMenuItem.Text = "Вывод на печать \ Коэффициенты использования"
        Me.UyjrjSeparator.Name = "uyjrj"
        Me.UyjrjSeparator.Size = New System.Drawing.Size(530, 6)
        Me.VnpMenuItem4.Name = "vnp4"
        Me.VnpMenuItem4.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.VnpMenuItem4.Size = New System.Drawing.Size(533, 26)
        Me.VnpMenuItem4.Text = "Расчет ступеней и подколонника текущей марки"
        Me._yuty_0.Name = "_yuty_0"
        Me._yuty_0.Size = New System.Drawing.Size(530, 6)
        Me._yuty_2.Name = "_yuty_2"
        Me._yuty_2.Size = New System.Drawing.Size(530, 6)
        Me._yuty_4.Name = "_yuty_4"
        Me._yuty_4.Size = New System.Drawing.Size(530, 6)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(530, 6)
        Me.MarksTableMenuItem.Image = CType(resources.GetObject("m_wrd.Image"), System.Drawing.Image)
        Me.MarksTableMenuItem.Name = "m_wrd"
        Me.MarksTableMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.MarksTableMenuItem.Size = New System.Drawing.Size(533, 26)
        Me.MarksTableMenuItem.Text = "Полный отчет в WORD"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(530, 6)
        Me.m_torev19.Image = CType(resources.GetObject("m_torev19.Image"), System.Drawing.Image)
        Me.m_torev19.Name = "m_torev19"
        Me.m_torev19.Size = New System.Drawing.Size(533, 26)
        Me.m_torev19.Text = "Установить плагин для Revit"
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(530, 6)
        Me.m_papka.Image = CType(resources.GetObject("m_papka.Image"), System.Drawing.Image)
        Me.m_papka.Name = "m_papka"
        Me.m_papka.Size = New System.Drawing.Size(533, 26)
        Me.m_papka.Text = "Открыть рабочую папку программы"
        Me.m_papka1.Image = CType(resources.GetObject("m_papka1.Image"), System.Drawing.Image)
        Me.m_papka1.Name = "m_papka1"
        Me.m_papka1.Size = New System.Drawing.Size(533, 26)
        Me.m_papka1.Text = "Открыть общую рабочую папку программ ZENMETRO"
        Me.MenuItemN1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu1, Me.Menu2, Me.Menu3, Me.Menu4, Me.SeparatorMrs, Me.MrsMenuItemFirst, Me.MrsMenuItemSecond, Me.ToolStripSeparator5, Me.m_opti, Me.IconMenuItem})
        Me.MenuItemN1.Name = "m_n1"
        Me.MenuItemN1.Size = New System.Drawing.Size(88, 24)
        Me.MenuItemN1.Text = "Подошва"
        Me.Menu1.Name = "m1"
        Me.Menu1.Size = New System.Drawing.Size(550, 26)
        Me.Menu1.Text = "произвольно (отношение сторон)"
        Me.Menu2.Name = "m2"
        Me.Menu2.Size = New System.Drawing.Size(550, 26)
        Me.Menu2.Text = "не более 1 ( квадрат ) (отношение сторон)"
        Me.Menu3.Checked = True
        Me.Menu3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Menu3.Name = "m3"
        Me.Menu3.Size = New System.Drawing.Size(550, 26)
        Me.Menu3.Text = "не более 1.5 (отношение сторон)"
        Me.Menu4.Name = "m4"
        Me.Menu4.Size = New System.Drawing.Size(550, 26)
        Me.Menu4.Text = "не более 2 (отношение сторон)"
        Me.SeparatorMrs.Name = "mrs_rtgt"
        Me.SeparatorMrs.Size = New System.Drawing.Size(547, 6)
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(547, 6)
        Me.ToolStripSeparator5.Visible = False
        Me.m_opti.Checked = True
        Me.m_opti.CheckState = System.Windows.Forms.CheckState.Checked
        Me.m_opti.Name = "m_opti"
        Me.m_opti.Size = New System.Drawing.Size(550, 26)
        Me.m_opti.Text = "При подборе подошвы выполнять поиск оптимального размера"
        Me.m_opti.Visible = False
        Me.IconMenuItem.Image = CType(resources.GetObject("m_pic.Image"), System.Drawing.Image)
        Me.IconMenuItem.Name = "m_pic"
        Me.IconMenuItem.Size = New System.Drawing.Size(550, 26)
        Me.IconMenuItem.Text = "pic"
        Me.IconMenuItem.Visible = False
        Me.RecalcMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActionMenuItem, Me.DfgdgMenuItem, Me.AdvancedViewMenuItem, Me.SeparatorGhfg5, Me.DfgfdghMenuItem, Me.welui, Me.LjgsdMenuItem, Me.ApplyMomentMenuItem})
        Me.RecalcMenuItem.Name = "rr"
        Me.RecalcMenuItem.Size = New System.Drawing.Size(97, 24)
        Me.RecalcMenuItem.Text = "Разложить"
        Me.ActionMenuItem.Name = "vr"
        Me.ActionMenuItem.Size = New System.Drawing.Size(333, 26)
        Me.ActionMenuItem.Text = "Выводить результаты разложения"
        Me.DfgdgMenuItem.Checked = True
        Me.DfgdgMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DfgdgMenuItem.Name = "dfgdg"
        Me.DfgdgMenuItem.Size = New System.Drawing.Size(333, 26)
        Me.DfgdgMenuItem.Text = "Выводить результаты G по Рмах"
        Me.DfgdgMenuItem.Visible = False
        Me.AdvancedViewMenuItem.Name = "fgdfgdfh"
        Me.AdvancedViewMenuItem.Size = New System.Drawing.Size(333, 26)
        Me.AdvancedViewMenuItem.Text = "Выводить результаты G по Рmin"
        Me.AdvancedViewMenuItem.Visible = False
        Me.SeparatorGhfg5.Name = "ghfg5"
        Me.SeparatorGhfg5.Size = New System.Drawing.Size(330, 6)
        Me.DfgfdghMenuItem.Name = "dfgfdgh"
        Me.DfgfdghMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.DfgfdghMenuItem.Size = New System.Drawing.Size(333, 26)
        Me.DfgfdghMenuItem.Text = "Разложить P и Т"
        Me.welui.Name = "welui"
        Me.welui.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.welui.Size = New System.Drawing.Size(333, 26)
        Me.welui.Text = "Разложить Мa"
        Me.LjgsdMenuItem.Name = "ljgsd"
        Me.LjgsdMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.LjgsdMenuItem.Size = New System.Drawing.Size(333, 26)
        Me.LjgsdMenuItem.Text = "Разложить Мb"
        Me.ApplyMomentMenuItem.Name = "kg"
        Me.ApplyMomentMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ApplyMomentMenuItem.Size = New System.Drawing.Size(333, 26)
        Me.ApplyMomentMenuItem.Text = "Добавить момент Mb (Ma) от Р"
        Me.JsdhfuMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemSlot1, Me.MenuItemSlot2, Me.MenuItemSlot3, Me.MenuItemSlot4, Me.MenuItemSlot5, Me.MenuItemSlot6, Me.MenuItemSlot7, Me.MenuItemSlot8, Me.MenuItemSlot9, Me.MenuItemSlot10, Me.MenuItemSlot11, Me.MenuItemSlot12, Me.MenuItemSlot13, Me.MenuItemSlot14, Me.MenuItemSlot15, Me.MenuItemSlot16, Me.SeparatorGhfg, Me.RbLabelItem, Me.RbtLabelItem, Me.SeparatorUjuj, Me.DcsdMenuItem, Me.DcreMenuItem, Me.SeparatorRgtrFirst, Me.RgtrMenuItemFirst, Me.SeparatorRgtrSecond, Me.RgtrMenuItemSecond, Me.RgtrMenuItemThird, Me.m_vestf})
        Me.JsdhfuMenuItem.Name = "jsdhfu"
        Me.JsdhfuMenuItem.Size = New System.Drawing.Size(64, 24)
        Me.JsdhfuMenuItem.Text = "Бетон"
        Me.SeparatorGhfg.Name = "ghfg"
        Me.SeparatorGhfg.Size = New System.Drawing.Size(533, 6)
        Me.RbLabelItem.Name = "rsbrb"
        Me.RbLabelItem.Size = New System.Drawing.Size(536, 26)
        Me.RbLabelItem.Text = "779.4 - Rb (т/м2)"
        Me.RbtLabelItem.Name = "rsbrbt"
        Me.RbtLabelItem.Size = New System.Drawing.Size(536, 26)
        Me.RbtLabelItem.Text = "68.4 - Rbt (т/м2)"
        Me.SeparatorUjuj.Name = "ujuj"
        Me.SeparatorUjuj.Size = New System.Drawing.Size(533, 6)
        Me.DcsdMenuItem.Name = "dcsd"
        Me.DcsdMenuItem.Size = New System.Drawing.Size(536, 26)
        Me.DcsdMenuItem.Text = "1120 - Rb,ser (т/м2)"
        Me.DcreMenuItem.Name = "dcre"
        Me.DcreMenuItem.Size = New System.Drawing.Size(536, 26)
        Me.DcreMenuItem.Text = "112 - Rbt,ser (т/м2)"
        Me.SeparatorRgtrFirst.Name = "_rgtr_0"
        Me.SeparatorRgtrFirst.Size = New System.Drawing.Size(533, 6)
        Me.SeparatorRgtrSecond.Name = "_rgtr_2"
        Me.SeparatorRgtrSecond.Size = New System.Drawing.Size(533, 6)
        Me.m_vestf.Name = "m_vestf"
        Me.m_vestf.Size = New System.Drawing.Size(536, 26)
        Me.m_vestf.Text = "2.4 т/м3 - нормативный объемный вес материала фундамента"
        Me.MenuItem23.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mpro1, Me.MproMenuItem, Me.SeparatorAsas, Me.IeuMenuItemOne, Me.IeuMenuItem, Me.EwddMenuItem, Me.SeparatorLkji, Me.KprMenuItem, Me.SeparatorVzcvfd, Me.LoadMenuItem, Me.KstMenuItem, Me.SeparatorDfbfg, Me.MvvsMenuItem, Me.MvssMenuItem, Me.LabelMenu, Me.dfver, Me.shivs, Me.EdwfrwMenuItem, Me.SeparatorWfer, Me.ZsavoMenuItem, Me.DepthMenuItem, Me.MenuSeparator01, Me.ererw, Me.MenuItem03, Me.MenuSeparator02, Me.ColumnStepMenuItem, Me.MenuItem05, Me.MenuSeparator03, Me.m_armir, Me.MenuItem06, Me.MenuSeparator04, Me.MenuItem07, Me.FlagOptionOne, Me.QSp63Item, Me.MenuSeparator05, Me.MenuItem09, Me.CalculateMenuItem, Me.vfgrer, Me.fffeee, Me.egtre, Me.AutoMomentMenuItem, Me.MenuSeparator07, Me.MenuItem14, Me.MenuSeparator08, Me.ManualRMenuItem, Me.rfrefe, Me.MenuSeparator09, Me.MenuItem17, Me.nevpro, Me.MenuItem21, Me.MenuSeparator10, Me.deded, Me.MenuSeparator11, Me.MenuItem20, Me.deoppw, Me.MenuSeparator13, Me.CheckedMenuItem})
        Me.MenuItem23.Name = "mdo"
        Me.MenuItem23.Size = New System.Drawing.Size(134, 24)
        Me.MenuItem23.Text = "Дополнительно"
        Me.mpro1.Name = "mpro1"
        Me.mpro1.Size = New System.Drawing.Size(871, 26)
        Me.mpro1.Text = "0.1 - Процент армирования подколонника (0-произвольно)"
        Me.mpro1.Visible = False
        Me.MproMenuItem.Name = "mpro"
        Me.MproMenuItem.Size = New System.Drawing.Size(871, 26)
        Me.MproMenuItem.Text = "0.1 - Процент армирования плитной части (0-произвольно)"
        Me.MproMenuItem.Visible = False
        Me.SeparatorAsas.Name = "asas"
        Me.SeparatorAsas.Size = New System.Drawing.Size(868, 6)
        Me.SeparatorAsas.Visible = False
        Me.IeuMenuItemOne.Name = "ieu1"
        Me.IeuMenuItemOne.Size = New System.Drawing.Size(871, 26)
        Me.IeuMenuItemOne.Text = "3620 - Сопротивление арматуры Rsc (кг/см2)"
        Me.IeuMenuItemOne.Visible = False
        Me.IeuMenuItem.Name = "ieu"
        Me.IeuMenuItem.Size = New System.Drawing.Size(871, 26)
        Me.IeuMenuItem.Text = "3620 - Сопротивление арматуры Rs (кг/см2)"
        Me.IeuMenuItem.Visible = False
        Me.EwddMenuItem.Name = "ewdd"
        Me.EwddMenuItem.Size = New System.Drawing.Size(871, 26)
        Me.EwddMenuItem.Text = "4080 - Сопротивление арматуры Rs,ser (кг/см2)"
        Me.EwddMenuItem.Visible = False
        Me.SeparatorLkji.Name = "lkji"
        Me.SeparatorLkji.Size = New System.Drawing.Size(868, 6)
        Me.SeparatorLkji.Visible = False
        Me.KprMenuItem.Name = "kpr"
        Me.KprMenuItem.Size = New System.Drawing.Size(871, 26)
        Me.KprMenuItem.Text = "1.15/1.15/1.15/1.15 - Коэффициенты привидения расчетной нагрузки к нормативной (P" &
    "/M/T/Полез.)"
        Me.SeparatorVzcvfd.Name = "vzcvfd"
        Me.SeparatorVzcvfd.Size = New System.Drawing.Size(868, 6)
        Me.LoadMenuItem.Name = "znz"
        Me.LoadMenuItem.Size = New System.Drawing.Size(871, 26)
        Me.LoadMenuItem.Text = "0 - Значение расчетной полезной нагрузки на поверхности, т/м2"
        Me.LoadMenuItem.Visible = False
        Me.KstMenuItem.Name = "kst"
        Me.KstMenuItem.Size = New System.Drawing.Size(871, 26)
        Me.KstMenuItem.Text = "1.0 - МАХ допустимый коэффициент использования"
        Me.SeparatorDfbfg.Name = "dfbfg"
        Me.SeparatorDfbfg.Size = New System.Drawing.Size(868, 6)
        Me.MvvsMenuItem.Name = "mvvs"
        Me.MvvsMenuItem.Size = New System.Drawing.Size(871, 26)
        Me.MvvsMenuItem.Text = "300 - Минимальная высота третьей ступени, мм"
        Me.MvssMenuItem.Name = "mvss"
        Me.MvssMenuItem.Size = New System.Drawing.Size(871, 26)
        Me.MvssMenuItem.Text = "300 - Минимальная высота второй ступени, мм"
        Me.LabelMenu.Name = "mvns"
        Me.LabelMenu.Size = New System.Drawing.Size(871, 26)
        Me.LabelMenu.Text = "300 - Минимальная высота нижней ступени, мм"
        Me.dfver.Name = "dfver"
        Me.dfver.Size = New System.Drawing.Size(868, 6)
        Me.shivs.Name = "shivs"
        Me.shivs.Size = New System.Drawing.Size(871, 26)
        Me.shivs.Text = "150 - Шаг изменения высоты ступени (при поборе), мм"
        Me.EdwfrwMenuItem.Name = "edwfrw"
        Me.EdwfrwMenuItem.Size = New System.Drawing.Size(871, 26)
        Me.EdwfrwMenuItem.Text = "300 - Шаг изменения размера подошвы (при подборе), мм"
        Me.SeparatorWfer.Name = "wfer"
        Me.SeparatorWfer.Size = New System.Drawing.Size(868, 6)
        Me.ZsavoMenuItem.Name = "zsavo"
        Me.ZsavoMenuItem.Size = New System.Drawing.Size(871, 26)
        Me.ZsavoMenuItem.Text = "35 - Расстояние до оси стержней арматуры в подколоннике (а1), мм"
        Me.ZsavoMenuItem.Visible = False
        Me.DepthMenuItem.Name = "zsavp"
        Me.DepthMenuItem.Size = New System.Drawing.Size(871, 26)
        Me.DepthMenuItem.Text = "70 - Расстояние до оси стержней арматуры в подошве (а2), мм "
        Me.DepthMenuItem.Visible = False
        Me.MenuSeparator01.Name = "ghd"
        Me.MenuSeparator01.Size = New System.Drawing.Size(868, 6)
        Me.MenuSeparator01.Visible = False
        Me.ererw.Checked = True
        Me.ererw.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ererw.Name = "ererw"
        Me.ererw.Size = New System.Drawing.Size(871, 26)
        Me.ererw.Text = "Всегда армировать подколонник (исключать бетонные сечения)"
        Me.ererw.Visible = False
        Me.MenuItem03.Name = "vnecizg"
        Me.MenuItem03.Size = New System.Drawing.Size(871, 26)
        Me.MenuItem03.Text = "Внецентренносжатый подколонник проверять на чистый изгиб"
        Me.MenuItem03.Visible = False
        Me.MenuSeparator02.Name = "yjjg"
        Me.MenuSeparator02.Size = New System.Drawing.Size(868, 6)
        Me.MenuSeparator02.Visible = False
        Me.ColumnStepMenuItem.Name = "gjhuy"
        Me.ColumnStepMenuItem.Size = New System.Drawing.Size(871, 26)
        Me.ColumnStepMenuItem.Text = "400/400 - Шаг арматуры в подколоннике по грани А/В, мм"
        Me.ColumnStepMenuItem.Visible = False
        Me.MenuItem05.Name = "ghkh"
        Me.MenuItem05.Size = New System.Drawing.Size(871, 26)
        Me.MenuItem05.Text = "200 - Шаг арматуры в плитной части, мм"
        Me.MenuItem05.Visible = False
        Me.MenuSeparator03.Name = "ghb"
        Me.MenuSeparator03.Size = New System.Drawing.Size(868, 6)
        Me.MenuSeparator03.Visible = False
    End Sub
    #End Region
End Class
