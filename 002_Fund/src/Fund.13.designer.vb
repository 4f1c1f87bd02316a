Partial Class Fund
    Inherits System.Windows.Forms.Form

    'Windows Form Designer generated code
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Fund))
        Me.m_armir.Image = CType(resources.GetObject("m_armir.Image"), System.Drawing.Image)
        Me.m_armir.Name = "m_armir"
        Me.m_armir.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.m_armir.Size = New System.Drawing.Size(871, 26)
        Me.m_armir.Text = "Параметры армирования"
        '
        'MenuItem06
        '
        Me.MenuItem06.Name = "ytc"
        Me.MenuItem06.Size = New System.Drawing.Size(871, 26)
        Me.MenuItem06.Text = "20/12 - Максимально допустимый диаметр арматуры в подошве / минимальный диаметр в" &
    " подколоннике, мм"
        Me.MenuItem06.Visible = False
        '
        'MenuSeparator04
        '
        Me.MenuSeparator04.Name = "lkjl"
        Me.MenuSeparator04.Size = New System.Drawing.Size(868, 6)
        Me.MenuSeparator04.Visible = False
        '
        'MenuItem07
        '
        Me.MenuItem07.Checked = True
        Me.MenuItem07.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuItem07.Name = "thyt"
        Me.MenuItem07.Size = New System.Drawing.Size(871, 26)
        Me.MenuItem07.Text = "Выполнять проверку на поперечную силу"
        '
        'FlagOptionOne
        '
        Me.FlagOptionOne.Checked = True
        Me.FlagOptionOne.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FlagOptionOne.Name = "ghrt"
        Me.FlagOptionOne.Size = New System.Drawing.Size(871, 26)
        Me.FlagOptionOne.Text = "Выполнять проверку на продавливание"
        '
        'QSp63Item
        '
        Me.QSp63Item.Checked = True
        Me.QSp63Item.CheckState = System.Windows.Forms.CheckState.Checked
        Me.QSp63Item.Name = "m_q_sp63"
        Me.QSp63Item.Size = New System.Drawing.Size(871, 26)
        Me.QSp63Item.Text = "Выполнять для плитной части проверку Qx/Qx,ult + Qy/Qy,ult <=1 (СП63.13330.2018 п" &
    ".8.1.55)"
        '
        'MenuSeparator05
        '
        Me.MenuSeparator05.Name = "ghhf"
        Me.MenuSeparator05.Size = New System.Drawing.Size(868, 6)
        '
        'MenuItem09
        '
        Me.MenuItem09.Name = "dfgd"
        Me.MenuItem09.Size = New System.Drawing.Size(871, 26)
        Me.MenuItem09.Text = "Расчет текущей марки с отчетом - не виден"
        Me.MenuItem09.Visible = False
        '
        'CalculateMenuItem
        '
        Me.CalculateMenuItem.Name = "fdgd"
        Me.CalculateMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.CalculateMenuItem.Size = New System.Drawing.Size(871, 26)
        Me.CalculateMenuItem.Text = "Выполнить расчет текущей марки с отчетом (армирование на текущее загружение)"
        '
        'vfgrer
        '
        Me.vfgrer.Name = "vfgrer"
        Me.vfgrer.Size = New System.Drawing.Size(871, 26)
        Me.vfgrer.Text = "В отчет включить только подбор (проверку) размеров подошвы"
        '
        'fffeee
        '
        Me.fffeee.Name = "fffeee"
        Me.fffeee.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.fffeee.Size = New System.Drawing.Size(871, 26)
        Me.fffeee.Text = "Просмотр отчета по расчету осадки и крена текущей марки фундамента"
        '
        'egtre
        '
        Me.egtre.Name = "egtre"
        Me.egtre.Size = New System.Drawing.Size(868, 6)
        '
        'AutoMomentMenuItem
        '
        Me.AutoMomentMenuItem.Name = "rfv"
        Me.AutoMomentMenuItem.Size = New System.Drawing.Size(871, 26)
        Me.AutoMomentMenuItem.Text = "Автоматически добавлять момент от смещения подколонника (при вводе смещения)"
        '
        'MenuSeparator07
        '
        Me.MenuSeparator07.Name = "ukryu"
        Me.MenuSeparator07.Size = New System.Drawing.Size(868, 6)
        '
        'MenuItem14
        '
        Me.MenuItem14.Checked = True
        Me.MenuItem14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuItem14.Name = "sds"
        Me.MenuItem14.Size = New System.Drawing.Size(871, 26)
        Me.MenuItem14.Text = "Выполнять требование 5.6.27 СП22.13330.2016 (Pmin/Pmax>=0.25, Pmin>0) для R<150к" &
    "Па"
        '
        'MenuSeparator08
        '
        Me.MenuSeparator08.Name = "htyhyh"
        Me.MenuSeparator08.Size = New System.Drawing.Size(868, 6)
        '
        'ManualRMenuItem
        '
        Me.ManualRMenuItem.Name = "efrrtgrt"
        Me.ManualRMenuItem.Size = New System.Drawing.Size(871, 26)
        Me.ManualRMenuItem.Text = "Расчет R грунта по таблице"
        Me.ManualRMenuItem.Visible = False
        '
        'rfrefe
        '
        Me.rfrefe.Checked = True
        Me.rfrefe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.rfrefe.Name = "rfrefe"
        Me.rfrefe.Size = New System.Drawing.Size(871, 26)
        Me.rfrefe.Text = "Расчет R грунта по скважине"
        Me.rfrefe.Visible = False
        '
        'MenuSeparator09
        '
        Me.MenuSeparator09.Name = "tyhy"
        Me.MenuSeparator09.Size = New System.Drawing.Size(868, 6)
        Me.MenuSeparator09.Visible = False
        '
        'MenuItem17
        '
        Me.MenuItem17.Checked = True
        Me.MenuItem17.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuItem17.Name = "fvdf"
        Me.MenuItem17.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.MenuItem17.Size = New System.Drawing.Size(871, 26)
        Me.MenuItem17.Text = "Выполнять проверку подстилающих слоев"
        '
        'nevpro
        '
        Me.nevpro.Name = "nevpro"
        Me.nevpro.Size = New System.Drawing.Size(871, 26)
        Me.nevpro.Text = "Не выполнять проверку последнего подстилающего слоя"
        '
        'MenuItem21
        '
        Me.MenuItem21.Name = "maxrgru"
        Me.MenuItem21.Size = New System.Drawing.Size(871, 26)
        Me.MenuItem21.Text = "1000 т/м2 - МАХ допустимое значение Rгр при расчете по скважине"
        '
        'MenuSeparator10
        '
        Me.MenuSeparator10.Name = "utmym"
        Me.MenuSeparator10.Size = New System.Drawing.Size(868, 6)
        '
        'deded
        '
        Me.deded.Checked = True
        Me.deded.CheckState = System.Windows.Forms.CheckState.Checked
        Me.deded.Name = "deded"
        Me.deded.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.deded.Size = New System.Drawing.Size(871, 26)
        Me.deded.Text = "Конструировать подколонник и плитную часть с учетом всех комбинаций по марке"
        '
        'MenuSeparator11
        '
        Me.MenuSeparator11.Name = "kjgibuj"
        Me.MenuSeparator11.Size = New System.Drawing.Size(868, 6)
        '
        'MenuItem20
        '
        Me.MenuItem20.Name = "pzych"
        Me.MenuItem20.Size = New System.Drawing.Size(871, 26)
        Me.MenuItem20.Text = "Просмотр расчета значения Yч для текущей марки фундамента"
        '
        'deoppw
        '
        Me.deoppw.Name = "deoppw"
        Me.deoppw.Size = New System.Drawing.Size(868, 6)
        Me.deoppw.Visible = False
        '
        'MenuSeparator13
        '
        Me.MenuSeparator13.Name = "rerg"
        Me.MenuSeparator13.Size = New System.Drawing.Size(868, 6)
        Me.MenuSeparator13.Visible = False
        '
        'CheckedMenuItem
        '
        Me.CheckedMenuItem.Checked = True
        Me.CheckedMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckedMenuItem.Name = "woeiwe"
        Me.CheckedMenuItem.Size = New System.Drawing.Size(871, 26)
        Me.CheckedMenuItem.Text = "Учитывать разнонаправленность момента и боковой силы"
        Me.CheckedMenuItem.Visible = False
        '
        'EditMenuItem
        '
        Me.EditMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem24, Me.MenuItem25, Me.MenuSeparator14, Me.MenuItem26, Me.MenuSeparator15, Me.MenuItem27, Me.MenuSeparator16, Me.MenuItem28})
        Me.EditMenuItem.Name = "fdgfbv"
        Me.EditMenuItem.Size = New System.Drawing.Size(89, 24)
        Me.EditMenuItem.Text = "Трещины"
        '
        'MenuSeparator14
        '
        Me.MenuSeparator14.Name = "_mksewji_2"
        Me.MenuSeparator14.Size = New System.Drawing.Size(628, 6)
        '
        'MenuSeparator15
        '
        Me.MenuSeparator15.Name = "_mksewji_4"
        Me.MenuSeparator15.Size = New System.Drawing.Size(628, 6)
        Me.MenuSeparator15.Visible = False
        '
        'MenuSeparator16
        '
        Me.MenuSeparator16.Name = "_mksewji_6"
        Me.MenuSeparator16.Size = New System.Drawing.Size(628, 6)
        '
        'erfeh
        '
        Me.erfeh.Name = "erfeh"
        Me.erfeh.Size = New System.Drawing.Size(72, 24)
        Me.erfeh.Text = "Осадка"
        '
        'MenuItem31
        '
        Me.MenuItem31.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem30, Me.m_stoyka})
        Me.MenuItem31.Name = "m_drr"
        Me.MenuItem31.Size = New System.Drawing.Size(133, 24)
        Me.MenuItem31.Text = "Другие расчеты"
        '
        'm_stoyka
        '
        Me.m_stoyka.Image = CType(resources.GetObject("m_stoyka.Image"), System.Drawing.Image)
        Me.m_stoyka.Name = "m_stoyka"
        Me.m_stoyka.Size = New System.Drawing.Size(272, 26)
        Me.m_stoyka.Text = "Расчет закрепления стоек"
        '
        'mnuspravka
        '
        Me.mnuspravka.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.m_help, Me.ToolStripSeparator14, Me.m_color, Me.ToolStripSeparator15, Me.m_telegram, Me.ToolStripSeparator19, Me.m_info_lic})
        Me.mnuspravka.Name = "mnuspravka"
        Me.mnuspravka.Size = New System.Drawing.Size(83, 24)
        Me.mnuspravka.Text = "Помощь"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(397, 26)
        Me.ToolStripMenuItem1.Text = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Visible = False
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(397, 26)
        Me.ToolStripMenuItem2.Text = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Visible = False
        '
        'm_help
        '
        Me.m_help.Image = CType(resources.GetObject("m_help.Image"), System.Drawing.Image)
        Me.m_help.Name = "m_help"
        Me.m_help.Size = New System.Drawing.Size(397, 26)
        Me.m_help.Text = "Сайт, Обновления, Прокси"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(394, 6)
        '
        'm_color
        '
        Me.m_color.Image = CType(resources.GetObject("m_color.Image"), System.Drawing.Image)
        Me.m_color.Name = "m_color"
        Me.m_color.Size = New System.Drawing.Size(397, 26)
        Me.m_color.Text = "Изменение цветовой гаммы главного окна"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(394, 6)
        '
        'm_telegram
        '
        Me.m_telegram.Image = CType(resources.GetObject("m_telegram.Image"), System.Drawing.Image)
        Me.m_telegram.Name = "m_telegram"
        Me.m_telegram.Size = New System.Drawing.Size(397, 26)
        Me.m_telegram.Text = "Чат пользователей в Telegram"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(394, 6)
        '
        'm_info_lic
        '
        Me.m_info_lic.Image = CType(resources.GetObject("m_info_lic.Image"), System.Drawing.Image)
        Me.m_info_lic.Name = "m_info_lic"
        Me.m_info_lic.Size = New System.Drawing.Size(397, 26)
        Me.m_info_lic.Text = "Информация о лицензии"
        '
        'sseemm
        '
        Me.sseemm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._seys6_6, Me._seys6_7, Me._seys6_8, Me._seys6_9, Me.MenuSeparator17, Me.seys1, Me.seys2, Me.seys3, Me.MenuSeparator18, Me.seys11, Me.seys22, Me.seys33, Me.MenuSeparator19, Me.m_geot_kat_soor, Me.ToolStripSeparator2, Me.m_nesush, Me.m_sloi, Me.ToolStripSeparator16, Me.MenuItem43, Me.HeaderSeparator, Me.AltSystemModeMenuItem, Me.SecondMenuItem, Me.SettingsToggleItem, Me.MiddleSeparator, Me.FlagOptionTwo, Me.m_seism_fkor})
        Me.sseemm.Name = "sseemm"
        Me.sseemm.Size = New System.Drawing.Size(158, 24)
        Me.sseemm.Text = "Сейсмика, Уровень"
        '
        'MenuSeparator17
        '
        Me.MenuSeparator17.Name = "tyht"
        Me.MenuSeparator17.Size = New System.Drawing.Size(863, 6)
        '
        'seys1
        '
        Me.seys1.Checked = True
        Me.seys1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seys1.Name = "seys1"
        Me.seys1.Size = New System.Drawing.Size(866, 26)
        Me.seys1.Text = "Грунт непосредственно под подошвой фундамента  I категории по сейсмическим свойс" &
    "твам (по СП 14.13330)"
        '
        'seys2
        '
        Me.seys2.Name = "seys2"
        Me.seys2.Size = New System.Drawing.Size(866, 26)
        Me.seys2.Text = "Грунт непосредственно под подошвой фундамента II категории по сейсмическим свойст" &
    "вам (по СП 14.13330)"
        '
        'seys3
        '
        Me.seys3.Name = "seys3"
        Me.seys3.Size = New System.Drawing.Size(866, 26)
        Me.seys3.Text = "Грунт непосредственно под подошвой фундамента III категории по сейсмическим свойс" &
    "твам (по СП 14.13330)"
        '
        'MenuSeparator18
        '
        Me.MenuSeparator18.Name = "hhthrt"
        Me.MenuSeparator18.Size = New System.Drawing.Size(863, 6)
        '
        'seys11
        '
        Me.seys11.Name = "seys11"
        Me.seys11.Size = New System.Drawing.Size(866, 26)
        Me.seys11.Text = "Сооружение  повышенного уровня ответственности (КС-3)"
        '
        'seys22
        '
        Me.seys22.Checked = True
        Me.seys22.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seys22.Name = "seys22"
        Me.seys22.Size = New System.Drawing.Size(866, 26)
        Me.seys22.Text = "Сооружение  нормального уровня ответственности (КС-2)"
        '
        'seys33
        '
        Me.seys33.Name = "seys33"
        Me.seys33.Size = New System.Drawing.Size(866, 26)
        Me.seys33.Text = "Сооружение  пониженного уровня ответственности (КС-1)"
        '
        'MenuSeparator19
        '
        Me.MenuSeparator19.Name = "thyyh"
        Me.MenuSeparator19.Size = New System.Drawing.Size(863, 6)
        '
        'm_geot_kat_soor
        '
        Me.m_geot_kat_soor.Name = "m_geot_kat_soor"
        Me.m_geot_kat_soor.Size = New System.Drawing.Size(866, 26)
        Me.m_geot_kat_soor.Text = "2 - Геотехническая категория сооружения (таблица 4.1 СП 22.13330.2016)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(863, 6)
        '
        'm_nesush
        '
        Me.m_nesush.Name = "m_nesush"
        Me.m_nesush.Size = New System.Drawing.Size(866, 26)
        Me.m_nesush.Text = "Всегда выполнять проверку по несущей способности грунта (для всех марок)"
        '
        'm_sloi
        '
        Me.m_sloi.CheckOnClick = True
        Me.m_sloi.Name = "m_sloi"
        Me.m_sloi.Size = New System.Drawing.Size(866, 26)
        Me.m_sloi.Text = "Для многослойного основания расчет по несущей способности выполнять по слабому сл" &
    "ою"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(863, 6)
        '
        'MenuItem43
        '
        Me.MenuItem43.Name = "gtrhy"
        Me.MenuItem43.Size = New System.Drawing.Size(866, 26)
        Me.MenuItem43.Text = "Справка"
        '
        'HeaderSeparator
        '
        Me.HeaderSeparator.Name = "nnyun"
        Me.HeaderSeparator.Size = New System.Drawing.Size(863, 6)
        '
        'AltSystemModeMenuItem
        '
        Me.AltSystemModeMenuItem.Name = "ujyy"
        Me.AltSystemModeMenuItem.Size = New System.Drawing.Size(866, 26)
        Me.AltSystemModeMenuItem.Text = "Подошва фундамента с повышенной шероховатостью"
        '
        'SecondMenuItem
        '
        Me.SecondMenuItem.Name = "tbhhy"
        Me.SecondMenuItem.Size = New System.Drawing.Size(866, 26)
        Me.SecondMenuItem.Text = "0 - Коэффициент трения подошвы по основанию (0 - принять автоматически)"
        '
        'SettingsToggleItem
        '
        Me.SettingsToggleItem.Checked = True
        Me.SettingsToggleItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SettingsToggleItem.Name = "fvfff"
        Me.SettingsToggleItem.Size = New System.Drawing.Size(866, 26)
        Me.SettingsToggleItem.Text = "Автоматически добавлять боковую силу от полезной при проверке на сдвиг"
        '
        'MiddleSeparator
        '
        Me.MiddleSeparator.Name = "ytejty"
        Me.MiddleSeparator.Size = New System.Drawing.Size(863, 6)
        Me.MiddleSeparator.Visible = False
        '
        'FlagOptionTwo
        '
        Me.FlagOptionTwo.Checked = True
        Me.FlagOptionTwo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FlagOptionTwo.Name = "hfghr"
        Me.FlagOptionTwo.Size = New System.Drawing.Size(866, 26)
        Me.FlagOptionTwo.Text = "Не учитывать при подборе размера подошвы в плане на Gmax особое сочетание (сейсми" &
    "ку)"
        Me.FlagOptionTwo.Visible = False
        '
        'm_seism_fkor
        '
        Me.m_seism_fkor.Name = "m_seism_fkor"
        Me.m_seism_fkor.Size = New System.Drawing.Size(866, 26)
        Me.m_seism_fkor.Text = "Корректировать угол внутреннего трения грунта ФI по фомуле 6.48 СП22.13330.2016 "
        '
        'shemm
        '
        Me.shemm.Name = "shemm"
        Me.shemm.Size = New System.Drawing.Size(66, 24)
        Me.shemm.Text = "Схема"
        '
        'm_redak
        '
        Me.m_redak.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeventhMenuItem, Me.RsuMenuItem, Me.FirstSeparator, Me.EighthMenuItem, Me.SecondSeparator, Me.NinthMenuItem, Me.TenthMenuItem, Me.EleventhMenuItem, Me.UmnItemA, Me.UmnItemB, Me.ThirdSeparator, Me.TwelfthMenuItem, Me.ThirteenthMenuItem, Me.FourthSeparator, Me.FourteenthMenuItem, Me.FifteenthMenuItem, Me.FifthSeparator, Me.SixteenthMenuItem, Me.ToolStripSeparator12, Me.m_klass_betona, Me.m_tip_soor, Me.SixthSeparator, Me.SeventeenthMenuItem, Me.SeventhSeparator, Me.AbMenuItem, Me.m_fix_no, Me.AToBItem, Me.m_unblock, Me.m_stupen_h1, Me.EighthSeparator, Me.NineteenthMenuItem, Me.ToolStripSeparator1, Me.m_vect, Me.ToolStripSeparator10, Me.ZamUndItem, Me.ToolStripSeparator11, Me.m_redpaket})
        Me.m_redak.Name = "m_redak"
        Me.m_redak.Size = New System.Drawing.Size(125, 24)
        Me.m_redak.Text = "Редактировать"
        '
        'RsuMenuItem
        '
        Me.RsuMenuItem.Name = "m_rsu"
        Me.RsuMenuItem.Size = New System.Drawing.Size(968, 26)
        Me.RsuMenuItem.Text = "Добавить РСУ с заданным значением qp"
        '
        'FirstSeparator
        '
        Me.FirstSeparator.Name = "_m_qp_1"
        Me.FirstSeparator.Size = New System.Drawing.Size(965, 6)
        '
        'SecondSeparator
        '
        Me.SecondSeparator.Name = "_m_qp_3"
        Me.SecondSeparator.Size = New System.Drawing.Size(965, 6)
        Me.SecondSeparator.Visible = False
        '
        'UmnItemA
        '
        Me.UmnItemA.Name = "m_umn_ma"
        Me.UmnItemA.Size = New System.Drawing.Size(968, 26)
        Me.UmnItemA.Text = "Умножить значения Ма текущей марки на заданный коэффициент"
        '
        'UmnItemB
        '
        Me.UmnItemB.Name = "m_umn_mb"
        Me.UmnItemB.Size = New System.Drawing.Size(968, 26)
        Me.UmnItemB.Text = "Умножить значения Мb текущей марки на заданный коэффициент"
        '
        'ThirdSeparator
        '
        Me.ThirdSeparator.Name = "_m_qp_7"
        Me.ThirdSeparator.Size = New System.Drawing.Size(965, 6)
        '
        'FourthSeparator
        '
        Me.FourthSeparator.Name = "_m_qp_10"
        Me.FourthSeparator.Size = New System.Drawing.Size(965, 6)
        '
        'FifthSeparator
        '
        Me.FifthSeparator.Name = "_m_qp_13"
        Me.FifthSeparator.Size = New System.Drawing.Size(965, 6)
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(965, 6)
        '
        'm_klass_betona
        '
        Me.m_klass_betona.Name = "m_klass_betona"
        Me.m_klass_betona.Size = New System.Drawing.Size(968, 26)
        Me.m_klass_betona.Text = "Присвоить всем маркам класс бетона по текущей марке"
        '
        'm_tip_soor
        '
        Me.m_tip_soor.Name = "m_tip_soor"
        Me.m_tip_soor.Size = New System.Drawing.Size(968, 26)
        Me.m_tip_soor.Text = "Присвоить всем маркам  тип сооружения по текущей марке"
        '
        'SixthSeparator
        '
        Me.SixthSeparator.Name = "_m_qp_15"
        Me.SixthSeparator.Size = New System.Drawing.Size(965, 6)
        '
        'SeventhSeparator
        '
        Me.SeventhSeparator.Name = "_m_qp_17"
        Me.SeventhSeparator.Size = New System.Drawing.Size(965, 6)
        '
        'm_fix_no
        '
        Me.m_fix_no.Name = "m_fix_no"
        Me.m_fix_no.Size = New System.Drawing.Size(968, 26)
        Me.m_fix_no.Text = "Присвоить всем незаблокированным маркам А,В мин минимальные значения и отмениить " &
    "фикасацию размеров подошвы"
        '
        'AToBItem
        '
        Me.AToBItem.Name = "m_a_to_b"
        Me.AToBItem.Size = New System.Drawing.Size(968, 26)
        Me.AToBItem.Text = "Присвоить всем незаблокированным маркам заданное отношение сторон"
        '
        'm_unblock
        '
        Me.m_unblock.Name = "m_unblock"
        Me.m_unblock.Size = New System.Drawing.Size(968, 26)
        Me.m_unblock.Text = "Отменить у всех незаблокированным марок заданную геометрию плитной части"
        '
        'm_stupen_h1
        '
        Me.m_stupen_h1.Name = "m_stupen_h1"
        Me.m_stupen_h1.Size = New System.Drawing.Size(968, 26)
        Me.m_stupen_h1.Text = "Назначить минимальную высоту нижней ступени у всех незаблокированным марок"
        '
        'EighthSeparator
        '
        Me.EighthSeparator.Name = "_m_qp_19"
        Me.EighthSeparator.Size = New System.Drawing.Size(965, 6)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(965, 6)
        '
        'm_vect
        '
        Me.m_vect.Name = "m_vect"
        Me.m_vect.Size = New System.Drawing.Size(968, 26)
        Me.m_vect.Text = "Векторное сложение нагрузок для текущей марки"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(965, 6)
        '
        'ZamUndItem
        '
        Me.ZamUndItem.Image = CType(resources.GetObject("m_zam_und.Image"), System.Drawing.Image)
        Me.ZamUndItem.Name = "m_zam_und"
        Me.ZamUndItem.Size = New System.Drawing.Size(968, 26)
        Me.ZamUndItem.Text = "Отменить блокировку редактирования всех марок"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(965, 6)
        '
        'm_redpaket
        '
        Me.m_redpaket.Image = CType(resources.GetObject("m_redpaket.Image"), System.Drawing.Image)
        Me.m_redpaket.Name = "m_redpaket"
        Me.m_redpaket.Size = New System.Drawing.Size(968, 26)
        Me.m_redpaket.Text = "Информационная таблица"
        '
        'KeyMenuItem
        '
        Me.KeyMenuItem.BackColor = System.Drawing.Color.Red
        Me.KeyMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KlIshItem, Me.ToolStripSeparator6, Me.KlLocItem, Me.ToolStripSeparator7, Me.m_kl_reg, Me.ToolStripSeparator8, Me.m_kl_dir})
        Me.KeyMenuItem.Name = "kl"
        Me.KeyMenuItem.Size = New System.Drawing.Size(60, 24)
        Me.KeyMenuItem.Text = "Ключ"
        '
        'KlIshItem
        '
        Me.KlIshItem.Image = My.Resources.Resources.file_new
        Me.KlIshItem.Name = "m_kl_ish"
        Me.KlIshItem.Size = New System.Drawing.Size(328, 26)
        Me.KlIshItem.Text = "Исходящий ключ"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(325, 6)
        '
        'KlLocItem
        '
        Me.KlLocItem.Image = My.Resources.Resources.password_key_9431
        Me.KlLocItem.Name = "m_kl_loc"
        Me.KlLocItem.Size = New System.Drawing.Size(328, 26)
        Me.KlLocItem.Text = "Регистрация локального ключа"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(325, 6)
        '
        'm_kl_reg
        '
        Me.m_kl_reg.Image = My.Resources.Resources.www_link
        Me.m_kl_reg.Name = "m_kl_reg"
        Me.m_kl_reg.Size = New System.Drawing.Size(328, 26)
        Me.m_kl_reg.Text = "Регистрация интернет-ключа"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(325, 6)
        '
        'm_kl_dir
        '
        Me.m_kl_dir.Image = My.Resources.Resources.folder
        Me.m_kl_dir.Name = "m_kl_dir"
        Me.m_kl_dir.Size = New System.Drawing.Size(328, 26)
        Me.m_kl_dir.Text = "Открыть папку с файлами ключей"
        '
        'R_otch
        '
        Me.R_otch.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.R_otch.Location = New System.Drawing.Point(23, 224)
        Me.R_otch.Name = "R_otch"
        Me.R_otch.Size = New System.Drawing.Size(1046, 29)
        Me.R_otch.TabIndex = 245
        Me.R_otch.Text = ""
        Me.R_otch.Visible = False
        '
        'MainPictureBox
        '
        Me.MainPictureBox.Image = CType(resources.GetObject("pic1.Image"), System.Drawing.Image)
        Me.MainPictureBox.Location = New System.Drawing.Point(368, 94)
        Me.MainPictureBox.Name = "pic1"
        Me.MainPictureBox.Size = New System.Drawing.Size(179, 120)
        Me.MainPictureBox.TabIndex = 246
        Me.MainPictureBox.TabStop = False
        Me.MainPictureBox.Visible = False
        '
        'Timer14
        '
        Me.Timer14.Interval = 10
        '
        'Timer17
        '
        Me.Timer17.Interval = 1
        '
        'Timer20
        '
        Me.Timer20.Interval = 5000
        '
        'ProgressIndicator
        '
        Me.ProgressIndicator.Location = New System.Drawing.Point(410, 117)
        Me.ProgressIndicator.Name = "pb1"
        Me.ProgressIndicator.Size = New System.Drawing.Size(339, 40)
        Me.ProgressIndicator.TabIndex = 194
        Me.ProgressIndicator.Visible = False
        '
        'Fund
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1106, 727)
        Me.Controls.Add(Me.ProgressIndicator)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.SecondPanelButton)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.FlexGrid2)
        Me.Controls.Add(Me.MainPictureBox)
        Me.Controls.Add(Me.R_otch)
        Me.Controls.Add(Me.Data1)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me._Combo1_3)
        Me.Controls.Add(Me._Combo1_2)
        Me.Controls.Add(Me._Combo1_1)
        Me.Controls.Add(Me.Text8)
        Me.Controls.Add(Me.Input3Seventeen)
        Me.Controls.Add(Me.Input3Sixteen)
        Me.Controls.Add(Me.Text10)
        Me.Controls.Add(Me.Text14)
        Me.Controls.Add(Me.GridFour)
        Me.Controls.Add(Me._Frame4_0)
        Me.Controls.Add(Me._Text3_13)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me._Frame4_1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.FlexGrid)
        Me.Controls.Add(Me._Text3_12)
        Me.Controls.Add(Me._Text3_11)
        Me.Controls.Add(Me._Text3_10)
        Me.Controls.Add(Me._Text3_9)
        Me.Controls.Add(Me._Text3_8)
        Me.Controls.Add(Me._Text3_7)
        Me.Controls.Add(Me._Text3_6)
        Me.Controls.Add(Me._Text3_5)
        Me.Controls.Add(Me._Text3_4)
        Me.Controls.Add(Me._Text3_3)
        Me.Controls.Add(Me._Text3_2)
        Me.Controls.Add(Me._Text3_1)
        Me.Controls.Add(Me.Data3)
        Me.Controls.Add(Me._Text3_0)
        Me.Controls.Add(Me.Data2)
        Me.Controls.Add(Me._Teis_15)
        Me.Controls.Add(Me._Teis_14)
        Me.Controls.Add(Me._Teis_13)
        Me.Controls.Add(Me._Teis_12)
        Me.Controls.Add(Me._Teis_11)
        Me.Controls.Add(Me._Teis_10)
        Me.Controls.Add(Me._Teis_9)
        Me.Controls.Add(Me._Teis_8)
        Me.Controls.Add(Me._Teis_7)
        Me.Controls.Add(Me._Teis_6)
        Me.Controls.Add(Me._Teis_5)
        Me.Controls.Add(Me._Teis_4)
        Me.Controls.Add(Me._Teis_3)
        Me.Controls.Add(Me._Teis_2)
        Me.Controls.Add(Me._Teis_1)
        Me.Controls.Add(Me._Teis_0)
        Me.Controls.Add(Me.Dir1)
        Me.Controls.Add(Me.MarkScrollBar)
        Me.Controls.Add(Me.Te3TextBox15)
        Me.Controls.Add(Me.Te3TextBox14)
        Me.Controls.Add(Me.Te3TextBox13)
        Me.Controls.Add(Me.Te3TextBox12)
        Me.Controls.Add(Me.Te3TextBox11)
        Me.Controls.Add(Me.Te3TextBox10)
        Me.Controls.Add(Me.Te3TextBox9)
        Me.Controls.Add(Me.Te3TextBox8)
        Me.Controls.Add(Me.Te3TextBox7)
        Me.Controls.Add(Me.Te3TextBox6)
        Me.Controls.Add(Me.Te3TextBox5)
        Me.Controls.Add(Me.Te3TextBox4)
        Me.Controls.Add(Me.Te3TextBox3)
        Me.Controls.Add(Me.Te3TextBox2)
        Me.Controls.Add(Me.Te3TextBox1)
        Me.Controls.Add(Me.Te3TextBox0)
        Me.Controls.Add(Me._Command2_1)
        Me.Controls.Add(Me._Command1_0)
        Me.Controls.Add(Me._Image3_12)
        Me.Controls.Add(Me._Image3_0)
        Me.Controls.Add(Me._Image3_8)
        Me.Controls.Add(Me._Image3_7)
        Me.Controls.Add(Me._Image3_6)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me._Image3_5)
        Me.Controls.Add(Me._Image3_2)
        Me.Controls.Add(Me._Image3_1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(11, -159)
        Me.MaximizeBox = False
        Me.Name = "Fund"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZENMETRO - фундамент ( )"
        CType(Me.FlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        CType(Me.P2Picture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame11.ResumeLayout(False)
        Me.Frame11.PerformLayout()
        Me.Frame10.ResumeLayout(False)
        Me.Frame10.PerformLayout()
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        Me._Frame4_2.ResumeLayout(False)
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridFive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridFour, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Frame4_0.ResumeLayout(False)
        Me._Frame4_0.PerformLayout()
        CType(Me.BoreholeGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.DrawPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image3_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image3_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image3_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Frame4_1.ResumeLayout(False)
        Me._Frame4_1.PerformLayout()
        Me.Frame12.ResumeLayout(False)
        Me.Frame12.PerformLayout()
        CType(Me.GridPictureB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        CType(Me._Image3_13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image4_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image3_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image3_3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        CType(Me.LoadGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FlexGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image3_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image3_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image3_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image3_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image3_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image3_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image3_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image3_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Check1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Combo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Command1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Command2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Command20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Command3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Option1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Shape3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InputTextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEntry3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Teis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Timer12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdrasch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InputButtons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KrpoMenuItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActionButtons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GradeMenuItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QpMenuItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ModeMenuItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LicenseMenuItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileMenuItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ModulusMenuItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seys6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptionMenuItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.MainPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
