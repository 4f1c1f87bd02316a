Partial Class Fund
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Fund))
        Me.Button4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(285, 97)
        Me.Button4.Name = "Button4"
        Me.Button4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button4.Size = New System.Drawing.Size(59, 61)
        Me.Button4.TabIndex = 251
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button4, "Блокировка редактирования исходных данных по марке")
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.White
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button5.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button5.Location = New System.Drawing.Point(289, 78)
        Me.Button5.Name = "Button5"
        Me.Button5.Padding = New System.Windows.Forms.Padding(5)
        Me.Button5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button5.Size = New System.Drawing.Size(96, 110)
        Me.Button5.TabIndex = 252
        Me.Button5.Text = "Нагрузки"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button5, "Нагрузки на фундамент оборудования")
        Me.Button5.UseVisualStyleBackColor = False
        Me.Button5.Visible = False
        '
        'Button6
        '
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(1080, 235)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(26, 28)
        Me.Button6.TabIndex = 249
        Me.ToolTip1.SetToolTip(Me.Button6, "Отобразить нормативные значения нагрузок")
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Gold
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button2.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(515, 18)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(31, 20)
        Me.Button2.TabIndex = 236
        Me.Button2.TabStop = False
        Me.Button2.Text = "3D"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'FlexGrid2
        '
        Me.FlexGrid2.Location = New System.Drawing.Point(272, 64)
        Me.FlexGrid2.Name = "FlexGrid2"
        Me.FlexGrid2.OcxState = CType(resources.GetObject("MS6.OcxState"), System.Windows.Forms.AxHost.State)
        Me.FlexGrid2.Size = New System.Drawing.Size(648, 310)
        Me.FlexGrid2.TabIndex = 150
        Me.FlexGrid2.Visible = False
        '
        '_Timer12_2
        '
        Me.Timer12.SetIndex(Me._Timer12_2, CType(2, Short))
        '
        '_Timer12_1
        '
        Me.Timer12.SetIndex(Me._Timer12_1, CType(1, Short))
        Me._Timer12_1.Interval = 3000
        '
        '_Combo1_3
        '
        Me._Combo1_3.BackColor = System.Drawing.SystemColors.Window
        Me._Combo1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Combo1_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._Combo1_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Combo1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.SetIndex(Me._Combo1_3, CType(3, Short))
        Me._Combo1_3.Location = New System.Drawing.Point(109, 108)
        Me._Combo1_3.Name = "_Combo1_3"
        Me._Combo1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Combo1_3.Size = New System.Drawing.Size(61, 22)
        Me._Combo1_3.TabIndex = 231
        Me._Combo1_3.Visible = False
        '
        '_Combo1_2
        '
        Me._Combo1_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Combo1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Combo1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._Combo1_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Combo1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.SetIndex(Me._Combo1_2, CType(2, Short))
        Me._Combo1_2.Location = New System.Drawing.Point(51, 78)
        Me._Combo1_2.Name = "_Combo1_2"
        Me._Combo1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Combo1_2.Size = New System.Drawing.Size(124, 22)
        Me._Combo1_2.Sorted = True
        Me._Combo1_2.TabIndex = 230
        Me._Combo1_2.Visible = False
        '
        '_Combo1_1
        '
        Me._Combo1_1.BackColor = System.Drawing.SystemColors.Window
        Me._Combo1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Combo1_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._Combo1_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Combo1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.SetIndex(Me._Combo1_1, CType(1, Short))
        Me._Combo1_1.Location = New System.Drawing.Point(21, 98)
        Me._Combo1_1.Name = "_Combo1_1"
        Me._Combo1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Combo1_1.Size = New System.Drawing.Size(61, 22)
        Me._Combo1_1.TabIndex = 229
        Me._Combo1_1.Visible = False
        '
        'Timer13
        '
        Me.Timer13.Interval = 50
        '
        'Text8
        '
        Me.Text8.AcceptsReturn = True
        Me.Text8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Text8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.Location = New System.Drawing.Point(21, 231)
        Me.Text8.MaxLength = 0
        Me.Text8.Name = "Text8"
        Me.Text8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text8.Size = New System.Drawing.Size(115, 23)
        Me.Text8.TabIndex = 222
        Me.Text8.Text = "DDE"
        Me.Text8.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'Input3Seventeen
        '
        Me.Input3Seventeen.AcceptsReturn = True
        Me.Input3Seventeen.BackColor = System.Drawing.SystemColors.Window
        Me.Input3Seventeen.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Input3Seventeen.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Input3Seventeen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.SetIndex(Me.Input3Seventeen, CType(17, Short))
        Me.Input3Seventeen.Location = New System.Drawing.Point(30, 189)
        Me.Input3Seventeen.MaxLength = 0
        Me.Input3Seventeen.Name = "Input3Seventeen"
        Me.Input3Seventeen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Input3Seventeen.Size = New System.Drawing.Size(129, 22)
        Me.Input3Seventeen.TabIndex = 187
        Me.Input3Seventeen.Text = "Text3"
        Me.Input3Seventeen.Visible = False
        '
        'Input3Sixteen
        '
        Me.Input3Sixteen.AcceptsReturn = True
        Me.Input3Sixteen.BackColor = System.Drawing.SystemColors.Window
        Me.Input3Sixteen.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Input3Sixteen.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Input3Sixteen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.SetIndex(Me.Input3Sixteen, CType(16, Short))
        Me.Input3Sixteen.Location = New System.Drawing.Point(30, 177)
        Me.Input3Sixteen.MaxLength = 0
        Me.Input3Sixteen.Name = "Input3Sixteen"
        Me.Input3Sixteen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Input3Sixteen.Size = New System.Drawing.Size(129, 22)
        Me.Input3Sixteen.TabIndex = 186
        Me.Input3Sixteen.Text = "Text3"
        Me.Input3Sixteen.Visible = False
        '
        'Text10
        '
        Me.Text10.AcceptsReturn = True
        Me.Text10.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Text10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text10.Location = New System.Drawing.Point(21, 204)
        Me.Text10.MaxLength = 0
        Me.Text10.Name = "Text10"
        Me.Text10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text10.Size = New System.Drawing.Size(115, 23)
        Me.Text10.TabIndex = 185
        Me.Text10.Text = "DDE"
        Me.Text10.Visible = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me._Label23_1)
        Me.Frame5.Controls.Add(Me._Label12_1)
        Me.Frame5.Controls.Add(Me._Label12_0)
        Me.Frame5.Controls.Add(Me._Text7_9)
        Me.Frame5.Controls.Add(Me._Text7_8)
        Me.Frame5.Controls.Add(Me._Text7_7)
        Me.Frame5.Controls.Add(Me._Text7_6)
        Me.Frame5.Controls.Add(Me._Text7_5)
        Me.Frame5.Controls.Add(Me._Text7_4)
        Me.Frame5.Controls.Add(Me._Text7_3)
        Me.Frame5.Controls.Add(Me._Text7_2)
        Me.Frame5.Controls.Add(Me._Text7_1)
        Me.Frame5.Controls.Add(Me._Text7_0)
        Me.Frame5.Controls.Add(Me.Label11)
        Me.Frame5.Controls.Add(Me.P2Picture)
        Me.Frame5.Controls.Add(Me.Command12)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(3, 300)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(201, 173)
        Me.Frame5.TabIndex = 122
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Коэффициенты использования"
        Me.Frame5.Visible = False
        '
        'P2Picture
        '
        Me.P2Picture.Location = New System.Drawing.Point(8, 36)
        Me.P2Picture.Name = "P2Picture"
        Me.P2Picture.Size = New System.Drawing.Size(185, 131)
        Me.P2Picture.TabIndex = 144
        Me.P2Picture.TabStop = False
        '
        'Command12
        '
        Me.Command12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command12.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command12.Location = New System.Drawing.Point(6, 14)
        Me.Command12.Name = "Command12"
        Me.Command12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command12.Size = New System.Drawing.Size(190, 20)
        Me.Command12.TabIndex = 143
        Me.Command12.Text = "Шаг сетки не менее 60мм  !"
        Me.Command12.UseVisualStyleBackColor = False
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.FourthTextBox)
        Me.Frame6.Controls.Add(Me.Button1)
        Me.Frame6.Controls.Add(Me.ThirdTextBox)
        Me.Frame6.Controls.Add(Me.Command15)
        Me.Frame6.Controls.Add(Me.SecondTextBox)
        Me.Frame6.Controls.Add(Me.Label28)
        Me.Frame6.Controls.Add(Me.Label29)
        Me.Frame6.Controls.Add(Me.FirstTextBox)
        Me.Frame6.Controls.Add(Me._Text6_7)
        Me.Frame6.Controls.Add(Me.Check2)
        Me.Frame6.Controls.Add(Me._Text6_2)
        Me.Frame6.Controls.Add(Me.Frame11)
        Me.Frame6.Controls.Add(Me.Frame10)
        Me.Frame6.Controls.Add(Me.Frame9)
        Me.Frame6.Controls.Add(Me._Frame4_2)
        Me.Frame6.Controls.Add(Me._Label21_1)
        Me.Frame6.Controls.Add(Me.Label25)
        Me.Frame6.Enabled = False
        Me.Frame6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(156, 538)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(630, 173)
        Me.Frame6.TabIndex = 152
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Геология и расчет Rгр"
        '
        'FourthTextBox
        '
        Me.FourthTextBox.AcceptsReturn = True
        Me.FourthTextBox.BackColor = System.Drawing.Color.Coral
        Me.FourthTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FourthTextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FourthTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FourthTextBox.Location = New System.Drawing.Point(292, 76)
        Me.FourthTextBox.MaxLength = 0
        Me.FourthTextBox.Name = "FourthTextBox"
        Me.FourthTextBox.ReadOnly = True
        Me.FourthTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FourthTextBox.Size = New System.Drawing.Size(46, 23)
        Me.FourthTextBox.TabIndex = 241
        Me.FourthTextBox.Text = "30"
        Me.FourthTextBox.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(119, Byte), Integer))
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(16, 21)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 64)
        Me.Button1.TabIndex = 237
        Me.Button1.Text = "Засыпка"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ThirdTextBox
        '
        Me.ThirdTextBox.AcceptsReturn = True
        Me.ThirdTextBox.BackColor = System.Drawing.Color.Coral
        Me.ThirdTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ThirdTextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ThirdTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ThirdTextBox.Location = New System.Drawing.Point(67, 62)
        Me.ThirdTextBox.MaxLength = 0
        Me.ThirdTextBox.Name = "ThirdTextBox"
        Me.ThirdTextBox.ReadOnly = True
        Me.ThirdTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdTextBox.Size = New System.Drawing.Size(46, 23)
        Me.ThirdTextBox.TabIndex = 240
        Me.ThirdTextBox.Text = "30"
        Me.ThirdTextBox.Visible = False
        '
        'Command15
        '
        Me.Command15.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(119, Byte), Integer))
        Me.Command15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command15.Location = New System.Drawing.Point(107, 40)
        Me.Command15.Name = "Command15"
        Me.Command15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command15.Size = New System.Drawing.Size(97, 45)
        Me.Command15.TabIndex = 189
        Me.Command15.Text = "Скважины"
        Me.Command15.UseVisualStyleBackColor = False
        '
        'SecondTextBox
        '
        Me.SecondTextBox.AcceptsReturn = True
        Me.SecondTextBox.BackColor = System.Drawing.Color.Gold
        Me.SecondTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SecondTextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.SecondTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SecondTextBox.Location = New System.Drawing.Point(139, 65)
        Me.SecondTextBox.MaxLength = 0
        Me.SecondTextBox.Name = "SecondTextBox"
        Me.SecondTextBox.ReadOnly = True
        Me.SecondTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondTextBox.Size = New System.Drawing.Size(29, 23)
        Me.SecondTextBox.TabIndex = 239
        Me.SecondTextBox.Text = "4"
        Me.SecondTextBox.Visible = False
        '
        'FirstTextBox
        '
        Me.FirstTextBox.AcceptsReturn = True
        Me.FirstTextBox.BackColor = System.Drawing.Color.Gold
        Me.FirstTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FirstTextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FirstTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FirstTextBox.Location = New System.Drawing.Point(175, 65)
        Me.FirstTextBox.MaxLength = 0
        Me.FirstTextBox.Name = "FirstTextBox"
        Me.FirstTextBox.ReadOnly = True
        Me.FirstTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstTextBox.Size = New System.Drawing.Size(29, 23)
        Me.FirstTextBox.TabIndex = 235
        Me.FirstTextBox.Text = "0"
        Me.FirstTextBox.Visible = False
        '
        '_Text6_7
        '
        Me._Text6_7.AcceptsReturn = True
        Me._Text6_7.BackColor = System.Drawing.Color.Coral
        Me._Text6_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text6_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text6_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6.SetIndex(Me._Text6_7, CType(7, Short))
        Me._Text6_7.Location = New System.Drawing.Point(77, 42)
        Me._Text6_7.MaxLength = 0
        Me._Text6_7.Name = "_Text6_7"
        Me._Text6_7.ReadOnly = True
        Me._Text6_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text6_7.Size = New System.Drawing.Size(29, 23)
        Me._Text6_7.TabIndex = 202
        Me._Text6_7.Text = "30"
        Me._Text6_7.Visible = False
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.BackColor = System.Drawing.SystemColors.Control
        Me.Check2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check2.Enabled = False
        Me.Check2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(116, 21)
        Me.Check2.Name = "Check2"
        Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check2.Size = New System.Drawing.Size(78, 20)
        Me.Check2.TabIndex = 175
        Me.Check2.Text = "Подвал"
        Me.Check2.UseVisualStyleBackColor = False
        '
        '_Text6_2
        '
        Me._Text6_2.AcceptsReturn = True
        Me._Text6_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(162, Byte), Integer))
        Me._Text6_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text6_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text6_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6.SetIndex(Me._Text6_2, CType(2, Short))
        Me._Text6_2.Location = New System.Drawing.Point(103, 45)
        Me._Text6_2.MaxLength = 0
        Me._Text6_2.Name = "_Text6_2"
        Me._Text6_2.ReadOnly = True
        Me._Text6_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text6_2.Size = New System.Drawing.Size(29, 23)
        Me._Text6_2.TabIndex = 174
        Me._Text6_2.Text = "1.8"
        Me._Text6_2.Visible = False
        '
        'Frame11
        '
        Me.Frame11.BackColor = System.Drawing.SystemColors.Control
        Me.Frame11.Controls.Add(Me._Text6_6)
        Me.Frame11.Controls.Add(Me._Text6_5)
        Me.Frame11.Controls.Add(Me._Text6_4)
        Me.Frame11.Controls.Add(Me._Text6_3)
        Me.Frame11.Controls.Add(Me.Label20)
        Me.Frame11.Controls.Add(Me.Label19)
        Me.Frame11.Controls.Add(Me.Label18)
        Me.Frame11.Controls.Add(Me.Label17)
        Me.Frame11.Enabled = False
        Me.Frame11.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame11.Location = New System.Drawing.Point(393, 9)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame11.Size = New System.Drawing.Size(109, 157)
        Me.Frame11.TabIndex = 162
        Me.Frame11.TabStop = False
        Me.Frame11.Text = "Подвал"
        '
        '_Text6_6
        '
        Me._Text6_6.AcceptsReturn = True
        Me._Text6_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(162, Byte), Integer))
        Me._Text6_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text6_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text6_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6.SetIndex(Me._Text6_6, CType(6, Short))
        Me._Text6_6.Location = New System.Drawing.Point(67, 126)
        Me._Text6_6.MaxLength = 0
        Me._Text6_6.Name = "_Text6_6"
        Me._Text6_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text6_6.Size = New System.Drawing.Size(34, 23)
        Me._Text6_6.TabIndex = 170
        '
        '_Text6_5
        '
        Me._Text6_5.AcceptsReturn = True
        Me._Text6_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(105, Byte), Integer))
        Me._Text6_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text6_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text6_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6.SetIndex(Me._Text6_5, CType(5, Short))
        Me._Text6_5.Location = New System.Drawing.Point(69, 78)
        Me._Text6_5.MaxLength = 0
        Me._Text6_5.Name = "_Text6_5"
        Me._Text6_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text6_5.Size = New System.Drawing.Size(34, 23)
        Me._Text6_5.TabIndex = 169
        '
        '_Text6_4
        '
        Me._Text6_4.AcceptsReturn = True
        Me._Text6_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(105, Byte), Integer))
        Me._Text6_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text6_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text6_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6.SetIndex(Me._Text6_4, CType(4, Short))
        Me._Text6_4.Location = New System.Drawing.Point(69, 54)
        Me._Text6_4.MaxLength = 0
        Me._Text6_4.Name = "_Text6_4"
        Me._Text6_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text6_4.Size = New System.Drawing.Size(34, 23)
        Me._Text6_4.TabIndex = 168
        '
        '_Text6_3
        '
        Me._Text6_3.AcceptsReturn = True
        Me._Text6_3.BackColor = System.Drawing.SystemColors.Window
        Me._Text6_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text6_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text6_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6.SetIndex(Me._Text6_3, CType(3, Short))
        Me._Text6_3.Location = New System.Drawing.Point(69, 30)
        Me._Text6_3.MaxLength = 0
        Me._Text6_3.Name = "_Text6_3"
        Me._Text6_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text6_3.Size = New System.Drawing.Size(34, 23)
        Me._Text6_3.TabIndex = 164
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(6, 99)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(97, 46)
        Me.Label20.TabIndex = 167
        Me.Label20.Text = "Удельный вес конструкции пола Ycf, т/м3 :"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(25, 78)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(54, 17)
        Me.Label19.TabIndex = 166
        Me.Label19.Text = "hcf, м :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(25, 55)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(50, 17)
        Me.Label18.TabIndex = 165
        Me.Label18.Text = "hs, м :"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(6, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(73, 28)
        Me.Label17.TabIndex = 163
        Me.Label17.Text = "Ширина подвала, м :"
        '
        'Frame10
        '
        Me.Frame10.BackColor = System.Drawing.SystemColors.Control
        Me.Frame10.Controls.Add(Me.FifthTextBox)
        Me.Frame10.Controls.Add(Me.Option3)
        Me.Frame10.Controls.Add(Me.Option2)
        Me.Frame10.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame10.Location = New System.Drawing.Point(12, 84)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame10.Size = New System.Drawing.Size(376, 82)
        Me.Frame10.TabIndex = 159
        Me.Frame10.TabStop = False
        Me.Frame10.Text = "Определение характеристик грунтов"
        '
        'FifthTextBox
        '
        Me.FifthTextBox.AcceptsReturn = True
        Me.FifthTextBox.BackColor = System.Drawing.Color.Coral
        Me.FifthTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FifthTextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FifthTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FifthTextBox.Location = New System.Drawing.Point(308, 27)
        Me.FifthTextBox.MaxLength = 0
        Me.FifthTextBox.Name = "FifthTextBox"
        Me.FifthTextBox.ReadOnly = True
        Me.FifthTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FifthTextBox.Size = New System.Drawing.Size(46, 23)
        Me.FifthTextBox.TabIndex = 242
        Me.FifthTextBox.Text = "30"
        Me.FifthTextBox.Visible = False
        '
        'Option3
        '
        Me.Option3.BackColor = System.Drawing.SystemColors.Control
        Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option3.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.Location = New System.Drawing.Point(15, 45)
        Me.Option3.Name = "Option3"
        Me.Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option3.Size = New System.Drawing.Size(343, 31)
        Me.Option3.TabIndex = 161
        Me.Option3.TabStop = True
        Me.Option3.Text = "Прочностные характеристики грунта ( с и фи ) приняты по таблицам приложения ""А"" " &
    "СП22.13330.2016"
        Me.Option3.UseVisualStyleBackColor = False
        '
        'Option2
        '
        Me.Option2.BackColor = System.Drawing.SystemColors.Control
        Me.Option2.Checked = True
        Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option2.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option2.Location = New System.Drawing.Point(14, 16)
        Me.Option2.Name = "Option2"
        Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option2.Size = New System.Drawing.Size(340, 31)
        Me.Option2.TabIndex = 160
        Me.Option2.TabStop = True
        Me.Option2.Text = "Прочностные характеристики грунта ( с и фи ) определены непосредственными испыта" &
    "ниями "
        Me.Option2.UseVisualStyleBackColor = False
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.Check3)
        Me.Frame9.Controls.Add(Me._Text6_1)
        Me.Frame9.Controls.Add(Me._Text6_0)
        Me.Frame9.Controls.Add(Me._Label21_0)
        Me.Frame9.Controls.Add(Me.Label15)
        Me.Frame9.Controls.Add(Me._Label14_0)
        Me.Frame9.Enabled = False
        Me.Frame9.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame9.Location = New System.Drawing.Point(210, 9)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame9.Size = New System.Drawing.Size(178, 76)
        Me.Frame9.TabIndex = 154
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Конструктивная схема"
        '
        'Check3
        '
        Me.Check3.BackColor = System.Drawing.SystemColors.Control
        Me.Check3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check3.Checked = True
        Me.Check3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check3.Location = New System.Drawing.Point(4, 15)
        Me.Check3.Name = "Check3"
        Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check3.Size = New System.Drawing.Size(150, 16)
        Me.Check3.TabIndex = 172
        Me.Check3.Text = "Здание с гибкой схемой"
        Me.Check3.UseVisualStyleBackColor = False
        '
        '_Text6_1
        '
        Me._Text6_1.AcceptsReturn = True
        Me._Text6_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text6_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text6_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text6_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6.SetIndex(Me._Text6_1, CType(1, Short))
        Me._Text6_1.Location = New System.Drawing.Point(132, 51)
        Me._Text6_1.MaxLength = 0
        Me._Text6_1.Name = "_Text6_1"
        Me._Text6_1.ReadOnly = True
        Me._Text6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text6_1.Size = New System.Drawing.Size(40, 23)
        Me._Text6_1.TabIndex = 158
        '
        '_Text6_0
        '
        Me._Text6_0.AcceptsReturn = True
        Me._Text6_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text6_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text6_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text6_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6.SetIndex(Me._Text6_0, CType(0, Short))
        Me._Text6_0.Location = New System.Drawing.Point(132, 33)
        Me._Text6_0.MaxLength = 0
        Me._Text6_0.Name = "_Text6_0"
        Me._Text6_0.ReadOnly = True
        Me._Text6_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text6_0.Size = New System.Drawing.Size(40, 23)
        Me._Text6_0.TabIndex = 156
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Enabled = False
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(24, 54)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(103, 16)
        Me.Label15.TabIndex = 157
        Me.Label15.Text = "Высота здания, м :"
        '
        '_Label14_0
        '
        Me._Label14_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label14_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label14_0.Enabled = False
        Me._Label14_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label14_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.SetIndex(Me._Label14_0, CType(0, Short))
        Me._Label14_0.Location = New System.Drawing.Point(30, 36)
        Me._Label14_0.Name = "_Label14_0"
        Me._Label14_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label14_0.Size = New System.Drawing.Size(94, 16)
        Me._Label14_0.TabIndex = 155
        Me._Label14_0.Text = "Длина здания, м :"
        '
        '_Frame4_2
        '
        Me._Frame4_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame4_2.Controls.Add(Me.Image2)
        Me._Frame4_2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Frame4_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame4.SetIndex(Me._Frame4_2, CType(2, Short))
        Me._Frame4_2.Location = New System.Drawing.Point(510, 9)
        Me._Frame4_2.Name = "_Frame4_2"
        Me._Frame4_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame4_2.Size = New System.Drawing.Size(109, 157)
        Me._Frame4_2.TabIndex = 153
        Me._Frame4_2.TabStop = False
        Me._Frame4_2.Text = "Схема"
        '
        'Image2
        '
        Me.Image2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
        Me.Image2.Location = New System.Drawing.Point(6, 18)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(97, 130)
        Me.Image2.TabIndex = 0
        Me.Image2.TabStop = False
        '
        'Timer11
        '
        Me.Timer11.Enabled = True
        Me.Timer11.Interval = 40000
        '
        '_Timer12_0
        '
        Me.Timer12.SetIndex(Me._Timer12_0, CType(0, Short))
        Me._Timer12_0.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Timer3
        '
        Me.Timer3.Interval = 1
        '
        'Timer4
        '
        Me.Timer4.Interval = 1
        '
        'Timer5
        '
        Me.Timer5.Interval = 10000
        '
        'Timer6
        '
        Me.Timer6.Interval = 5000
        '
        'Timer7
        '
        Me.Timer7.Interval = 5000
        '
        'Timer8
        '
        Me.Timer8.Interval = 5000
        '
        'Timer10
        '
        Me.Timer10.Interval = 1000
        '
        'Text14
        '
        Me.Text14.AcceptsReturn = True
        Me.Text14.BackColor = System.Drawing.SystemColors.Window
        Me.Text14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text14.Location = New System.Drawing.Point(39, 132)
        Me.Text14.MaxLength = 0
        Me.Text14.Name = "Text14"
        Me.Text14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text14.Size = New System.Drawing.Size(88, 23)
        Me.Text14.TabIndex = 130
        Me.Text14.Text = "Text5"
        Me.Text14.Visible = False
        '
        'GridFive
        '
        Me.GridFive.Location = New System.Drawing.Point(64, 90)
        Me.GridFive.Name = "GridFive"
        Me.GridFive.OcxState = CType(resources.GetObject("MS5.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GridFive.Size = New System.Drawing.Size(251, 154)
        Me.GridFive.TabIndex = 126
        Me.GridFive.Visible = False
        '
        'GridFour
        '
        Me.GridFour.Location = New System.Drawing.Point(168, 120)
        Me.GridFour.Name = "GridFour"
        Me.GridFour.OcxState = CType(resources.GetObject("MS4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GridFour.Size = New System.Drawing.Size(596, 73)
        Me.GridFour.TabIndex = 121
        Me.GridFour.Visible = False
        '
        '_Frame4_0
        '
        Me._Frame4_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame4_0.Controls.Add(Me.Button5)
        Me._Frame4_0.Controls.Add(Me.Button4)
        Me._Frame4_0.Controls.Add(Me.Button3)
        Me._Frame4_0.Controls.Add(Me.Button2)
        Me._Frame4_0.Controls.Add(Me.SpareButton)
        Me._Frame4_0.Controls.Add(Me.CancelButton)
        Me._Frame4_0.Controls.Add(Me.ConfirmButton)
        Me._Frame4_0.Controls.Add(Me.GridFive)
        Me._Frame4_0.Controls.Add(Me._Command3_2)
        Me._Frame4_0.Controls.Add(Me.InputCommand0)
        Me._Frame4_0.Controls.Add(Me.Command6)
        Me._Frame4_0.Controls.Add(Me.InputCommand1)
        Me._Frame4_0.Controls.Add(Me._Command3_1)
        Me._Frame4_0.Controls.Add(Me._Command3_0)
        Me._Frame4_0.Controls.Add(Me.Command16)
        Me._Frame4_0.Controls.Add(Me.Command19)
        Me._Frame4_0.Controls.Add(Me.Command4)
        Me._Frame4_0.Controls.Add(Me.Comm6)
        Me._Frame4_0.Controls.Add(Me._Text1_18)
        Me._Frame4_0.Controls.Add(Me.Combo2)
        Me._Frame4_0.Controls.Add(Me._Check1_4)
        Me._Frame4_0.Controls.Add(Me._Check1_3)
        Me._Frame4_0.Controls.Add(Me.Command14)
        Me._Frame4_0.Controls.Add(Me._cmdrasch_6)
        Me._Frame4_0.Controls.Add(Me._Text1_17)
        Me._Frame4_0.Controls.Add(Me._Combo1_0)
        Me._Frame4_0.Controls.Add(Me.BoreholeGrid)
        Me._Frame4_0.Controls.Add(Me.Check5)
        Me._Frame4_0.Controls.Add(Me._Text1_16)
        Me._Frame4_0.Controls.Add(Me._Text1_15)
        Me._Frame4_0.Controls.Add(Me._Text1_14)
        Me._Frame4_0.Controls.Add(Me._Text1_12)
        Me._Frame4_0.Controls.Add(Me._Text1_13)
        Me._Frame4_0.Controls.Add(Me.Command11)
        Me._Frame4_0.Controls.Add(Me._Check1_2)
        Me._Frame4_0.Controls.Add(Me._cmdrasch_5)
        Me._Frame4_0.Controls.Add(Me._Check1_1)
        Me._Frame4_0.Controls.Add(Me._Check1_0)
        Me._Frame4_0.Controls.Add(Me._Option1_2)
        Me._Frame4_0.Controls.Add(Me._Option1_1)
        Me._Frame4_0.Controls.Add(Me._Option1_0)
        Me._Frame4_0.Controls.Add(Me._cmdrasch_4)
        Me._Frame4_0.Controls.Add(Me._cmdrasch_1)
        Me._Frame4_0.Controls.Add(Me.RecalcButton)
        Me._Frame4_0.Controls.Add(Me.Command5)
        Me._Frame4_0.Controls.Add(Me._cmdrasch_2)
        Me._Frame4_0.Controls.Add(Me._Text1_0)
        Me._Frame4_0.Controls.Add(Me._Text1_1)
        Me._Frame4_0.Controls.Add(Me._Text1_2)
        Me._Frame4_0.Controls.Add(Me._Text1_3)
        Me._Frame4_0.Controls.Add(Me._Text1_4)
        Me._Frame4_0.Controls.Add(Me._Text1_5)
        Me._Frame4_0.Controls.Add(Me._Text1_6)
        Me._Frame4_0.Controls.Add(Me._Text1_7)
        Me._Frame4_0.Controls.Add(Me._Text1_8)
        Me._Frame4_0.Controls.Add(Me._Text1_9)
        Me._Frame4_0.Controls.Add(Me._Text1_10)
        Me._Frame4_0.Controls.Add(Me._Text1_11)
        Me._Frame4_0.Controls.Add(Me.Frame1)
        Me._Frame4_0.Controls.Add(Me._cmdrasch_3)
        Me._Frame4_0.Controls.Add(Me._cmdrasch_0)
        Me._Frame4_0.Controls.Add(Me.Text4)
        Me._Frame4_0.Controls.Add(Me._Label34_1)
        Me._Frame4_0.Controls.Add(Me._Label6_3)
        Me._Frame4_0.Controls.Add(Me._Label6_2)
        Me._Frame4_0.Controls.Add(Me.Label24)
        Me._Frame4_0.Controls.Add(Me.Label22)
        Me._Frame4_0.Controls.Add(Me._Label1_1)
        Me._Frame4_0.Controls.Add(Me._Label34_0)
        Me._Frame4_0.Controls.Add(Me.Line1)
        Me._Frame4_0.Controls.Add(Me._Label1_0)
        Me._Frame4_0.Controls.Add(Me._Label2_0)
        Me._Frame4_0.Controls.Add(Me._Label3_0)
        Me._Frame4_0.Controls.Add(Me.Label4)
        Me._Frame4_0.Controls.Add(Me._Label5_0)
        Me._Frame4_0.Controls.Add(Me._Label6_0)
        Me._Frame4_0.Controls.Add(Me._Label3_3)
        Me._Frame4_0.Controls.Add(Me._Label3_4)
        Me._Frame4_0.Controls.Add(Me._Label3_5)
        Me._Frame4_0.Controls.Add(Me._Label3_6)
        Me._Frame4_0.Controls.Add(Me._Label3_7)
        Me._Frame4_0.Controls.Add(Me._Label3_12)
        Me._Frame4_0.Controls.Add(Me._Label6_1)
        Me._Frame4_0.Enabled = False
        Me._Frame4_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Frame4_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.SetIndex(Me._Frame4_0, CType(0, Short))
        Me._Frame4_0.Location = New System.Drawing.Point(11, 290)
        Me._Frame4_0.Name = "_Frame4_0"
        Me._Frame4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame4_0.Size = New System.Drawing.Size(629, 249)
        Me._Frame4_0.TabIndex = 56
        Me._Frame4_0.TabStop = False
        Me._Frame4_0.Text = "Исходные данные"
        '
        'Command6
        '
        Me.Command6.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(119, Byte), Integer))
        Me.Command6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command6.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command6.Location = New System.Drawing.Point(222, 18)
        Me.Command6.Name = "Command6"
        Me.Command6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command6.Size = New System.Drawing.Size(96, 21)
        Me.Command6.TabIndex = 57
        Me.Command6.Text = "Переименовать"
        Me.Command6.UseVisualStyleBackColor = False
        '
        '_Check1_4
        '
        Me._Check1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Check1_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_4.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_4, CType(4, Short))
        Me._Check1_4.Location = New System.Drawing.Point(234, 207)
        Me._Check1_4.Name = "_Check1_4"
        Me._Check1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_4.Size = New System.Drawing.Size(79, 17)
        Me._Check1_4.TabIndex = 205
        Me._Check1_4.Text = "вариант 4"
        Me._Check1_4.UseVisualStyleBackColor = False
        Me._Check1_4.Visible = False
        '
        '_Check1_3
        '
        Me._Check1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Check1_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_3, CType(3, Short))
        Me._Check1_3.Location = New System.Drawing.Point(150, 207)
        Me._Check1_3.Name = "_Check1_3"
        Me._Check1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_3.Size = New System.Drawing.Size(79, 17)
        Me._Check1_3.TabIndex = 204
        Me._Check1_3.Text = "вариант 3"
        Me._Check1_3.UseVisualStyleBackColor = False
        Me._Check1_3.Visible = False
        '
        '_Combo1_0
        '
        Me._Combo1_0.BackColor = System.Drawing.SystemColors.Window
        Me._Combo1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Combo1_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._Combo1_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Combo1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.SetIndex(Me._Combo1_0, CType(0, Short))
        Me._Combo1_0.Location = New System.Drawing.Point(93, 222)
        Me._Combo1_0.Name = "_Combo1_0"
        Me._Combo1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Combo1_0.Size = New System.Drawing.Size(61, 22)
        Me._Combo1_0.TabIndex = 193
        Me._Combo1_0.Visible = False
        '
        'BoreholeGrid
        '
        Me.BoreholeGrid.Location = New System.Drawing.Point(63, 90)
        Me.BoreholeGrid.Name = "BoreholeGrid"
        Me.BoreholeGrid.OcxState = CType(resources.GetObject("MS3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.BoreholeGrid.Size = New System.Drawing.Size(253, 151)
        Me.BoreholeGrid.TabIndex = 110
        Me.BoreholeGrid.Visible = False
        Me.BoreholeGrid.FormatString = "№|N, т|X, мм|Y, мм"
        '
        'Check5
        '
        Me.Check5.BackColor = System.Drawing.SystemColors.Control
        Me.Check5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Check5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check5.Location = New System.Drawing.Point(201, 93)
        Me.Check5.Name = "Check5"
        Me.Check5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check5.Size = New System.Drawing.Size(58, 16)
        Me.Check5.TabIndex = 180
        Me.Check5.Text = "Комби"
        Me.Check5.UseVisualStyleBackColor = False
        '
        'Command11
        '
        Me.Command11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command11.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command11.Location = New System.Drawing.Point(180, 176)
        Me.Command11.Name = "Command11"
        Me.Command11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command11.Size = New System.Drawing.Size(37, 20)
        Me.Command11.TabIndex = 134
        Me.Command11.Text = "3c"
        Me.Command11.UseVisualStyleBackColor = False
        Me.Command11.Visible = False
        '
        '_Check1_2
        '
        Me._Check1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Check1_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check1_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Check1.SetIndex(Me._Check1_2, CType(2, Short))
        Me._Check1_2.Location = New System.Drawing.Point(69, 225)
        Me._Check1_2.Name = "_Check1_2"
        Me._Check1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_2.Size = New System.Drawing.Size(244, 17)
        Me._Check1_2.TabIndex = 129
        Me._Check1_2.Text = "Геометрия фундамента (заданная плита)  "
        Me._Check1_2.UseVisualStyleBackColor = False
        Me._Check1_2.Visible = False
        '
        '_Check1_1
        '
        Me._Check1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Check1_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_1, CType(1, Short))
        Me._Check1_1.Location = New System.Drawing.Point(69, 207)
        Me._Check1_1.Name = "_Check1_1"
        Me._Check1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_1.Size = New System.Drawing.Size(79, 17)
        Me._Check1_1.TabIndex = 120
        Me._Check1_1.Text = "вариант 2"
        Me._Check1_1.UseVisualStyleBackColor = False
        Me._Check1_1.Visible = False
        '
        '_Check1_0
        '
        Me._Check1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Check1_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check1_0.Checked = True
        Me._Check1_0.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_0.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_0, CType(0, Short))
        Me._Check1_0.Location = New System.Drawing.Point(69, 189)
        Me._Check1_0.Name = "_Check1_0"
        Me._Check1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_0.Size = New System.Drawing.Size(244, 17)
        Me._Check1_0.TabIndex = 119
        Me._Check1_0.Text = "Геометрия фундамента (вариант 1)"
        Me._Check1_0.UseVisualStyleBackColor = False
        Me._Check1_0.Visible = False
        '
        '_Option1_2
        '
        Me._Option1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Option1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_2.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.SetIndex(Me._Option1_2, CType(2, Short))
        Me._Option1_2.Location = New System.Drawing.Point(69, 150)
        Me._Option1_2.Name = "_Option1_2"
        Me._Option1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_2.Size = New System.Drawing.Size(241, 25)
        Me._Option1_2.TabIndex = 118
        Me._Option1_2.TabStop = True
        Me._Option1_2.Text = "Продавливание от третьей ступени"
        Me._Option1_2.UseVisualStyleBackColor = False
        Me._Option1_2.Visible = False
        '
        '_Option1_1
        '
        Me._Option1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Option1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_1.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.SetIndex(Me._Option1_1, CType(1, Short))
        Me._Option1_1.Location = New System.Drawing.Point(69, 128)
        Me._Option1_1.Name = "_Option1_1"
        Me._Option1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_1.Size = New System.Drawing.Size(241, 25)
        Me._Option1_1.TabIndex = 117
        Me._Option1_1.TabStop = True
        Me._Option1_1.Text = "Продавливание от второй ступени"
        Me._Option1_1.UseVisualStyleBackColor = False
        Me._Option1_1.Visible = False
        '
        '_Option1_0
        '
        Me._Option1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Option1_0.Checked = True
        Me._Option1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_0.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.SetIndex(Me._Option1_0, CType(0, Short))
        Me._Option1_0.Location = New System.Drawing.Point(69, 111)
        Me._Option1_0.Name = "_Option1_0"
        Me._Option1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_0.Size = New System.Drawing.Size(241, 25)
        Me._Option1_0.TabIndex = 116
        Me._Option1_0.TabStop = True
        Me._Option1_0.Text = "Продавливание от подколонника"
        Me._Option1_0.UseVisualStyleBackColor = False
        Me._Option1_0.Visible = False
        '
        '_cmdrasch_2
        '
        Me._cmdrasch_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._cmdrasch_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdrasch_2.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._cmdrasch_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdrasch.SetIndex(Me._cmdrasch_2, CType(2, Short))
        Me._cmdrasch_2.Location = New System.Drawing.Point(360, 18)
        Me._cmdrasch_2.Name = "_cmdrasch_2"
        Me._cmdrasch_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdrasch_2.Size = New System.Drawing.Size(39, 20)
        Me._cmdrasch_2.TabIndex = 105
        Me._cmdrasch_2.TabStop = False
        Me._cmdrasch_2.Text = "А - A"
        Me._cmdrasch_2.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Command8)
        Me.Frame1.Controls.Add(Me.OptionComboBox)
        Me.Frame1.Controls.Add(Me.FirstComboBox)
        Me.Frame1.Controls.Add(Me.Command13)
        Me.Frame1.Controls.Add(Me.Command9)
        Me.Frame1.Controls.Add(Me.Command7)
        Me.Frame1.Controls.Add(Me.DrawPanel)
        Me.Frame1.Controls.Add(Me.ThirdTextField1)
        Me.Frame1.Controls.Add(Me.Combo3)
        Me.Frame1.Controls.Add(Me._Command20_2)
        Me.Frame1.Controls.Add(Me._Command20_1)
        Me.Frame1.Controls.Add(Me._Label14_1)
        Me.Frame1.Controls.Add(Me.Label13)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me._Command20_0)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me._Shape3_1)
        Me.Frame1.Controls.Add(Me._Shape3_0)
        Me.Frame1.Controls.Add(Me.Shape2)
        Me.Frame1.Controls.Add(Me.Shape1)
        Me.Frame1.Controls.Add(Me.Image1)
        Me.Frame1.Controls.Add(Me.Command10)
        Me.Frame1.Controls.Add(Me.T3TextBox0)
        Me.Frame1.Controls.Add(Me._Image3_11)
        Me.Frame1.Controls.Add(Me._Image3_10)
        Me.Frame1.Controls.Add(Me._Image3_9)
        Me.Frame1.Controls.Add(Me.PanelButton6)
        Me.Frame1.Controls.Add(Me.PanelButton7)
    End Sub
#End Region
End Class
