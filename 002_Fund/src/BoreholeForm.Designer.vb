' Конструктор формы skvaj (BoreholeForm): элементы, объявленные в файлах BoreholeForm*.vb.
Partial Friend Class skvaj
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ContentFrame = New System.Windows.Forms.GroupBox()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.Frame10 = New System.Windows.Forms.GroupBox()
		Me.Frame13 = New System.Windows.Forms.GroupBox()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.Frame4 = New System.Windows.Forms.GroupBox()
		Me.Frame5 = New System.Windows.Forms.GroupBox()
		Me.Frame6 = New System.Windows.Forms.GroupBox()
		Me.Frame7 = New System.Windows.Forms.GroupBox()
		Me.Frame8 = New System.Windows.Forms.GroupBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.Label25 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label31 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Text1 = New System.Windows.Forms.TextBox()
		Me.Text10 = New System.Windows.Forms.TextBox()
		Me.Text2 = New System.Windows.Forms.TextBox()
		Me.Text3 = New System.Windows.Forms.TextBox()
		Me.Text4 = New System.Windows.Forms.TextBox()
		Me.Text5 = New System.Windows.Forms.TextBox()
		Me.Text6 = New System.Windows.Forms.TextBox()
		Me.Text7 = New System.Windows.Forms.TextBox()
		Me.Text8 = New System.Windows.Forms.TextBox()
		Me.Text9 = New System.Windows.Forms.TextBox()
		Me.Check1 = New System.Windows.Forms.CheckBox()
		Me.Check2 = New System.Windows.Forms.CheckBox()
		Me.Check4 = New System.Windows.Forms.CheckBox()
		Me.Option1 = New System.Windows.Forms.RadioButton()
		Me.Option2 = New System.Windows.Forms.RadioButton()
		Me.Option3 = New System.Windows.Forms.RadioButton()
		Me.Option5 = New System.Windows.Forms.RadioButton()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.Command1 = New System.Windows.Forms.Button()
		Me.Command10 = New System.Windows.Forms.Button()
		Me.Command2 = New System.Windows.Forms.Button()
		Me.Command3 = New System.Windows.Forms.Button()
		Me.Command4 = New System.Windows.Forms.Button()
		Me.Command6 = New System.Windows.Forms.Button()
		Me.List1 = New System.Windows.Forms.ListBox()
		Me.HeaderPicture = New System.Windows.Forms.PictureBox()
		Me.Image1 = New System.Windows.Forms.PictureBox()
		Me.Image2 = New System.Windows.Forms.PictureBox()
		Me.Image3 = New System.Windows.Forms.PictureBox()
		Me.Image4 = New System.Windows.Forms.PictureBox()
		Me.Image5 = New System.Windows.Forms.PictureBox()
		Me.Image6 = New System.Windows.Forms.PictureBox()
		Me.Image7 = New System.Windows.Forms.PictureBox()
		Me.Image8 = New System.Windows.Forms.PictureBox()
		Me.Image9 = New System.Windows.Forms.PictureBox()
		Me.PictureBox1 = New System.Windows.Forms.PictureBox()
		Me.PictureBox2 = New System.Windows.Forms.PictureBox()
		Me.BackupGrid = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.BackupGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.BaseGrid = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.BaseGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.BoreholeDetailGrid = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.BoreholeDetailGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.BoreholeGrid = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.BoreholeGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.BoreholeLayerGrid = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.BoreholeLayerGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.BoreholeSummaryGrid = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.BoreholeSummaryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.DetailGrid1 = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.DetailGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.DetailGrid4 = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.DetailGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ProgressIndicator = New AxComctlLib.AxProgressBar()
		CType(Me.ProgressIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Cdia1Color = New System.Windows.Forms.ColorDialog()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.SuspendLayout()
		Me.ContentFrame.Location = New System.Drawing.Point(8, 8)
		Me.ContentFrame.Name = "ContentFrame"
		Me.ContentFrame.Size = New System.Drawing.Size(190, 24)
		Me.ContentFrame.Text = "ContentFrame"
		Me.ContentFrame.Visible = False
		Me.Frame1.Location = New System.Drawing.Point(772, 230)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(200, 36)
		Me.Frame1.Text = "Копировать набор в буфер"
		Me.Frame10.Location = New System.Drawing.Point(744, 608)
		Me.Frame10.Name = "Frame10"
		Me.Frame10.Size = New System.Drawing.Size(388, 336)
		Me.Frame10.Text = "Категории разработки грунтов"
		Me.Frame10.Visible = False
		Me.Frame13.Location = New System.Drawing.Point(204, 228)
		Me.Frame13.Name = "Frame13"
		Me.Frame13.Size = New System.Drawing.Size(190, 36)
		Me.Frame13.Text = "Вставить таблицу"
		Me.Frame2.Location = New System.Drawing.Point(980, 230)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(200, 36)
		Me.Frame2.Text = "Вставить набор из буфера"
		Me.Frame3.Location = New System.Drawing.Point(336, 310)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Size = New System.Drawing.Size(400, 270)
		Me.Frame3.Text = "Просадка"
		Me.Frame4.Location = New System.Drawing.Point(8, 310)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Size = New System.Drawing.Size(320, 290)
		Me.Frame4.Text = "Скважины (ввод — двойной щелчок по ячейке)"
		Me.Frame5.Location = New System.Drawing.Point(8, 228)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.Size = New System.Drawing.Size(190, 36)
		Me.Frame5.Text = "Копировать таблицу"
		Me.Frame6.Location = New System.Drawing.Point(744, 310)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.Size = New System.Drawing.Size(388, 290)
		Me.Frame6.Text = "Фундаменты"
		Me.Frame7.Location = New System.Drawing.Point(8, 714)
		Me.Frame7.Name = "Frame7"
		Me.Frame7.Size = New System.Drawing.Size(420, 48)
		Me.Frame7.Text = "Проверка данных"
		Me.Frame7.Visible = False
		Me.Frame8.Location = New System.Drawing.Point(8, 310)
		Me.Frame8.Name = "Frame8"
		Me.Frame8.Size = New System.Drawing.Size(320, 290)
		Me.Frame8.Text = "Состав скважины"
		Me.Frame8.Visible = False
		Me.Label1.Location = New System.Drawing.Point(8, 614)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(330, 16)
		Me.Label1.Text = "Абсолютная отметка, соответствующая 0.000, м:"
		Me.Label10.Location = New System.Drawing.Point(160, 266)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(150, 16)
		Me.Label10.Text = "Удалить скважину"
		Me.Label11.Location = New System.Drawing.Point(6, 266)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(150, 16)
		Me.Label11.Text = "Удалить слой из скважины"
		Me.Label12.Location = New System.Drawing.Point(8, 4)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(700, 16)
		Me.Label12.Text = "Набор грунтовых слоев (ввод и правка — двойной щелчок по ячейке)"
		Me.Label13.Location = New System.Drawing.Point(160, 266)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(150, 16)
		Me.Label13.Text = "Закрыть состав скважины"
		Me.Label14.Location = New System.Drawing.Point(6, 244)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(308, 16)
		Me.Label14.Text = "<> Открыть состав скважины"
		Me.Label15.Location = New System.Drawing.Point(1140, 846)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(242, 16)
		Me.Label15.Text = "Копировать рисунок в буфер"
		Me.Label16.Location = New System.Drawing.Point(8, 210)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(110, 30)
		Me.Label16.Text = "Тип грунта выбранного слоя:"
		Me.Label17.Location = New System.Drawing.Point(8, 810)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(400, 16)
		Me.Label17.Text = "Импорт геологии из текстового файла (*.txt)"
		Me.Label18.Location = New System.Drawing.Point(772, 276)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(200, 16)
		Me.Label18.Text = "Показать таблицы"
		Me.Label19.Location = New System.Drawing.Point(980, 276)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(200, 16)
		Me.Label19.Text = "Показать копии таблиц"
		Me.Label2.Location = New System.Drawing.Point(8, 640)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(330, 16)
		Me.Label2.Text = "УГВ относительно подошвы hw, м (выше +, ниже −):"
		Me.Label20.Location = New System.Drawing.Point(6, 314)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(150, 16)
		Me.Label20.Text = "Закрыть"
		Me.Label21.Location = New System.Drawing.Point(1140, 310)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(242, 16)
		Me.Label21.Text = "Рисунок скважины"
		Me.Label22.Location = New System.Drawing.Point(208, 176)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(190, 24)
		Me.Label22.Text = "Label22"
		Me.Label22.Visible = False
		Me.Label23.Location = New System.Drawing.Point(408, 176)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(190, 24)
		Me.Label23.Text = "Label23"
		Me.Label23.Visible = False
		Me.Label25.Location = New System.Drawing.Point(980, 210)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(200, 16)
		Me.Label25.Text = "Справка по набору слоев"
		Me.Label3.Location = New System.Drawing.Point(216, 668)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(520, 40)
		Me.Label3.Text = ""
		Me.Label3.Visible = False
		Me.Label31.Location = New System.Drawing.Point(286, 840)
		Me.Label31.Name = "Label31"
		Me.Label31.Size = New System.Drawing.Size(200, 16)
		Me.Label31.Text = "Выгрузка"
		Me.Label4.Location = New System.Drawing.Point(6, 244)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(308, 16)
		Me.Label4.Text = "Добавить в скважину слой, выбранный в наборе"
		Me.Label5.Location = New System.Drawing.Point(336, 582)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(400, 20)
		Me.Label5.Text = ""
		Me.Label5.Visible = False
		Me.Label6.Location = New System.Drawing.Point(772, 210)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(200, 16)
		Me.Label6.Text = "Удалить слой из набора"
		Me.Label7.Location = New System.Drawing.Point(356, 20)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(56, 16)
		Me.Label7.Text = "0 %"
		Me.Label8.Location = New System.Drawing.Point(8, 42)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(160, 16)
		Me.Label8.Text = "Количество глубин:"
		Me.Label9.Location = New System.Drawing.Point(6, 266)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(150, 16)
		Me.Label9.Text = "Копировать скважину"
		Me.Text1.Location = New System.Drawing.Point(342, 611)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(80, 20)
		Me.Text10.Location = New System.Drawing.Point(208, 260)
		Me.Text10.Name = "Text10"
		Me.Text10.Size = New System.Drawing.Size(190, 24)
		Me.Text10.Visible = False
		Me.Text2.Location = New System.Drawing.Point(408, 260)
		Me.Text2.Name = "Text2"
		Me.Text2.Size = New System.Drawing.Size(190, 24)
		Me.Text2.Visible = False
		Me.Text3.Location = New System.Drawing.Point(170, 40)
		Me.Text3.Name = "Text3"
		Me.Text3.Size = New System.Drawing.Size(50, 20)
		Me.Text4.Location = New System.Drawing.Point(8, 288)
		Me.Text4.Name = "Text4"
		Me.Text4.Size = New System.Drawing.Size(190, 24)
		Me.Text4.Visible = False
		Me.Text5.Location = New System.Drawing.Point(208, 288)
		Me.Text5.Name = "Text5"
		Me.Text5.Size = New System.Drawing.Size(190, 24)
		Me.Text5.Visible = False
		Me.Text6.Location = New System.Drawing.Point(408, 288)
		Me.Text6.Name = "Text6"
		Me.Text6.Size = New System.Drawing.Size(190, 24)
		Me.Text6.Visible = False
		Me.Text7.Location = New System.Drawing.Point(608, 288)
		Me.Text7.Name = "Text7"
		Me.Text7.Size = New System.Drawing.Size(190, 24)
		Me.Text7.Visible = False
		Me.Text8.Location = New System.Drawing.Point(8, 316)
		Me.Text8.Name = "Text8"
		Me.Text8.Size = New System.Drawing.Size(190, 24)
		Me.Text8.Visible = False
		Me.Text9.Location = New System.Drawing.Point(342, 637)
		Me.Text9.Name = "Text9"
		Me.Text9.Size = New System.Drawing.Size(80, 20)
		Me.Check1.Location = New System.Drawing.Point(1140, 804)
		Me.Check1.Name = "Check1"
		Me.Check1.Size = New System.Drawing.Size(242, 18)
		Me.Check1.Text = "Названия слоев на рисунке"
		Me.Check2.Location = New System.Drawing.Point(1140, 824)
		Me.Check2.Name = "Check2"
		Me.Check2.Size = New System.Drawing.Size(242, 18)
		Me.Check2.Text = "Глубины по просадке на рисунке"
		Me.Check4.Location = New System.Drawing.Point(440, 612)
		Me.Check4.Name = "Check4"
		Me.Check4.Size = New System.Drawing.Size(200, 18)
		Me.Check4.Text = "Грунтовые воды"
		Me.Option1.Location = New System.Drawing.Point(8, 18)
		Me.Option1.Name = "Option1"
		Me.Option1.Size = New System.Drawing.Size(180, 18)
		Me.Option1.Text = "Тип просадочности I"
		Me.Option2.Location = New System.Drawing.Point(194, 18)
		Me.Option2.Name = "Option2"
		Me.Option2.Size = New System.Drawing.Size(180, 18)
		Me.Option2.Text = "Тип просадочности II"
		Me.Option3.Location = New System.Drawing.Point(608, 344)
		Me.Option3.Name = "Option3"
		Me.Option3.Size = New System.Drawing.Size(190, 24)
		Me.Option3.Text = "Option3"
		Me.Option3.Visible = False
		Me.Option5.Location = New System.Drawing.Point(8, 372)
		Me.Option5.Name = "Option5"
		Me.Option5.Size = New System.Drawing.Size(190, 24)
		Me.Option5.Text = "Option5"
		Me.Option5.Visible = False
		Me.Button1.Location = New System.Drawing.Point(1140, 870)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(242, 30)
		Me.Button1.Text = "Глубина сезонного промерзания"
		Me.Command1.Location = New System.Drawing.Point(408, 372)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(190, 24)
		Me.Command1.Text = "Command1"
		Me.Command1.Visible = False
		Me.Command10.Location = New System.Drawing.Point(608, 372)
		Me.Command10.Name = "Command10"
		Me.Command10.Size = New System.Drawing.Size(190, 24)
		Me.Command10.Text = "Command10"
		Me.Command10.Visible = False
		Me.Command2.Location = New System.Drawing.Point(8, 668)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(200, 28)
		Me.Command2.Text = "Проверка данных"
		Me.Command3.Location = New System.Drawing.Point(8, 772)
		Me.Command3.Name = "Command3"
		Me.Command3.Size = New System.Drawing.Size(270, 28)
		Me.Command3.Text = "Сохранить геологию в файл (*.fge)"
		Me.Command4.Location = New System.Drawing.Point(286, 772)
		Me.Command4.Name = "Command4"
		Me.Command4.Size = New System.Drawing.Size(270, 28)
		Me.Command4.Text = "Загрузить геологию из файла (*.fge)"
		Me.Command6.Location = New System.Drawing.Point(8, 834)
		Me.Command6.Name = "Command6"
		Me.Command6.Size = New System.Drawing.Size(270, 28)
		Me.Command6.Text = "Категории разработки грунтов"
		Me.List1.Location = New System.Drawing.Point(120, 208)
		Me.List1.Name = "List1"
		Me.List1.Items.AddRange(New Object() {"Крупнообломочные с песчаным заполнителем и пески, кроме мелких и пылеватых", "Пески мелкие", "Пески пылеватые: маловлажные и влажные", "Пески пылеватые: насыщенные водой", "Пылевато-глинистые, а также крупнообломочные с пылевато-глинистым заполнителем с показателем текучести грунта или заполнителя IL ≤ 0,25", "То же, при 0,25 < IL ≤ 0,5", "То же, при IL > 0,5"})
		Me.List1.Size = New System.Drawing.Size(640, 95)
		Me.HeaderPicture.Location = New System.Drawing.Point(1140, 328)
		Me.HeaderPicture.Name = "HeaderPicture"
		Me.HeaderPicture.Size = New System.Drawing.Size(242, 470)
		Me.Image1.Location = New System.Drawing.Point(4, 14)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(182, 18)
		Me.Image2.Location = New System.Drawing.Point(4, 14)
		Me.Image2.Name = "Image2"
		Me.Image2.Size = New System.Drawing.Size(182, 18)
		Me.Image3.Location = New System.Drawing.Point(4, 14)
		Me.Image3.Name = "Image3"
		Me.Image3.Size = New System.Drawing.Size(192, 18)
		Me.Image4.Location = New System.Drawing.Point(4, 14)
		Me.Image4.Name = "Image4"
		Me.Image4.Size = New System.Drawing.Size(192, 18)
		Me.Image5.Location = New System.Drawing.Point(408, 456)
		Me.Image5.Name = "Image5"
		Me.Image5.Size = New System.Drawing.Size(190, 120)
		Me.Image5.Visible = False
		Me.Image6.Location = New System.Drawing.Point(608, 456)
		Me.Image6.Name = "Image6"
		Me.Image6.Size = New System.Drawing.Size(190, 120)
		Me.Image6.Visible = False
		Me.Image7.Location = New System.Drawing.Point(8, 484)
		Me.Image7.Name = "Image7"
		Me.Image7.Size = New System.Drawing.Size(190, 120)
		Me.Image7.Visible = False
		Me.Image8.Location = New System.Drawing.Point(208, 484)
		Me.Image8.Name = "Image8"
		Me.Image8.Size = New System.Drawing.Size(190, 120)
		Me.Image8.Visible = False
		Me.Image9.Location = New System.Drawing.Point(408, 484)
		Me.Image9.Name = "Image9"
		Me.Image9.Size = New System.Drawing.Size(190, 120)
		Me.Image9.Visible = False
		Me.PictureBox1.Location = New System.Drawing.Point(608, 484)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(190, 120)
		Me.PictureBox1.Visible = False
		Me.PictureBox2.Location = New System.Drawing.Point(8, 512)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(190, 120)
		Me.PictureBox2.Visible = False
		Me.BackupGrid.Location = New System.Drawing.Point(8, 22)
		Me.BackupGrid.Name = "BackupGrid"
		Me.BackupGrid.Size = New System.Drawing.Size(1374, 180)
		Me.BackupGrid.Visible = False
		CType(Me.BackupGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.BackupGrid.Cols = 20
		Me.BackupGrid.FormatString = "№|Наименование грунта|Rгр|E/Ee, т/м2|YII, т/м3|фII, град|cII, т/м2|v|Просадочный|Тип|YI, т/м3|фI, град|cI, т/м2|Цвет|Rc,n|Выветрелость|Esw|psw|Усадка|IL"
		Me.BaseGrid.Location = New System.Drawing.Point(6, 18)
		Me.BaseGrid.Name = "BaseGrid"
		Me.BaseGrid.Size = New System.Drawing.Size(376, 292)
		CType(Me.BaseGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.BaseGrid.Rows = 17
		Me.BaseGrid.Cols = 5
		Me.BaseGrid.FormatString = "Тип грунта|Категория разработки|||"
		Me.BoreholeDetailGrid.Location = New System.Drawing.Point(8, 66)
		Me.BoreholeDetailGrid.Name = "BoreholeDetailGrid"
		Me.BoreholeDetailGrid.Size = New System.Drawing.Size(384, 158)
		Me.BoreholeDetailGrid.Visible = False
		CType(Me.BoreholeDetailGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.BoreholeDetailGrid.Cols = 6
		Me.BoreholeDetailGrid.FormatString = "№|Глубина, м||||"
		Me.BoreholeGrid.Location = New System.Drawing.Point(6, 18)
		Me.BoreholeGrid.Name = "BoreholeGrid"
		Me.BoreholeGrid.Size = New System.Drawing.Size(308, 220)
		CType(Me.BoreholeGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.BoreholeGrid.Cols = 4
		Me.BoreholeGrid.FormatString = "Скважина|Отметка устья, м|УГВ, м|Водоупор, м"
		Me.BoreholeLayerGrid.Location = New System.Drawing.Point(6, 18)
		Me.BoreholeLayerGrid.Name = "BoreholeLayerGrid"
		Me.BoreholeLayerGrid.Size = New System.Drawing.Size(308, 220)
		CType(Me.BoreholeLayerGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.BoreholeLayerGrid.Cols = 2
		Me.BoreholeLayerGrid.FormatString = "ИГЭ|Мощность слоя, мм"
		Me.BoreholeSummaryGrid.Location = New System.Drawing.Point(8, 66)
		Me.BoreholeSummaryGrid.Name = "BoreholeSummaryGrid"
		Me.BoreholeSummaryGrid.Size = New System.Drawing.Size(384, 158)
		CType(Me.BoreholeSummaryGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.BoreholeSummaryGrid.Cols = 6
		Me.BoreholeSummaryGrid.FormatString = "№|Глубина, м||||"
		Me.DetailGrid1.Location = New System.Drawing.Point(8, 22)
		Me.DetailGrid1.Name = "DetailGrid1"
		Me.DetailGrid1.Size = New System.Drawing.Size(1374, 180)
		CType(Me.DetailGrid1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.DetailGrid1.Cols = 20
		Me.DetailGrid1.FormatString = "№|Наименование грунта|Rгр|E/Ee, т/м2|YII, т/м3|фII, град|cII, т/м2|v|Просадочный|Тип|YI, т/м3|фI, град|cI, т/м2|Цвет|Rc,n|Выветрелость|Esw|psw|Усадка|IL"
		Me.DetailGrid4.Location = New System.Drawing.Point(6, 18)
		Me.DetailGrid4.Name = "DetailGrid4"
		Me.DetailGrid4.Size = New System.Drawing.Size(376, 264)
		CType(Me.DetailGrid4, System.ComponentModel.ISupportInitialize).EndInit()
		Me.DetailGrid4.Cols = 4
		Me.DetailGrid4.FormatString = "Марка фундамента|Высота, м|Заглубление, м|Отметка верха, м"
		Me.ProgressIndicator.Location = New System.Drawing.Point(8, 18)
		Me.ProgressIndicator.Name = "ProgressIndicator"
		Me.ProgressIndicator.Size = New System.Drawing.Size(340, 20)
		CType(Me.ProgressIndicator, System.ComponentModel.ISupportInitialize).EndInit()
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoScroll = True
		Me.ClientSize = New System.Drawing.Size(1390, 950)
		Me.Controls.Add(Me.ContentFrame)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame10)
		Me.Frame3.Controls.Add(Me.Frame13)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame4)
		Me.Frame3.Controls.Add(Me.Frame5)
		Me.Controls.Add(Me.Frame6)
		Me.Controls.Add(Me.Frame7)
		Me.Controls.Add(Me.Frame8)
		Me.Controls.Add(Me.Label1)
		Me.Frame4.Controls.Add(Me.Label10)
		Me.Frame8.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.Label12)
		Me.Frame8.Controls.Add(Me.Label13)
		Me.Frame4.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.Label18)
		Me.Controls.Add(Me.Label19)
		Me.Controls.Add(Me.Label2)
		Me.Frame10.Controls.Add(Me.Label20)
		Me.Controls.Add(Me.Label21)
		Me.Controls.Add(Me.Label22)
		Me.Controls.Add(Me.Label23)
		Me.Controls.Add(Me.Label25)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label31)
		Me.Frame8.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label6)
		Me.Frame7.Controls.Add(Me.Label7)
		Me.Frame3.Controls.Add(Me.Label8)
		Me.Frame4.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.Text10)
		Me.Controls.Add(Me.Text2)
		Me.Frame3.Controls.Add(Me.Text3)
		Me.Controls.Add(Me.Text4)
		Me.Controls.Add(Me.Text5)
		Me.Controls.Add(Me.Text6)
		Me.Controls.Add(Me.Text7)
		Me.Controls.Add(Me.Text8)
		Me.Controls.Add(Me.Text9)
		Me.Controls.Add(Me.Check1)
		Me.Controls.Add(Me.Check2)
		Me.Controls.Add(Me.Check4)
		Me.Frame3.Controls.Add(Me.Option1)
		Me.Frame3.Controls.Add(Me.Option2)
		Me.Controls.Add(Me.Option3)
		Me.Controls.Add(Me.Option5)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Command10)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.Command3)
		Me.Controls.Add(Me.Command4)
		Me.Controls.Add(Me.Command6)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me.HeaderPicture)
		Me.Frame5.Controls.Add(Me.Image1)
		Me.Frame13.Controls.Add(Me.Image2)
		Me.Frame2.Controls.Add(Me.Image3)
		Me.Frame1.Controls.Add(Me.Image4)
		Me.Controls.Add(Me.Image5)
		Me.Controls.Add(Me.Image6)
		Me.Controls.Add(Me.Image7)
		Me.Controls.Add(Me.Image8)
		Me.Controls.Add(Me.Image9)
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.PictureBox2)
		Me.Frame10.Controls.Add(Me.BaseGrid)
		Me.Frame3.Controls.Add(Me.BoreholeDetailGrid)
		Me.Frame4.Controls.Add(Me.BoreholeGrid)
		Me.Frame8.Controls.Add(Me.BoreholeLayerGrid)
		Me.Frame3.Controls.Add(Me.BoreholeSummaryGrid)
		Me.Controls.Add(Me.DetailGrid1)
		Me.Controls.Add(Me.BackupGrid)
		Me.Frame6.Controls.Add(Me.DetailGrid4)
		Me.Frame7.Controls.Add(Me.ProgressIndicator)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "skvaj"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Скважины"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
