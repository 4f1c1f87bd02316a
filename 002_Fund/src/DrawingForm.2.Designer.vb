Partial Friend Class aut
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(aut))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Command27 = New System.Windows.Forms.Button()
        Me._Text1_21 = New System.Windows.Forms.TextBox()
        Me._Text1_20 = New System.Windows.Forms.TextBox()
        Me._Text1_19 = New System.Windows.Forms.TextBox()
        Me._Text1_18 = New System.Windows.Forms.TextBox()
        Me._Text1_17 = New System.Windows.Forms.TextBox()
        Me._Text1_16 = New System.Windows.Forms.TextBox()
        Me._Text1_15 = New System.Windows.Forms.TextBox()
        Me._Text1_11 = New System.Windows.Forms.TextBox()
        Me._Text1_10 = New System.Windows.Forms.TextBox()
        Me._Text1_9 = New System.Windows.Forms.TextBox()
        Me._Text1_22 = New System.Windows.Forms.TextBox()
        Me.Command24 = New System.Windows.Forms.Button()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Command14 = New System.Windows.Forms.Button()
        Me.Command12 = New System.Windows.Forms.Button()
        Me.Command6 = New System.Windows.Forms.Button()
        Me._Text1_8 = New System.Windows.Forms.TextBox()
        Me._Command200_0 = New System.Windows.Forms.Button()
        Me._Command200_2 = New System.Windows.Forms.Button()
        Me._Command200_1 = New System.Windows.Forms.Button()
        Me._Text1_12 = New System.Windows.Forms.TextBox()
        Me.Command20 = New System.Windows.Forms.Button()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Command18 = New System.Windows.Forms.Button()
        Me.Command17 = New System.Windows.Forms.Button()
        Me.Command16 = New System.Windows.Forms.Button()
        Me.Command15 = New System.Windows.Forms.Button()
        Me._Text1_7 = New System.Windows.Forms.TextBox()
        Me._Text1_6 = New System.Windows.Forms.TextBox()
        Me.Command10 = New System.Windows.Forms.Button()
        Me.Command9 = New System.Windows.Forms.Button()
        Me.Command8 = New System.Windows.Forms.Button()
        Me.Command7 = New System.Windows.Forms.Button()
        Me._Text1_5 = New System.Windows.Forms.TextBox()
        Me._Text1_4 = New System.Windows.Forms.TextBox()
        Me._Text1_3 = New System.Windows.Forms.TextBox()
        Me._Text1_2 = New System.Windows.Forms.TextBox()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me._Text1_1 = New System.Windows.Forms.TextBox()
        Me.Combo7 = New System.Windows.Forms.ComboBox()
        Me.Combo6 = New System.Windows.Forms.ComboBox()
        Me.Combo5 = New System.Windows.Forms.ComboBox()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me.Command11 = New System.Windows.Forms.Button()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Command23 = New System.Windows.Forms.Button()
        Me.Command22 = New System.Windows.Forms.Button()
        Me.Command21 = New System.Windows.Forms.Button()
        Me._Text1_0 = New System.Windows.Forms.TextBox()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Command5 = New System.Windows.Forms.Button()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command13 = New System.Windows.Forms.Button()
        Me.Command19 = New System.Windows.Forms.Button()
        Me.Combo8 = New System.Windows.Forms.ComboBox()
        Me.Check5 = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me._Text2_4 = New System.Windows.Forms.TextBox()
        Me._Text2_3 = New System.Windows.Forms.TextBox()
        Me.ResultBox = New System.Windows.Forms.RichTextBox()
        Me._Text2_2 = New System.Windows.Forms.TextBox()
        Me._Text2_1 = New System.Windows.Forms.TextBox()
        Me._Text2_0 = New System.Windows.Forms.TextBox()
        Me.Frame9 = New System.Windows.Forms.GroupBox()
        Me.Image2 = New System.Windows.Forms.PictureBox()
        Me.Image3 = New System.Windows.Forms.PictureBox()
        Me.Option5 = New System.Windows.Forms.RadioButton()
        Me.Option6 = New System.Windows.Forms.RadioButton()
        Me._Label27_4 = New System.Windows.Forms.Label()
        Me._Label27_3 = New System.Windows.Forms.Label()
        Me._Label27_2 = New System.Windows.Forms.Label()
        Me._Label27_1 = New System.Windows.Forms.Label()
        Me._Label27_0 = New System.Windows.Forms.Label()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.Command26 = New System.Windows.Forms.Button()
        Me.Check4 = New System.Windows.Forms.CheckBox()
        Me.Command25 = New System.Windows.Forms.Button()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.Option4 = New System.Windows.Forms.RadioButton()
        Me.Option3 = New System.Windows.Forms.RadioButton()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New AxComctlLib.AxProgressBar()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me._Text1_14 = New System.Windows.Forms.TextBox()
        Me._Text1_13 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.SysInfo1 = New AxSysInfoLib.AxSysInfo()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.getfileOpen = New System.Windows.Forms.OpenFileDialog()
        Me.getfileSave = New System.Windows.Forms.SaveFileDialog()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Command200 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.Label27 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Text1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Text2 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.MenuItemsPrimary = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.BoltItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemsSecondary = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.BoltOption1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltOption2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltOption3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltOption4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltOption5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltOption6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltOption7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltOption8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltOption9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltOption10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltOption11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltOption12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltOption13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltOption14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltOption15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltOption16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuArrayOne = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.ArchiveItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchiveItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchiveItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchiveItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchiveItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemsExtra = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.ButtonItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemsSpecial = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.SortItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemsExit = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.ExtraItem0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtraItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtraItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtraItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtraItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemNo = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorOne = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemOt = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSok = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorTwo = New System.Windows.Forms.ToolStripSeparator()
        Me.m_loadbolt = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_savebolt = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoltSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BasketItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.bolt_ = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BasketSubItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stali = New System.Windows.Forms.ToolStripMenuItem()
        Me.Option245MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Option255MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Option355MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_kategor = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_nastr = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_betpod = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_podl_30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_podl_35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_podl_40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_podg_tol = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArmItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReinforcementSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.UtilMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Separator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_shhom = New System.Windows.Forms.ToolStripMenuItem()
        Me.StirrupSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.RoundToStepMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HomeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrostWaterMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilterItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.FileOpenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowCascadeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.FileExitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowTileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Frame3.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame9.SuspendLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame6.SuspendLayout()
        CType(Me.ProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame5.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame7.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.SysInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame4.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.Command200, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuItemsPrimary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuItemsSecondary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuArrayOne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuItemsExtra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuItemsSpecial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuItemsExit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Command27
        '
        Me.Command27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command27.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command27.Location = New System.Drawing.Point(345, 11)
        Me.Command27.Name = "Command27"
        Me.Command27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command27.Size = New System.Drawing.Size(80, 25)
        Me.Command27.TabIndex = 113
        Me.Command27.Text = "Расчет"
        Me.ToolTip1.SetToolTip(Me.Command27, "рисовать с учетом предыдущих по списку фундаментов")
        Me.Command27.UseVisualStyleBackColor = False
        '
        '_Text1_21
        '
        Me._Text1_21.AcceptsReturn = True
        Me._Text1_21.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_21.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_21, CType(21, Short))
        Me._Text1_21.Location = New System.Drawing.Point(218, 77)
        Me._Text1_21.MaxLength = 0
        Me._Text1_21.Name = "_Text1_21"
        Me._Text1_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_21.Size = New System.Drawing.Size(80, 23)
        Me._Text1_21.TabIndex = 84
        Me._Text1_21.Text = "0/Ц.О./ось"
        Me.ToolTip1.SetToolTip(Me._Text1_21, "привязка оси фундамента к цифровой оси /номер оси /выноска")
        Me._Text1_21.Visible = False
        '
        '_Text1_20
        '
        Me._Text1_20.AcceptsReturn = True
        Me._Text1_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text1_20.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_20, CType(20, Short))
        Me._Text1_20.Location = New System.Drawing.Point(96, 82)
        Me._Text1_20.MaxLength = 6
        Me._Text1_20.Name = "_Text1_20"
        Me._Text1_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_20.Size = New System.Drawing.Size(73, 23)
        Me._Text1_20.TabIndex = 74
        Me.ToolTip1.SetToolTip(Me._Text1_20, "смещение оси упора, мм")
        '
        '_Text1_19
        '
        Me._Text1_19.AcceptsReturn = True
        Me._Text1_19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_19.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_19, CType(19, Short))
        Me._Text1_19.Location = New System.Drawing.Point(37, 78)
        Me._Text1_19.MaxLength = 10
        Me._Text1_19.Name = "_Text1_19"
        Me._Text1_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_19.Size = New System.Drawing.Size(53, 23)
        Me._Text1_19.TabIndex = 73
        Me._Text1_19.Text = "0"
        Me.ToolTip1.SetToolTip(Me._Text1_19, "отметка подошвы фундамента, м")
        '
        '_Text1_18
        '
        Me._Text1_18.AcceptsReturn = True
        Me._Text1_18.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_18.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_18, CType(18, Short))
        Me._Text1_18.Location = New System.Drawing.Point(218, 77)
        Me._Text1_18.MaxLength = 0
        Me._Text1_18.Name = "_Text1_18"
        Me._Text1_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_18.Size = New System.Drawing.Size(80, 23)
        Me._Text1_18.TabIndex = 71
        Me._Text1_18.Text = "0/Ц.О./ось"
        Me.ToolTip1.SetToolTip(Me._Text1_18, "привязка оси фундамента к цифровой оси /номер оси /выноска")
        '
        '_Text1_17
        '
        Me._Text1_17.AcceptsReturn = True
        Me._Text1_17.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_17, CType(17, Short))
        Me._Text1_17.Location = New System.Drawing.Point(201, 54)
        Me._Text1_17.MaxLength = 5
        Me._Text1_17.Name = "_Text1_17"
        Me._Text1_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_17.Size = New System.Drawing.Size(97, 23)
        Me._Text1_17.TabIndex = 66
        Me._Text1_17.Text = "0"
        Me.ToolTip1.SetToolTip(Me._Text1_17, "положение разреза")
        '
        '_Text1_16
        '
        Me._Text1_16.AcceptsReturn = True
        Me._Text1_16.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_16, CType(16, Short))
        Me._Text1_16.Location = New System.Drawing.Point(201, 32)
        Me._Text1_16.MaxLength = 5
        Me._Text1_16.Name = "_Text1_16"
        Me._Text1_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_16.Size = New System.Drawing.Size(25, 23)
        Me._Text1_16.TabIndex = 63
        Me._Text1_16.Text = "1"
        Me.ToolTip1.SetToolTip(Me._Text1_16, "начальное значение при проставлении выносок")
        '
        '_Text1_15
        '
        Me._Text1_15.AcceptsReturn = True
        Me._Text1_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_15, CType(15, Short))
        Me._Text1_15.Location = New System.Drawing.Point(201, 10)
        Me._Text1_15.MaxLength = 0
        Me._Text1_15.Name = "_Text1_15"
        Me._Text1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_15.Size = New System.Drawing.Size(79, 23)
        Me._Text1_15.TabIndex = 62
        Me._Text1_15.Text = "50/10"
        Me.ToolTip1.SetToolTip(Me._Text1_15, "масштаб видового окна для фундамента/подколонника ")
        '
        '_Text1_11
        '
        Me._Text1_11.AcceptsReturn = True
        Me._Text1_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text1_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_11, CType(11, Short))
        Me._Text1_11.Location = New System.Drawing.Point(45, 61)
        Me._Text1_11.MaxLength = 0
        Me._Text1_11.Name = "_Text1_11"
        Me._Text1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_11.Size = New System.Drawing.Size(47, 23)
        Me._Text1_11.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me._Text1_11, "выступающая часть болта из бетона и толщина подливки, мм")
        '
        '_Text1_10
        '
        Me._Text1_10.AcceptsReturn = True
        Me._Text1_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text1_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_10, CType(10, Short))
        Me._Text1_10.Location = New System.Drawing.Point(31, 40)
        Me._Text1_10.MaxLength = 7
        Me._Text1_10.Name = "_Text1_10"
        Me._Text1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_10.Size = New System.Drawing.Size(61, 23)
        Me._Text1_10.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me._Text1_10, "смотри схему, мм")
        '
        '_Text1_9
        '
        Me._Text1_9.AcceptsReturn = True
        Me._Text1_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text1_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_9, CType(9, Short))
        Me._Text1_9.Location = New System.Drawing.Point(31, 21)
        Me._Text1_9.MaxLength = 7
        Me._Text1_9.Name = "_Text1_9"
        Me._Text1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_9.Size = New System.Drawing.Size(61, 23)
        Me._Text1_9.TabIndex = 55
        Me.ToolTip1.SetToolTip(Me._Text1_9, "смотри схему, мм")
        '
        '_Text1_22
        '
        Me._Text1_22.AcceptsReturn = True
        Me._Text1_22.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_22.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_22, CType(22, Short))
        Me._Text1_22.Location = New System.Drawing.Point(221, 120)
        Me._Text1_22.MaxLength = 0
        Me._Text1_22.Name = "_Text1_22"
        Me._Text1_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_22.Size = New System.Drawing.Size(58, 23)
        Me._Text1_22.TabIndex = 98
        Me.ToolTip1.SetToolTip(Me._Text1_22, "Марки фундаментов на листе")
        '
        'Command24
        '
        Me.Command24.BackColor = System.Drawing.Color.Chartreuse
        Me.Command24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command24.Location = New System.Drawing.Point(7, 63)
        Me.Command24.Name = "Command24"
        Me.Command24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command24.Size = New System.Drawing.Size(96, 22)
        Me.Command24.TabIndex = 90
        Me.Command24.Text = "Контроль"
        Me.ToolTip1.SetToolTip(Me.Command24, "Контроль конструктивных требований по заделки болтов")
        Me.Command24.UseVisualStyleBackColor = False
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.BackColor = System.Drawing.SystemColors.Control
        Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(232, 32)
        Me.Check2.Name = "Check2"
        Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check2.Size = New System.Drawing.Size(88, 20)
        Me.Check2.TabIndex = 83
        Me.Check2.Text = "Отметка"
        Me.ToolTip1.SetToolTip(Me.Check2, "режим простановки отметок подошвы и верха фундамента")
        Me.Check2.UseVisualStyleBackColor = False
        '
        'Command14
        '
        Me.Command14.BackColor = System.Drawing.Color.White
        Me.Command14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command14.Location = New System.Drawing.Point(85, 38)
        Me.Command14.Name = "Command14"
        Me.Command14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command14.Size = New System.Drawing.Size(41, 25)
        Me.Command14.TabIndex = 77
        Me.Command14.Text = "LSP"
        Me.ToolTip1.SetToolTip(Me.Command14, "рисовать независимо от предыдущих по списку")
        Me.Command14.UseVisualStyleBackColor = False
        Me.Command14.Visible = False
        '
        'Command12
        '
        Me.Command12.BackColor = System.Drawing.Color.White
        Me.Command12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command12.Location = New System.Drawing.Point(8, 40)
        Me.Command12.Name = "Command12"
        Me.Command12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command12.Size = New System.Drawing.Size(98, 21)
        Me.Command12.TabIndex = 68
        Me.Command12.Text = "Начертить"
        Me.ToolTip1.SetToolTip(Me.Command12, "рисовать с учетом предыдущих по списку фундаментов")
        Me.Command12.UseVisualStyleBackColor = False
        '
        'Command6
        '
        Me.Command6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command6.Location = New System.Drawing.Point(8, 16)
        Me.Command6.Name = "Command6"
        Me.Command6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command6.Size = New System.Drawing.Size(97, 24)
        Me.Command6.TabIndex = 61
        Me.Command6.Text = " Направление  "
        Me.ToolTip1.SetToolTip(Me.Command6, "направление разреза")
        Me.Command6.UseVisualStyleBackColor = False
        '
        '_Text1_8
        '
        Me._Text1_8.AcceptsReturn = True
        Me._Text1_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_8, CType(8, Short))
        Me._Text1_8.Location = New System.Drawing.Point(56, 117)
        Me._Text1_8.MaxLength = 5
        Me._Text1_8.Name = "_Text1_8"
        Me._Text1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_8.Size = New System.Drawing.Size(97, 23)
        Me._Text1_8.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me._Text1_8, "высота фундамента")
        '
        '_Command200_0
        '
        Me._Command200_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Command200_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command200_0.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Command200_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command200.SetIndex(Me._Command200_0, CType(0, Short))
        Me._Command200_0.Location = New System.Drawing.Point(192, 102)
        Me._Command200_0.Name = "_Command200_0"
        Me._Command200_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command200_0.Size = New System.Drawing.Size(22, 29)
        Me._Command200_0.TabIndex = 118
        Me._Command200_0.Text = "К"
        Me.ToolTip1.SetToolTip(Me._Command200_0, "Копировать базу")
        Me._Command200_0.UseVisualStyleBackColor = False
        '
        '_Command200_2
        '
        Me._Command200_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Command200_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command200_2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Command200_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command200.SetIndex(Me._Command200_2, CType(2, Short))
        Me._Command200_2.Location = New System.Drawing.Point(171, 102)
        Me._Command200_2.Name = "_Command200_2"
        Me._Command200_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command200_2.Size = New System.Drawing.Size(22, 29)
        Me._Command200_2.TabIndex = 89
        Me._Command200_2.Text = "Р"
        Me.ToolTip1.SetToolTip(Me._Command200_2, "Редактировать базу")
        Me._Command200_2.UseVisualStyleBackColor = False
        '
        '_Command200_1
        '
        Me._Command200_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Command200_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command200_1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Command200_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command200.SetIndex(Me._Command200_1, CType(1, Short))
        Me._Command200_1.Location = New System.Drawing.Point(150, 102)
        Me._Command200_1.Name = "_Command200_1"
        Me._Command200_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command200_1.Size = New System.Drawing.Size(22, 29)
        Me._Command200_1.TabIndex = 88
        Me._Command200_1.Text = "+"
        Me.ToolTip1.SetToolTip(Me._Command200_1, "Добавить базу")
        Me._Command200_1.UseVisualStyleBackColor = False
        '
        '_Text1_12
        '
        Me._Text1_12.AcceptsReturn = True
        Me._Text1_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text1_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_12, CType(12, Short))
        Me._Text1_12.Location = New System.Drawing.Point(116, 60)
        Me._Text1_12.MaxLength = 5
        Me._Text1_12.Name = "_Text1_12"
        Me._Text1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_12.Size = New System.Drawing.Size(53, 23)
        Me._Text1_12.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me._Text1_12, "выступающая часть шпоры из бетона, мм")
        '
        'Command20
        '
        Me.Command20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Command20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command20.Location = New System.Drawing.Point(174, 18)
        Me.Command20.Name = "Command20"
        Me.Command20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command20.Size = New System.Drawing.Size(128, 26)
        Me.Command20.TabIndex = 46
        Me.Command20.Text = "Положение упора"
        Me.ToolTip1.SetToolTip(Me.Command20, "Ориентация упора ( задются нижняя или левая от оси симметрии упора)")
        Me.Command20.UseVisualStyleBackColor = False
        '
        'Option2
        '
        Me.Option2.BackColor = System.Drawing.SystemColors.Control
        Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option2.Location = New System.Drawing.Point(174, 72)
        Me.Option2.Name = "Option2"
        Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option2.Size = New System.Drawing.Size(53, 17)
        Me.Option2.TabIndex = 43
        Me.Option2.TabStop = True
        Me.Option2.Text = "Упор"
        Me.ToolTip1.SetToolTip(Me.Option2, "редактирование упора")
        Me.Option2.UseVisualStyleBackColor = False
        '
        'Option1
        '
        Me.Option1.BackColor = System.Drawing.SystemColors.Control
        Me.Option1.Checked = True
        Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.Location = New System.Drawing.Point(174, 51)
        Me.Option1.Name = "Option1"
        Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option1.Size = New System.Drawing.Size(53, 17)
        Me.Option1.TabIndex = 42
        Me.Option1.TabStop = True
        Me.Option1.Text = "Болт"
        Me.ToolTip1.SetToolTip(Me.Option1, "редактирование болтов")
        Me.Option1.UseVisualStyleBackColor = False
        '
        'Command18
        '
        Me.Command18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command18.Location = New System.Drawing.Point(228, 111)
        Me.Command18.Name = "Command18"
        Me.Command18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command18.Size = New System.Drawing.Size(73, 20)
        Me.Command18.TabIndex = 38
        Me.Command18.Text = "Удалить"
        Me.ToolTip1.SetToolTip(Me.Command18, "удалить болт\шпору")
        Me.Command18.UseVisualStyleBackColor = False
        '
        'Command17
        '
        Me.Command17.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Command17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command17.Location = New System.Drawing.Point(228, 90)
        Me.Command17.Name = "Command17"
        Me.Command17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command17.Size = New System.Drawing.Size(73, 20)
        Me.Command17.TabIndex = 37
        Me.Command17.Text = "Выбор"
        Me.ToolTip1.SetToolTip(Me.Command17, "выбрать болт")
        Me.Command17.UseVisualStyleBackColor = False
        '
        'Command16
        '
        Me.Command16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command16.Location = New System.Drawing.Point(228, 69)
        Me.Command16.Name = "Command16"
        Me.Command16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command16.Size = New System.Drawing.Size(73, 20)
        Me.Command16.TabIndex = 36
        Me.Command16.Text = "Изменить"
        Me.ToolTip1.SetToolTip(Me.Command16, "изменить болт\шпору")
        Me.Command16.UseVisualStyleBackColor = False
        '
        'Command15
        '
        Me.Command15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command15.Location = New System.Drawing.Point(228, 48)
        Me.Command15.Name = "Command15"
        Me.Command15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command15.Size = New System.Drawing.Size(73, 20)
        Me.Command15.TabIndex = 35
        Me.Command15.Text = "Добавить"
        Me.ToolTip1.SetToolTip(Me.Command15, "добавить болт\шпору")
        Me.Command15.UseVisualStyleBackColor = False
        '
        '_Text1_7
        '
        Me._Text1_7.AcceptsReturn = True
        Me._Text1_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text1_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_7, CType(7, Short))
        Me._Text1_7.Location = New System.Drawing.Point(56, 19)
        Me._Text1_7.MaxLength = 5
        Me._Text1_7.Name = "_Text1_7"
        Me._Text1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_7.Size = New System.Drawing.Size(97, 23)
        Me._Text1_7.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me._Text1_7, "высота плиты")
        '
        '_Text1_6
        '
        Me._Text1_6.AcceptsReturn = True
        Me._Text1_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text1_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_6, CType(6, Short))
        Me._Text1_6.Location = New System.Drawing.Point(56, 43)
        Me._Text1_6.MaxLength = 0
        Me._Text1_6.Name = "_Text1_6"
        Me._Text1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_6.Size = New System.Drawing.Size(97, 23)
        Me._Text1_6.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me._Text1_6, "вылет плиты")
        '
        'Command10
        '
        Me.Command10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command10.Location = New System.Drawing.Point(200, 63)
        Me.Command10.Name = "Command10"
        Me.Command10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command10.Size = New System.Drawing.Size(97, 21)
        Me.Command10.TabIndex = 26
        Me.Command10.Text = "Удалить"
        Me.ToolTip1.SetToolTip(Me.Command10, "удалить выбранную плиту(только верхнюю)")
        Me.Command10.UseVisualStyleBackColor = False
        '
        'Command9
        '
        Me.Command9.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Command9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command9.Location = New System.Drawing.Point(56, 67)
        Me.Command9.Name = "Command9"
        Me.Command9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command9.Size = New System.Drawing.Size(97, 21)
        Me.Command9.TabIndex = 25
        Me.Command9.Text = "Выбор"
        Me.ToolTip1.SetToolTip(Me.Command9, "выбор плиты")
        Me.Command9.UseVisualStyleBackColor = False
        '
        'Command8
        '
        Me.Command8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command8.Location = New System.Drawing.Point(200, 39)
        Me.Command8.Name = "Command8"
        Me.Command8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command8.Size = New System.Drawing.Size(97, 21)
        Me.Command8.TabIndex = 24
        Me.Command8.Text = "Изменить"
        Me.ToolTip1.SetToolTip(Me.Command8, "изменить вылет и высоту выбранной плиты")
        Me.Command8.UseVisualStyleBackColor = False
        '
        'Command7
        '
        Me.Command7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command7.Location = New System.Drawing.Point(200, 15)
        Me.Command7.Name = "Command7"
        Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command7.Size = New System.Drawing.Size(97, 21)
        Me.Command7.TabIndex = 23
        Me.Command7.Text = "Добавить"
        Me.ToolTip1.SetToolTip(Me.Command7, "добавить плиту")
        Me.Command7.UseVisualStyleBackColor = False
        '
        '_Text1_5
        '
        Me._Text1_5.AcceptsReturn = True
        Me._Text1_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_5, CType(5, Short))
        Me._Text1_5.Location = New System.Drawing.Point(56, 21)
        Me._Text1_5.MaxLength = 5
        Me._Text1_5.Name = "_Text1_5"
        Me._Text1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_5.Size = New System.Drawing.Size(97, 23)
        Me._Text1_5.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me._Text1_5, "размер подколонника в плане")
        '
        '_Text1_4
        '
        Me._Text1_4.AcceptsReturn = True
        Me._Text1_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_4, CType(4, Short))
        Me._Text1_4.Location = New System.Drawing.Point(56, 45)
        Me._Text1_4.MaxLength = 5
        Me._Text1_4.Name = "_Text1_4"
        Me._Text1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_4.Size = New System.Drawing.Size(97, 23)
        Me._Text1_4.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me._Text1_4, "размер подколонника в плане")
        '
        '_Text1_3
        '
        Me._Text1_3.AcceptsReturn = True
        Me._Text1_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_3, CType(3, Short))
        Me._Text1_3.Location = New System.Drawing.Point(56, 69)
        Me._Text1_3.MaxLength = 5
        Me._Text1_3.Name = "_Text1_3"
        Me._Text1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_3.Size = New System.Drawing.Size(97, 23)
        Me._Text1_3.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me._Text1_3, "смотри схему")
        '
        '_Text1_2
        '
        Me._Text1_2.AcceptsReturn = True
        Me._Text1_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_2, CType(2, Short))
        Me._Text1_2.Location = New System.Drawing.Point(56, 93)
        Me._Text1_2.MaxLength = 5
        Me._Text1_2.Name = "_Text1_2"
        Me._Text1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_2.Size = New System.Drawing.Size(97, 23)
        Me._Text1_2.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me._Text1_2, "смотри схему")
        '
        'Command4
        '
        Me.Command4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(200, 40)
        Me.Command4.Name = "Command4"
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.Size = New System.Drawing.Size(97, 21)
        Me.Command4.TabIndex = 11
        Me.Command4.Text = "Изменить"
        Me.ToolTip1.SetToolTip(Me.Command4, "изменить выбранный подколонник")
        Me.Command4.UseVisualStyleBackColor = False
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(200, 64)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(97, 21)
        Me.Command3.TabIndex = 10
        Me.Command3.Text = "Выбор"
        Me.ToolTip1.SetToolTip(Me.Command3, "выбрать подколонник")
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(200, 88)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(97, 21)
        Me.Command2.TabIndex = 9
        Me.Command2.Text = "Удалить"
        Me.ToolTip1.SetToolTip(Me.Command2, "удалить выбранный подколонник")
        Me.Command2.UseVisualStyleBackColor = False
        '
        '_Text1_1
        '
        Me._Text1_1.AcceptsReturn = True
        Me._Text1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_1, CType(1, Short))
        Me._Text1_1.Location = New System.Drawing.Point(246, 77)
        Me._Text1_1.MaxLength = 5
        Me._Text1_1.Name = "_Text1_1"
        Me._Text1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_1.Size = New System.Drawing.Size(57, 23)
        Me._Text1_1.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me._Text1_1, "размер подошвы")
        '
        'Combo7
        '
        Me.Combo7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Combo7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo7.Location = New System.Drawing.Point(12, 135)
        Me.Combo7.Name = "Combo7"
        Me.Combo7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo7.Size = New System.Drawing.Size(272, 24)
        Me.Combo7.Sorted = True
        Me.Combo7.TabIndex = 101
        Me.ToolTip1.SetToolTip(Me.Combo7, "укажите марку фундамента или выберите из списка")
        Me.Combo7.Visible = False
        '
        'Combo6
        '
        Me.Combo6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Combo6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo6.Location = New System.Drawing.Point(12, 108)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo6.Size = New System.Drawing.Size(263, 24)
        Me.Combo6.Sorted = True
        Me.Combo6.TabIndex = 97
        Me.ToolTip1.SetToolTip(Me.Combo6, "укажите марку фундамента или выберите из списка")
        Me.Combo6.Visible = False
        '
        'Combo5
        '
        Me.Combo5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Combo5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo5.Location = New System.Drawing.Point(12, 84)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo5.Size = New System.Drawing.Size(265, 24)
        Me.Combo5.TabIndex = 94
        Me.ToolTip1.SetToolTip(Me.Combo5, "укажите марку фундамента или выберите из списка")
        Me.Combo5.Visible = False
        '
        'Combo4
        '
        Me.Combo4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Combo4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo4.Location = New System.Drawing.Point(12, 57)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo4.Size = New System.Drawing.Size(268, 24)
        Me.Combo4.TabIndex = 87
        Me.ToolTip1.SetToolTip(Me.Combo4, "укажите марку фундамента или выберите из списка")
        Me.Combo4.Visible = False
        '
        'Command11
        '
        Me.Command11.BackColor = System.Drawing.SystemColors.Control
        Me.Command11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command11.Location = New System.Drawing.Point(156, 15)
        Me.Command11.Name = "Command11"
        Me.Command11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command11.Size = New System.Drawing.Size(41, 45)
        Me.Command11.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.Command11, "строна плиты, вылет которой можно изменить")
        Me.Command11.UseVisualStyleBackColor = False
        '
        'Check1
        '
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(12, 60)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(19, 17)
        Me.Check1.TabIndex = 81
        Me.Check1.Text = "Check1"
        Me.ToolTip1.SetToolTip(Me.Check1, "автоматическое добавления знака ""+"" к отметке")
        Me.Check1.UseVisualStyleBackColor = False
        '
        'Command23
        '
        Me.Command23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command23.Location = New System.Drawing.Point(156, 12)
        Me.Command23.Name = "Command23"
        Me.Command23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command23.Size = New System.Drawing.Size(50, 55)
        Me.Command23.TabIndex = 79
        Me.Command23.Text = "  Отм. A-B"
        Me.ToolTip1.SetToolTip(Me.Command23, "Изменить отметку подошвы и ее размеры")
        Me.Command23.UseVisualStyleBackColor = False
        '
        'Command22
        '
        Me.Command22.BackColor = System.Drawing.SystemColors.Control
        Me.Command22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command22.Location = New System.Drawing.Point(12, 15)
        Me.Command22.Name = "Command22"
        Me.Command22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command22.Size = New System.Drawing.Size(41, 21)
        Me.Command22.TabIndex = 53
        Me.Command22.Text = "нет"
        Me.ToolTip1.SetToolTip(Me.Command22, "отрисовка")
        Me.Command22.UseVisualStyleBackColor = False
        Me.Command22.Visible = False
        '
        'Command21
        '
        Me.Command21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command21.Location = New System.Drawing.Point(32, 44)
        Me.Command21.Name = "Command21"
        Me.Command21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command21.Size = New System.Drawing.Size(121, 21)
        Me.Command21.TabIndex = 51
        Me.Command21.Text = "Сетка 0 x 0 мм"
        Me.ToolTip1.SetToolTip(Me.Command21, "вспомогательная сетка")
        Me.Command21.UseVisualStyleBackColor = False
        '
        '_Text1_0
        '
        Me._Text1_0.AcceptsReturn = True
        Me._Text1_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_0, CType(0, Short))
        Me._Text1_0.Location = New System.Drawing.Point(140, 76)
        Me._Text1_0.MaxLength = 5
        Me._Text1_0.Name = "_Text1_0"
        Me._Text1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_0.Size = New System.Drawing.Size(66, 23)
        Me._Text1_0.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me._Text1_0, "размер подошвы")
        '
        'Combo1
        '
        Me.Combo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.Location = New System.Drawing.Point(8, 20)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo1.Size = New System.Drawing.Size(145, 24)
        Me.Combo1.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.Combo1, "укажите марку фундамента или выберите из списка")
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(4, 44)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(34, 15)
        Me.Label24.TabIndex = 82
        Me.Label24.Text = "Знак"
        Me.ToolTip1.SetToolTip(Me.Label24, "автоматическое добавления знака ""+"" к отметке")
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me._Text1_8)
        Me.Frame3.Controls.Add(Me._Text1_4)
        Me.Frame3.Controls.Add(Me._Text1_2)
        Me.Frame3.Controls.Add(Me._Text1_3)
        Me.Frame3.Controls.Add(Me._Text1_5)
        Me.Frame3.Controls.Add(Me.Command5)
        Me.Frame3.Controls.Add(Me.Combo2)
        Me.Frame3.Controls.Add(Me.Label13)
        Me.Frame3.Controls.Add(Me.Label7)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Controls.Add(Me.Command4)
        Me.Frame3.Controls.Add(Me.Command3)
        Me.Frame3.Controls.Add(Me.Command2)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(5, 228)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(309, 149)
        Me.Frame3.TabIndex = 8
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Подколонник"
        Me.ToolTip1.SetToolTip(Me.Frame3, "Внимание! Подколонники проставляйте слева направо (по напрвлению разреза)")
        '
        'Command5
        '
        Me.Command5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command5.Location = New System.Drawing.Point(200, 16)
        Me.Command5.Name = "Command5"
        Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command5.Size = New System.Drawing.Size(97, 21)
        Me.Command5.TabIndex = 34
        Me.Command5.Text = "Добавить"
        Me.ToolTip1.SetToolTip(Me.Command5, "Внимание! Подколонники проставляйте слева направо (по напрвлению разреза)")
        Me.Command5.UseVisualStyleBackColor = False
        '
        'Combo2
        '
        Me.Combo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo2.Items.AddRange(New Object() {"есть", "нет"})
        Me.Combo2.Location = New System.Drawing.Point(242, 120)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo2.Size = New System.Drawing.Size(55, 24)
        Me.Combo2.TabIndex = 20
        Me.Combo2.Text = "есть"
        Me.ToolTip1.SetToolTip(Me.Combo2, "армирование подколонника")
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(12, 124)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(53, 13)
        Me.Label13.TabIndex = 45
        Me.Label13.Text = "H(мм):"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(162, 124)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(102, 16)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Армирование:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Dy(мм):"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Dx(мм):"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Py(мм):"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Px(мм):"
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(207, 11)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(97, 22)
        Me.Command1.TabIndex = 83
        Me.Command1.Text = "Добавить"
        Me.ToolTip1.SetToolTip(Me.Command1, "добавить в список")
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Command13
        '
        Me.Command13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command13.Location = New System.Drawing.Point(207, 56)
        Me.Command13.Name = "Command13"
        Me.Command13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command13.Size = New System.Drawing.Size(97, 21)
        Me.Command13.TabIndex = 85
        Me.Command13.Text = "Копировать"
        Me.ToolTip1.SetToolTip(Me.Command13, "копировать текущий фундамент в новую марку")
        Me.Command13.UseVisualStyleBackColor = False
        '
        'Command19
        '
        Me.Command19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command19.Location = New System.Drawing.Point(207, 34)
        Me.Command19.Name = "Command19"
        Me.Command19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command19.Size = New System.Drawing.Size(97, 23)
        Me.Command19.TabIndex = 84
        Me.Command19.Text = "Удалить"
        Me.ToolTip1.SetToolTip(Me.Command19, "удалить из списка")
        Me.Command19.UseVisualStyleBackColor = False
        '
        'Combo8
        '
        Me.Combo8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Combo8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo8.Location = New System.Drawing.Point(11, 29)
        Me.Combo8.Name = "Combo8"
        Me.Combo8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo8.Size = New System.Drawing.Size(272, 24)
        Me.Combo8.Sorted = True
        Me.Combo8.TabIndex = 121
        Me.ToolTip1.SetToolTip(Me.Combo8, "укажите марку фундамента или выберите из списка")
        Me.Combo8.Visible = False
        '
        'Check5
        '
        Me.Check5.AutoSize = True
        Me.Check5.BackColor = System.Drawing.SystemColors.Control
        Me.Check5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check5.Checked = True
        Me.Check5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Check5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check5.Location = New System.Drawing.Point(7, 121)
        Me.Check5.Name = "Check5"
        Me.Check5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check5.Size = New System.Drawing.Size(154, 20)
        Me.Check5.TabIndex = 120
        Me.Check5.Text = "Каркас для в.сетки"
        Me.ToolTip1.SetToolTip(Me.Check5, "Учитывать поддерживающие каркасы для верхней сетки")
        Me.Check5.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(124, 239)
        Me.TextBox1.MaxLength = 5
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(68, 23)
        Me.TextBox1.TabIndex = 68
        Me.TextBox1.Text = "0"
        '
        'TextBox2
        '
        Me.TextBox2.AcceptsReturn = True
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2.Location = New System.Drawing.Point(124, 262)
        Me.TextBox2.MaxLength = 5
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox2.Size = New System.Drawing.Size(68, 23)
        Me.TextBox2.TabIndex = 70
        Me.TextBox2.Text = "0"
        '
        'TextBox3
        '
        Me.TextBox3.AcceptsReturn = True
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox3.Location = New System.Drawing.Point(124, 286)
        Me.TextBox3.MaxLength = 5
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox3.Size = New System.Drawing.Size(68, 23)
        Me.TextBox3.TabIndex = 72
        Me.TextBox3.Text = "0"
        '
        'TextBox4
        '
        Me.TextBox4.AcceptsReturn = True
        Me.TextBox4.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox4.Location = New System.Drawing.Point(125, 310)
        Me.TextBox4.MaxLength = 5
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox4.Size = New System.Drawing.Size(68, 23)
        Me.TextBox4.TabIndex = 74
        Me.TextBox4.Text = "0"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox1.Location = New System.Drawing.Point(210, 237)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox1.Size = New System.Drawing.Size(279, 20)
        Me.CheckBox1.TabIndex = 84
        Me.CheckBox1.Text = "Действуют динамические нагрузки"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(252, 449)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(97, 24)
        Me.Button1.TabIndex = 85
        Me.Button1.Text = "Расчет"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TextBox5
        '
        Me.TextBox5.AcceptsReturn = True
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox5.Location = New System.Drawing.Point(133, 20)
        Me.TextBox5.MaxLength = 5
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox5.Size = New System.Drawing.Size(68, 23)
        Me.TextBox5.TabIndex = 77
        Me.TextBox5.Text = "0"
        '
        'TextBox6
        '
        Me.TextBox6.AcceptsReturn = True
        Me.TextBox6.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox6.Location = New System.Drawing.Point(133, 46)
        Me.TextBox6.MaxLength = 5
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox6.Size = New System.Drawing.Size(68, 23)
        Me.TextBox6.TabIndex = 79
        Me.TextBox6.Text = "0"
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.TextBox7)
        Me.Frame8.Controls.Add(Me.Label41)
        Me.Frame8.Controls.Add(Me.RadioButton2)
        Me.Frame8.Controls.Add(Me.RadioButton1)
        Me.Frame8.Controls.Add(Me._Text2_4)
        Me.Frame8.Controls.Add(Me._Text2_3)
        Me.Frame8.Controls.Add(Me.ResultBox)
        Me.Frame8.Controls.Add(Me._Text2_2)
        Me.Frame8.Controls.Add(Me._Text2_1)
        Me.Frame8.Controls.Add(Me._Text2_0)
        Me.Frame8.Controls.Add(Me.Frame9)
        Me.Frame8.Controls.Add(Me._Label27_4)
        Me.Frame8.Controls.Add(Me._Label27_3)
        Me.Frame8.Controls.Add(Me._Label27_2)
        Me.Frame8.Controls.Add(Me._Label27_1)
        Me.Frame8.Controls.Add(Me._Label27_0)
        Me.Frame8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(768, 548)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(451, 490)
        Me.Frame8.TabIndex = 102
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Расчет заделки упора"
        Me.Frame8.Visible = False
        '
        'TextBox7
        '
        Me.TextBox7.AcceptsReturn = True
        Me.TextBox7.BackColor = System.Drawing.Color.RoyalBlue
        Me.TextBox7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox7.ForeColor = System.Drawing.Color.White
        Me.TextBox7.Location = New System.Drawing.Point(371, 464)
        Me.TextBox7.MaxLength = 0
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox7.Size = New System.Drawing.Size(71, 23)
        Me.TextBox7.TabIndex = 121
        Me.TextBox7.Visible = False
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.SystemColors.Control
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(234, 453)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(131, 35)
        Me.Label41.TabIndex = 120
        Me.Label41.Text = "Момент инерции сечения шпоры, см4 :"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label41.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton2.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton2.Location = New System.Drawing.Point(15, 466)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton2.Size = New System.Drawing.Size(199, 20)
        Me.RadioButton2.TabIndex = 119
        Me.RadioButton2.Text = "Модель упругого стержня"
        Me.RadioButton2.UseVisualStyleBackColor = False
        Me.RadioButton2.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton1.Location = New System.Drawing.Point(15, 451)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton1.Size = New System.Drawing.Size(278, 20)
        Me.RadioButton1.TabIndex = 118
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Модель абсолютно жесткого стержня"
        Me.RadioButton1.UseVisualStyleBackColor = False
        Me.RadioButton1.Visible = False
        '
        '_Text2_4
        '
        Me._Text2_4.AcceptsReturn = True
        Me._Text2_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text2_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_4, CType(4, Short))
        Me._Text2_4.Location = New System.Drawing.Point(402, 291)
        Me._Text2_4.MaxLength = 0
        Me._Text2_4.Name = "_Text2_4"
        Me._Text2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_4.Size = New System.Drawing.Size(43, 23)
        Me._Text2_4.TabIndex = 116
        Me._Text2_4.Visible = False
        '
        '_Text2_3
        '
        Me._Text2_3.AcceptsReturn = True
        Me._Text2_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text2_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_3, CType(3, Short))
        Me._Text2_3.Location = New System.Drawing.Point(306, 291)
        Me._Text2_3.MaxLength = 0
        Me._Text2_3.Name = "_Text2_3"
        Me._Text2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_3.Size = New System.Drawing.Size(43, 23)
        Me._Text2_3.TabIndex = 115
        '
        'ResultBox
        '
        Me.ResultBox.Location = New System.Drawing.Point(15, 317)
        Me.ResultBox.Name = "ResultBox"
        Me.ResultBox.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.ResultBox.Size = New System.Drawing.Size(427, 160)
        Me.ResultBox.TabIndex = 112
        Me.ResultBox.Text = ""
        '
        '_Text2_2
        '
        Me._Text2_2.AcceptsReturn = True
        Me._Text2_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text2_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_2, CType(2, Short))
        Me._Text2_2.Location = New System.Drawing.Point(225, 291)
        Me._Text2_2.MaxLength = 0
        Me._Text2_2.Name = "_Text2_2"
        Me._Text2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_2.Size = New System.Drawing.Size(37, 23)
        Me._Text2_2.TabIndex = 111
        '
        '_Text2_1
        '
        Me._Text2_1.AcceptsReturn = True
        Me._Text2_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text2_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_1, CType(1, Short))
        Me._Text2_1.Location = New System.Drawing.Point(135, 291)
        Me._Text2_1.MaxLength = 0
        Me._Text2_1.Name = "_Text2_1"
        Me._Text2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_1.Size = New System.Drawing.Size(43, 23)
        Me._Text2_1.TabIndex = 109
        '
        '_Text2_0
        '
        Me._Text2_0.AcceptsReturn = True
        Me._Text2_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Text2_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_0, CType(0, Short))
        Me._Text2_0.Location = New System.Drawing.Point(51, 291)
        Me._Text2_0.MaxLength = 0
        Me._Text2_0.Name = "_Text2_0"
        Me._Text2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_0.Size = New System.Drawing.Size(40, 23)
        Me._Text2_0.TabIndex = 107
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.Image2)
        Me.Frame9.Controls.Add(Me.Image3)
        Me.Frame9.Controls.Add(Me.Command27)
        Me.Frame9.Controls.Add(Me.Option5)
        Me.Frame9.Controls.Add(Me.Option6)
        Me.Frame9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(9, 14)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame9.Size = New System.Drawing.Size(436, 272)
        Me.Frame9.TabIndex = 103
        Me.Frame9.TabStop = False
        '
        'Image2
        '
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
        Me.Image2.Location = New System.Drawing.Point(9, 38)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(420, 225)
        Me.Image2.TabIndex = 0
        Me.Image2.TabStop = False
        '
        'Image3
        '
        Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image3.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
        Me.Image3.Location = New System.Drawing.Point(9, 38)
        Me.Image3.Name = "Image3"
        Me.Image3.Size = New System.Drawing.Size(420, 225)
        Me.Image3.TabIndex = 1
        Me.Image3.TabStop = False
        Me.Image3.Visible = False
        '
        'Option5
        '
        Me.Option5.AutoSize = True
        Me.Option5.BackColor = System.Drawing.SystemColors.Control
        Me.Option5.Checked = True
        Me.Option5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Option5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option5.Location = New System.Drawing.Point(9, 15)
        Me.Option5.Name = "Option5"
        Me.Option5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option5.Size = New System.Drawing.Size(185, 20)
        Me.Option5.TabIndex = 105
        Me.Option5.TabStop = True
        Me.Option5.Text = "Без анкерных стержней"
        Me.Option5.UseVisualStyleBackColor = False
        '
        'Option6
        '
        Me.Option6.AutoSize = True
        Me.Option6.BackColor = System.Drawing.SystemColors.Control
        Me.Option6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Option6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option6.Location = New System.Drawing.Point(171, 15)
        Me.Option6.Name = "Option6"
        Me.Option6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option6.Size = New System.Drawing.Size(194, 20)
        Me.Option6.TabIndex = 104
        Me.Option6.TabStop = True
        Me.Option6.Text = "С анкерными стержнями"
        Me.Option6.UseVisualStyleBackColor = False
        '
        '_Label27_4
        '
        Me._Label27_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label27_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label27_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.SetIndex(Me._Label27_4, CType(4, Short))
        Me._Label27_4.Location = New System.Drawing.Point(351, 288)
        Me._Label27_4.Name = "_Label27_4"
        Me._Label27_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label27_4.Size = New System.Drawing.Size(48, 28)
        Me._Label27_4.TabIndex = 117
        Me._Label27_4.Text = "альфа, градус:"
        Me._Label27_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._Label27_4.Visible = False
        '
        '_Label27_3
        '
        Me._Label27_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label27_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label27_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.SetIndex(Me._Label27_3, CType(3, Short))
        Me._Label27_3.Location = New System.Drawing.Point(261, 294)
        Me._Label27_3.Name = "_Label27_3"
        Me._Label27_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label27_3.Size = New System.Drawing.Size(45, 13)
        Me._Label27_3.TabIndex = 114
        Me._Label27_3.Text = "b, мм :"
        Me._Label27_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label27_2
        '
        Me._Label27_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label27_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label27_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.SetIndex(Me._Label27_2, CType(2, Short))
        Me._Label27_2.Location = New System.Drawing.Point(177, 294)
        Me._Label27_2.Name = "_Label27_2"
        Me._Label27_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label27_2.Size = New System.Drawing.Size(45, 13)
        Me._Label27_2.TabIndex = 110
        Me._Label27_2.Text = "а, мм :"
        Me._Label27_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label27_1
        '
        Me._Label27_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label27_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label27_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.SetIndex(Me._Label27_1, CType(1, Short))
        Me._Label27_1.Location = New System.Drawing.Point(90, 294)
        Me._Label27_1.Name = "_Label27_1"
        Me._Label27_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label27_1.Size = New System.Drawing.Size(45, 13)
        Me._Label27_1.TabIndex = 108
        Me._Label27_1.Text = "с, мм :"
        Me._Label27_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label27_0
        '
        Me._Label27_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label27_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label27_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.SetIndex(Me._Label27_0, CType(0, Short))
        Me._Label27_0.Location = New System.Drawing.Point(6, 294)
        Me._Label27_0.Name = "_Label27_0"
        Me._Label27_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label27_0.Size = New System.Drawing.Size(45, 13)
        Me._Label27_0.TabIndex = 106
        Me._Label27_0.Text = "Nг, кг :"
        Me._Label27_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.Check5)
        Me.Frame6.Controls.Add(Me.Command26)
        Me.Frame6.Controls.Add(Me._Text1_18)
        Me.Frame6.Controls.Add(Me._Text1_21)
        Me.Frame6.Controls.Add(Me._Text1_22)
        Me.Frame6.Controls.Add(Me._Text1_17)
        Me.Frame6.Controls.Add(Me.Check4)
        Me.Frame6.Controls.Add(Me._Text1_16)
        Me.Frame6.Controls.Add(Me.Command25)
        Me.Frame6.Controls.Add(Me._Text1_15)
        Me.Frame6.Controls.Add(Me.Check3)
        Me.Frame6.Controls.Add(Me.Command24)
        Me.Frame6.Controls.Add(Me.Check2)
        Me.Frame6.Controls.Add(Me.Option4)
        Me.Frame6.Controls.Add(Me.Option3)
        Me.Frame6.Controls.Add(Me.Command12)
        Me.Frame6.Controls.Add(Me.Command6)
        Me.Frame6.Controls.Add(Me.Label26)
        Me.Frame6.Controls.Add(Me.Label23)
        Me.Frame6.Controls.Add(Me.Label19)
        Me.Frame6.Controls.Add(Me.Label20)
        Me.Frame6.Controls.Add(Me.Label18)
        Me.Frame6.Controls.Add(Me.Label17)
        Me.Frame6.Controls.Add(Me.Command14)
        Me.Frame6.Controls.Add(Me.ProgressBar1)
        Me.Frame6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(324, 371)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(313, 146)
        Me.Frame6.TabIndex = 54
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Вывод в автокад"
        '
        'Command26
        '
        Me.Command26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command26.Location = New System.Drawing.Point(284, 120)
        Me.Command26.Name = "Command26"
        Me.Command26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command26.Size = New System.Drawing.Size(16, 20)
        Me.Command26.TabIndex = 100
        Me.Command26.Text = "?"
        Me.Command26.UseVisualStyleBackColor = False
        '
        'Check4
        '
        Me.Check4.BackColor = System.Drawing.SystemColors.Control
        Me.Check4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Check4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check4.Location = New System.Drawing.Point(143, 97)
        Me.Check4.Name = "Check4"
        Me.Check4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check4.Size = New System.Drawing.Size(156, 21)
        Me.Check4.TabIndex = 95
        Me.Check4.Text = "Рисовать подколонник"
        Me.Check4.UseVisualStyleBackColor = False
        '
        'Command25
        '
        Me.Command25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command25.Location = New System.Drawing.Point(285, 10)
        Me.Command25.Name = "Command25"
        Me.Command25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command25.Size = New System.Drawing.Size(18, 20)
        Me.Command25.TabIndex = 93
        Me.Command25.Text = "?"
        Me.Command25.UseVisualStyleBackColor = False
        '
        'Check3
        '
        Me.Check3.AutoSize = True
        Me.Check3.BackColor = System.Drawing.SystemColors.Control
        Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check3.Location = New System.Drawing.Point(8, 97)
        Me.Check3.Name = "Check3"
        Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check3.Size = New System.Drawing.Size(168, 20)
        Me.Check3.TabIndex = 92
        Me.Check3.Text = "Рисовать подготовку"
        Me.Check3.UseVisualStyleBackColor = False
        '
        'Option4
        '
        Me.Option4.AutoSize = True
        Me.Option4.BackColor = System.Drawing.SystemColors.Control
        Me.Option4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Option4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option4.Location = New System.Drawing.Point(109, 75)
        Me.Option4.Name = "Option4"
        Me.Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option4.Size = New System.Drawing.Size(38, 20)
        Me.Option4.TabIndex = 70
        Me.Option4.TabStop = True
        Me.Option4.Text = "Б"
        Me.Option4.UseVisualStyleBackColor = False
        '
        'Option3
        '
        Me.Option3.AutoSize = True
        Me.Option3.BackColor = System.Drawing.SystemColors.Control
        Me.Option3.Checked = True
        Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.Location = New System.Drawing.Point(143, 75)
        Me.Option3.Name = "Option3"
        Me.Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option3.Size = New System.Drawing.Size(39, 20)
        Me.Option3.TabIndex = 69
        Me.Option3.TabStop = True
        Me.Option3.Text = "Ц"
        Me.Option3.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(138, 122)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(88, 15)
        Me.Label26.TabIndex = 99
        Me.Label26.Text = "Марки на лист:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(261, 87)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(19, 13)
        Me.Label23.TabIndex = 96
        Me.Label23.Text = " 100%"
        Me.Label23.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(176, 80)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(55, 16)
        Me.Label19.TabIndex = 72
        Me.Label19.Text = "Смещ :"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(130, 57)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(89, 16)
        Me.Label20.TabIndex = 67
        Me.Label20.Text = "Разрез, мм :"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(144, 36)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(72, 16)
        Me.Label18.TabIndex = 65
        Me.Label18.Text = "Позиция :"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(106, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(120, 16)
        Me.Label17.TabIndex = 64
        Me.Label17.Text = "Масштабы (1/2) :"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 97)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.OcxState = CType(resources.GetObject("ProgressBar1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ProgressBar1.Size = New System.Drawing.Size(292, 18)
        Me.ProgressBar1.TabIndex = 80
        Me.ProgressBar1.Visible = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.Text3)
        Me.Frame5.Controls.Add(Me.Picture1)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(324, 205)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(313, 165)
        Me.Frame5.TabIndex = 32
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "План\Сечение - сетка 100 х 100 мм"
        '
        'Text3
        '
        Me.Text3.AcceptsReturn = True
        Me.Text3.BackColor = System.Drawing.Color.Red
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.Location = New System.Drawing.Point(201, 24)
        Me.Text3.MaxLength = 0
        Me.Text3.Multiline = True
        Me.Text3.Name = "Text3"
        Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text3.Size = New System.Drawing.Size(94, 61)
        Me.Text3.TabIndex = 91
        Me.Text3.Text = "Text3"
        Me.Text3.Visible = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Picture1.Location = New System.Drawing.Point(8, 16)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(297, 145)
        Me.Picture1.TabIndex = 50
        Me.Picture1.TabStop = False
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me._Command200_0)
        Me.Frame7.Controls.Add(Me._Command200_2)
        Me.Frame7.Controls.Add(Me._Text1_20)
        Me.Frame7.Controls.Add(Me._Command200_1)
        Me.Frame7.Controls.Add(Me.Combo3)
        Me.Frame7.Controls.Add(Me._Text1_14)
        Me.Frame7.Controls.Add(Me._Text1_13)
        Me.Frame7.Controls.Add(Me._Text1_12)
        Me.Frame7.Controls.Add(Me.Command20)
        Me.Frame7.Controls.Add(Me._Text1_11)
        Me.Frame7.Controls.Add(Me.Option2)
        Me.Frame7.Controls.Add(Me._Text1_10)
        Me.Frame7.Controls.Add(Me._Text1_9)
        Me.Frame7.Controls.Add(Me.Option1)
        Me.Frame7.Controls.Add(Me.Command18)
        Me.Frame7.Controls.Add(Me.Command17)
        Me.Frame7.Controls.Add(Me.Command16)
        Me.Frame7.Controls.Add(Me.Command15)
        Me.Frame7.Controls.Add(Me.Label25)
        Me.Frame7.Controls.Add(Me.Label22)
        Me.Frame7.Controls.Add(Me.Label16)
        Me.Frame7.Controls.Add(Me.Label15)
        Me.Frame7.Controls.Add(Me.Label14)
        Me.Frame7.Controls.Add(Me.Label12)
        Me.Frame7.Controls.Add(Me.Label11)
        Me.Frame7.Controls.Add(Me.Label10)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(5, 381)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(310, 137)
        Me.Frame7.TabIndex = 33
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Болты\Упоры, мм"
        '
        'Combo3
        '
        Me.Combo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo3.Location = New System.Drawing.Point(45, 107)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo3.Size = New System.Drawing.Size(103, 24)
        Me.Combo3.TabIndex = 86
        '
        '_Text1_14
        '
        Me._Text1_14.AcceptsReturn = True
        Me._Text1_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text1_14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_14, CType(14, Short))
        Me._Text1_14.Location = New System.Drawing.Point(119, 20)
        Me._Text1_14.MaxLength = 7
        Me._Text1_14.Name = "_Text1_14"
        Me._Text1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_14.Size = New System.Drawing.Size(50, 23)
        Me._Text1_14.TabIndex = 60
        '
        '_Text1_13
        '
        Me._Text1_13.AcceptsReturn = True
        Me._Text1_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text1_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_13, CType(13, Short))
        Me._Text1_13.Location = New System.Drawing.Point(119, 40)
        Me._Text1_13.MaxLength = 7
        Me._Text1_13.Name = "_Text1_13"
        Me._Text1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_13.Size = New System.Drawing.Size(50, 23)
        Me._Text1_13.TabIndex = 59
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(6, 111)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(37, 13)
        Me.Label25.TabIndex = 85
        Me.Label25.Text = "База:"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(8, 84)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(89, 15)
        Me.Label22.TabIndex = 75
        Me.Label22.Text = "Ось упора (S):"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(92, 60)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(31, 16)
        Me.Label16.TabIndex = 49
        Me.Label16.Text = "hу :"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(93, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(34, 16)
        Me.Label15.TabIndex = 48
        Me.Label15.Text = "Оу :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(93, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(33, 16)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "Ох :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(48, 16)
        Me.Label12.TabIndex = 41
        Me.Label12.Text = "hб/hп:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(4, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(32, 16)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "By :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(4, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(31, 16)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "Bx :"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Combo8)
        Me.Frame2.Controls.Add(Me.Combo7)
        Me.Frame2.Controls.Add(Me.Combo6)
        Me.Frame2.Controls.Add(Me.Combo5)
        Me.Frame2.Controls.Add(Me.Combo4)
        Me.Frame2.Controls.Add(Me.SysInfo1)
        Me.Frame2.Controls.Add(Me.Image1)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(324, 25)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(313, 177)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Условный план фундамента"
        '
        'SysInfo1
        '
        Me.SysInfo1.Enabled = True
        Me.SysInfo1.Location = New System.Drawing.Point(28, 84)
        Me.SysInfo1.Name = "SysInfo1"
        Me.SysInfo1.OcxState = CType(resources.GetObject("SysInfo1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SysInfo1.Size = New System.Drawing.Size(38, 38)
        Me.SysInfo1.TabIndex = 102
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(6, 19)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(300, 150)
        Me.Image1.TabIndex = 103
        Me.Image1.TabStop = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me._Text1_7)
        Me.Frame4.Controls.Add(Me._Text1_6)
        Me.Frame4.Controls.Add(Me.Command11)
        Me.Frame4.Controls.Add(Me.Label9)
        Me.Frame4.Controls.Add(Me.Label8)
        Me.Frame4.Controls.Add(Me.Command9)
        Me.Frame4.Controls.Add(Me.Command8)
        Me.Frame4.Controls.Add(Me.Command7)
        Me.Frame4.Controls.Add(Me.Command10)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(4, 132)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(309, 93)
        Me.Frame4.TabIndex = 22
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Ступени"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(9, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(57, 16)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "bc(мм):"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(9, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(57, 16)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "hс(мм):"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Command13)
        Me.Frame1.Controls.Add(Me.Command19)
        Me.Frame1.Controls.Add(Me.Command1)
        Me.Frame1.Controls.Add(Me.Check1)
        Me.Frame1.Controls.Add(Me.Command23)
        Me.Frame1.Controls.Add(Me._Text1_19)
        Me.Frame1.Controls.Add(Me.Command22)
        Me.Frame1.Controls.Add(Me.Command21)
        Me.Frame1.Controls.Add(Me._Text1_0)
        Me.Frame1.Controls.Add(Me.Combo1)
        Me.Frame1.Controls.Add(Me.Label24)
        Me.Frame1.Controls.Add(Me._Text1_1)
        Me.Frame1.Controls.Add(Me.Label21)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(4, 25)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(309, 103)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Марки фундаментов"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(4, 80)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(32, 14)
        Me.Label21.TabIndex = 78
        Me.Label21.Text = "Отм."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(207, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "B(мм):"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(96, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "A(мм):"
        '
        'BoltItem1
        '
        Me.MenuItemsPrimary.SetIndex(Me.BoltItem1, CType(1, Short))
        Me.BoltItem1.Name = "BoltItem1"
        Me.BoltItem1.Size = New System.Drawing.Size(293, 26)
        Me.BoltItem1.Text = "Болт 1.1 М12"
        '
        'BoltItem2
        '
        Me.MenuItemsPrimary.SetIndex(Me.BoltItem2, CType(2, Short))
        Me.BoltItem2.Name = "BoltItem2"
        Me.BoltItem2.Size = New System.Drawing.Size(293, 26)
        Me.BoltItem2.Text = "Болт 1.1 М16"
        '
        'BoltItem3
        '
        Me.MenuItemsPrimary.SetIndex(Me.BoltItem3, CType(3, Short))
        Me.BoltItem3.Name = "BoltItem3"
        Me.BoltItem3.Size = New System.Drawing.Size(293, 26)
        Me.BoltItem3.Text = "Болт 1.1 М20"
        '
        'BoltItem4
        '
        Me.MenuItemsPrimary.SetIndex(Me.BoltItem4, CType(4, Short))
        Me.BoltItem4.Name = "BoltItem4"
        Me.BoltItem4.Size = New System.Drawing.Size(293, 26)
        Me.BoltItem4.Text = "Болт 1.1 М24"
        '
        'BoltItem5
        '
        Me.MenuItemsPrimary.SetIndex(Me.BoltItem5, CType(5, Short))
        Me.BoltItem5.Name = "BoltItem5"
        Me.BoltItem5.Size = New System.Drawing.Size(293, 26)
        Me.BoltItem5.Text = "Болт 1.1 М30"
        '
        'BoltItem6
        '
        Me.MenuItemsPrimary.SetIndex(Me.BoltItem6, CType(6, Short))
        Me.BoltItem6.Name = "BoltItem6"
        Me.BoltItem6.Size = New System.Drawing.Size(293, 26)
        Me.BoltItem6.Text = "Болт 1.1 М36"
        '
        'BoltItem7
        '
        Me.MenuItemsPrimary.SetIndex(Me.BoltItem7, CType(7, Short))
        Me.BoltItem7.Name = "BoltItem7"
        Me.BoltItem7.Size = New System.Drawing.Size(293, 26)
        Me.BoltItem7.Text = "Болт 1.1 М42"
        '
        'BoltItem8
        '
        Me.MenuItemsPrimary.SetIndex(Me.BoltItem8, CType(8, Short))
        Me.BoltItem8.Name = "BoltItem8"
        Me.BoltItem8.Size = New System.Drawing.Size(293, 26)
        Me.BoltItem8.Text = "Болт 1.1 М48"
        '
        'BoltOption1
        '
        Me.MenuItemsSecondary.SetIndex(Me.BoltOption1, CType(1, Short))
        Me.BoltOption1.Name = "BoltOption1"
        Me.BoltOption1.Size = New System.Drawing.Size(293, 26)
        Me.BoltOption1.Text = "Болт 2.1 М16"
        '
        'BoltOption2
        '
        Me.MenuItemsSecondary.SetIndex(Me.BoltOption2, CType(2, Short))
        Me.BoltOption2.Name = "BoltOption2"
        Me.BoltOption2.Size = New System.Drawing.Size(293, 26)
        Me.BoltOption2.Text = "Болт 2.1 М20"
        '
        'BoltOption3
        '
        Me.MenuItemsSecondary.SetIndex(Me.BoltOption3, CType(3, Short))
        Me.BoltOption3.Name = "BoltOption3"
        Me.BoltOption3.Size = New System.Drawing.Size(293, 26)
        Me.BoltOption3.Text = "Болт 2.1 М24"
        '
        'BoltOption4
        '
        Me.MenuItemsSecondary.SetIndex(Me.BoltOption4, CType(4, Short))
        Me.BoltOption4.Name = "BoltOption4"
        Me.BoltOption4.Size = New System.Drawing.Size(293, 26)
        Me.BoltOption4.Text = "Болт 2.1 М30"
        '
        'BoltOption5
        '
        Me.MenuItemsSecondary.SetIndex(Me.BoltOption5, CType(5, Short))
        Me.BoltOption5.Name = "BoltOption5"
        Me.BoltOption5.Size = New System.Drawing.Size(293, 26)
        Me.BoltOption5.Text = "Болт 2.1 М36"
        '
        'BoltOption6
        '
        Me.MenuItemsSecondary.SetIndex(Me.BoltOption6, CType(6, Short))
        Me.BoltOption6.Name = "BoltOption6"
        Me.BoltOption6.Size = New System.Drawing.Size(293, 26)
        Me.BoltOption6.Text = "Болт 2.1 М42"
        '
        'BoltOption7
        '
        Me.MenuItemsSecondary.SetIndex(Me.BoltOption7, CType(7, Short))
        Me.BoltOption7.Name = "BoltOption7"
        Me.BoltOption7.Size = New System.Drawing.Size(293, 26)
        Me.BoltOption7.Text = "Болт 2.1 М48"
        '
        'BoltOption8
        '
        Me.MenuItemsSecondary.SetIndex(Me.BoltOption8, CType(8, Short))
        Me.BoltOption8.Name = "BoltOption8"
        Me.BoltOption8.Size = New System.Drawing.Size(293, 26)
        Me.BoltOption8.Text = "Болт 2.2 М56"
        '
        'BoltOption9
        '
        Me.MenuItemsSecondary.SetIndex(Me.BoltOption9, CType(9, Short))
        Me.BoltOption9.Name = "BoltOption9"
        Me.BoltOption9.Size = New System.Drawing.Size(293, 26)
        Me.BoltOption9.Text = "Болт 2.2 М64"
        '
        'BoltOption10
        '
        Me.MenuItemsSecondary.SetIndex(Me.BoltOption10, CType(10, Short))
        Me.BoltOption10.Name = "BoltOption10"
        Me.BoltOption10.Size = New System.Drawing.Size(293, 26)
        Me.BoltOption10.Text = "Болт 2.2 М72"
        '
        'BoltOption11
        '
        Me.MenuItemsSecondary.SetIndex(Me.BoltOption11, CType(11, Short))
        Me.BoltOption11.Name = "BoltOption11"
        Me.BoltOption11.Size = New System.Drawing.Size(293, 26)
        Me.BoltOption11.Text = "Болт 2.2 М80"
        '
        'BoltOption12
        '
        Me.MenuItemsSecondary.SetIndex(Me.BoltOption12, CType(12, Short))
        Me.BoltOption12.Name = "BoltOption12"
        Me.BoltOption12.Size = New System.Drawing.Size(293, 26)
        Me.BoltOption12.Text = "Болт 2.2 М90"
        '
        'BoltOption13
        '
        Me.MenuItemsSecondary.SetIndex(Me.BoltOption13, CType(13, Short))
        Me.BoltOption13.Name = "BoltOption13"
        Me.BoltOption13.Size = New System.Drawing.Size(293, 26)
        Me.BoltOption13.Text = "Болт 2.3 М100"
        '
        'BoltOption14
        '
        Me.MenuItemsSecondary.SetIndex(Me.BoltOption14, CType(14, Short))
        Me.BoltOption14.Name = "BoltOption14"
        Me.BoltOption14.Size = New System.Drawing.Size(293, 26)
        Me.BoltOption14.Text = "Болт 2.3 М110"
        '
        'BoltOption15
        '
        Me.MenuItemsSecondary.SetIndex(Me.BoltOption15, CType(15, Short))
        Me.BoltOption15.Name = "BoltOption15"
        Me.BoltOption15.Size = New System.Drawing.Size(293, 26)
        Me.BoltOption15.Text = "Болт 2.3 М125"
        '
        'BoltOption16
        '
        Me.MenuItemsSecondary.SetIndex(Me.BoltOption16, CType(16, Short))
        Me.BoltOption16.Name = "BoltOption16"
        Me.BoltOption16.Size = New System.Drawing.Size(293, 26)
        Me.BoltOption16.Text = "Болт 2.3 М140"
        '
        'ArchiveItem1
        '
        Me.MenuArrayOne.SetIndex(Me.ArchiveItem1, CType(1, Short))
        Me.ArchiveItem1.Name = "ArchiveItem1"
        Me.ArchiveItem1.Size = New System.Drawing.Size(824, 26)
        Me.ArchiveItem1.Text = "A-III"
        '
        'ArchiveItem2
        '
        Me.MenuArrayOne.SetIndex(Me.ArchiveItem2, CType(2, Short))
        Me.ArchiveItem2.Name = "ArchiveItem2"
        Me.ArchiveItem2.Size = New System.Drawing.Size(824, 26)
        Me.ArchiveItem2.Text = "A-IV"
        '
        'ArchiveItem3
        '
        Me.ArchiveItem3.Checked = True
        Me.ArchiveItem3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuArrayOne.SetIndex(Me.ArchiveItem3, CType(3, Short))
        Me.ArchiveItem3.Name = "ArchiveItem3"
        Me.ArchiveItem3.Size = New System.Drawing.Size(824, 26)
        Me.ArchiveItem3.Text = "A400"
        '
        'ArchiveItem4
        '
        Me.MenuArrayOne.SetIndex(Me.ArchiveItem4, CType(4, Short))
        Me.ArchiveItem4.Name = "ArchiveItem4"
        Me.ArchiveItem4.Size = New System.Drawing.Size(824, 26)
        Me.ArchiveItem4.Text = "А500С"
        '
        'ArchiveItem5
        '
        Me.MenuArrayOne.SetIndex(Me.ArchiveItem5, CType(5, Short))
        Me.ArchiveItem5.Name = "ArchiveItem5"
        Me.ArchiveItem5.Size = New System.Drawing.Size(824, 26)
        Me.ArchiveItem5.Text = "А600С"
        '
        'ButtonItem1
        '
        Me.ButtonItem1.Checked = True
        Me.ButtonItem1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuItemsExtra.SetIndex(Me.ButtonItem1, CType(1, Short))
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.Size = New System.Drawing.Size(306, 26)
        Me.ButtonItem1.Text = "B15 ( Подливка )"
        '
        'ButtonItem2
        '
        Me.MenuItemsExtra.SetIndex(Me.ButtonItem2, CType(2, Short))
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.Size = New System.Drawing.Size(306, 26)
        Me.ButtonItem2.Text = "B20 ( Подливка )"
        '
        'ButtonItem3
        '
        Me.MenuItemsExtra.SetIndex(Me.ButtonItem3, CType(3, Short))
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.Size = New System.Drawing.Size(306, 26)
        Me.ButtonItem3.Text = "B25 ( Подливка )"
        '
        'SortItem1
        '
        Me.MenuItemsSpecial.SetIndex(Me.SortItem1, CType(1, Short))
        Me.SortItem1.Name = "SortItem1"
        Me.SortItem1.Size = New System.Drawing.Size(452, 26)
        Me.SortItem1.Text = "ВСт3кп2 (145МПа) (от -40 и выше)"
        '
        'SortItem2
        '
        Me.MenuItemsSpecial.SetIndex(Me.SortItem2, CType(2, Short))
        Me.SortItem2.Name = "SortItem2"
        Me.SortItem2.Size = New System.Drawing.Size(452, 26)
        Me.SortItem2.Text = "ВСт3пс2 (145МПа) (от -40 и выше)"
        '
        'SortItem3
        '
        Me.MenuItemsSpecial.SetIndex(Me.SortItem3, CType(3, Short))
        Me.SortItem3.Name = "SortItem3"
        Me.SortItem3.Size = New System.Drawing.Size(452, 26)
        Me.SortItem3.Text = "ВСт3сп2 (145МПа) (от -40 и выше)"
        '
        'SortItem4
        '
        Me.MenuItemsSpecial.SetIndex(Me.SortItem4, CType(4, Short))
        Me.SortItem4.Name = "SortItem4"
        Me.SortItem4.Size = New System.Drawing.Size(452, 26)
        Me.SortItem4.Text = "Ст20 (145МПа) (от -40 и выше)"
        '
        'SortItem5
        '
        Me.MenuItemsSpecial.SetIndex(Me.SortItem5, CType(5, Short))
        Me.SortItem5.Name = "SortItem5"
        Me.SortItem5.Size = New System.Drawing.Size(452, 26)
        Me.SortItem5.Text = "09Г2С-6 (170...185МПа) (от -40 до -50)"
        '
        'SortItem6
        '
        Me.MenuItemsSpecial.SetIndex(Me.SortItem6, CType(6, Short))
        Me.SortItem6.Name = "SortItem6"
        Me.SortItem6.Size = New System.Drawing.Size(452, 26)
        Me.SortItem6.Text = "10Г2С1-6 (165...190МПа) (от -40 до -50)"
        '
        'ExtraItem0
        '
        Me.ExtraItem0.Checked = True
        Me.ExtraItem0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuItemsExit.SetIndex(Me.ExtraItem0, CType(0, Short))
        Me.ExtraItem0.Name = "ExtraItem0"
        Me.ExtraItem0.Size = New System.Drawing.Size(824, 26)
        Me.ExtraItem0.Text = "Принять диаметр хомутов автоматически"
        '
        'ExtraItem1
        '
        Me.MenuItemsExit.SetIndex(Me.ExtraItem1, CType(1, Short))
        Me.ExtraItem1.Name = "ExtraItem1"
        Me.ExtraItem1.Size = New System.Drawing.Size(824, 26)
        Me.ExtraItem1.Text = "6-A240 (хомуты)"
        '
        'ExtraItem2
        '
        Me.MenuItemsExit.SetIndex(Me.ExtraItem2, CType(2, Short))
        Me.ExtraItem2.Name = "ExtraItem2"
        Me.ExtraItem2.Size = New System.Drawing.Size(824, 26)
        Me.ExtraItem2.Text = "8-A240 (хомуты)"
        '
        'ExtraItem3
        '
        Me.MenuItemsExit.SetIndex(Me.ExtraItem3, CType(3, Short))
        Me.ExtraItem3.Name = "ExtraItem3"
        Me.ExtraItem3.Size = New System.Drawing.Size(824, 26)
        Me.ExtraItem3.Text = "10-A240 (хомуты)"
        '
        'ExtraItem4
        '
        Me.MenuItemsExit.SetIndex(Me.ExtraItem4, CType(4, Short))
        Me.ExtraItem4.Name = "ExtraItem4"
        Me.ExtraItem4.Size = New System.Drawing.Size(824, 26)
        Me.ExtraItem4.Text = "12-A240 (хомуты)"
        '
        'MainMenu1
        '
        Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.BoltMenu, Me.bolt_, Me.m_stali, Me.m_nastr, Me.m_betpod, Me.ArmItem, Me.ShowItem, Me.FrostWaterMenu, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1090, 28)
        Me.MainMenu1.TabIndex = 103
        '
        'FileMenuItem
        '
        Me.FileMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemNo, Me.SeparatorOne, Me.MenuItemOt, Me.MenuItemSo, Me.MenuItemSok, Me.SeparatorTwo, Me.m_loadbolt, Me.m_savebolt})
        Me.FileMenuItem.Name = "FileMenuItem"
        Me.FileMenuItem.Size = New System.Drawing.Size(59, 24)
        Me.FileMenuItem.Text = "Файл"
        '
        'MenuItemNo
        '
        Me.MenuItemNo.Name = "MenuItemNo"
        Me.MenuItemNo.Size = New System.Drawing.Size(278, 26)
        Me.MenuItemNo.Text = "Новый"
        Me.MenuItemNo.Visible = False
        '
        'SeparatorOne
        '
        Me.SeparatorOne.Name = "SeparatorOne"
        Me.SeparatorOne.Size = New System.Drawing.Size(275, 6)
        Me.SeparatorOne.Visible = False
        '
        'MenuItemOt
        '
        Me.MenuItemOt.Name = "MenuItemOt"
        Me.MenuItemOt.Size = New System.Drawing.Size(278, 26)
        Me.MenuItemOt.Text = "Открыть"
        Me.MenuItemOt.Visible = False
        '
        'MenuItemSo
        '
        Me.MenuItemSo.Name = "MenuItemSo"
        Me.MenuItemSo.Size = New System.Drawing.Size(278, 26)
        Me.MenuItemSo.Text = "Сохранить"
        Me.MenuItemSo.Visible = False
        '
        'MenuItemSok
        '
        Me.MenuItemSok.Name = "MenuItemSok"
        Me.MenuItemSok.Size = New System.Drawing.Size(278, 26)
        Me.MenuItemSok.Text = "Сохранить как"
        Me.MenuItemSok.Visible = False
        '
        'SeparatorTwo
        '
        Me.SeparatorTwo.Name = "SeparatorTwo"
        Me.SeparatorTwo.Size = New System.Drawing.Size(275, 6)
        Me.SeparatorTwo.Visible = False
        '
        'm_loadbolt
        '
        Me.m_loadbolt.Name = "m_loadbolt"
        Me.m_loadbolt.Size = New System.Drawing.Size(278, 26)
        Me.m_loadbolt.Text = "Загрузить анкерные базы"
        '
        'm_savebolt
        '
        Me.m_savebolt.Name = "m_savebolt"
        Me.m_savebolt.Size = New System.Drawing.Size(278, 26)
        Me.m_savebolt.Text = "Сохранить анкерные базы"
        '
        'BoltMenu
        '
        Me.BoltMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BoltItem1, Me.BoltItem2, Me.BoltItem3, Me.BoltItem4, Me.BoltItem5, Me.BoltItem6, Me.BoltItem7, Me.BoltItem8, Me.BoltSeparator, Me.BasketItem})
        Me.BoltMenu.Name = "BoltMenu"
        Me.BoltMenu.Size = New System.Drawing.Size(106, 24)
        Me.BoltMenu.Text = "Болт тип 1.1"
        '
        'BoltSeparator
        '
        Me.BoltSeparator.Name = "BoltSeparator"
        Me.BoltSeparator.Size = New System.Drawing.Size(290, 6)
        '
        'BasketItem
        '
        Me.BasketItem.Name = "BasketItem"
        Me.BasketItem.Size = New System.Drawing.Size(293, 26)
        Me.BasketItem.Text = "0*d - корректировка заделки"
        '
        'bolt_
        '
        Me.bolt_.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BoltOption1, Me.BoltOption2, Me.BoltOption3, Me.BoltOption4, Me.BoltOption5, Me.BoltOption6, Me.BoltOption7, Me.BoltOption8, Me.BoltOption9, Me.BoltOption10, Me.BoltOption11, Me.BoltOption12, Me.BoltOption13, Me.BoltOption14, Me.BoltOption15, Me.BoltOption16, Me.Separator2, Me.BasketSubItem})
        Me.bolt_.Name = "bolt_"
        Me.bolt_.Size = New System.Drawing.Size(95, 24)
        Me.bolt_.Text = "Болт тип 2"
        '
        'Separator2
        '
        Me.Separator2.Name = "Separator2"
        Me.Separator2.Size = New System.Drawing.Size(290, 6)
        '
        'BasketSubItem
        '
        Me.BasketSubItem.Name = "BasketSubItem"
        Me.BasketSubItem.Size = New System.Drawing.Size(293, 26)
        Me.BasketSubItem.Text = "0*d - корректировка заделки"
        '
        'm_stali
        '
        Me.m_stali.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SortItem1, Me.SortItem2, Me.SortItem3, Me.SortItem4, Me.SortItem5, Me.SortItem6, Me.Option245MenuItem, Me.Option255MenuItem, Me.Option355MenuItem, Me.ToolStripSeparator2, Me.m_kategor})
        Me.m_stali.Name = "m_stali"
        Me.m_stali.Size = New System.Drawing.Size(99, 24)
        Me.m_stali.Text = "Болт, сталь"
        '
        'Option245MenuItem
        '
        Me.Option245MenuItem.Name = "Option245MenuItem"
        Me.Option245MenuItem.Size = New System.Drawing.Size(452, 26)
        Me.Option245MenuItem.Text = "C245 (165...200МПа)"
        '
        'Option255MenuItem
        '
        Me.Option255MenuItem.Name = "Option255MenuItem"
        Me.Option255MenuItem.Size = New System.Drawing.Size(452, 26)
        Me.Option255MenuItem.Text = "С255 (165...200МПа)"
        '
        'Option355MenuItem
        '
        Me.Option355MenuItem.Name = "Option355MenuItem"
        Me.Option355MenuItem.Size = New System.Drawing.Size(452, 26)
        Me.Option355MenuItem.Text = "С355 (210...265МПа)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(449, 6)
        '
        'm_kategor
        '
        Me.m_kategor.Name = "m_kategor"
        Me.m_kategor.Size = New System.Drawing.Size(452, 26)
        Me.m_kategor.Text = "0 - категория стали (С245, С255, С355), 0 - не задано"
        '
        'm_nastr
        '
        Me.m_nastr.Name = "m_nastr"
        Me.m_nastr.Size = New System.Drawing.Size(81, 24)
        Me.m_nastr.Text = "Графика"
        '
        'm_betpod
        '
        Me.m_betpod.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButtonItem1, Me.ButtonItem2, Me.ButtonItem3, Me.m_podl_30, Me.m_podl_35, Me.m_podl_40, Me.ToolStripSeparator1, Me.m_podg_tol})
        Me.m_betpod.Name = "m_betpod"
        Me.m_betpod.Size = New System.Drawing.Size(64, 24)
        Me.m_betpod.Text = "Бетон"
        '
        'm_podl_30
        '
        Me.m_podl_30.Name = "m_podl_30"
        Me.m_podl_30.Size = New System.Drawing.Size(306, 26)
        Me.m_podl_30.Text = "B30 ( Подливка )"
        '
        'm_podl_35
        '
        Me.m_podl_35.Name = "m_podl_35"
        Me.m_podl_35.Size = New System.Drawing.Size(306, 26)
        Me.m_podl_35.Text = "B35 ( Подливка )"
        '
        'm_podl_40
        '
        Me.m_podl_40.Name = "m_podl_40"
        Me.m_podl_40.Size = New System.Drawing.Size(306, 26)
        Me.m_podl_40.Text = "B40 ( Подливка )"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(303, 6)
        '
        'm_podg_tol
        '
        Me.m_podg_tol.Name = "m_podg_tol"
        Me.m_podg_tol.Size = New System.Drawing.Size(306, 26)
        Me.m_podg_tol.Text = "100 - Толщина подготовки, мм"
        '
        'ArmItem
        '
        Me.ArmItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchiveItem1, Me.ArchiveItem2, Me.ArchiveItem3, Me.ArchiveItem4, Me.ArchiveItem5, Me.ReinforcementSeparator, Me.UtilMenuItem, Me.Separator4, Me.ExtraItem0, Me.ExtraItem1, Me.ExtraItem2, Me.ExtraItem3, Me.ExtraItem4, Me.Separator5, Me.m_shhom, Me.StirrupSeparator, Me.RoundToStepMenuItem, Me.HomeMenuItem})
        Me.ArmItem.Name = "ArmItem"
        Me.ArmItem.Size = New System.Drawing.Size(91, 24)
        Me.ArmItem.Text = "Арматура"
        '
        'ReinforcementSeparator
        '
        Me.ReinforcementSeparator.Name = "ReinforcementSeparator"
        Me.ReinforcementSeparator.Size = New System.Drawing.Size(821, 6)
        '
        'UtilMenuItem
        '
        Me.UtilMenuItem.Name = "UtilMenuItem"
        Me.UtilMenuItem.Size = New System.Drawing.Size(824, 26)
        Me.UtilMenuItem.Text = "50 мм - уменьшаемая часть длины прямых арматурных стержней от опалубочного разме" &
    "ра"
        '
        'Separator4
        '
        Me.Separator4.Name = "Separator4"
        Me.Separator4.Size = New System.Drawing.Size(821, 6)
        '
        'Separator5
        '
        Me.Separator5.Name = "Separator5"
        Me.Separator5.Size = New System.Drawing.Size(821, 6)
        '
        'm_shhom
        '
        Me.m_shhom.Name = "m_shhom"
        Me.m_shhom.Size = New System.Drawing.Size(824, 26)
        Me.m_shhom.Text = "300 - шаг хомутов (мм)"
        '
        'StirrupSeparator
        '
        Me.StirrupSeparator.Name = "StirrupSeparator"
        Me.StirrupSeparator.Size = New System.Drawing.Size(821, 6)
        '
        'RoundToStepMenuItem
        '
        Me.RoundToStepMenuItem.Checked = True
        Me.RoundToStepMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RoundToStepMenuItem.Name = "RoundToStepMenuItem"
        Me.RoundToStepMenuItem.Size = New System.Drawing.Size(824, 26)
        Me.RoundToStepMenuItem.Text = "Округлять значения длин хомутов кратно 10мм"
        '
        'HomeMenuItem
        '
        Me.HomeMenuItem.Name = "HomeMenuItem"
        Me.HomeMenuItem.Size = New System.Drawing.Size(824, 26)
        Me.HomeMenuItem.Text = "40 мм - защитный слой бетона до рабочей арматуры подколонника (для вычисления раз" &
    "мера хомутов)"
        '
        'ShowItem
        '
        Me.ShowItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowItem1, Me.ShowItem2, Me.ShowItem3})
        Me.ShowItem.Name = "ShowItem"
        Me.ShowItem.Size = New System.Drawing.Size(59, 24)
        Me.ShowItem.Text = "Упор"
        '
        'ShowItem1
        '
        Me.ShowItem1.Name = "ShowItem1"
        Me.ShowItem1.Size = New System.Drawing.Size(278, 26)
        Me.ShowItem1.Text = "200 - Высота сечения, мм"
        '
        'ShowItem2
        '
        Me.ShowItem2.Name = "ShowItem2"
        Me.ShowItem2.Size = New System.Drawing.Size(278, 26)
        Me.ShowItem2.Text = "100 - Ширина сечения, мм"
        '
        'ShowItem3
        '
        Me.ShowItem3.Name = "ShowItem3"
        Me.ShowItem3.Size = New System.Drawing.Size(278, 26)
        Me.ShowItem3.Text = "600 - Глубина заделки, мм"
        '
        'FrostWaterMenu
        '
        Me.FrostWaterMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilterItem, Me.WindowItem, Me.Separator7, Me.FileOpenMenuItem, Me.WindowCascadeMenuItem, Me.MenuSeparator, Me.FileExitMenuItem, Me.WindowTileMenuItem})
        Me.FrostWaterMenu.Name = "FrostWaterMenu"
        Me.FrostWaterMenu.Size = New System.Drawing.Size(62, 24)
        Me.FrostWaterMenu.Text = "F + W"
        '
        'FilterItem
        '
        Me.FilterItem.Name = "FilterItem"
        Me.FilterItem.Size = New System.Drawing.Size(582, 26)
        Me.FilterItem.Text = "F0 - Марка по морозостойкости (0 - не указывать) - подливка"
        '
        'WindowItem
        '
        Me.WindowItem.Name = "WindowItem"
        Me.WindowItem.Size = New System.Drawing.Size(582, 26)
        Me.WindowItem.Text = "W0 - Марка по водонепроницаемости (0 - не указывать) - подливка"
        '
        'Separator7
        '
        Me.Separator7.Name = "Separator7"
        Me.Separator7.Size = New System.Drawing.Size(579, 6)
        '
        'FileOpenMenuItem
        '
        Me.FileOpenMenuItem.Name = "FileOpenMenuItem"
        Me.FileOpenMenuItem.Size = New System.Drawing.Size(582, 26)
        Me.FileOpenMenuItem.Text = "F0 - Марка по морозостойкости (0 - не указывать) - фундамент"
        '
        'WindowCascadeMenuItem
        '
        Me.WindowCascadeMenuItem.Name = "WindowCascadeMenuItem"
        Me.WindowCascadeMenuItem.Size = New System.Drawing.Size(582, 26)
        Me.WindowCascadeMenuItem.Text = "W0 - Марка по водонепроницаемости (0 - не указывать) - фундамент"
        '
        'MenuSeparator
        '
        Me.MenuSeparator.Name = "MenuSeparator"
        Me.MenuSeparator.Size = New System.Drawing.Size(579, 6)
        '
        'FileExitMenuItem
        '
        Me.FileExitMenuItem.Name = "FileExitMenuItem"
        Me.FileExitMenuItem.Size = New System.Drawing.Size(582, 26)
        Me.FileExitMenuItem.Text = "F0 - Марка по морозостойкости (0 - не указывать) - подготовка"
        '
        'WindowTileMenuItem
        '
        Me.WindowTileMenuItem.Name = "WindowTileMenuItem"
        Me.WindowTileMenuItem.Size = New System.Drawing.Size(582, 26)
        Me.WindowTileMenuItem.Text = "W0 - Марка по водонепроницаемости (0 - не указывать) - подготовка"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(228, 24)
        Me.ToolStripMenuItem1.Text = "Расчет болтов в круглой базе"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(114, 24)
        Me.ToolStripMenuItem2.Text = "Расчет упора"
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.ComboBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.TextBox4)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.TextBox3)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(643, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(437, 492)
        Me.GroupBox1.TabIndex = 104
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Расчет болта для круглой базы"
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(252, 399)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(159, 47)
        Me.Label39.TabIndex = 94
        Me.Label39.Text = "Заделка (H) в бетон болта:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(252, 347)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(159, 47)
        Me.Label38.TabIndex = 93
        Me.Label38.Text = "Текущий класс бетона:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.SystemColors.Control
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(221, 321)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(101, 16)
        Me.Label37.TabIndex = 92
        Me.Label37.Text = "Число циклов:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"0.05 х 10^6", "0.2 x 10^6", "0.8 x 10^6", "2 x 10^6", "5 x 10^6 и более "})
        Me.ComboBox3.Location = New System.Drawing.Point(303, 318)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(108, 24)
        Me.ComboBox3.TabIndex = 91
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.TextBox6)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.TextBox5)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 340)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(224, 133)
        Me.GroupBox2.TabIndex = 90
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Коэф. использования"
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(55, 114)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(106, 14)
        Me.Label40.TabIndex = 81
        Me.Label40.Text = "Rba: "
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DarkRed
        Me.Label36.Location = New System.Drawing.Point(14, 69)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(187, 42)
        Me.Label36.TabIndex = 80
        Me.Label36.Text = "Расчет выносливости выполнен для болтов типа 1.1 и 2"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(11, 49)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(146, 16)
        Me.Label35.TabIndex = 78
        Me.Label35.Text = "Выносливость болта"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(39, 23)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(111, 16)
        Me.Label34.TabIndex = 76
        Me.Label34.Text = "Площадь болта"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(226, 293)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(95, 16)
        Me.Label33.TabIndex = 89
        Me.Label33.Text = "Марка стали:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"ВСт3кп2", "ВСт3пс2", "ВСт3сп2", "Ст20", "09Г2С-6", "10Г2С1-6", "C245", "C255", "C355"})
        Me.ComboBox2.Location = New System.Drawing.Point(303, 290)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(108, 24)
        Me.ComboBox2.TabIndex = 88
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(211, 266)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(113, 16)
        Me.Label32.TabIndex = 87
        Me.Label32.Text = "Диаметр болта:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"10", "12", "16", "20", "24", "30", "36", "42", "48", "56", "64", "72", "80", "90", "100", "110", "125", "140"})
        Me.ComboBox1.Location = New System.Drawing.Point(303, 263)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(108, 24)
        Me.ComboBox1.TabIndex = 86
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(17, 313)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(132, 16)
        Me.Label31.TabIndex = 75
        Me.Label31.Text = "Кол-во болтов, шт:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(38, 290)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(108, 16)
        Me.Label30.TabIndex = 73
        Me.Label30.Text = "Радиус Y1, мм:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(31, 266)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(118, 16)
        Me.Label29.TabIndex = 71
        Me.Label29.Text = "Нагрузка М, kHм:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(40, 242)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(106, 16)
        Me.Label28.TabIndex = 69
        Me.Label28.Text = "Нагрузка N, kH:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.PictureBox1.ForeColor = System.Drawing.SystemColors.GrayText
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(18, 23)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureBox1.Size = New System.Drawing.Size(402, 208)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 51
        Me.PictureBox1.TabStop = False
        '
        'Timer2
        '
        Me.Timer2.Interval = 10
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button2.Location = New System.Drawing.Point(351, 449)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(60, 24)
        Me.Button2.TabIndex = 95
        Me.Button2.Text = "?"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'DrawingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1090, 525)
        Me.Controls.Add(Me.Frame8)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 10)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DrawingForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DWG Конструктор"
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        CType(Me.ProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        CType(Me.SysInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.Command200, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuItemsPrimary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuItemsSecondary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuArrayOne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuItemsExtra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuItemsSpecial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuItemsExit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
