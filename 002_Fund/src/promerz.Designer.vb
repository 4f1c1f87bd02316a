<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class promerz
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(promerz))
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.ComboBox4 = New System.Windows.Forms.ComboBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.TextBox6 = New System.Windows.Forms.TextBox()
		Me.GroupBox4 = New System.Windows.Forms.GroupBox()
		Me.TextBox5 = New System.Windows.Forms.TextBox()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.ResultBox = New System.Windows.Forms.RichTextBox()
		Me.Text4 = New System.Windows.Forms.TextBox()
		Me.TextBox3 = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.TextBox2 = New System.Windows.Forms.TextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.GroupBox3 = New System.Windows.Forms.GroupBox()
		Me.TextBox7 = New System.Windows.Forms.TextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.TextBox4 = New System.Windows.Forms.TextBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.ComboBox3 = New System.Windows.Forms.ComboBox()
		Me.RadioButton6 = New System.Windows.Forms.RadioButton()
		Me.RadioButton5 = New System.Windows.Forms.RadioButton()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.CheckBox1 = New System.Windows.Forms.CheckBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.ComboBox2 = New System.Windows.Forms.ComboBox()
		Me.ComboBox1 = New System.Windows.Forms.ComboBox()
		Me.RadioButton4 = New System.Windows.Forms.RadioButton()
		Me.RadioButton3 = New System.Windows.Forms.RadioButton()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.BoreholeImage = New System.Windows.Forms.PictureBox()
		Me.TextBox1 = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Text44 = New System.Windows.Forms.TextBox()
		Me._Label1_3 = New System.Windows.Forms.Label()
		Me.RadioButton2 = New System.Windows.Forms.RadioButton()
		Me.RadioButton1 = New System.Windows.Forms.RadioButton()
		Me.Text7 = New System.Windows.Forms.TextBox()
		Me.Text5 = New System.Windows.Forms.TextBox()
		Me.Combo1 = New System.Windows.Forms.ComboBox()
		Me._Label1_10 = New System.Windows.Forms.Label()
		Me._Label1_8 = New System.Windows.Forms.Label()
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.BoreholeImage, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'GroupBox1
		'
		Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox1.Controls.Add(Me.ComboBox4)
		Me.GroupBox1.Controls.Add(Me.Label7)
		Me.GroupBox1.Controls.Add(Me.TextBox6)
		Me.GroupBox1.Controls.Add(Me.GroupBox4)
		Me.GroupBox1.Controls.Add(Me.Text4)
		Me.GroupBox1.Controls.Add(Me.TextBox3)
		Me.GroupBox1.Controls.Add(Me.Label3)
		Me.GroupBox1.Controls.Add(Me.TextBox2)
		Me.GroupBox1.Controls.Add(Me.Label2)
		Me.GroupBox1.Controls.Add(Me.GroupBox3)
		Me.GroupBox1.Controls.Add(Me.GroupBox2)
		Me.GroupBox1.Controls.Add(Me.Frame1)
		Me.GroupBox1.Controls.Add(Me.TextBox1)
		Me.GroupBox1.Controls.Add(Me.Label1)
		Me.GroupBox1.Controls.Add(Me.Text44)
		Me.GroupBox1.Controls.Add(Me._Label1_3)
		Me.GroupBox1.Controls.Add(Me.RadioButton2)
		Me.GroupBox1.Controls.Add(Me.RadioButton1)
		Me.GroupBox1.Controls.Add(Me.Text7)
		Me.GroupBox1.Controls.Add(Me.Text5)
		Me.GroupBox1.Controls.Add(Me.Combo1)
		Me.GroupBox1.Controls.Add(Me._Label1_10)
		Me.GroupBox1.Controls.Add(Me._Label1_8)
		Me.GroupBox1.Location = New System.Drawing.Point(16, 15)
		Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.GroupBox1.Size = New System.Drawing.Size(1567, 700)
		Me.GroupBox1.TabIndex = 0
		Me.GroupBox1.TabStop = False
		'
		'ComboBox4
		'
		Me.ComboBox4.BackColor = System.Drawing.Color.White
		Me.ComboBox4.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox4.Items.AddRange(New Object() {"Архангельск", "Астрахань", "Барнаул", "Белгород", "Бисер", "Верхнеуральск", "Волгоград", "Екатеринбург", "Ивдель", "Иркутск", "Йошкар-Ола", "Калининград", "Калуга", "Кемерово", "Краснодар", "Красноярск", "Кувандык", "Курск", "Липецк", "Магнитогорск", "Майкоп", "Москва", "Нижний Новгород", "Новосибирск", "Омск", "Пенза", "Ростов-на-Дону", "Рязань", "Самара", "Санкт-Петербург", "Сарапул", "Смоленск", "Ставрополь", "Тамбов", "Тверь", "Томск", "Тула", "Тюмень", "Уфа", "Челябинск", "Чита", "Чусовой", "Якутск", "Янаул"})
		Me.ComboBox4.Location = New System.Drawing.Point(283, 197)
		Me.ComboBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.ComboBox4.Name = "ComboBox4"
		Me.ComboBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox4.Size = New System.Drawing.Size(168, 24)
		Me.ComboBox4.Sorted = True
		Me.ComboBox4.TabIndex = 56
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(125, 62)
		Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(229, 16)
		Me.Label7.TabIndex = 55
		Me.Label7.Text = "Среднегодовая температура,°C :"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'TextBox6
		'
		Me.TextBox6.AcceptsReturn = True
		Me.TextBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.TextBox6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBox6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.TextBox6.ForeColor = System.Drawing.Color.Black
		Me.TextBox6.Location = New System.Drawing.Point(371, 58)
		Me.TextBox6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.TextBox6.MaxLength = 0
		Me.TextBox6.Name = "TextBox6"
		Me.TextBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBox6.Size = New System.Drawing.Size(79, 23)
		Me.TextBox6.TabIndex = 54
		'
		'GroupBox4
		'
		Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox4.Controls.Add(Me.TextBox5)
		Me.GroupBox4.Controls.Add(Me.Button1)
		Me.GroupBox4.Controls.Add(Me.Label6)
		Me.GroupBox4.Controls.Add(Me.ResultBox)
		Me.GroupBox4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.GroupBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.GroupBox4.Location = New System.Drawing.Point(717, 20)
		Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox4.Size = New System.Drawing.Size(841, 665)
		Me.GroupBox4.TabIndex = 53
		Me.GroupBox4.TabStop = False
		Me.GroupBox4.Text = "Расчет"
		'
		'TextBox5
		'
		Me.TextBox5.AcceptsReturn = True
		Me.TextBox5.BackColor = System.Drawing.Color.WhiteSmoke
		Me.TextBox5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBox5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.TextBox5.ForeColor = System.Drawing.Color.Black
		Me.TextBox5.Location = New System.Drawing.Point(409, 348)
		Me.TextBox5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.TextBox5.MaxLength = 0
		Me.TextBox5.Name = "TextBox5"
		Me.TextBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBox5.Size = New System.Drawing.Size(56, 23)
		Me.TextBox5.TabIndex = 46
		Me.TextBox5.Visible = False
		'
		'Button1
		'
		Me.Button1.BackColor = System.Drawing.Color.LightSkyBlue
		Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Button1.ForeColor = System.Drawing.Color.Black
		Me.Button1.Location = New System.Drawing.Point(144, 612)
		Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(553, 43)
		Me.Button1.TabIndex = 1
		Me.Button1.Text = "Расчет промерзания и проверка глубины заложения фундамента"
		Me.Button1.UseVisualStyleBackColor = False
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(37, 352)
		Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(354, 16)
		Me.Label6.TabIndex = 47
		Me.Label6.Text = "Относительная отметка низа обратной засыпки, м :"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label6.Visible = False
		'
		'ResultBox
		'
		Me.ResultBox.Location = New System.Drawing.Point(8, 23)
		Me.ResultBox.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.ResultBox.Name = "ResultBox"
		Me.ResultBox.Size = New System.Drawing.Size(824, 582)
		Me.ResultBox.TabIndex = 0
		Me.ResultBox.Text = ""
		'
		'Text4
		'
		Me.Text4.AcceptsReturn = True
		Me.Text4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text4.ForeColor = System.Drawing.Color.Black
		Me.Text4.Location = New System.Drawing.Point(51, 82)
		Me.Text4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.Text4.MaxLength = 0
		Me.Text4.Name = "Text4"
		Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text4.Size = New System.Drawing.Size(65, 23)
		Me.Text4.TabIndex = 52
		Me.Text4.Visible = False
		'
		'TextBox3
		'
		Me.TextBox3.AcceptsReturn = True
		Me.TextBox3.BackColor = System.Drawing.Color.WhiteSmoke
		Me.TextBox3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBox3.Enabled = False
		Me.TextBox3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.TextBox3.ForeColor = System.Drawing.Color.Black
		Me.TextBox3.Location = New System.Drawing.Point(368, 668)
		Me.TextBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.TextBox3.MaxLength = 0
		Me.TextBox3.Name = "TextBox3"
		Me.TextBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBox3.Size = New System.Drawing.Size(73, 23)
		Me.TextBox3.TabIndex = 50
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Enabled = False
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 654)
		Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(355, 39)
		Me.Label3.TabIndex = 51
		Me.Label3.Text = "Расстояние от внешней грани стены до края фундамента, мм :"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'TextBox2
		'
		Me.TextBox2.AcceptsReturn = True
		Me.TextBox2.BackColor = System.Drawing.Color.Pink
		Me.TextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBox2.Enabled = False
		Me.TextBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.TextBox2.ForeColor = System.Drawing.Color.Black
		Me.TextBox2.Location = New System.Drawing.Point(368, 620)
		Me.TextBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.TextBox2.MaxLength = 0
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBox2.Size = New System.Drawing.Size(73, 23)
		Me.TextBox2.TabIndex = 48
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Enabled = False
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 592)
		Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(355, 53)
		Me.Label2.TabIndex = 49
		Me.Label2.Text = "Расчетная среднесуточная температуре воздуха в помещении, примыкающем к наружным " & _
    "фундаментам,°C :"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'GroupBox3
		'
		Me.GroupBox3.Controls.Add(Me.TextBox7)
		Me.GroupBox3.Controls.Add(Me.Label8)
		Me.GroupBox3.Controls.Add(Me.TextBox4)
		Me.GroupBox3.Controls.Add(Me.Label4)
		Me.GroupBox3.Controls.Add(Me.ComboBox3)
		Me.GroupBox3.Controls.Add(Me.RadioButton6)
		Me.GroupBox3.Controls.Add(Me.RadioButton5)
		Me.GroupBox3.Location = New System.Drawing.Point(8, 437)
		Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.GroupBox3.Size = New System.Drawing.Size(443, 151)
		Me.GroupBox3.TabIndex = 47
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "Тип сооружения и его особенности"
		'
		'TextBox7
		'
		Me.TextBox7.AcceptsReturn = True
		Me.TextBox7.BackColor = System.Drawing.Color.WhiteSmoke
		Me.TextBox7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBox7.Enabled = False
		Me.TextBox7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.TextBox7.ForeColor = System.Drawing.Color.Black
		Me.TextBox7.Location = New System.Drawing.Point(360, 119)
		Me.TextBox7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.TextBox7.MaxLength = 0
		Me.TextBox7.Name = "TextBox7"
		Me.TextBox7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBox7.Size = New System.Drawing.Size(73, 23)
		Me.TextBox7.TabIndex = 45
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Enabled = False
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(16, 123)
		Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(325, 16)
		Me.Label8.TabIndex = 46
		Me.Label8.Text = "Относительная отметка низа пола подвала, м :"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'TextBox4
		'
		Me.TextBox4.AcceptsReturn = True
		Me.TextBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.TextBox4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBox4.Enabled = False
		Me.TextBox4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.TextBox4.ForeColor = System.Drawing.Color.Black
		Me.TextBox4.Location = New System.Drawing.Point(360, 92)
		Me.TextBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.TextBox4.MaxLength = 0
		Me.TextBox4.Name = "TextBox4"
		Me.TextBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBox4.Size = New System.Drawing.Size(75, 23)
		Me.TextBox4.TabIndex = 43
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Enabled = False
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(4, 81)
		Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(348, 39)
		Me.Label4.TabIndex = 44
		Me.Label4.Text = "Сумма абсолютных значений среднемесячных отрицательных температур в подвале за год" & _
    ",°C :"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'ComboBox3
		'
		Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox3.Enabled = False
		Me.ComboBox3.FormattingEnabled = True
		Me.ComboBox3.Items.AddRange(New Object() {"Без подвала с полами, устраиваемыми по грунту", "Без подвала с полами, устраиваемыми на лагах по грунту", "Без подвала с полами, устраиваемыми по утепленному цокольному перекрытию", "С подвалом или техническим подпольем (отапливаемый)", "С подвалом или техническим подпольем (неотапливаемый) с отрицательной среднезимней " & _
            "температурой"})
		Me.ComboBox3.Location = New System.Drawing.Point(19, 52)
		Me.ComboBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.ComboBox3.Name = "ComboBox3"
		Me.ComboBox3.Size = New System.Drawing.Size(415, 24)
		Me.ComboBox3.TabIndex = 41
		'
		'RadioButton6
		'
		Me.RadioButton6.AutoSize = True
		Me.RadioButton6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.RadioButton6.Checked = True
		Me.RadioButton6.Font = New System.Drawing.Font("Arial", 8.25!)
		Me.RadioButton6.Location = New System.Drawing.Point(239, 23)
		Me.RadioButton6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.RadioButton6.Name = "RadioButton6"
		Me.RadioButton6.Size = New System.Drawing.Size(142, 20)
		Me.RadioButton6.TabIndex = 38
		Me.RadioButton6.TabStop = True
		Me.RadioButton6.Text = "Неотапливаемое"
		Me.RadioButton6.UseVisualStyleBackColor = True
		'
		'RadioButton5
		'
		Me.RadioButton5.AutoSize = True
		Me.RadioButton5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.RadioButton5.Font = New System.Drawing.Font("Arial", 8.25!)
		Me.RadioButton5.Location = New System.Drawing.Point(43, 23)
		Me.RadioButton5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.RadioButton5.Name = "RadioButton5"
		Me.RadioButton5.Size = New System.Drawing.Size(128, 20)
		Me.RadioButton5.TabIndex = 37
		Me.RadioButton5.Text = "Отапливаемое"
		Me.RadioButton5.UseVisualStyleBackColor = True
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.CheckBox1)
		Me.GroupBox2.Controls.Add(Me.Label5)
		Me.GroupBox2.Controls.Add(Me.ComboBox2)
		Me.GroupBox2.Controls.Add(Me.ComboBox1)
		Me.GroupBox2.Controls.Add(Me.RadioButton4)
		Me.GroupBox2.Controls.Add(Me.RadioButton3)
		Me.GroupBox2.Location = New System.Drawing.Point(8, 223)
		Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.GroupBox2.Size = New System.Drawing.Size(444, 203)
		Me.GroupBox2.TabIndex = 46
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Грунт"
		'
		'CheckBox1
		'
		Me.CheckBox1.AutoSize = True
		Me.CheckBox1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckBox1.Font = New System.Drawing.Font("Arial", 8.25!)
		Me.CheckBox1.Location = New System.Drawing.Point(27, 113)
		Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.CheckBox1.Name = "CheckBox1"
		Me.CheckBox1.Size = New System.Drawing.Size(370, 20)
		Me.CheckBox1.TabIndex = 46
		Me.CheckBox1.Text = "Грунт типов 5,6,7 принять как пылевато-глинистый"
		Me.CheckBox1.UseVisualStyleBackColor = True
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!)
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(57, 149)
		Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(287, 16)
		Me.Label5.TabIndex = 45
		Me.Label5.Text = "Материал засыпки выше устья скважины :"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'ComboBox2
		'
		Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox2.Enabled = False
		Me.ComboBox2.FormattingEnabled = True
		Me.ComboBox2.Items.AddRange(New Object() {"Суглинок или глина с показателем текучести IL >= 0.25", "Суглинок или глина с показателем текучести IL < 0.25", "Супеси, пески мелкие и пылеватые", "Пески гравелистые, крупные и средней крупности ", "Крупнообломочный грунт", "Супесь с показателем текучести IL < 0", "Супесь с показателем текучести IL >= 0"})
		Me.ComboBox2.Location = New System.Drawing.Point(19, 170)
		Me.ComboBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.ComboBox2.Name = "ComboBox2"
		Me.ComboBox2.Size = New System.Drawing.Size(416, 24)
		Me.ComboBox2.TabIndex = 40
		'
		'ComboBox1
		'
		Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox1.Enabled = False
		Me.ComboBox1.FormattingEnabled = True
		Me.ComboBox1.Items.AddRange(New Object() {"Суглинок или глина с показателем текучести IL >= 0.25", "Суглинок или глина с показателем текучести IL < 0.25", "Супеси, пески мелкие и пылеватые", "Пески гравелистые, крупные и средней крупности ", "Крупнообломочный грунт", "Супесь с показателем текучести IL < 0", "Супесь с показателем текучести IL >= 0"})
		Me.ComboBox1.Location = New System.Drawing.Point(19, 80)
		Me.ComboBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.ComboBox1.Name = "ComboBox1"
		Me.ComboBox1.Size = New System.Drawing.Size(416, 24)
		Me.ComboBox1.TabIndex = 38
		'
		'RadioButton4
		'
		Me.RadioButton4.AutoSize = True
		Me.RadioButton4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.RadioButton4.Font = New System.Drawing.Font("Arial", 8.25!)
		Me.RadioButton4.Location = New System.Drawing.Point(135, 53)
		Me.RadioButton4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.RadioButton4.Name = "RadioButton4"
		Me.RadioButton4.Size = New System.Drawing.Size(269, 20)
		Me.RadioButton4.TabIndex = 37
		Me.RadioButton4.Text = "Задать материал обратной засыпки"
		Me.RadioButton4.UseVisualStyleBackColor = True
		'
		'RadioButton3
		'
		Me.RadioButton3.AutoSize = True
		Me.RadioButton3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.RadioButton3.Checked = True
		Me.RadioButton3.Font = New System.Drawing.Font("Arial", 8.25!)
		Me.RadioButton3.Location = New System.Drawing.Point(73, 23)
		Me.RadioButton3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.RadioButton3.Name = "RadioButton3"
		Me.RadioButton3.Size = New System.Drawing.Size(324, 20)
		Me.RadioButton3.TabIndex = 36
		Me.RadioButton3.TabStop = True
		Me.RadioButton3.Text = "Грунты выше подошвы принять по скважине"
		Me.RadioButton3.UseVisualStyleBackColor = True
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.BoreholeImage)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Frame1.Location = New System.Drawing.Point(460, 20)
		Me.Frame1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(249, 665)
		Me.Frame1.TabIndex = 45
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Скважина"
		'
		'BoreholeImage
		'
		Me.BoreholeImage.BackColor = System.Drawing.Color.White
		Me.BoreholeImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.BoreholeImage.Cursor = System.Windows.Forms.Cursors.Default
		Me.BoreholeImage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BoreholeImage.Location = New System.Drawing.Point(12, 22)
		Me.BoreholeImage.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.BoreholeImage.Name = "BoreholeImage"
		Me.BoreholeImage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BoreholeImage.Size = New System.Drawing.Size(224, 632)
		Me.BoreholeImage.TabIndex = 53
		Me.BoreholeImage.TabStop = False
		'
		'TextBox1
		'
		Me.TextBox1.AcceptsReturn = True
		Me.TextBox1.BackColor = System.Drawing.Color.WhiteSmoke
		Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.TextBox1.ForeColor = System.Drawing.Color.Black
		Me.TextBox1.Location = New System.Drawing.Point(211, 198)
		Me.TextBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.TextBox1.MaxLength = 0
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBox1.Size = New System.Drawing.Size(63, 23)
		Me.TextBox1.TabIndex = 43
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(12, 202)
		Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(184, 16)
		Me.Label1.TabIndex = 44
		Me.Label1.Text = "Отн. отм. поверхности, м :"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Text44
		'
		Me.Text44.AcceptsReturn = True
		Me.Text44.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Text44.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text44.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text44.ForeColor = System.Drawing.Color.Black
		Me.Text44.Location = New System.Drawing.Point(371, 31)
		Me.Text44.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.Text44.MaxLength = 0
		Me.Text44.Name = "Text44"
		Me.Text44.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text44.Size = New System.Drawing.Size(79, 23)
		Me.Text44.TabIndex = 41
		'
		'_Label1_3
		'
		Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label1_3.Location = New System.Drawing.Point(23, 20)
		Me._Label1_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Label1_3.Name = "_Label1_3"
		Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_3.Size = New System.Drawing.Size(340, 39)
		Me._Label1_3.TabIndex = 42
		Me._Label1_3.Text = "Сумма абсолютных значений среднемесячных отрицательных температур за год,°C :"
		Me._Label1_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'RadioButton2
		'
		Me.RadioButton2.AutoSize = True
		Me.RadioButton2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.RadioButton2.Checked = True
		Me.RadioButton2.Font = New System.Drawing.Font("Arial", 8.25!)
		Me.RadioButton2.Location = New System.Drawing.Point(92, 170)
		Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.RadioButton2.Name = "RadioButton2"
		Me.RadioButton2.Size = New System.Drawing.Size(323, 20)
		Me.RadioButton2.TabIndex = 36
		Me.RadioButton2.TabStop = True
		Me.RadioButton2.Text = "Расчет от заданной относительной отметки"
		Me.RadioButton2.UseVisualStyleBackColor = True
		'
		'RadioButton1
		'
		Me.RadioButton1.AutoSize = True
		Me.RadioButton1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.RadioButton1.Font = New System.Drawing.Font("Arial", 8.25!)
		Me.RadioButton1.Location = New System.Drawing.Point(211, 142)
		Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.RadioButton1.Name = "RadioButton1"
		Me.RadioButton1.Size = New System.Drawing.Size(202, 20)
		Me.RadioButton1.TabIndex = 35
		Me.RadioButton1.Text = "Расчет от устья скважины"
		Me.RadioButton1.UseVisualStyleBackColor = True
		'
		'Text7
		'
		Me.Text7.AcceptsReturn = True
		Me.Text7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Text7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text7.ForeColor = System.Drawing.Color.Black
		Me.Text7.Location = New System.Drawing.Point(27, 118)
		Me.Text7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.Text7.MaxLength = 0
		Me.Text7.Name = "Text7"
		Me.Text7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text7.Size = New System.Drawing.Size(52, 23)
		Me.Text7.TabIndex = 33
		Me.Text7.Visible = False
		'
		'Text5
		'
		Me.Text5.AcceptsReturn = True
		Me.Text5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Text5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text5.ForeColor = System.Drawing.Color.Black
		Me.Text5.Location = New System.Drawing.Point(31, 148)
		Me.Text5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.Text5.MaxLength = 0
		Me.Text5.Name = "Text5"
		Me.Text5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text5.Size = New System.Drawing.Size(52, 23)
		Me.Text5.TabIndex = 34
		Me.Text5.Visible = False
		'
		'Combo1
		'
		Me.Combo1.BackColor = System.Drawing.Color.White
		Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.Items.AddRange(New Object() {"Архангельск", "Астрахань", "Барнаул", "Белгород", "Бисер", "Верхнеуральск", "Владивосток", "Волгоград", "Выкса", "Екатеринбург", "Елабуга", "Ивдель", "Иркутск", "Йошкар-Ола", "Калининград", "Калуга", "Кемерово", "Краснодар", "Красноярск", "Кувандык", "Курск", "Липецк", "Магнитогорск", "Майкоп", "Москва", "Нижний Новгород", "Новосибирск", "Омск", "Пенза", "Пермь", "Петропавловск-Камчатский", "Ростов-на-Дону", "Рязань", "Самара", "Санкт-Петербург", "Сарапул", "Смоленск", "Сочи", "Ставрополь", "Тамбов", "Тверь", "Томск", "Тула", "Тюмень", "Уфа", "Чебоксары", "Челябинск", "Чита", "Чусовой", "Южно-Сахалинск", "Якутск", "Янаул", "Ярославль"})
		Me.Combo1.Location = New System.Drawing.Point(247, 86)
		Me.Combo1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo1.Size = New System.Drawing.Size(203, 24)
		Me.Combo1.Sorted = True
		Me.Combo1.TabIndex = 29
		'
		'_Label1_10
		'
		Me._Label1_10.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label1_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label1_10.Location = New System.Drawing.Point(79, 90)
		Me._Label1_10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Label1_10.Name = "_Label1_10"
		Me._Label1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_10.Size = New System.Drawing.Size(164, 21)
		Me._Label1_10.TabIndex = 31
		Me._Label1_10.Text = "Город: "
		Me._Label1_10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label1_8
		'
		Me._Label1_8.AutoSize = True
		Me._Label1_8.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label1_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._Label1_8.Location = New System.Drawing.Point(79, 118)
		Me._Label1_8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Label1_8.Name = "_Label1_8"
		Me._Label1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_8.Size = New System.Drawing.Size(350, 16)
		Me._Label1_8.TabIndex = 30
		Me._Label1_8.Text = "Данные по городам приняты по СП 131.13330.2025"
		Me._Label1_8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'promerz
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(1599, 730)
		Me.Controls.Add(Me.GroupBox1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "promerz"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Глубина сезонного промерзания"
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.GroupBox4.ResumeLayout(False)
		Me.GroupBox4.PerformLayout()
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		CType(Me.BoreholeImage, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents _Label1_10 As System.Windows.Forms.Label
	Public WithEvents _Label1_8 As System.Windows.Forms.Label
	Public WithEvents Text7 As System.Windows.Forms.TextBox
	Public WithEvents Text5 As System.Windows.Forms.TextBox
	Public WithEvents Text44 As System.Windows.Forms.TextBox
	Public WithEvents _Label1_3 As System.Windows.Forms.Label
	Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents BoreholeImage As System.Windows.Forms.PictureBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
	Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
	Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
	Public WithEvents TextBox2 As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
	Public WithEvents TextBox3 As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents TextBox4 As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents ResultBox As System.Windows.Forms.RichTextBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Public WithEvents TextBox5 As System.Windows.Forms.TextBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
	Public WithEvents TextBox6 As System.Windows.Forms.TextBox
	Public WithEvents TextBox1 As System.Windows.Forms.TextBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents TextBox7 As System.Windows.Forms.TextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents ComboBox4 As System.Windows.Forms.ComboBox
#End Region 
End Class
