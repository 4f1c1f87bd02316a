Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Fund.Module1

''' <summary>
''' The jobs of the geology window (skvaj, opened by the main form's "Скважины" button), of the
''' frost depth window it opens, and of the stiffness window from the Утилиты menu. Open-file
''' dialogs get their path from a timer, as a person would type it.
''' </summary>
Public Class SubFormTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own subfolder of the run's folder, so the files of different
    ''' tests never meet. The subfolder is removed only with the run's folder.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Ui.Folder, Guid.NewGuid().ToString("N"))
    Private ReadOnly main As Global.Fund.Fund
    ''' <summary>
    ''' kk is saved here and put back in Dispose, since several tests set it.
    ''' </summary>
    Private ReadOnly kkBefore As Short
    ''' <summary>
    ''' Taken when the instance is built, so Said returns only the messages added from then on.
    ''' </summary>
    Private ReadOnly messagesBefore As Integer = Ui.Messages.Count

    Public Sub New()
        Directory.CreateDirectory(dir)
        main = Ui.Ready()
        kkBefore = kk
    End Sub

    ''' <summary>
    ''' The sub-windows are default instances shared by all tests. Any that are still visible are
    ''' closed on the forms' thread, and kk gets its starting value back.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   For Each w In New Form() {Global.Fund.My.MyProject.Forms.promerz, Global.Fund.My.MyProject.Forms.skvaj, Global.Fund.My.MyProject.Forms.jest}
                       If w.Visible Then w.Close()
                   Next
                   kk = kkBefore
               End Sub)
    End Sub

    ''' <summary>What the program said during this test.</summary>
    Private Function Said() As IEnumerable(Of String)
        ' Skip is lazy, so each enumeration sees every message added up to that moment.
        Return Ui.Messages.Skip(messagesBefore)
    End Function

    ''' <summary>Opens the geology window with the main form's "Скважины" button.</summary>
    Private Function OpenBoreholes() As Global.Fund.skvaj
        Return Ui.Run(Function()
                          main.Command15.PerformClick()
                          Return Global.Fund.My.MyProject.Forms.skvaj
                      End Function)
    End Function

    ''' <summary>One borehole С1 (mouth 152.35, УГВ 151) of one 5 m layer of soil set row 1 (type 2).</summary>
    Private Shared Sub OneBorehole(s As Global.Fund.skvaj)
        ' Same setup as the helper in SoleSizingTests with soil type "2", but without the zero
        ' mark. It touches controls, so callers run it inside Ui.Run.
        s.DetailGrid1.Rows = 3
        SetRow(s.DetailGrid1, 1, "1", "Суглинок", "25", "1200/3600", "1.9", "20", "2", "0.35", "Нет", "2", "1.85", "18", "1.5")
        s.DetailGrid1.Col = 13 : s.DetailGrid1.CellBackColor = Drawing.Color.FromArgb(200, 150, 100)
        s.BoreholeGrid.Rows = 3
        SetRow(s.BoreholeGrid, 1, "С1", "152.35", "151", "140")
        lskv(1, 1) = 1 : lskv(1, 2) = 1 : lskv(1, 32) = 5000
        nskv(1, 1) = 0
        s.BoreholeGrid.Row = 1
    End Sub

    <Fact>
    Public Sub BoreholeSet_SavedToFgeAndReadBack()
        Dim s = OpenBoreholes()
        Dim fge = Path.Combine(dir, "calc.fge")
        Ui.Run(Sub()
                   kk = 1
                   OneBorehole(s)
                   ' Non-zero collapse entries, to show that they travel through the file.
                   nskv(1, 1) = -1 : nskv(1, 2) = 1.5
                   ' The save takes its name from this path: calc.fun gives calc.fge in the same
                   ' folder, as the message checked below shows.
                   s.Text10.Text = Path.Combine(dir, "calc.fun")
                   s.Command3.PerformClick()
                   ' After saving, the grids are cut back and the saved array values cleared, so
                   ' only a real load can bring them back.
                   s.BoreholeGrid.Rows = 2
                   s.DetailGrid1.Rows = 2
                   lskv(1, 32) = 0 : nskv(1, 2) = 0
               End Sub)
        Assert.Contains("Файл " & fge & " успешно создан.", Said())

        ' Command4 opens the "Открытие файла" dialog; WithFile types the path and presses OK while
        ' the click waits.
        Ui.WithFile("Открытие файла", fge, Sub() s.Command4.PerformClick())

        Assert.Contains("Файл успешно загружен.", Said())
        Ui.Run(Sub()
                   Assert.Equal({"С1", "152.35", "151", "140"}, Enumerable.Range(0, 4).Select(Function(c) Cell(s.BoreholeGrid, 1, c)))
                   Assert.Equal("Суглинок", Cell(s.DetailGrid1, 1, 1))
                   ' Called only to select cell (1, 13), whose back colour is read next.
                   Cell(s.DetailGrid1, 1, 13)
                   Assert.Equal(Drawing.Color.FromArgb(200, 150, 100).ToArgb(), s.DetailGrid1.CellBackColor.ToArgb())
                   Assert.Equal("Суглинок", Cell(s.BackupGrid, 1, 1))
               End Sub)
        ' The arrays are read on the test thread. Ui.Run waits for its step to finish, so the load
        ' is complete by then.
        Assert.Equal(5000, lskv(1, 32))
        Assert.Equal({-1.0F, 1.5F}, {nskv(1, 1), nskv(1, 2)})
    End Sub

    <Fact>
    Public Sub BoreholeSet_FromAFgeOfOtherBasePoints_LeavesTheSoilSetCopyInStepWithTheTable()
        Dim s = OpenBoreholes()
        Dim fge = Path.Combine(dir, "other.fge")
        ' The base-point grid of another window; it has 2 rows when the file is saved.
        Dim points = Ui.Run(Function() Global.Fund.My.MyProject.Forms.sh_bt.MS1)
        Ui.Run(Sub()
                   kk = 1
                   OneBorehole(s)
                   points.Rows = 2
                   s.Text10.Text = Path.Combine(dir, "other.fun")
                   s.Command3.PerformClick()
                   ' one base point more than the file has, and another soil set in the table and its copy
                   points.Rows = 3
                   SetRow(s.DetailGrid1, 1, "1", "Глина")
                   SetRow(s.BackupGrid, 1, "1", "Глина")
               End Sub)
        Ui.WithFile("Открытие файла", fge, Sub() s.Command4.PerformClick())
        ' The mismatch must be the last message of the load.
        Assert.StartsWith("Несовпадение общего количества базовых точек.", Said().Last())
        Ui.Run(Sub()
                   ' The row count is put back first, so later tests find the grid as it was
                   ' saved.
                   points.Rows = 2
                   ' Even after the mismatch message, the table and its copy both show the file's
                   ' Суглинок again instead of Глина, so they still agree.
                   Assert.Equal("Суглинок", Cell(s.DetailGrid1, 1, 1))
                   Assert.Equal("Суглинок", Cell(s.BackupGrid, 1, 1))
               End Sub)
    End Sub

    <Fact>
    Public Sub GeologyTxt_FillsSoilSetBoreholesLayersSplitAtWaterAndCollapse()
        Dim txt = Path.Combine(dir, "geo.txt")
        ' Three sections, each between start and end markers: two soil rows, one borehole Г1
        ' (mouth 160.5, water 159.15, 2500 mm of soil row 1), and its collapse data.
        File.WriteAllLines(txt, {
            "заголовок", "zenmetro_geo_element_start",
            "1,""Песок"",30,1500,4500,1.8,30,0.1,0.3,""Нет"",3,1.75,28,0.1,255,200,0,0,0,0,0,0,0.5,0",
            "1,""Песок водонасыщенный"",25,1200,3600,1.0,28,0.1,0.3,""Нет"",3,0.95,26,0.1,0,0,255,0,1,0,0,0,0.6,1",
            "zenmetro_geo_element_end",
            "zenmetro_geo_skvaj_start",
            """Г1"",160.5,159.15,150.0,1,1,2500",
            "zenmetro_geo_skvaj_end",
            "zenmetro_geo_prosad_start",
            """Г1"",1,2,1.0,9.806652,3,4,5",
            "zenmetro_geo_prosad_end"})
        Dim s = OpenBoreholes()

        ' The import starts from a click on Label17, which opens the file dialog.
        Ui.WithFile("Открытие файла", txt, Sub() Click(s.Label17))

        Ui.Run(Sub()
                   Assert.Equal({"Г1", "160.5", "159.15", "150"}, Enumerable.Range(0, 4).Select(Function(c) Cell(s.BoreholeGrid, 1, c)))
                   ' Three rows for one borehole: the header, Г1 and a blank row, the same count
                   ' OneBorehole sets.
                   Assert.Equal(3, s.BoreholeGrid.Rows)
                   ' The fourth and fifth fields of a soil line are joined as "1500/4500" in
                   ' column 3. Column 5 of row 2 takes that row's seventh field, 28.
                   Assert.Equal({"Песок", "1500/4500", "28"}, {Cell(s.DetailGrid1, 1, 1), Cell(s.DetailGrid1, 1, 3), Cell(s.DetailGrid1, 2, 5)})
                   Assert.Equal("Песок водонасыщенный", Cell(s.DetailGrid1, 2, 1))
                   ' Selects the cell so its back colour can be read; row 2's colour comes from
                   ' its 0, 0, 255.
                   Cell(s.DetailGrid1, 2, 13)
                   Assert.Equal(Drawing.Color.FromArgb(0, 0, 255).ToArgb(), s.DetailGrid1.CellBackColor.ToArgb())
                   Assert.Equal("слабовыветрелый", Cell(s.DetailGrid1, 2, 15))
               End Sub)
        ' 2500 mm from 160.5 cross the water at 159.15: 1350 mm of row 1 above, 1150 of row 2 below.
        Assert.Equal({2S, 1S, 2S, 1350S, 1150S}, {lskv(1, 1), lskv(1, 2), lskv(1, 3), lskv(1, 32), lskv(1, 33)})
        ' The file's collapse section for Г1 fills these slots with -1, 1, 1 and 5.
        Assert.Equal({-1.0F, 1.0F, 1.0F, 5.0F}, {nskv(1, 1), nskv(1, 2), nskv(1, 32), nskv(1, 122)})
    End Sub

    <Fact>
    Public Sub Stiffness_WritesTheTableForScad()
        ' The file is deleted first, so one left by an earlier run cannot pass the checks.
        Dim file = stempdir_ & "жесткости.txt"
        IO.File.Delete(file)
        ' sname(1) and the whole row f(1, 0..168) are saved and put back after the step, since the
        ' test overwrites them in the shared module.
        Dim mark = (sname(1), Enumerable.Range(0, 169).Select(Function(c) f(1, c)).ToArray())
        Ui.Run(Sub()
                   kk = 1 : sname(1) = "Ф1"
                   ' Only two values are left non-zero: 100 and 10.
                   For c = 1 To 168 : f(1, c) = 0 : Next
                   f(1, 5) = 100 : f(1, 31) = 10
                   ' The Утилиты menu item that opens the stiffness window.
                   main._yuty_5.PerformClick()
                   Dim j = Global.Fund.My.MyProject.Forms.jest
                   Assert.True(j.Visible)
                   j.Option4.Checked = True
                   j.Command1.PerformClick()
               End Sub)
        sname(1) = mark.Item1
        For c = 0 To 168 : f(1, c) = mark.Item2(c) : Next
        Dim lines = IO.File.ReadAllLines(file)
        Assert.Equal("Марка" & vbTab & "Nmax,т" & vbTab & "S, мм" & vbTab & "Nmax/S, т/м", lines(0))
        ' 100 t over 10 mm = 0.010 m gives 10000 t/m. Commas become dots because the written
        ' number format follows the culture.
        Assert.Equal("Ф1" & vbTab & "100.0" & vbTab & "10.0" & vbTab & "10000", lines(1).Replace(",", "."))
    End Sub

    <Fact>
    Public Sub Frost_DepthForMoscowUnderTheBorehole()
        Dim s = OpenBoreholes()
        Dim p = Ui.Run(Function()
                           OneBorehole(s)
                           s.Text1.Text = "150"
                           s.Button1.PerformClick()
                           Dim pr = Global.Fund.My.MyProject.Forms.promerz
                           pr.RadioButton1.Checked = True
                           pr.Combo1.SelectedItem = "Москва"
                           pr.Button1.PerformClick()
                           ' Read with dots, whatever decimal separator the culture writes.
                           Return pr.ResultBox.Text.Replace(",", ".")
                       End Function)
        ' d0 = 0.28 for soil type 2, Mt = 19.9: dfn = 0.28·√19.9, df = 1.1·dfn below the mouth, 2.35 above the zero 150.
        Assert.Contains("Город: Москва", p)
        Assert.Contains("dfn = d0*корень(Mt) = 1.249м", p)
        ' 0.28 · √19.9 = 0.28 · 4.461 = 1.249, 1.1 · 1.249 = 1.374, and 2.35 − 1.374 = 0.976.
        Assert.Contains("df = kh*dfn = 1.374м (отн. отметка: 0.976м)", p)
    End Sub

    <Fact>
    Public Sub Frost_BaseOnGravellySandReachingBelowTheFrostDepthNearWaterMeetsTable53()
        Dim s = OpenBoreholes()
        ' The water box's state is saved and set back after the step, since the window is shared.
        Dim water = Ui.Run(Function() s.Check4.Checked)
        Dim p = Ui.Run(Function()
                           kk = 0
                           OneBorehole(s)
                           ' the 5 m layer turned into gravelly sand (code 1), split at the water 1.35 m under the mouth
                           SetRow(s.DetailGrid1, 1, "1", "Песок гравелистый", "25", "1200/3600", "1.9", "20", "2", "0.35", "Нет", "1")
                           ' Two layers of soil row 1, 1350 mm and 3650 mm, together the 5000 mm
                           ' of the borehole.
                           lskv(1, 1) = 2 : lskv(1, 3) = 1 : lskv(1, 32) = 1350 : lskv(1, 33) = 3650
                           s.Check4.Checked = True
                           s.DetailGrid4.Rows = 2
                           ' One mark Ф1 at 0.2 in the window's mark table.
                           SetRow(s.DetailGrid4, 1, "Ф1", "0.2", "0/0", "0")
                           ' The zero mark sits at the mouth, so the marks count down from 152.35.
                           s.Text1.Text = "152.35"
                           s.Button1.PerformClick()
                           Dim pr = Global.Fund.My.MyProject.Forms.promerz
                           pr.RadioButton1.Checked = True : pr.RadioButton3.Checked = True : pr.RadioButton6.Checked = True
                           pr.Combo1.SelectedItem = "Москва"
                           pr.ComboBox4.SelectedIndex = 0
                           pr.Button1.PerformClick()
                           Return (pr.ResultBox.Text, pr.ResultBox.BackColor)
                       End Function)
        Ui.Run(Sub() s.Check4.Checked = water)
        ' base -0.2, df = 1.1·0.34·√19.9 = 1.668: the sand goes on to -5.0, below -1.668
        Assert.Contains("случай: dw <= df+2", p.Item1)
        ' The water 1.35 m under the mouth is within 1.668 + 2 = 3.668 m, which picks the case
        ' checked above.
        Assert.Contains("Требования по таблице 5.3 СП22.13330.2016 выполняются", p.Item1)
        Assert.DoesNotContain("не выполняются", p.Item1)
        ' The result box must not turn orange.
        Assert.NotEqual(Drawing.Color.Orange, p.Item2)
    End Sub

    <Fact>
    Public Sub CollapseTable_CopiedFromOneBoreholeAndPastedIntoAnother()
        Dim s = OpenBoreholes()
        Ui.Run(Sub()
                   OneBorehole(s)
                   ' A second borehole С2 with no layers and zeroed collapse slots, so any values
                   ' found there after pasting come from С1.
                   s.BoreholeGrid.Rows = 4
                   SetRow(s.BoreholeGrid, 2, "С2", "150", "149", "")
                   lskv(2, 1) = 0
                   nskv(1, 1) = 2 : nskv(1, 2) = 1 : nskv(1, 3) = 2.5 : nskv(1, 32) = 0.3 : nskv(1, 33) = 0.45
                   For i = 1 To 151 : nskv(2, i) = 0 : Next
                   ' A click on Label14 opens the selected borehole. Image1 copies its collapse
                   ' table, and Image2 pastes it into the borehole opened next.
                   s.BoreholeGrid.Row = 1 : Click(s.Label14)
                   Click(s.Image1)
                   s.BoreholeGrid.Row = 2 : Click(s.Label14)
                   Click(s.Image2)
                   ' С1's two depths give 3 rows with the header, and cell (2, 2) shows nskv(1,
                   ' 33), 0.45.
                   Assert.Equal(3, s.BoreholeSummaryGrid.Rows)
                   Assert.Equal("0.45", Cell(s.BoreholeSummaryGrid, 2, 2))
               End Sub)
        Assert.Contains("Таблица скопирована.", Said())
        Assert.Equal({2.0F, 1.0F, 2.5F, 0.3F, 0.45F}, {nskv(2, 1), nskv(2, 2), nskv(2, 3), nskv(2, 32), nskv(2, 33)})
    End Sub

    <Fact>
    Public Sub CollapseDepths_CountTypedIntoItsBoxGivesTheRowsThatTheCheckReads()
        Dim s = OpenBoreholes()
        Ui.Run(Sub()
                   kk = 0
                   OneBorehole(s)
                   ' one collapsible 3 m layer, the water below the borehole
                   SetRow(s.BoreholeGrid, 1, "С1", "152.35", "139", "138")
                   ' Column 8 set to "Да" makes the layer collapsible, and the water at 139 lies
                   ' below it.
                   s.DetailGrid1.Row = 1 : s.DetailGrid1.Col = 8 : s.DetailGrid1.Text = "Да"
                   lskv(1, 32) = 3000
                   ' a borehole without collapse data keeps the type shown for the one before
                   s.Option1.Checked = True
               End Sub)
        ' "Количество глубин" of the opened borehole, typed with Enter
        Dim count = Sub(n As String) Ui.Run(Sub()
                                                 s.BoreholeGrid.Row = 1 : Click(s.Label14)
                                                 s.Text3.Text = n
                                                 ' The box acts on Enter, raised through its
                                                 ' OnKeyPress.
                                                 Ui.Raise(s.Text3, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                                             End Sub)
        Dim type = Sub(r As Integer, c As Integer, value As String) Ui.Typing(New Dictionary(Of String, String) From {{"Просадка", value}},
                      Sub()
                          ' A double click on the selected cell opens the input box titled
                          ' "Просадка", which Typing fills in and accepts.
                          s.BoreholeSummaryGrid.Row = r : s.BoreholeSummaryGrid.Col = c
                          Ui.Raise(s.BoreholeSummaryGrid, "OnDoubleClick", EventArgs.Empty)
                      End Sub)
        Dim check = Function() Ui.Run(Function()
                                          s.Command2.PerformClick()
                                          Return s.Label3.Text
                                      End Function)
        ' Two depths give 3 rows with the header.
        count("2")
        Assert.Equal(3, Ui.Run(Function() s.BoreholeSummaryGrid.Rows))
        For r = 1 To 2
            ' Depths 1.5 and 2.995 go to column 1, and columns 2 to 5 get the texts "2" to "5".
            type(r, 1, {"1.5", "2.995"}(r - 1))
            For c = 2 To 5 : type(r, c, CStr(c)) : Next
        Next
        Assert.Equal("Ошибок не обнаружено.", check())
        ' 2.995 m is 5 mm short of the 3000 mm layer, and the check still counts it as data at the
        ' layer's end.
        Assert.Equal({2.0F, 1.5F, 2.995F}, {nskv(1, 1), nskv(1, 2), nskv(1, 3)})
        ' the row at the bottom of the layer is dropped, the one that stays keeps its depth
        count("1")
        ' With only the 1.5 m depth left, nothing lies at the layer's end, and the check says so
        ' for С1.
        Assert.Equal("Скважина С1. Не заданы данные по просадке в конце просадочного слоя.", check())
        Assert.Equal({1.0F, 1.5F}, {nskv(1, 1), nskv(1, 2)})
    End Sub

    <Fact>
    Public Sub Layer_AppendedToABoreholeOf29Layers()
        Dim s = OpenBoreholes()
        Ui.Run(Sub()
                   OneBorehole(s)
                   ' 29 layers, each of soil row 1 and 100 mm, in slots 2 to 30 and 32 to 60.
                   lskv(1, 1) = 29
                   For i = 2 To 30 : lskv(1, i) = 1 : lskv(1, i + 30) = 100 : Next
                   Click(s.Label14)
                   ' the blank row under the 29 layers, soil set row 1
                   s.BoreholeLayerGrid.Row = 30
                   s.DetailGrid1.Row = 1
                   ' Label4 appends a layer with the selected soil row.
                   Click(s.Label4)
               End Sub)
        ' The count becomes 30, and the new layer's soil row sits at slot 1 + 30 = 31.
        Assert.Equal({30S, 1S}, {lskv(1, 1), lskv(1, 31)})
    End Sub

    <Fact>
    Public Sub Groundwater_TypedWithACommaIsJudgedByItsValue()
        Dim s = OpenBoreholes()
        Ui.Run(Sub() OneBorehole(s))
        ' "УГВ" of С1 (mouth 152.35), typed after a double click on its cell
        Dim type = Sub(value As String) Ui.Typing(New Dictionary(Of String, String) From {{"Скважина", value}},
                      Sub()
                          s.BoreholeGrid.Row = 1 : s.BoreholeGrid.Col = 2
                          Ui.Raise(s.BoreholeGrid, "OnDoubleClick", EventArgs.Empty)
                      End Sub)
        ' 152.5 is above the mouth at 152.35, so it is refused and 151 stays.
        type("152,5")
        Assert.Contains("Отметка УГВ не должна превышать отметку устья скважины.", Said())
        Assert.Equal("151", Ui.Run(Function() Cell(s.BoreholeGrid, 1, 2)))
        ' 152.3 is below the mouth, so it is stored and shown with a dot; the comma was read as
        ' the decimal separator.
        type("152,3")
        Assert.Equal("152.3", Ui.Run(Function() Cell(s.BoreholeGrid, 1, 2)))
    End Sub

    <Fact>
    Public Sub MarkOnABorehole_IsSizedWithTheROfTheSoilUnderItsBase()
        Ui.StartAnew()
        Dim s = OpenBoreholes()
        Ui.Run(Sub()
                   OneBorehole(s)
                   s.Text1.Text = "152.35"
                   s.Close()
                   main.Text1(0).Text = "Ф1"
                   main.InputCommand0.PerformClick()
                   main.Combo1(0).SelectedIndex = 0
                   Dim v = {"Ф1", "1.2", "1.2", "1.5/1.8/0", "2/0", "60", "4", "3", "1", "1", "", "0", "0", "0", "0", "0", "0", "0"}
                   For i = 1 To 17 : main.Text1(i).Text = v(i) : Next
                   main.InputCommand0.PerformClick()
                   main.RecalcButton.PerformClick()
               End Sub)
        ' The mark is tied to С1, the borehole whose zero mark was set.
        Assert.Equal("С1", skv(1))
        ' the 5 m layer from the mouth at the zero mark 152.35 goes on 3.5 m under the base (H 1.5 m)
        Assert.Equal("3.5", Ui.Run(Function() Cell(main.GridPictureB, 1, 1)))
        ' pm divides the typed load 60 by the product of the two values read; r must be positive
        ' and larger than pm.
        Dim r = f(1, 10), pm = 60 / (f(1, 14) * f(1, 13))
        Assert.True(r > 0 AndAlso pm < r, $"R={r} P={pm}")
        ' "Всегда выполнять проверку по несущей способности": section 5.7 for this mark too, Mb + Tb*H over side B
        Dim report = Ui.Run(Function()
                                ' The option is turned on for this report and off again in the
                                ' same step, since the main form is shared.
                                main.m_nesush.PerformClick()
                                main.CalculateMenuItem.PerformClick()
                                main.m_nesush.PerformClick()
                                Global.Fund.My.MyProject.Forms.Form33.Hide()
                                Return Global.Fund.My.MyProject.Forms.Form33.R1.Text
                            End Function)
        ' In the interpolated string, {{4}} is a literal {4}: four lines between the M line and
        ' the b line, where b must equal f(1, 13) as interpolation formats it.
        Assert.Matches($"Mb и Тb\s+[^\n]+\s+[^\n]+ M = 4.5тм(\s+[^\n]+){{4}}\s+[^\n]+ b = {f(1, 13)}м", report)
        Assert.Equal(2, Regex.Matches(report, "Проверка выполняется").Count)
    End Sub
End Class
