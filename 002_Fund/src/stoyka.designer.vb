Partial Class stoyka
    Inherits System.Windows.Forms.Form

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(stoyka))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ParameterComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.OptionCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ParameterTextBox27 = New System.Windows.Forms.TextBox()
        Me.ParameterTextBox26 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ParameterTextBox25 = New System.Windows.Forms.TextBox()
        Me.ParameterTextBox24 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.TextBoxEighteen = New System.Windows.Forms.TextBox()
        Me.ParameterTextBox21 = New System.Windows.Forms.TextBox()
        Me.ParameterTextBox23 = New System.Windows.Forms.TextBox()
        Me.ParameterTextBox22 = New System.Windows.Forms.TextBox()
        Me.ParameterComboBox3 = New System.Windows.Forms.ComboBox()
        Me.TextBoxFourteen = New System.Windows.Forms.TextBox()
        Me.TextBoxTwelve = New System.Windows.Forms.TextBox()
        Me.TextBoxTen = New System.Windows.Forms.TextBox()
        Me.TextBoxThirteen = New System.Windows.Forms.TextBox()
        Me.TextBoxEleven = New System.Windows.Forms.TextBox()
        Me.TextBoxNine = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBoxTwenty = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBoxSixteen = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBoxNineteen = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ParameterTextBox17 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ParameterTextBox15 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.OptionCheckBox2 = New System.Windows.Forms.CheckBox()
        Me.PictureBoxTwo = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SecondaryComboBox = New System.Windows.Forms.ComboBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxSix = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxFive = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxFour = New System.Windows.Forms.TextBox()
        Me.RadioButtonFive = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSix = New System.Windows.Forms.RadioButton()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.RadioButtonFour = New System.Windows.Forms.RadioButton()
        Me.RadioButtonThree = New System.Windows.Forms.RadioButton()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Цвет = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.PictureBoxOne = New System.Windows.Forms.PictureBox()
        Me.PictureBoxFive = New System.Windows.Forms.PictureBox()
        Me.PictureBoxSix = New System.Windows.Forms.PictureBox()
        Me.PictureBoxFour = New System.Windows.Forms.PictureBox()
        Me.PictureBoxThree = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonSeven = New System.Windows.Forms.RadioButton()
        Me.RadioButtonEight = New System.Windows.Forms.RadioButton()
        Me.LoadDataGrid2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ParameterTextBox28 = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBoxEight = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBoxSeven = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxThree = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxTwo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxOne = New System.Windows.Forms.TextBox()
        Me.RadioButtonTwo = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOne = New System.Windows.Forms.RadioButton()
        Me.PrimaryComboBox = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PictureBoxTwo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBoxOne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxFive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxFour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxThree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.LoadDataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.GroupBox7)
        Me.GroupBox1.Controls.Add(Me.ParameterComboBox4)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.OptionCheckBox)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(1548, 934)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TextBox2)
        Me.GroupBox7.Controls.Add(Me.Label34)
        Me.GroupBox7.Controls.Add(Me.TextBox1)
        Me.GroupBox7.Controls.Add(Me.Label31)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(1085, 506)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox7.Size = New System.Drawing.Size(444, 112)
        Me.GroupBox7.TabIndex = 265
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Коэффициенты использования"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(296, 62)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(89, 22)
        Me.TextBox2.TabIndex = 27
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label34.Location = New System.Drawing.Point(77, 64)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(207, 17)
        Me.Label34.TabIndex = 28
        Me.Label34.Text = "Деформация (угол поворота):"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(296, 31)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(89, 22)
        Me.TextBox1.TabIndex = 25
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label31.Location = New System.Drawing.Point(52, 32)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(232, 17)
        Me.Label31.TabIndex = 26
        Me.Label31.Text = "Несущая способность основания:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ParameterComboBox4
        '
        Me.ParameterComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ParameterComboBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ParameterComboBox4.FormattingEnabled = True
        Me.ParameterComboBox4.Items.AddRange(New Object() {"3", "4", "5", "6", "7", "8", "9", "10"})
        Me.ParameterComboBox4.Location = New System.Drawing.Point(1312, 889)
        Me.ParameterComboBox4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ParameterComboBox4.Name = "ParameterComboBox4"
        Me.ParameterComboBox4.Size = New System.Drawing.Size(56, 24)
        Me.ParameterComboBox4.TabIndex = 264
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label30.Location = New System.Drawing.Point(1125, 859)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(180, 50)
        Me.Label30.TabIndex = 263
        Me.Label30.Text = "Количество знаков после запятой в отчете для дробных чисел:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'OptionCheckBox
        '
        Me.OptionCheckBox.AutoSize = True
        Me.OptionCheckBox.Location = New System.Drawing.Point(1400, 790)
        Me.OptionCheckBox.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.OptionCheckBox.Name = "OptionCheckBox"
        Me.OptionCheckBox.Size = New System.Drawing.Size(71, 21)
        Me.OptionCheckBox.TabIndex = 11
        Me.OptionCheckBox.Text = "Отчет"
        Me.OptionCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button9)
        Me.GroupBox5.Controls.Add(Me.Button8)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.TextBox3)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Controls.Add(Me.PictureBoxTwo)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.SecondaryComboBox)
        Me.GroupBox5.Controls.Add(Me.Button5)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.TextBoxSix)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.TextBoxFive)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.TextBoxFour)
        Me.GroupBox5.Controls.Add(Me.RadioButtonFive)
        Me.GroupBox5.Controls.Add(Me.RadioButtonSix)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(19, 21)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox5.Size = New System.Drawing.Size(832, 479)
        Me.GroupBox5.TabIndex = 10
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Стойка"
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.LightGray
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button9.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button9.Location = New System.Drawing.Point(463, 426)
        Me.Button9.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(255, 36)
        Me.Button9.TabIndex = 268
        Me.Button9.Text = "Расчет ширины банкетки"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button8.Location = New System.Drawing.Point(269, 412)
        Me.Button8.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button8.Name = "Button8"
        Me.Button8.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.Button8.Size = New System.Drawing.Size(91, 49)
        Me.Button8.TabIndex = 262
        Me.Button8.Text = "Справка"
        Me.Button8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label35.Location = New System.Drawing.Point(21, 402)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(175, 59)
        Me.Label35.TabIndex = 261
        Me.Label35.Text = "Предельное значение деформации (угол поворота) в радианах:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(201, 438)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(61, 22)
        Me.TextBox3.TabIndex = 260
        Me.TextBox3.Text = "0.01"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ParameterTextBox27)
        Me.GroupBox6.Controls.Add(Me.ParameterTextBox26)
        Me.GroupBox6.Controls.Add(Me.Label28)
        Me.GroupBox6.Controls.Add(Me.Label29)
        Me.GroupBox6.Controls.Add(Me.ParameterTextBox25)
        Me.GroupBox6.Controls.Add(Me.ParameterTextBox24)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Controls.Add(Me.Button6)
        Me.GroupBox6.Controls.Add(Me.TextBoxEighteen)
        Me.GroupBox6.Controls.Add(Me.ParameterTextBox21)
        Me.GroupBox6.Controls.Add(Me.ParameterTextBox23)
        Me.GroupBox6.Controls.Add(Me.ParameterTextBox22)
        Me.GroupBox6.Controls.Add(Me.ParameterComboBox3)
        Me.GroupBox6.Controls.Add(Me.TextBoxFourteen)
        Me.GroupBox6.Controls.Add(Me.TextBoxTwelve)
        Me.GroupBox6.Controls.Add(Me.TextBoxTen)
        Me.GroupBox6.Controls.Add(Me.TextBoxThirteen)
        Me.GroupBox6.Controls.Add(Me.TextBoxEleven)
        Me.GroupBox6.Controls.Add(Me.TextBoxNine)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.TextBoxTwenty)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.TextBoxSixteen)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.TextBoxNineteen)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.ParameterTextBox17)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.ParameterTextBox15)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.OptionCheckBox2)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(375, 164)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox6.Size = New System.Drawing.Size(436, 254)
        Me.GroupBox6.TabIndex = 259
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Вариант закрепления"
        '
        'ParameterTextBox27
        '
        Me.ParameterTextBox27.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ParameterTextBox27.Location = New System.Drawing.Point(228, 217)
        Me.ParameterTextBox27.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ParameterTextBox27.Name = "ParameterTextBox27"
        Me.ParameterTextBox27.Size = New System.Drawing.Size(41, 22)
        Me.ParameterTextBox27.TabIndex = 264
        '
        'ParameterTextBox26
        '
        Me.ParameterTextBox26.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ParameterTextBox26.Location = New System.Drawing.Point(97, 217)
        Me.ParameterTextBox26.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ParameterTextBox26.Name = "ParameterTextBox26"
        Me.ParameterTextBox26.Size = New System.Drawing.Size(40, 22)
        Me.ParameterTextBox26.TabIndex = 262
        '
        'Label28
        '
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label28.Location = New System.Drawing.Point(143, 219)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(79, 20)
        Me.Label28.TabIndex = 265
        Me.Label28.Text = "Tb2y,мм:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label29.Location = New System.Drawing.Point(13, 219)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(72, 20)
        Me.Label29.TabIndex = 263
        Me.Label29.Text = "Tb2x,мм:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ParameterTextBox25
        '
        Me.ParameterTextBox25.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ParameterTextBox25.Location = New System.Drawing.Point(228, 106)
        Me.ParameterTextBox25.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ParameterTextBox25.Name = "ParameterTextBox25"
        Me.ParameterTextBox25.Size = New System.Drawing.Size(41, 22)
        Me.ParameterTextBox25.TabIndex = 260
        '
        'ParameterTextBox24
        '
        Me.ParameterTextBox24.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ParameterTextBox24.Location = New System.Drawing.Point(97, 106)
        Me.ParameterTextBox24.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ParameterTextBox24.Name = "ParameterTextBox24"
        Me.ParameterTextBox24.Size = New System.Drawing.Size(40, 22)
        Me.ParameterTextBox24.TabIndex = 258
        '
        'Label26
        '
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label26.Location = New System.Drawing.Point(139, 108)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(83, 20)
        Me.Label26.TabIndex = 261
        Me.Label26.Text = "Tb1y,мм:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label27.Location = New System.Drawing.Point(13, 108)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(72, 18)
        Me.Label27.TabIndex = 259
        Me.Label27.Text = "Tb1x,мм:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button6
        '
        Me.Button6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button6.Location = New System.Drawing.Point(339, 49)
        Me.Button6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button6.Name = "Button6"
        Me.Button6.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.Button6.Size = New System.Drawing.Size(80, 50)
        Me.Button6.TabIndex = 257
        Me.Button6.Text = "Справка"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button6.UseVisualStyleBackColor = True
        '
        'TextBoxEighteen
        '
        Me.TextBoxEighteen.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TextBoxEighteen.Location = New System.Drawing.Point(228, 133)
        Me.TextBoxEighteen.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxEighteen.Name = "TextBoxEighteen"
        Me.TextBoxEighteen.Size = New System.Drawing.Size(41, 22)
        Me.TextBoxEighteen.TabIndex = 37
        '
        'ParameterTextBox21
        '
        Me.ParameterTextBox21.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ParameterTextBox21.Location = New System.Drawing.Point(349, 158)
        Me.ParameterTextBox21.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ParameterTextBox21.Name = "ParameterTextBox21"
        Me.ParameterTextBox21.Size = New System.Drawing.Size(71, 22)
        Me.ParameterTextBox21.TabIndex = 46
        '
        'ParameterTextBox23
        '
        Me.ParameterTextBox23.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ParameterTextBox23.Location = New System.Drawing.Point(349, 215)
        Me.ParameterTextBox23.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ParameterTextBox23.Name = "ParameterTextBox23"
        Me.ParameterTextBox23.Size = New System.Drawing.Size(71, 22)
        Me.ParameterTextBox23.TabIndex = 44
        '
        'ParameterTextBox22
        '
        Me.ParameterTextBox22.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ParameterTextBox22.Location = New System.Drawing.Point(349, 187)
        Me.ParameterTextBox22.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ParameterTextBox22.Name = "ParameterTextBox22"
        Me.ParameterTextBox22.Size = New System.Drawing.Size(71, 22)
        Me.ParameterTextBox22.TabIndex = 42
        '
        'ParameterComboBox3
        '
        Me.ParameterComboBox3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ParameterComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ParameterComboBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ParameterComboBox3.FormattingEnabled = True
        Me.ParameterComboBox3.Items.AddRange(New Object() {"Безригельное", "Одноригельное", "Двухригельное", "С банкеткой"})
        Me.ParameterComboBox3.Location = New System.Drawing.Point(275, 18)
        Me.ParameterComboBox3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ParameterComboBox3.Name = "ParameterComboBox3"
        Me.ParameterComboBox3.Size = New System.Drawing.Size(145, 24)
        Me.ParameterComboBox3.TabIndex = 41
        '
        'TextBoxFourteen
        '
        Me.TextBoxFourteen.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TextBoxFourteen.Location = New System.Drawing.Point(97, 190)
        Me.TextBoxFourteen.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxFourteen.Name = "TextBoxFourteen"
        Me.TextBoxFourteen.Size = New System.Drawing.Size(41, 22)
        Me.TextBoxFourteen.TabIndex = 27
        '
        'TextBoxTwelve
        '
        Me.TextBoxTwelve.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TextBoxTwelve.Location = New System.Drawing.Point(97, 133)
        Me.TextBoxTwelve.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxTwelve.Name = "TextBoxTwelve"
        Me.TextBoxTwelve.Size = New System.Drawing.Size(40, 22)
        Me.TextBoxTwelve.TabIndex = 25
        '
        'TextBoxTen
        '
        Me.TextBoxTen.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TextBoxTen.Location = New System.Drawing.Point(97, 50)
        Me.TextBoxTen.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxTen.Name = "TextBoxTen"
        Me.TextBoxTen.Size = New System.Drawing.Size(41, 22)
        Me.TextBoxTen.TabIndex = 23
        '
        'TextBoxThirteen
        '
        Me.TextBoxThirteen.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TextBoxThirteen.Location = New System.Drawing.Point(97, 161)
        Me.TextBoxThirteen.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxThirteen.Name = "TextBoxThirteen"
        Me.TextBoxThirteen.Size = New System.Drawing.Size(41, 22)
        Me.TextBoxThirteen.TabIndex = 21
        '
        'TextBoxEleven
        '
        Me.TextBoxEleven.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TextBoxEleven.Location = New System.Drawing.Point(97, 78)
        Me.TextBoxEleven.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxEleven.Name = "TextBoxEleven"
        Me.TextBoxEleven.Size = New System.Drawing.Size(41, 22)
        Me.TextBoxEleven.TabIndex = 19
        '
        'TextBoxNine
        '
        Me.TextBoxNine.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TextBoxNine.Location = New System.Drawing.Point(97, 22)
        Me.TextBoxNine.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxNine.Name = "TextBoxNine"
        Me.TextBoxNine.Size = New System.Drawing.Size(41, 22)
        Me.TextBoxNine.TabIndex = 17
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label17.Location = New System.Drawing.Point(152, 191)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(69, 20)
        Me.Label17.TabIndex = 40
        Me.Label17.Text = "Lb2y,мм:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxTwenty
        '
        Me.TextBoxTwenty.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TextBoxTwenty.Location = New System.Drawing.Point(228, 190)
        Me.TextBoxTwenty.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxTwenty.Name = "TextBoxTwenty"
        Me.TextBoxTwenty.Size = New System.Drawing.Size(41, 22)
        Me.TextBoxTwenty.TabIndex = 39
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label18.Location = New System.Drawing.Point(139, 135)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(83, 18)
        Me.Label18.TabIndex = 38
        Me.Label18.Text = "Zb2y,мм:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label19.Location = New System.Drawing.Point(129, 52)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(92, 20)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "Bb1y,мм:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxSixteen
        '
        Me.TextBoxSixteen.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TextBoxSixteen.Location = New System.Drawing.Point(228, 50)
        Me.TextBoxSixteen.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxSixteen.Name = "TextBoxSixteen"
        Me.TextBoxSixteen.Size = New System.Drawing.Size(41, 22)
        Me.TextBoxSixteen.TabIndex = 35
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label20.Location = New System.Drawing.Point(143, 162)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(79, 20)
        Me.Label20.TabIndex = 34
        Me.Label20.Text = "Bb2y,мм:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxNineteen
        '
        Me.TextBoxNineteen.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TextBoxNineteen.Location = New System.Drawing.Point(228, 161)
        Me.TextBoxNineteen.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxNineteen.Name = "TextBoxNineteen"
        Me.TextBoxNineteen.Size = New System.Drawing.Size(41, 22)
        Me.TextBoxNineteen.TabIndex = 33
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label21.Location = New System.Drawing.Point(152, 80)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(69, 20)
        Me.Label21.TabIndex = 32
        Me.Label21.Text = "Lb1y,мм:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ParameterTextBox17
        '
        Me.ParameterTextBox17.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ParameterTextBox17.Location = New System.Drawing.Point(228, 78)
        Me.ParameterTextBox17.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ParameterTextBox17.Name = "ParameterTextBox17"
        Me.ParameterTextBox17.Size = New System.Drawing.Size(41, 22)
        Me.ParameterTextBox17.TabIndex = 31
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label22.Location = New System.Drawing.Point(149, 25)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(73, 20)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "Zb1y,мм:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ParameterTextBox15
        '
        Me.ParameterTextBox15.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ParameterTextBox15.Location = New System.Drawing.Point(228, 22)
        Me.ParameterTextBox15.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ParameterTextBox15.Name = "ParameterTextBox15"
        Me.ParameterTextBox15.Size = New System.Drawing.Size(41, 22)
        Me.ParameterTextBox15.TabIndex = 29
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label16.Location = New System.Drawing.Point(13, 191)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 20)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "Lb2x,мм:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.Location = New System.Drawing.Point(13, 135)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 18)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Zb2x,мм:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label12.Location = New System.Drawing.Point(9, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 20)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Bb1x,мм:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.Location = New System.Drawing.Point(13, 162)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 22)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Bb2x,мм:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label14.Location = New System.Drawing.Point(13, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 21)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "Lb1x,мм:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label15.Location = New System.Drawing.Point(5, 25)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(79, 20)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "Zb1x,мм:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label23.Location = New System.Drawing.Point(63, 217)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(280, 20)
        Me.Label23.TabIndex = 45
        Me.Label23.Text = "YI':"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label25.Location = New System.Drawing.Point(156, 160)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(185, 21)
        Me.Label25.TabIndex = 47
        Me.Label25.Text = "Высота банкетки h'(мм):"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label24.Location = New System.Drawing.Point(40, 188)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(301, 20)
        Me.Label24.TabIndex = 43
        Me.Label24.Text = "Банкетка: Угол внутр. трения ФI' (градус):"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'OptionCheckBox2
        '
        Me.OptionCheckBox2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.OptionCheckBox2.Location = New System.Drawing.Point(129, 192)
        Me.OptionCheckBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.OptionCheckBox2.Name = "OptionCheckBox2"
        Me.OptionCheckBox2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.OptionCheckBox2.Size = New System.Drawing.Size(289, 48)
        Me.OptionCheckBox2.TabIndex = 266
        Me.OptionCheckBox2.Text = "Опора с оттяжками или портала с внутренними связями "
        Me.OptionCheckBox2.UseVisualStyleBackColor = True
        Me.OptionCheckBox2.Visible = False
        '
        'PictureBoxTwo
        '
        Me.PictureBoxTwo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxTwo.Image = CType(resources.GetObject("pb2.Image"), System.Drawing.Image)
        Me.PictureBoxTwo.Location = New System.Drawing.Point(25, 172)
        Me.PictureBoxTwo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBoxTwo.Name = "PictureBoxTwo"
        Me.PictureBoxTwo.Size = New System.Drawing.Size(251, 187)
        Me.PictureBoxTwo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxTwo.TabIndex = 258
        Me.PictureBoxTwo.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 38)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(139, 17)
        Me.Label10.TabIndex = 257
        Me.Label10.Text = "Назначение опоры:"
        '
        'SecondaryComboBox
        '
        Me.SecondaryComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.SecondaryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SecondaryComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.SecondaryComboBox.FormattingEnabled = True
        Me.SecondaryComboBox.Items.AddRange(New Object() {"Опора промежуточная прямая (Yn=1)", "Опора анкерная прямая без разности тяжений (Yn=1.2)", "Опора угловая (промежуточная и анкерная),опора портала ОРУ (Yn=1.3)", "Опора анкерная прямая и концевая с разностью тяжений (Yn=1.3)", "Опора специальная (Yn=1.7)"})
        Me.SecondaryComboBox.Location = New System.Drawing.Point(151, 34)
        Me.SecondaryComboBox.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.SecondaryComboBox.Name = "SecondaryComboBox"
        Me.SecondaryComboBox.Size = New System.Drawing.Size(659, 24)
        Me.SecondaryComboBox.TabIndex = 249
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button5.Location = New System.Drawing.Point(533, 68)
        Me.Button5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button5.Name = "Button5"
        Me.Button5.Padding = New System.Windows.Forms.Padding(0, 7, 0, 5)
        Me.Button5.Size = New System.Drawing.Size(100, 80)
        Me.Button5.TabIndex = 256
        Me.Button5.Text = "Справка"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(136, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(303, 17)
        Me.Label7.TabIndex = 255
        Me.Label7.Text = "Средняя ширина (диаметр) сечения bx(мм): "
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxSix
        '
        Me.TextBoxSix.Location = New System.Drawing.Point(439, 65)
        Me.TextBoxSix.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxSix.Name = "TextBoxSix"
        Me.TextBoxSix.Size = New System.Drawing.Size(73, 22)
        Me.TextBoxSix.TabIndex = 254
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(136, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(304, 17)
        Me.Label6.TabIndex = 253
        Me.Label6.Text = "Средняя ширина (диаметр) сечения by(мм): "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxFive
        '
        Me.TextBoxFive.Location = New System.Drawing.Point(439, 94)
        Me.TextBoxFive.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxFive.Name = "TextBoxFive"
        Me.TextBoxFive.Size = New System.Drawing.Size(73, 22)
        Me.TextBoxFive.TabIndex = 252
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(269, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(169, 17)
        Me.Label5.TabIndex = 251
        Me.Label5.Text = "Глубина заделки d(мм): "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxFour
        '
        Me.TextBoxFour.Location = New System.Drawing.Point(439, 122)
        Me.TextBoxFour.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxFour.Name = "TextBoxFour"
        Me.TextBoxFour.Size = New System.Drawing.Size(73, 22)
        Me.TextBoxFour.TabIndex = 250
        '
        'RadioButtonFive
        '
        Me.RadioButtonFive.AutoSize = True
        Me.RadioButtonFive.Checked = True
        Me.RadioButtonFive.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButtonFive.Location = New System.Drawing.Point(639, 94)
        Me.RadioButtonFive.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RadioButtonFive.Name = "RadioButtonFive"
        Me.RadioButtonFive.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadioButtonFive.Size = New System.Drawing.Size(167, 21)
        Me.RadioButtonFive.TabIndex = 3
        Me.RadioButtonFive.TabStop = True
        Me.RadioButtonFive.Text = "Квадратное сечение"
        Me.RadioButtonFive.UseVisualStyleBackColor = True
        '
        'RadioButtonSix
        '
        Me.RadioButtonSix.AutoSize = True
        Me.RadioButtonSix.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButtonSix.Location = New System.Drawing.Point(664, 68)
        Me.RadioButtonSix.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RadioButtonSix.Name = "RadioButtonSix"
        Me.RadioButtonSix.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadioButtonSix.Size = New System.Drawing.Size(141, 21)
        Me.RadioButtonSix.TabIndex = 2
        Me.RadioButtonSix.Text = "Круглое сечение"
        Me.RadioButtonSix.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button4.Location = New System.Drawing.Point(1377, 821)
        Me.Button4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.Button4.Size = New System.Drawing.Size(135, 95)
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "Расчет"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button3)
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Controls.Add(Me.RadioButtonFour)
        Me.GroupBox4.Controls.Add(Me.RadioButtonThree)
        Me.GroupBox4.Controls.Add(Me.ItemsGrid)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(871, 21)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox4.Size = New System.Drawing.Size(659, 479)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Нагрузки"
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button3.Location = New System.Drawing.Point(507, 380)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.Button3.Size = New System.Drawing.Size(135, 80)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "Справка"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.Location = New System.Drawing.Point(365, 380)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.Button2.Size = New System.Drawing.Size(135, 80)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Удалить строку"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(225, 380)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.Button1.Size = New System.Drawing.Size(135, 80)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Новая таблица"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = True
        '
        'RadioButtonFour
        '
        Me.RadioButtonFour.AutoSize = True
        Me.RadioButtonFour.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButtonFour.Location = New System.Drawing.Point(17, 439)
        Me.RadioButtonFour.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RadioButtonFour.Name = "RadioButtonFour"
        Me.RadioButtonFour.Size = New System.Drawing.Size(185, 21)
        Me.RadioButtonFour.TabIndex = 5
        Me.RadioButtonFour.Text = "Ед. измерения: кН, кНм"
        Me.RadioButtonFour.UseVisualStyleBackColor = True
        '
        'RadioButtonThree
        '
        Me.RadioButtonThree.AutoSize = True
        Me.RadioButtonThree.Checked = True
        Me.RadioButtonThree.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButtonThree.Location = New System.Drawing.Point(17, 412)
        Me.RadioButtonThree.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RadioButtonThree.Name = "RadioButtonThree"
        Me.RadioButtonThree.Size = New System.Drawing.Size(165, 21)
        Me.RadioButtonThree.TabIndex = 4
        Me.RadioButtonThree.TabStop = True
        Me.RadioButtonThree.Text = "Ед. измерения: т, тм"
        Me.RadioButtonThree.UseVisualStyleBackColor = True
        '
        'ItemsGrid
        '
        Me.ItemsGrid.AllowUserToResizeRows = False
        Me.ItemsGrid.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ItemsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Цвет, Me.Column3, Me.Column5})
        Me.ItemsGrid.Location = New System.Drawing.Point(17, 41)
        Me.ItemsGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.ItemsGrid.MultiSelect = False
        Me.ItemsGrid.Name = "ItemsGrid"
        Me.ItemsGrid.RowHeadersVisible = False
        Me.ItemsGrid.RowHeadersWidth = 51
        Me.ItemsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ItemsGrid.Size = New System.Drawing.Size(624, 319)
        Me.ItemsGrid.TabIndex = 3
        '
        'Column1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column1.HeaderText = "F"
        Me.Column1.MinimumWidth = 6
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column2.HeaderText = "Mx"
        Me.Column2.MinimumWidth = 6
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Цвет
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Цвет.DefaultCellStyle = DataGridViewCellStyle3
        Me.Цвет.HeaderText = "Qx"
        Me.Цвет.MinimumWidth = 6
        Me.Цвет.Name = "Цвет"
        '
        'Column3
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column3.HeaderText = "My"
        Me.Column3.MinimumWidth = 6
        Me.Column3.Name = "Column3"
        '
        'Column5
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column5.HeaderText = "Qy"
        Me.Column5.MinimumWidth = 6
        Me.Column5.Name = "Column5"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PictureBoxOne)
        Me.GroupBox3.Controls.Add(Me.PictureBoxFive)
        Me.GroupBox3.Controls.Add(Me.PictureBoxSix)
        Me.GroupBox3.Controls.Add(Me.PictureBoxFour)
        Me.GroupBox3.Controls.Add(Me.PictureBoxThree)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(612, 506)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox3.Size = New System.Drawing.Size(449, 410)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Схема к расчету"
        '
        'PictureBoxOne
        '
        Me.PictureBoxOne.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxOne.Image = CType(resources.GetObject("pb1.Image"), System.Drawing.Image)
        Me.PictureBoxOne.Location = New System.Drawing.Point(23, 53)
        Me.PictureBoxOne.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBoxOne.Name = "PictureBoxOne"
        Me.PictureBoxOne.Size = New System.Drawing.Size(306, 273)
        Me.PictureBoxOne.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxOne.TabIndex = 0
        Me.PictureBoxOne.TabStop = False
        '
        'PictureBoxFive
        '
        Me.PictureBoxFive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxFive.Image = CType(resources.GetObject("pb5.Image"), System.Drawing.Image)
        Me.PictureBoxFive.Location = New System.Drawing.Point(57, 59)
        Me.PictureBoxFive.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBoxFive.Name = "PictureBoxFive"
        Me.PictureBoxFive.Size = New System.Drawing.Size(251, 187)
        Me.PictureBoxFive.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxFive.TabIndex = 261
        Me.PictureBoxFive.TabStop = False
        '
        'PictureBoxSix
        '
        Me.PictureBoxSix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxSix.Image = CType(resources.GetObject("pb6.Image"), System.Drawing.Image)
        Me.PictureBoxSix.Location = New System.Drawing.Point(71, 81)
        Me.PictureBoxSix.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBoxSix.Name = "PictureBoxSix"
        Me.PictureBoxSix.Size = New System.Drawing.Size(251, 187)
        Me.PictureBoxSix.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxSix.TabIndex = 262
        Me.PictureBoxSix.TabStop = False
        '
        'PictureBoxFour
        '
        Me.PictureBoxFour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxFour.Image = CType(resources.GetObject("pb4.Image"), System.Drawing.Image)
        Me.PictureBoxFour.Location = New System.Drawing.Point(71, 81)
        Me.PictureBoxFour.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBoxFour.Name = "PictureBoxFour"
        Me.PictureBoxFour.Size = New System.Drawing.Size(251, 187)
        Me.PictureBoxFour.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxFour.TabIndex = 260
        Me.PictureBoxFour.TabStop = False
        '
        'PictureBoxThree
        '
        Me.PictureBoxThree.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxThree.Image = CType(resources.GetObject("pb3.Image"), System.Drawing.Image)
        Me.PictureBoxThree.Location = New System.Drawing.Point(57, 76)
        Me.PictureBoxThree.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBoxThree.Name = "PictureBoxThree"
        Me.PictureBoxThree.Size = New System.Drawing.Size(251, 187)
        Me.PictureBoxThree.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxThree.TabIndex = 259
        Me.PictureBoxThree.TabStop = False
        Me.PictureBoxThree.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button12)
        Me.GroupBox2.Controls.Add(Me.Button11)
        Me.GroupBox2.Controls.Add(Me.Button10)
        Me.GroupBox2.Controls.Add(Me.GroupBox8)
        Me.GroupBox2.Controls.Add(Me.LoadDataGrid2)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.ParameterTextBox28)
        Me.GroupBox2.Controls.Add(Me.Button7)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.TextBox32)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.TextBoxEight)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.TextBoxSeven)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TextBoxThree)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TextBoxTwo)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.TextBoxOne)
        Me.GroupBox2.Controls.Add(Me.RadioButtonTwo)
        Me.GroupBox2.Controls.Add(Me.RadioButtonOne)
        Me.GroupBox2.Controls.Add(Me.PrimaryComboBox)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(19, 505)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Size = New System.Drawing.Size(572, 411)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Грунт основания"
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button12.Location = New System.Drawing.Point(227, 300)
        Me.Button12.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button12.Name = "Button12"
        Me.Button12.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.Button12.Size = New System.Drawing.Size(91, 49)
        Me.Button12.TabIndex = 270
        Me.Button12.Text = "Справка"
        Me.Button12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button12.UseVisualStyleBackColor = True
        Me.Button12.Visible = False
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button11.Location = New System.Drawing.Point(119, 298)
        Me.Button11.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button11.Name = "Button11"
        Me.Button11.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.Button11.Size = New System.Drawing.Size(103, 98)
        Me.Button11.TabIndex = 269
        Me.Button11.Text = "Удалить строку"
        Me.Button11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button11.UseVisualStyleBackColor = True
        Me.Button11.Visible = False
        '
        'Button10
        '
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button10.Location = New System.Drawing.Point(12, 298)
        Me.Button10.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button10.Name = "Button10"
        Me.Button10.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.Button10.Size = New System.Drawing.Size(101, 98)
        Me.Button10.TabIndex = 268
        Me.Button10.Text = "Новая таблица"
        Me.Button10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Visible = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.RadioButtonSeven)
        Me.GroupBox8.Controls.Add(Me.RadioButtonEight)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(227, 353)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox8.Size = New System.Drawing.Size(327, 42)
        Me.GroupBox8.TabIndex = 267
        Me.GroupBox8.TabStop = False
        '
        'RadioButtonSeven
        '
        Me.RadioButtonSeven.AutoSize = True
        Me.RadioButtonSeven.Checked = True
        Me.RadioButtonSeven.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButtonSeven.Location = New System.Drawing.Point(11, 16)
        Me.RadioButtonSeven.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RadioButtonSeven.Name = "RadioButtonSeven"
        Me.RadioButtonSeven.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadioButtonSeven.Size = New System.Drawing.Size(170, 21)
        Me.RadioButtonSeven.TabIndex = 11
        Me.RadioButtonSeven.TabStop = True
        Me.RadioButtonSeven.Text = "Ед. измер.: т/м2, т/м3"
        Me.RadioButtonSeven.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButtonSeven.UseVisualStyleBackColor = True
        '
        'RadioButtonEight
        '
        Me.RadioButtonEight.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.RadioButtonEight.AutoSize = True
        Me.RadioButtonEight.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButtonEight.Location = New System.Drawing.Point(221, 16)
        Me.RadioButtonEight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RadioButtonEight.Name = "RadioButtonEight"
        Me.RadioButtonEight.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadioButtonEight.Size = New System.Drawing.Size(100, 21)
        Me.RadioButtonEight.TabIndex = 12
        Me.RadioButtonEight.Text = "кПа, кН/м3"
        Me.RadioButtonEight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButtonEight.UseVisualStyleBackColor = True
        '
        'LoadDataGrid2
        '
        Me.LoadDataGrid2.AllowUserToResizeRows = False
        Me.LoadDataGrid2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LoadDataGrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.LoadDataGrid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Column9, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.Column4, Me.Column6, Me.Column7, Me.Column8, Me.Column10})
        Me.LoadDataGrid2.Location = New System.Drawing.Point(12, 54)
        Me.LoadDataGrid2.Margin = New System.Windows.Forms.Padding(4)
        Me.LoadDataGrid2.MultiSelect = False
        Me.LoadDataGrid2.Name = "LoadDataGrid2"
        Me.LoadDataGrid2.RowHeadersVisible = False
        Me.LoadDataGrid2.RowHeadersWidth = 51
        Me.LoadDataGrid2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.LoadDataGrid2.Size = New System.Drawing.Size(135, 235)
        Me.LoadDataGrid2.TabIndex = 266
        Me.LoadDataGrid2.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn1.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.DataGridViewTextBoxColumn1.HeaderText = "Тип грунта"
        Me.DataGridViewTextBoxColumn1.Items.AddRange(New Object() {"Почвенно-растительный слой", "Пески крупные маловлажные", "Пески крупные влажные", "Пески средней крупности маловлажные", "Пески средней крупности влажные", "Пески мелкие маловлажные", "Пески мелкие влажные", "Пески пылеватые маловлажные", "Пески пылеватые влажные", "Супеси ( IL < 0 )", "Супеси ( 0 <= IL <= 0.25 )", "Супеси ( IL > 0.25 )", "Суглинки ( IL < 0 )", "Суглинки ( 0 <= IL <= 0.25 )", "Суглинки ( 0.25 < IL <= 0.5 )", "Суглинки ( IL > 0.5 )", "Глины ( IL < 0 )", "Глины ( 0 <= IL <= 0.25 )", "Глины ( 0.25 < IL <= 0.5 )", "Глины ( IL > 0.5 )"})
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.Width = 86
        '
        'Column9
        '
        Me.Column9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column9.HeaderText = "Толщина, мм"
        Me.Column9.MinimumWidth = 6
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 123
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn2.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.DataGridViewTextBoxColumn2.HeaderText = "Структура"
        Me.DataGridViewTextBoxColumn2.Items.AddRange(New Object() {"Нарушена", "Ненарушена"})
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.Width = 91
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn3.HeaderText = "СI"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 51
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn4.HeaderText = "СII"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 55
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn5.HeaderText = "ФI, градус"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 105
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column4.HeaderText = "ФII, градус"
        Me.Column4.MinimumWidth = 6
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 109
        '
        'Column6
        '
        Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column6.HeaderText = "YI"
        Me.Column6.MinimumWidth = 6
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 51
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column7.HeaderText = "Е"
        Me.Column7.MinimumWidth = 6
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 47
        '
        'Column8
        '
        Me.Column8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column8.HeaderText = "IL"
        Me.Column8.MinimumWidth = 6
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 50
        '
        'Column10
        '
        Me.Column10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column10.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.Column10.HeaderText = "Плотность"
        Me.Column10.Items.AddRange(New Object() {"Плотный", "Средней плотности", "Рыхлый"})
        Me.Column10.MinimumWidth = 6
        Me.Column10.Name = "Column10"
        Me.Column10.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column10.Width = 116
        '
        'Label33
        '
        Me.Label33.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label33.Location = New System.Drawing.Point(243, 298)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(232, 20)
        Me.Label33.TabIndex = 259
        Me.Label33.Text = "E"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ParameterTextBox28
        '
        Me.ParameterTextBox28.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ParameterTextBox28.Location = New System.Drawing.Point(483, 295)
        Me.ParameterTextBox28.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ParameterTextBox28.Name = "ParameterTextBox28"
        Me.ParameterTextBox28.Size = New System.Drawing.Size(71, 22)
        Me.ParameterTextBox28.TabIndex = 258
        '
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button7.Location = New System.Drawing.Point(323, 20)
        Me.Button7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button7.Name = "Button7"
        Me.Button7.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.Button7.Size = New System.Drawing.Size(231, 30)
        Me.Button7.TabIndex = 257
        Me.Button7.Text = "Многослойное основание"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label32.Location = New System.Drawing.Point(243, 326)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(232, 20)
        Me.Label32.TabIndex = 18
        Me.Label32.Text = "Показатель текучести IL:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label32.Visible = False
        '
        'TextBox32
        '
        Me.TextBox32.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox32.Location = New System.Drawing.Point(483, 324)
        Me.TextBox32.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(71, 22)
        Me.TextBox32.TabIndex = 17
        Me.TextBox32.Visible = False
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(243, 242)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(232, 20)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Угол внутр. трения ФII (градус):"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxEight
        '
        Me.TextBoxEight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxEight.Location = New System.Drawing.Point(483, 240)
        Me.TextBoxEight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxEight.Name = "TextBoxEight"
        Me.TextBoxEight.Size = New System.Drawing.Size(71, 22)
        Me.TextBoxEight.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(243, 186)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(232, 20)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "СII"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxSeven
        '
        Me.TextBoxSeven.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxSeven.Location = New System.Drawing.Point(483, 185)
        Me.TextBoxSeven.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxSeven.Name = "TextBoxSeven"
        Me.TextBoxSeven.Size = New System.Drawing.Size(71, 22)
        Me.TextBoxSeven.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(243, 270)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(232, 20)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "YI"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxThree
        '
        Me.TextBoxThree.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxThree.Location = New System.Drawing.Point(483, 268)
        Me.TextBoxThree.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxThree.Name = "TextBoxThree"
        Me.TextBoxThree.Size = New System.Drawing.Size(71, 22)
        Me.TextBoxThree.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(243, 214)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(232, 20)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Угол внутр. трения ФI (градус):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxTwo
        '
        Me.TextBoxTwo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTwo.Location = New System.Drawing.Point(483, 212)
        Me.TextBoxTwo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxTwo.Name = "TextBoxTwo"
        Me.TextBoxTwo.Size = New System.Drawing.Size(71, 22)
        Me.TextBoxTwo.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(243, 158)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(232, 20)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "СI"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxOne
        '
        Me.TextBoxOne.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxOne.Location = New System.Drawing.Point(483, 156)
        Me.TextBoxOne.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxOne.Name = "TextBoxOne"
        Me.TextBoxOne.Size = New System.Drawing.Size(71, 22)
        Me.TextBoxOne.TabIndex = 5
        '
        'RadioButtonTwo
        '
        Me.RadioButtonTwo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadioButtonTwo.AutoSize = True
        Me.RadioButtonTwo.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButtonTwo.Location = New System.Drawing.Point(328, 119)
        Me.RadioButtonTwo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RadioButtonTwo.Name = "RadioButtonTwo"
        Me.RadioButtonTwo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadioButtonTwo.Size = New System.Drawing.Size(230, 21)
        Me.RadioButtonTwo.TabIndex = 3
        Me.RadioButtonTwo.Text = "Структура грунта ненарушена"
        Me.RadioButtonTwo.UseVisualStyleBackColor = True
        '
        'RadioButtonOne
        '
        Me.RadioButtonOne.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadioButtonOne.AutoSize = True
        Me.RadioButtonOne.Checked = True
        Me.RadioButtonOne.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButtonOne.Location = New System.Drawing.Point(343, 92)
        Me.RadioButtonOne.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RadioButtonOne.Name = "RadioButtonOne"
        Me.RadioButtonOne.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadioButtonOne.Size = New System.Drawing.Size(214, 21)
        Me.RadioButtonOne.TabIndex = 2
        Me.RadioButtonOne.TabStop = True
        Me.RadioButtonOne.Text = "Структура грунта нарушена"
        Me.RadioButtonOne.UseVisualStyleBackColor = True
        '
        'PrimaryComboBox
        '
        Me.PrimaryComboBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrimaryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrimaryComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.PrimaryComboBox.FormattingEnabled = True
        Me.PrimaryComboBox.Items.AddRange(New Object() {"Пески крупные маловлажные", "Пески крупные влажные", "Пески средней крупности маловлажные", "Пески средней крупности влажные", "Пески мелкие маловлажные", "Пески мелкие влажные", "Пески пылеватые маловлажные", "Пески пылеватые влажные", "Супеси ( IL < 0 )", "Супеси ( 0 <= IL <= 0.25 )", "Супеси ( IL > 0.25 )", "Суглинки ( IL < 0 )", "Суглинки ( 0 <= IL <= 0.25 )", "Суглинки ( 0.25 < IL <= 0.5 )", "Суглинки ( IL > 0.5 )", "Глины ( IL < 0 )", "Глины ( 0 <= IL <= 0.25 )", "Глины ( 0.25 < IL <= 0.5 )", "Глины ( IL > 0.5 )"})
        Me.PrimaryComboBox.Location = New System.Drawing.Point(104, 57)
        Me.PrimaryComboBox.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PrimaryComboBox.Name = "PrimaryComboBox"
        Me.PrimaryComboBox.Size = New System.Drawing.Size(448, 24)
        Me.PrimaryComboBox.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(44, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Грунт :"
        '
        'stoyka
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1572, 959)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "stoyka"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Расчет основания стоечной опоры (СП 22.13330.2016 раздел 7)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.PictureBoxTwo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBoxOne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxFive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxFour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxThree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.LoadDataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
