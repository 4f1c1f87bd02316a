Partial Class Fund
    Inherits System.Windows.Forms.Form

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Fund))
        '
        'Combo2
        '
        Me.Combo2.Name = "Combo2"
        Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo2.Size = New System.Drawing.Size(71, 22)
        Me.Combo2.TabIndex = 207
        Me.ToolTip1.SetToolTip(Me.Combo2, "ИГЭ грунтовой подушки")
        Me.Combo2.Visible = False
        '
        'Command14
        '
        Me.Command14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command14.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command14.Location = New System.Drawing.Point(195, 197)
        Me.Command14.Name = "Command14"
        Me.Command14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command14.Size = New System.Drawing.Size(22, 20)
        Me.Command14.TabIndex = 201
        Me.Command14.Text = "..."
        Me.ToolTip1.SetToolTip(Me.Command14, "Дополнительные нагрузки")
        Me.Command14.UseVisualStyleBackColor = False
        Me.Command14.Visible = False
        '
        '_cmdrasch_6
        '
        Me._cmdrasch_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(119, Byte), Integer))
        Me._cmdrasch_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdrasch_6.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._cmdrasch_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdrasch.SetIndex(Me._cmdrasch_6, CType(6, Short))
        Me._cmdrasch_6.Location = New System.Drawing.Point(438, 18)
        Me._cmdrasch_6.Name = "_cmdrasch_6"
        Me._cmdrasch_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdrasch_6.Size = New System.Drawing.Size(78, 20)
        Me._cmdrasch_6.TabIndex = 197
        Me._cmdrasch_6.TabStop = False
        Me._cmdrasch_6.Text = "Подколонник"
        Me.ToolTip1.SetToolTip(Me._cmdrasch_6, "Показать армирование оголовка")
        Me._cmdrasch_6.UseVisualStyleBackColor = False
        '
        '_Text1_17
        '
        Me._Text1_17.AcceptsReturn = True
        Me._Text1_17.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_17.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_17, CType(17, Short))
        Me._Text1_17.Location = New System.Drawing.Point(72, 138)
        Me._Text1_17.MaxLength = 7
        Me._Text1_17.Name = "_Text1_17"
        Me._Text1_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_17.Size = New System.Drawing.Size(45, 22)
        Me._Text1_17.TabIndex = 195
        Me.ToolTip1.SetToolTip(Me._Text1_17, "Относительная отметка верха фундамента")
        Me._Text1_17.Visible = False
        '
        '_Text1_16
        '
        Me._Text1_16.AcceptsReturn = True
        Me._Text1_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_16.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_16, CType(16, Short))
        Me._Text1_16.Location = New System.Drawing.Point(282, 114)
        Me._Text1_16.MaxLength = 7
        Me._Text1_16.Name = "_Text1_16"
        Me._Text1_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_16.Size = New System.Drawing.Size(31, 22)
        Me._Text1_16.TabIndex = 151
        Me._Text1_16.Text = "1"
        Me.ToolTip1.SetToolTip(Me._Text1_16, "Коэффициент (доля) длительной части нагрузки")
        Me._Text1_16.Visible = False
        '
        '_Text1_15
        '
        Me._Text1_15.AcceptsReturn = True
        Me._Text1_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_15.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_15, CType(15, Short))
        Me._Text1_15.Location = New System.Drawing.Point(282, 198)
        Me._Text1_15.MaxLength = 7
        Me._Text1_15.Name = "_Text1_15"
        Me._Text1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_15.Size = New System.Drawing.Size(31, 22)
        Me._Text1_15.TabIndex = 142
        Me._Text1_15.Text = "1"
        Me.ToolTip1.SetToolTip(Me._Text1_15, "Коэффициент (доля) длительной части нагрузки")
        Me._Text1_15.Visible = False
        '
        '_Text1_14
        '
        Me._Text1_14.AcceptsReturn = True
        Me._Text1_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_14.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_14, CType(14, Short))
        Me._Text1_14.Location = New System.Drawing.Point(282, 177)
        Me._Text1_14.MaxLength = 7
        Me._Text1_14.Name = "_Text1_14"
        Me._Text1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_14.Size = New System.Drawing.Size(31, 22)
        Me._Text1_14.TabIndex = 141
        Me._Text1_14.Text = "1"
        Me.ToolTip1.SetToolTip(Me._Text1_14, "Коэффициент (доля) длительной части нагрузки")
        Me._Text1_14.Visible = False
        '
        '_Text1_12
        '
        Me._Text1_12.AcceptsReturn = True
        Me._Text1_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_12.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_12, CType(12, Short))
        Me._Text1_12.Location = New System.Drawing.Point(282, 156)
        Me._Text1_12.MaxLength = 7
        Me._Text1_12.Name = "_Text1_12"
        Me._Text1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_12.Size = New System.Drawing.Size(31, 22)
        Me._Text1_12.TabIndex = 140
        Me._Text1_12.Text = "1"
        Me.ToolTip1.SetToolTip(Me._Text1_12, "Коэффициент (доля) длительной части нагрузки")
        Me._Text1_12.Visible = False
        '
        '_Text1_13
        '
        Me._Text1_13.AcceptsReturn = True
        Me._Text1_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_13.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_13, CType(13, Short))
        Me._Text1_13.Location = New System.Drawing.Point(282, 135)
        Me._Text1_13.MaxLength = 7
        Me._Text1_13.Name = "_Text1_13"
        Me._Text1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_13.Size = New System.Drawing.Size(31, 22)
        Me._Text1_13.TabIndex = 139
        Me._Text1_13.Text = "1"
        Me.ToolTip1.SetToolTip(Me._Text1_13, "Коэффициент (доля) длительной части нагрузки")
        Me._Text1_13.Visible = False
        '
        '_cmdrasch_5
        '
        Me._cmdrasch_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._cmdrasch_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdrasch_5.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._cmdrasch_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdrasch.SetIndex(Me._cmdrasch_5, CType(5, Short))
        Me._cmdrasch_5.Location = New System.Drawing.Point(545, 18)
        Me._cmdrasch_5.Name = "_cmdrasch_5"
        Me._cmdrasch_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdrasch_5.Size = New System.Drawing.Size(44, 20)
        Me._cmdrasch_5.TabIndex = 127
        Me._cmdrasch_5.TabStop = False
        Me._cmdrasch_5.Text = "Плита"
        Me.ToolTip1.SetToolTip(Me._cmdrasch_5, "Задать геометрию плитной части")
        Me._cmdrasch_5.UseVisualStyleBackColor = False
        '
        '_cmdrasch_4
        '
        Me._cmdrasch_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._cmdrasch_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdrasch_4.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._cmdrasch_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdrasch.SetIndex(Me._cmdrasch_4, CType(4, Short))
        Me._cmdrasch_4.Location = New System.Drawing.Point(590, 18)
        Me._cmdrasch_4.Name = "_cmdrasch_4"
        Me._cmdrasch_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdrasch_4.Size = New System.Drawing.Size(35, 20)
        Me._cmdrasch_4.TabIndex = 109
        Me._cmdrasch_4.TabStop = False
        Me._cmdrasch_4.Text = "Ось"
        Me.ToolTip1.SetToolTip(Me._cmdrasch_4, "Определение центральной оси группы вертикальных сил")
        Me._cmdrasch_4.UseVisualStyleBackColor = False
        '
        '_cmdrasch_1
        '
        Me._cmdrasch_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(162, Byte), Integer))
        Me._cmdrasch_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdrasch_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._cmdrasch_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdrasch_1.Image = CType(resources.GetObject("_cmdrasch_1.Image"), System.Drawing.Image)
        Me._cmdrasch_1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdrasch.SetIndex(Me._cmdrasch_1, CType(1, Short))
        Me._cmdrasch_1.Location = New System.Drawing.Point(105, 18)
        Me._cmdrasch_1.Name = "_cmdrasch_1"
        Me._cmdrasch_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdrasch_1.Size = New System.Drawing.Size(56, 70)
        Me._cmdrasch_1.TabIndex = 108
        Me._cmdrasch_1.TabStop = False
        Me._cmdrasch_1.Text = "Все"
        Me._cmdrasch_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._cmdrasch_1, "Подобрать размер подошвы всех фундаментов")
        Me._cmdrasch_1.UseVisualStyleBackColor = False
        Me._cmdrasch_1.Visible = False
        '
        'RecalcButton
        '
        Me.RecalcButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.RecalcButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.RecalcButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RecalcButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RecalcButton.Image = CType(resources.GetObject("Co6.Image"), System.Drawing.Image)
        Me.RecalcButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.RecalcButton.Location = New System.Drawing.Point(162, 18)
        Me.RecalcButton.Name = "Co6"
        Me.RecalcButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RecalcButton.Size = New System.Drawing.Size(58, 70)
        Me.RecalcButton.TabIndex = 107
        Me.RecalcButton.Text = "Текущий"
        Me.RecalcButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.RecalcButton, "Подобрать размер подошвы для текущей марки (комбинации)")
        Me.RecalcButton.UseVisualStyleBackColor = False
        '
        'Command5
        '
        Me.Command5.BackColor = System.Drawing.SystemColors.Control
        Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command5.Image = CType(resources.GetObject("Command5.Image"), System.Drawing.Image)
        Me.Command5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command5.Location = New System.Drawing.Point(3, 18)
        Me.Command5.Name = "Command5"
        Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command5.Size = New System.Drawing.Size(59, 70)
        Me.Command5.TabIndex = 106
        Me.Command5.Text = " Все стороны"
        Me.Command5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command5, """Все""-проверить все комбинации сторон (кратно 0.3 м), ""Аmin,Вmin""-проверить т" &
        "олько по Аmin и Вmin ...")
        Me.Command5.UseVisualStyleBackColor = False
        '
        '_Text1_0
        '
        Me._Text1_0.AcceptsReturn = True
        Me._Text1_0.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_0.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_0, CType(0, Short))
        Me._Text1_0.Location = New System.Drawing.Point(105, 93)
        Me._Text1_0.MaxLength = 0
        Me._Text1_0.Name = "_Text1_0"
        Me._Text1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_0.Size = New System.Drawing.Size(91, 22)
        Me._Text1_0.TabIndex = 79
        Me.ToolTip1.SetToolTip(Me._Text1_0, "марка фундамента ")
        '
        '_Text1_1
        '
        Me._Text1_1.AcceptsReturn = True
        Me._Text1_1.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_1.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_1, CType(1, Short))
        Me._Text1_1.Location = New System.Drawing.Point(169, 135)
        Me._Text1_1.MaxLength = 7
        Me._Text1_1.Name = "_Text1_1"
        Me._Text1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_1.Size = New System.Drawing.Size(45, 22)
        Me._Text1_1.TabIndex = 81
        Me.ToolTip1.SetToolTip(Me._Text1_1, " минимальный размер стороны B подошвы ( м )")
        Me._Text1_1.Visible = False
        '
        '_Text1_2
        '
        Me._Text1_2.AcceptsReturn = True
        Me._Text1_2.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_2.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_2, CType(2, Short))
        Me._Text1_2.Location = New System.Drawing.Point(169, 114)
        Me._Text1_2.MaxLength = 7
        Me._Text1_2.Name = "_Text1_2"
        Me._Text1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_2.Size = New System.Drawing.Size(45, 22)
        Me._Text1_2.TabIndex = 80
        Me.ToolTip1.SetToolTip(Me._Text1_2, " минимальный размер стороны A подошвы ( м )")
        Me._Text1_2.Visible = False
        '
        '_Text1_3
        '
        Me._Text1_3.AcceptsReturn = True
        Me._Text1_3.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_3.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_3, CType(3, Short))
        Me._Text1_3.Location = New System.Drawing.Point(160, 156)
        Me._Text1_3.MaxLength = 15
        Me._Text1_3.Name = "_Text1_3"
        Me._Text1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_3.Size = New System.Drawing.Size(54, 22)
        Me._Text1_3.TabIndex = 82
        Me.ToolTip1.SetToolTip(Me._Text1_3, "Высота фундамента/Глубина заложения/Высота подбетонки (м) - например: 3/2.7/0")
        Me._Text1_3.Visible = False
        '
        '_Text1_4
        '
        Me._Text1_4.AcceptsReturn = True
        Me._Text1_4.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_4.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_4, CType(4, Short))
        Me._Text1_4.Location = New System.Drawing.Point(145, 198)
        Me._Text1_4.MaxLength = 0
        Me._Text1_4.Name = "_Text1_4"
        Me._Text1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_4.Size = New System.Drawing.Size(48, 22)
        Me._Text1_4.TabIndex = 84
        Me.ToolTip1.SetToolTip(Me._Text1_4, "суммарный средний вес грунта и бетона ( т/м3 ) и расчетная полезная на поверхност" &
        "и т/м2")
        Me._Text1_4.Visible = False
        '
        '_Text1_5
        '
        Me._Text1_5.AcceptsReturn = True
        Me._Text1_5.BackColor = System.Drawing.Color.Lime
        Me._Text1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_5.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_5, CType(5, Short))
        Me._Text1_5.Location = New System.Drawing.Point(240, 114)
        Me._Text1_5.MaxLength = 7
        Me._Text1_5.Name = "_Text1_5"
        Me._Text1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_5.Size = New System.Drawing.Size(43, 22)
        Me._Text1_5.TabIndex = 85
        Me.ToolTip1.SetToolTip(Me._Text1_5, " вертикальная сила - расчетное значение")
        Me._Text1_5.Visible = False
        '
        '_Text1_6
        '
        Me._Text1_6.AcceptsReturn = True
        Me._Text1_6.BackColor = System.Drawing.Color.Lime
        Me._Text1_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_6.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_6, CType(6, Short))
        Me._Text1_6.Location = New System.Drawing.Point(240, 135)
        Me._Text1_6.MaxLength = 7
        Me._Text1_6.Name = "_Text1_6"
        Me._Text1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_6.Size = New System.Drawing.Size(43, 22)
        Me._Text1_6.TabIndex = 86
        Me.ToolTip1.SetToolTip(Me._Text1_6, "момент вдоль стороны A - расчетное значение")
        Me._Text1_6.Visible = False
        '
        '_Text1_7
        '
        Me._Text1_7.AcceptsReturn = True
        Me._Text1_7.BackColor = System.Drawing.Color.Lime
        Me._Text1_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_7.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_7, CType(7, Short))
        Me._Text1_7.Location = New System.Drawing.Point(240, 156)
        Me._Text1_7.MaxLength = 7
        Me._Text1_7.Name = "_Text1_7"
        Me._Text1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_7.Size = New System.Drawing.Size(43, 22)
        Me._Text1_7.TabIndex = 87
        Me.ToolTip1.SetToolTip(Me._Text1_7, "момент вдоль стороны B - расчетное значение")
        Me._Text1_7.Visible = False
        '
        '_Text1_8
        '
        Me._Text1_8.AcceptsReturn = True
        Me._Text1_8.BackColor = System.Drawing.Color.Lime
        Me._Text1_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_8.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_8, CType(8, Short))
        Me._Text1_8.Location = New System.Drawing.Point(240, 177)
        Me._Text1_8.MaxLength = 7
        Me._Text1_8.Name = "_Text1_8"
        Me._Text1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_8.Size = New System.Drawing.Size(43, 22)
        Me._Text1_8.TabIndex = 88
        Me.ToolTip1.SetToolTip(Me._Text1_8, " горизонтальная сила вдоль стороны A на уровне верха подколонника - расчетное зна" &
        "чение")
        Me._Text1_8.Visible = False
        '
        '_Text1_9
        '
        Me._Text1_9.AcceptsReturn = True
        Me._Text1_9.BackColor = System.Drawing.Color.Lime
        Me._Text1_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_9.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_9, CType(9, Short))
        Me._Text1_9.Location = New System.Drawing.Point(240, 198)
        Me._Text1_9.MaxLength = 7
        Me._Text1_9.Name = "_Text1_9"
        Me._Text1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_9.Size = New System.Drawing.Size(43, 22)
        Me._Text1_9.TabIndex = 89
        Me.ToolTip1.SetToolTip(Me._Text1_9, "горизонтальная сила вдоль стороны B на уровне верха подколонника - расчетное знач" &
        "ение")
        Me._Text1_9.Visible = False
        '
        '_Text1_10
        '
        Me._Text1_10.AcceptsReturn = True
        Me._Text1_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_10.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_10.ForeColor = System.Drawing.Color.Black
        Me.Text1.SetIndex(Me._Text1_10, CType(10, Short))
        Me._Text1_10.Location = New System.Drawing.Point(240, 219)
        Me._Text1_10.MaxLength = 0
        Me._Text1_10.Name = "_Text1_10"
        Me._Text1_10.ReadOnly = True
        Me._Text1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_10.Size = New System.Drawing.Size(73, 22)
        Me._Text1_10.TabIndex = 90
        Me.ToolTip1.SetToolTip(Me._Text1_10, "расчетное сопротивление грунта ( т/м2 )")
        Me._Text1_10.Visible = False
        '
        '_Text1_11
        '
        Me._Text1_11.AcceptsReturn = True
        Me._Text1_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Text1_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_11.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_11, CType(11, Short))
        Me._Text1_11.Location = New System.Drawing.Point(145, 177)
        Me._Text1_11.MaxLength = 7
        Me._Text1_11.Name = "_Text1_11"
        Me._Text1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_11.Size = New System.Drawing.Size(33, 22)
        Me._Text1_11.TabIndex = 83
        Me.ToolTip1.SetToolTip(Me._Text1_11, "Мах допустимое значение в %")
        Me._Text1_11.Visible = False
        '
        'PanelButton6
        '
        Me.PanelButton6.BackColor = System.Drawing.SystemColors.Control
        Me.PanelButton6.Cursor = System.Windows.Forms.Cursors.Default
        Me.PanelButton6.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.PanelButton6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PanelButton6.Location = New System.Drawing.Point(244, 20)
        Me.PanelButton6.Name = "c6"
        Me.PanelButton6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PanelButton6.Size = New System.Drawing.Size(49, 21)
        Me.PanelButton6.TabIndex = 69
        Me.PanelButton6.Text = "0"
        Me.ToolTip1.SetToolTip(Me.PanelButton6, "Раложение Р и Т")
        Me.PanelButton6.UseVisualStyleBackColor = False
        Me.PanelButton6.Visible = False
        '
        'PanelButton7
        '
        Me.PanelButton7.BackColor = System.Drawing.SystemColors.Control
        Me.PanelButton7.Cursor = System.Windows.Forms.Cursors.Default
        Me.PanelButton7.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.PanelButton7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PanelButton7.Location = New System.Drawing.Point(243, 48)
        Me.PanelButton7.Name = "c7"
        Me.PanelButton7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PanelButton7.Size = New System.Drawing.Size(49, 21)
        Me.PanelButton7.TabIndex = 68
        Me.PanelButton7.Text = "0/0"
        Me.ToolTip1.SetToolTip(Me.PanelButton7, "Раложение Мa")
        Me.PanelButton7.UseVisualStyleBackColor = False
        Me.PanelButton7.Visible = False
        '
        'PanelButton9
        '
        Me.PanelButton9.BackColor = System.Drawing.SystemColors.Control
        Me.PanelButton9.Cursor = System.Windows.Forms.Cursors.Default
        Me.PanelButton9.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.PanelButton9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PanelButton9.Location = New System.Drawing.Point(222, 105)
        Me.PanelButton9.Name = "c9"
        Me.PanelButton9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PanelButton9.Size = New System.Drawing.Size(69, 21)
        Me.PanelButton9.TabIndex = 66
        Me.PanelButton9.Text = "0/0"
        Me.ToolTip1.SetToolTip(Me.PanelButton9, "добавить Мa (Mb) от Р с плечом")
        Me.PanelButton9.UseVisualStyleBackColor = False
        Me.PanelButton9.Visible = False
        '
        'PanelButton8
        '
        Me.PanelButton8.BackColor = System.Drawing.SystemColors.Control
        Me.PanelButton8.Cursor = System.Windows.Forms.Cursors.Default
        Me.PanelButton8.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.PanelButton8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PanelButton8.Location = New System.Drawing.Point(243, 76)
        Me.PanelButton8.Name = "c8"
        Me.PanelButton8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PanelButton8.Size = New System.Drawing.Size(49, 21)
        Me.PanelButton8.TabIndex = 67
        Me.PanelButton8.Text = "0/0"
        Me.ToolTip1.SetToolTip(Me.PanelButton8, "Раложение Mb")
        Me.PanelButton8.UseVisualStyleBackColor = False
        Me.PanelButton8.Visible = False
        '
        '_Command20_0
        '
        Me._Command20_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Command20_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command20_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command20.SetIndex(Me._Command20_0, CType(0, Short))
        Me._Command20_0.Location = New System.Drawing.Point(99, 18)
        Me._Command20_0.Name = "_Command20_0"
        Me._Command20_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command20_0.Size = New System.Drawing.Size(19, 31)
        Me._Command20_0.TabIndex = 224
        Me._Command20_0.Text = "1"
        Me.ToolTip1.SetToolTip(Me._Command20_0, "Количество подколонников")
        Me._Command20_0.UseVisualStyleBackColor = False
        '
        '_Command20_2
        '
        Me._Command20_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Command20_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command20_2.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Command20_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command20.SetIndex(Me._Command20_2, CType(2, Short))
        Me._Command20_2.Location = New System.Drawing.Point(102, 138)
        Me._Command20_2.Name = "_Command20_2"
        Me._Command20_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command20_2.Size = New System.Drawing.Size(16, 19)
        Me._Command20_2.TabIndex = 227
        Me._Command20_2.Text = "Р"
        Me.ToolTip1.SetToolTip(Me._Command20_2, "Редактировать базу")
        Me._Command20_2.UseVisualStyleBackColor = False
        '
        '_Command20_1
        '
        Me._Command20_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Command20_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command20_1.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Command20_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command20.SetIndex(Me._Command20_1, CType(1, Short))
        Me._Command20_1.Location = New System.Drawing.Point(102, 156)
        Me._Command20_1.Name = "_Command20_1"
        Me._Command20_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command20_1.Size = New System.Drawing.Size(16, 19)
        Me._Command20_1.TabIndex = 226
        Me._Command20_1.Text = "+"
        Me.ToolTip1.SetToolTip(Me._Command20_1, "Добавить базу")
        Me._Command20_1.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(11, 99)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(105, 29)
        Me.Label13.TabIndex = 138
        Me.Label13.Text = "Пластина :"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label13, "Размер опорной металлической плиты вдоль А/B, мм")
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(12, 60)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(104, 29)
        Me.Label10.TabIndex = 115
        Me.Label10.Text = "Смещение :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label10, "Смещение подколонника вдоль А/B")
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(8, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(93, 29)
        Me.Label9.TabIndex = 72
        Me.Label9.Text = "Подколонник:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label9, "Размеры подколонника вдоль А/B, мм")
        '
        'Text4
        '
        Me.Text4.AcceptsReturn = True
        Me.Text4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text4.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text4.Location = New System.Drawing.Point(150, 219)
        Me.Text4.MaxLength = 0
        Me.Text4.Name = "Text4"
        Me.Text4.ReadOnly = True
        Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text4.Size = New System.Drawing.Size(72, 22)
        Me.Text4.TabIndex = 91
        Me.Text4.Text = "№"
        Me.ToolTip1.SetToolTip(Me.Text4, "Номер строки таблицы")
        Me.Text4.Visible = False
        '
        '_Label34_1
        '
        Me._Label34_1.BackColor = System.Drawing.Color.Lime
        Me._Label34_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label34_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label34_1.ForeColor = System.Drawing.Color.Black
        Me.Label34.SetIndex(Me._Label34_1, CType(1, Short))
        Me._Label34_1.Location = New System.Drawing.Point(3, 142)
        Me._Label34_1.Name = "_Label34_1"
        Me._Label34_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label34_1.Size = New System.Drawing.Size(59, 16)
        Me._Label34_1.TabIndex = 234
        Me._Label34_1.Text = "т, тм"
        Me._Label34_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._Label34_1, "Единицы измерения для нагрузок")
        Me._Label34_1.Visible = False
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Yellow
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(261, 93)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(16, 16)
        Me.Label24.TabIndex = 199
        Me.Label24.Text = "K"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label24, "Импорт нагрузок из комбинатора")
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label22.Location = New System.Drawing.Point(279, 93)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(16, 16)
        Me.Label22.TabIndex = 198
        Me.Label22.Text = "..."
        Me.ToolTip1.SetToolTip(Me.Label22, "Загрузить нагрузки из текстового файла")
        '
        '_Label34_0
        '
        Me._Label34_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Label34_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label34_0.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label34_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label34.SetIndex(Me._Label34_0, CType(0, Short))
        Me._Label34_0.Location = New System.Drawing.Point(297, 93)
        Me._Label34_0.Name = "_Label34_0"
        Me._Label34_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label34_0.Size = New System.Drawing.Size(16, 16)
        Me._Label34_0.TabIndex = 181
        Me._Label34_0.Text = " ?"
        Me.ToolTip1.SetToolTip(Me._Label34_0, "Справка")
        '
        '_Command2_1
        '
        Me._Command2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Command2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command2_1.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Command2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Command2_1.Image = CType(resources.GetObject("_Command2_1.Image"), System.Drawing.Image)
        Me.Command2.SetIndex(Me._Command2_1, CType(1, Short))
        Me._Command2_1.Location = New System.Drawing.Point(124, 152)
        Me._Command2_1.Name = "_Command2_1"
        Me._Command2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command2_1.Size = New System.Drawing.Size(41, 37)
        Me._Command2_1.TabIndex = 1
        Me._Command2_1.TabStop = False
        Me._Command2_1.Tag = " "
        Me._Command2_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._Command2_1, " вверх на страницу")
        Me._Command2_1.UseVisualStyleBackColor = False
        '
        '_Command1_0
        '
        Me._Command1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Command1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command1_0.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Command1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Command1_0.Image = CType(resources.GetObject("_Command1_0.Image"), System.Drawing.Image)
        Me.Command1.SetIndex(Me._Command1_0, CType(0, Short))
        Me._Command1_0.Location = New System.Drawing.Point(196, 152)
        Me._Command1_0.Name = "_Command1_0"
        Me._Command1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command1_0.Size = New System.Drawing.Size(41, 37)
        Me._Command1_0.TabIndex = 0
        Me._Command1_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._Command1_0, "вниз на страницу")
        Me._Command1_0.UseVisualStyleBackColor = False
        '
        'Command13
        '
        Me.Command13.BackColor = System.Drawing.SystemColors.Control
        Me.Command13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command13.Location = New System.Drawing.Point(250, 66)
        Me.Command13.Name = "Command13"
        Me.Command13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command13.Size = New System.Drawing.Size(37, 54)
        Me.Command13.TabIndex = 240
        Me.Command13.TabStop = False
        Me.Command13.Text = "М итог"
        Me.ToolTip1.SetToolTip(Me.Command13, "Вычисление суммарного момента для заданной точки")
        Me.Command13.UseVisualStyleBackColor = False
        Me.Command13.Visible = False
        '
        'Command10
        '
        Me.Command10.BackColor = System.Drawing.SystemColors.Control
        Me.Command10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command10.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command10.Location = New System.Drawing.Point(184, 171)
        Me.Command10.Name = "Command10"
        Me.Command10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command10.Size = New System.Drawing.Size(103, 19)
        Me.Command10.TabIndex = 239
        Me.Command10.TabStop = False
        Me.Command10.Text = "100"
        Me.ToolTip1.SetToolTip(Me.Command10, "Шаг сетки")
        Me.Command10.UseVisualStyleBackColor = False
        Me.Command10.Visible = False
        '
        'Command8
        '
        Me.Command8.BackColor = System.Drawing.SystemColors.Control
        Me.Command8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command8.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command8.Image = CType(resources.GetObject("Command8.Image"), System.Drawing.Image)
        Me.Command8.Location = New System.Drawing.Point(184, 120)
        Me.Command8.Name = "Command8"
        Me.Command8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command8.Size = New System.Drawing.Size(103, 55)
        Me.Command8.TabIndex = 237
        Me.Command8.TabStop = False
        Me.Command8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command8, "Удалить силу")
        Me.Command8.UseVisualStyleBackColor = False
        Me.Command8.Visible = False
        '
        'Command9
        '
        Me.Command9.BackColor = System.Drawing.SystemColors.Control
        Me.Command9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command9.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command9.Image = CType(resources.GetObject("Command9.Image"), System.Drawing.Image)
        Me.Command9.Location = New System.Drawing.Point(184, 66)
        Me.Command9.Name = "Command9"
        Me.Command9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command9.Size = New System.Drawing.Size(67, 55)
        Me.Command9.TabIndex = 238
        Me.Command9.TabStop = False
        Me.Command9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command9, "Нейтральная ось - сумма моментов от Р = 0 (привязка с точность до 0.001мм)-Пуск/" &
        "Стоп")
        Me.Command9.UseVisualStyleBackColor = False
        Me.Command9.Visible = False
        '
        'Command7
        '
        Me.Command7.BackColor = System.Drawing.SystemColors.Control
        Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command7.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command7.Image = CType(resources.GetObject("Command7.Image"), System.Drawing.Image)
        Me.Command7.Location = New System.Drawing.Point(184, 15)
        Me.Command7.Name = "Command7"
        Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command7.Size = New System.Drawing.Size(103, 52)
        Me.Command7.TabIndex = 236
        Me.Command7.TabStop = False
        Me.Command7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command7, "Добавить силу")
        Me.Command7.UseVisualStyleBackColor = False
        Me.Command7.Visible = False
        '
        '_Text7_9
        '
        Me._Text7_9.AcceptsReturn = True
        Me._Text7_9.BackColor = System.Drawing.SystemColors.Control
        Me._Text7_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text7_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_9.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text7_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text7_9.Location = New System.Drawing.Point(134, 51)
        Me._Text7_9.MaxLength = 0
        Me._Text7_9.Name = "_Text7_9"
        Me._Text7_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_9.Size = New System.Drawing.Size(58, 20)
        Me._Text7_9.TabIndex = 248
        Me._Text7_9.Text = "Апд:"
        Me.ToolTip1.SetToolTip(Me._Text7_9, "Требуемая анкеровка")
        '
        '_Text7_8
        '
        Me._Text7_8.AcceptsReturn = True
        Me._Text7_8.BackColor = System.Drawing.SystemColors.Control
        Me._Text7_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text7_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_8.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text7_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text7_8.Location = New System.Drawing.Point(134, 36)
        Me._Text7_8.MaxLength = 0
        Me._Text7_8.Name = "_Text7_8"
        Me._Text7_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_8.Size = New System.Drawing.Size(58, 20)
        Me._Text7_8.TabIndex = 247
        Me._Text7_8.Text = "Апп:"
        Me.ToolTip1.SetToolTip(Me._Text7_8, "Требуемая анкеровка")
        '
        '_Text7_7
        '
        Me._Text7_7.AcceptsReturn = True
        Me._Text7_7.BackColor = System.Drawing.SystemColors.Control
        Me._Text7_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text7_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_7.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text7_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text7_7.Location = New System.Drawing.Point(134, 96)
        Me._Text7_7.MaxLength = 0
        Me._Text7_7.Name = "_Text7_7"
        Me._Text7_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_7.Size = New System.Drawing.Size(58, 20)
        Me._Text7_7.TabIndex = 246
        Me._Text7_7.Text = "А6:"
        Me.ToolTip1.SetToolTip(Me._Text7_7, "Требуемая анкеровка")
        '
        '_Text7_6
        '
        Me._Text7_6.AcceptsReturn = True
        Me._Text7_6.BackColor = System.Drawing.SystemColors.Control
        Me._Text7_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text7_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_6.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text7_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text7_6.Location = New System.Drawing.Point(134, 81)
        Me._Text7_6.MaxLength = 0
        Me._Text7_6.Name = "_Text7_6"
        Me._Text7_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_6.Size = New System.Drawing.Size(58, 20)
        Me._Text7_6.TabIndex = 245
        Me._Text7_6.Text = "А5:"
        Me.ToolTip1.SetToolTip(Me._Text7_6, "Требуемая анкеровка")
        '
        '_Text7_5
        '
        Me._Text7_5.AcceptsReturn = True
        Me._Text7_5.BackColor = System.Drawing.SystemColors.Control
        Me._Text7_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text7_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_5.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text7_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text7_5.Location = New System.Drawing.Point(134, 66)
        Me._Text7_5.MaxLength = 0
        Me._Text7_5.Name = "_Text7_5"
        Me._Text7_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_5.Size = New System.Drawing.Size(58, 20)
        Me._Text7_5.TabIndex = 244
        Me._Text7_5.Text = "А4:"
        Me.ToolTip1.SetToolTip(Me._Text7_5, "Требуемая анкеровка")
        '
        '_Text7_4
        '
        Me._Text7_4.AcceptsReturn = True
        Me._Text7_4.BackColor = System.Drawing.SystemColors.Control
        Me._Text7_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text7_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_4.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text7_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text7_4.Location = New System.Drawing.Point(8, 96)
        Me._Text7_4.MaxLength = 0
        Me._Text7_4.Name = "_Text7_4"
        Me._Text7_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_4.Size = New System.Drawing.Size(61, 20)
        Me._Text7_4.TabIndex = 243
        Me._Text7_4.Text = "А3:"
        Me.ToolTip1.SetToolTip(Me._Text7_4, "Требуемая анкеровка")
        '
        '_Text7_3
        '
        Me._Text7_3.AcceptsReturn = True
        Me._Text7_3.BackColor = System.Drawing.SystemColors.Control
        Me._Text7_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text7_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_3.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text7_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text7_3.Location = New System.Drawing.Point(8, 81)
        Me._Text7_3.MaxLength = 0
        Me._Text7_3.Name = "_Text7_3"
        Me._Text7_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_3.Size = New System.Drawing.Size(61, 20)
        Me._Text7_3.TabIndex = 242
        Me._Text7_3.Text = "А2:"
        Me.ToolTip1.SetToolTip(Me._Text7_3, "Требуемая анкеровка")
        '
        '_Text7_2
        '
        Me._Text7_2.AcceptsReturn = True
        Me._Text7_2.BackColor = System.Drawing.SystemColors.Control
        Me._Text7_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text7_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_2.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text7_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text7_2.Location = New System.Drawing.Point(8, 66)
        Me._Text7_2.MaxLength = 0
        Me._Text7_2.Name = "_Text7_2"
        Me._Text7_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_2.Size = New System.Drawing.Size(61, 20)
        Me._Text7_2.TabIndex = 241
        Me._Text7_2.Text = "А1:"
        Me.ToolTip1.SetToolTip(Me._Text7_2, "Требуемая анкеровка")
        '
        '_Text7_1
        '
        Me._Text7_1.AcceptsReturn = True
        Me._Text7_1.BackColor = System.Drawing.SystemColors.Control
        Me._Text7_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text7_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_1.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text7_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text7_1.Location = New System.Drawing.Point(8, 36)
        Me._Text7_1.MaxLength = 0
        Me._Text7_1.Name = "_Text7_1"
        Me._Text7_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_1.Size = New System.Drawing.Size(61, 20)
        Me._Text7_1.TabIndex = 240
        Me._Text7_1.Text = "Bпп:"
        Me.ToolTip1.SetToolTip(Me._Text7_1, "Требуемая анкеровка")
        '
        '_Text7_0
        '
        Me._Text7_0.AcceptsReturn = True
        Me._Text7_0.BackColor = System.Drawing.SystemColors.Control
        Me._Text7_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text7_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_0.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text7_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text7_0.Location = New System.Drawing.Point(8, 51)
        Me._Text7_0.MaxLength = 0
        Me._Text7_0.Name = "_Text7_0"
        Me._Text7_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_0.Size = New System.Drawing.Size(61, 20)
        Me._Text7_0.TabIndex = 239
        Me._Text7_0.Text = "Bпд:"
        Me.ToolTip1.SetToolTip(Me._Text7_0, "Требуемая анкеровка")
        '
        '_Label12_1
        '
        Me._Label12_1.BackColor = System.Drawing.Color.Transparent
        Me._Label12_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me._Label12_1.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label12_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label12_1.Location = New System.Drawing.Point(50, 140)
        Me._Label12_1.Name = "_Label12_1"
        Me._Label12_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_1.Size = New System.Drawing.Size(100, 12)
        Me._Label12_1.TabIndex = 249
        Me._Label12_1.Text = "0"
        Me._Label12_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._Label12_1, "Стоимость в тыс.руб")
        '
        '_Label23_1
        '
        Me._Label23_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label23_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label23_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label23_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label23_1.Location = New System.Drawing.Point(8, 150)
        Me._Label23_1.Name = "_Label23_1"
        Me._Label23_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label23_1.Size = New System.Drawing.Size(188, 16)
        Me._Label23_1.TabIndex = 238
        Me._Label23_1.Text = " Расчет на продавливание отключен! "
        Me._Label23_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._Label23_1, "C-косвенное армирование, N - сжатие, Q - поперечка, M - момент, ПР - продавливани" &
        "е, R - грунт")
        Me._Label23_1.Visible = False
        '
        '_Label12_0
        '
        Me._Label12_0.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._Label12_0.BackColor = System.Drawing.Color.Transparent
        Me._Label12_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me._Label12_0.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label12_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label12_0.Location = New System.Drawing.Point(18, 118)
        Me._Label12_0.Name = "_Label12_0"
        Me._Label12_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_0.Size = New System.Drawing.Size(165, 22)
        Me._Label12_0.TabIndex = 237
        Me._Label12_0.Text = "label12"
        Me._Label12_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._Label12_0, "Т - трещина, C-косвенное армирование, N - сжатие, Q - поперечка, M - момент, ПР -" &
        " продавливание, R - грунт")
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label11.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(77, 42)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(46, 72)
        Me.Label11.TabIndex = 236
        Me.Label11.Text = "Label11"
        Me.ToolTip1.SetToolTip(Me.Label11, "Т - трещина, C-косвенное армирование, N - сжатие, Q - поперечка, M - момент, ПР -" &
        " продавливание, R - грунт")
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Gold
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label29.Location = New System.Drawing.Point(185, 46)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(19, 19)
        Me.Label29.TabIndex = 236
        Me.Label29.Text = "?"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label29, "Справка")
        Me.Label29.Visible = False
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label28.Location = New System.Drawing.Point(134, 45)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(19, 19)
        Me.Label28.TabIndex = 238
        Me.Label28.Text = "?"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label28, "Справка")
        Me.Label28.Visible = False
        '
        'SecondPanelButton
        '
        Me.SecondPanelButton.Image = CType(resources.GetObject("bt2.Image"), System.Drawing.Image)
        Me.SecondPanelButton.Location = New System.Drawing.Point(1080, 261)
        Me.SecondPanelButton.Name = "bt2"
        Me.SecondPanelButton.Size = New System.Drawing.Size(26, 28)
        Me.SecondPanelButton.TabIndex = 248
        Me.ToolTip1.SetToolTip(Me.SecondPanelButton, "Открыть большую таблицу")
        Me.SecondPanelButton.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button3.Location = New System.Drawing.Point(105, 18)
        Me.Button3.Name = "Button3"
        Me.Button3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button3.Size = New System.Drawing.Size(56, 70)
        Me.Button3.TabIndex = 250
        Me.Button3.TabStop = False
        Me.Button3.Text = "Все"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button3, "Подобрать размер подошвы всех фундаментов")
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    End Sub

End Class
