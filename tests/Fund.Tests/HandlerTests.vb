Imports System.Reflection

''' <summary>Jobs the main form's menus and buttons start, driven as a person would.</summary>
Public Class HandlerTests
    ''' <summary>"Расчет закрепления стоек" opened from the main form with case 1: F 10, Mx 5, Qx 2 t; coarse sand, disturbed; post 300 x 300, d 2000; "Безригельное".</summary>
    Private Shared Function StoykaCase1(main As Global.Fund.Fund) As Global.Fund.stoyka
        ' The form is opened through the main form's menu, as a person would. The default instance
        ' read next is the form that was shown, as the visibility check in the report test
        ' confirms.
        Ui.Run(Sub() main.m_stoyka.PerformClick())
        Dim st = Ui.Run(Function() Global.Fund.My.MyProject.Forms.stoyka)
        Ui.Run(Sub()
                   ' Clearing first leaves exactly the one load row of this case, whatever an
                   ' earlier test left in the grid. The last two loads of the row are zero.
                   st.ItemsGrid.Rows.Clear()
                   st.ItemsGrid.Rows.Add("10", "5", "2", "0", "0")
                   st.PrimaryComboBox.SelectedIndex = 0
                   st.RadioButtonOne.Checked = True
                   st.SecondaryComboBox.SelectedIndex = 0
                   st.TextBoxFour.Text = "2000"
                   st.TextBoxFive.Text = "300"
                   st.TextBoxSix.Text = "300"
                   st.ParameterComboBox3.SelectedIndex = 0
               End Sub)
        Return st
    End Function

    <Fact>
    Public Sub Stoyka_CalculatesAndShowsItsReportInForm33()
        Dim main = Ui.StartAnew()
        Dim st = StoykaCase1(main)
        ' While the post form is open the main form is disabled. The last check of this test shows
        ' that closing the form enables it again.
        Assert.True(Ui.Run(Function() st.Visible AndAlso Not main.Enabled))
        Ui.Run(Sub()
                   ' The value is typed with a decimal comma on purpose. After the calculation the
                   ' box reads "0.01", so the form rewrites the comma as a point.
                   st.TextBox3.Text = "0,01"
                   ' With OptionCheckBox checked, the calculation puts its report into Form33. The
                   ' tests that leave it unchecked read only the result in TextBox1.
                   st.OptionCheckBox.Checked = True
                   st.Button4.PerformClick()
               End Sub)
        ' The UI is pumped before R1 is read, so anything the click left queued on the UI thread
        ' has run first.
        Ui.Pump(300)
        Dim report = Ui.Run(Function() Global.Fund.My.MyProject.Forms.Form33.R1.Text)
        Assert.Equal("0.01", Ui.Run(Function() st.TextBox3.Text))
        Assert.Contains("Расчет закрепления стоечной опоры", report)
        Ui.Run(Sub()
                   ' Form33 is closed before the post form, and only then is the main form
                   ' expected to be enabled again.
                   Global.Fund.My.MyProject.Forms.Form33.Close()
                   st.Close()
               End Sub)
        Assert.True(Ui.Run(Function() main.Enabled))
    End Sub

    <Fact>
    Public Sub UnbracedPost_AsksOnlyItsOwnFields_AndGivesAFiniteCapacity()
        Dim main = Ui.StartAnew()
        Dim st = StoykaCase1(main)
        Dim shown = Ui.Run(Function()
                               st.TextBoxOne.Text = "0"
                               st.TextBoxTwo.Text = "38"
                               st.TextBoxSeven.Text = "0"
                               st.TextBoxEight.Text = "40"
                               st.TextBoxThree.Text = "1.8"
                               st.ParameterTextBox28.Text = "3000"
                               st.TextBox3.Text = "0.01"
                               st.OptionCheckBox.Checked = False
                               ' TextBoxNine is a beam field in the upper-beam test. With the
                               ' first variant chosen, it and the other two boxes must stay
                               ' hidden.
                               Return st.ParameterTextBox22.Visible OrElse st.TextBoxNine.Visible OrElse st.TextBoxTwelve.Visible
                           End Function)
        ' Messages are counted just before the calculation, so any message it shows, such as a
        ' warning about a missing field, fails the test.
        Dim seen = Ui.Messages.Count
        Ui.Run(Sub() st.Button4.PerformClick())
        Dim ratio = Ui.Run(Function() st.TextBox1.Text)
        Ui.Run(Sub() st.Close())
        Assert.False(shown)
        Assert.Empty(Ui.Messages.Skip(seen))
        Dim q As Double
        ' A zero or infinite value points to a division by a zero or empty field. NaN parses but
        ' fails q > 0, so it is caught as well.
        Assert.True(Double.TryParse(ratio, q) AndAlso q > 0 AndAlso Not Double.IsInfinity(q), ratio)
    End Sub

    <Fact>
    Public Sub PostWithUpperBeam_ReportsQuWithTheBeamsArmFromTheRotationCentre()
        Dim main = Ui.StartAnew()
        Dim st = StoykaCase1(main)
        ' "С верхним ригелем": beams 300 high and 1000 long, their middle 400 mm below the ground
        Ui.Run(Sub()
                   ' The second variant is the one with the upper beam. The boxes filled after it
                   ' are its beam sizes: 400 mm depth, 300 mm height and 1000 mm length, each
                   ' entered in two places.
                   st.ParameterComboBox3.SelectedIndex = 1
                   st.TextBoxOne.Text = "0" : st.TextBoxTwo.Text = "38" : st.TextBoxSeven.Text = "0" : st.TextBoxEight.Text = "40"
                   st.TextBoxThree.Text = "1.8" : st.ParameterTextBox28.Text = "3000"
                   For Each t In {st.TextBoxNine, st.ParameterTextBox15} : t.Text = "400" : Next
                   For Each t In {st.TextBoxTen, st.TextBoxSixteen, st.ParameterTextBox24, st.ParameterTextBox25} : t.Text = "300" : Next
                   For Each t In {st.TextBoxEleven, st.ParameterTextBox17} : t.Text = "1000" : Next
                   st.TextBox3.Text = "0.01"
                   st.OptionCheckBox.Checked = True
                   st.Button4.PerformClick()
               End Sub)
        Ui.Pump(300)
        Dim report = Ui.Run(Function() Global.Fund.My.MyProject.Forms.Form33.R1.Text)
        Ui.Run(Sub()
                   Global.Fund.My.MyProject.Forms.Form33.Close()
                   ' The combo is reset before closing because the default instance and its fields
                   ' outlive this test. The next test using it then starts from the first variant.
                   st.ParameterComboBox3.SelectedIndex = 0
                   st.Close()
               End Sub)
        ' Only the symbolic form is checked, not a number: the beam's force Fb1 must enter with
        ' its arm S-Zb1/d+Yd1.
        Assert.Contains("+Fb1*(S-Zb1/d+Yd1)", report)
    End Sub

    <Fact>
    Public Sub Stoyka_DeletingTheOnlyRowOfAnEmptyLoadTable_KeepsTheTable()
        Dim main = Ui.StartAnew()
        Dim st = StoykaCase1(main)
        ' "Удалить текущую строку ?" - "Да"
        Ui.Answers("Таблица") = DialogResult.Yes
        Dim rows = Ui.Run(Function()
                              st.ItemsGrid.Rows.Clear()
                              ' After Clear the grid can still return cell (0, 0). That happens
                              ' only when it keeps its new-row line, and deleting must not remove
                              ' that line, so RowCount stays 1.
                              st.ItemsGrid.CurrentCell = st.ItemsGrid(0, 0)
                              st.Button2.PerformClick()
                              Return st.ItemsGrid.RowCount
                          End Function)
        ' The preset answer is removed so that it cannot answer a "Таблица" dialog in a later
        ' test.
        Ui.Answers.Remove("Таблица")
        Ui.Run(Sub() st.Close())
        Assert.Equal(1, rows)
    End Sub

    <Fact>
    Public Sub LayeredPost_TopsoilOver300mmAboveClay_IsCalculated()
        Dim main = Ui.StartAnew()
        Dim st = StoykaCase1(main)
        ' "Многослойное основание": topsoil 400 mm over loam with IL 0.6; d 800, taken as 800 - 300 = 500 mm (the demo limit)
        Ui.Run(Sub()
                   ' Button7 switches the layered mode on and off, and b_mno shows its state. It
                   ' is pressed here only when the mode is off, and pressed again after the
                   ' calculation to leave it.
                   If Not Global.Fund.Module1.b_mno Then st.Button7.PerformClick()
                   st.TextBoxFour.Text = "800"
                   st.TextBox3.Text = "0.01"
                   st.OptionCheckBox.Checked = False
                   st.LoadDataGrid2.Rows.Clear()
                   st.LoadDataGrid2.Rows.Add("Почвенно-растительный слой", "400", "Ненарушена")
                   st.LoadDataGrid2.Rows.Add("Суглинки ( IL > 0.5 )", "1000", "Ненарушена", "10", "12", "18", "20", "1.9", "8000", "0.6")
               End Sub)
        ' Messages are counted before the click, so the calculation of the layered base must show
        ' none.
        Dim seen = Ui.Messages.Count
        Ui.Run(Sub() st.Button4.PerformClick())
        Dim ratio = Ui.Run(Function() st.TextBox1.Text)
        Ui.Run(Sub()
                   st.Button7.PerformClick()
                   st.Close()
               End Sub)
        Assert.Empty(Ui.Messages.Skip(seen))
        Dim q As Double
        Assert.True(Double.TryParse(ratio, q) AndAlso q > 0 AndAlso Not Double.IsInfinity(q), ratio)
    End Sub

    <Fact>
    Public Sub SeismicAndSoilCategoryChoicesAreSavedWithTheProject()
        Dim main = Ui.StartAnew()
        ' The test uses its own folder with a GUID name, so the project file cannot collide with
        ' another run. The folder is deleted at the end.
        Dim dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "zen_" & Guid.NewGuid().ToString("N"))).FullName
        Dim file = Path.Combine(dir, "seys.fun")
        ' Both private fields are set by reflection, so that Export saves to this file and
        ' Nfi1Item2 opens it without going through a file dialog.
        Dim fi = GetType(Global.Fund.Fund).GetField("SaveFilePath", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim bk = GetType(Global.Fund.Fund).GetField("_selectedBackupFile", BindingFlags.NonPublic Or BindingFlags.Instance)
        Ui.Run(Sub()
                   main.seys2.PerformClick()
                   main.seys6(8).PerformClick()
                   main.seys33.PerformClick()
               End Sub)
        ' Each choice unchecks its neighbours. seys1 and seys2, the seys6 array, and seys11,
        ' seys22 and seys33 each behave as one group.
        Assert.True(Ui.Run(Function() main.seys2.Checked AndAlso Not main.seys1.Checked AndAlso main.seys6(8).Checked AndAlso Not main.seys6(6).Checked AndAlso main.seys33.Checked AndAlso Not main.seys22.Checked))
        Ui.Run(Sub()
                   fi.SetValue(main, file)
                   ' The project is saved and all three choices are changed. Opening the saved
                   ' file must then bring back seys2, seys6(8) and seys33.
                   main.ExportMenuItem.PerformClick()
                   main.seys1.PerformClick()
                   main.seys6(7).PerformClick()
                   main.seys11.PerformClick()
                   bk.SetValue(main, file)
                   main.Nfi1Item2.PerformClick()
                   ' The backup path is cleared so that a later open in the same session does not
                   ' read this file.
                   bk.SetValue(main, "")
               End Sub)
        Assert.True(Ui.Run(Function() main.seys2.Checked AndAlso Not main.seys1.Checked AndAlso main.seys6(8).Checked AndAlso Not main.seys6(7).Checked AndAlso main.seys33.Checked AndAlso Not main.seys11.Checked))
        Ui.Run(Sub()
                   ' This puts back seys1, seys6(6) and seys22 and clears the save path, because
                   ' the main form carries both into the next test.
                   main.seys1.PerformClick()
                   main.seys6(6).PerformClick()
                   main.seys22.PerformClick()
                   fi.SetValue(main, "")
               End Sub)
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub CombinatorLoadsReplaceTheMarksLoadsThroughTableK()
        Dim main = Ui.StartAnew()
        Ui.EnterMark(main, "Ф1", "1")
        Ui.Run(Sub()
                   ' The clipboard holds two load lines for mark Ф1, the second with a decimal
                   ' comma. The checks below show that both become rows of Ф1, with 12,5 read as
                   ' 12.5.
                   Clipboard.SetText("&Ф1 ZENMETRO 10 1 2 0.5 0.6" & vbCrLf & "12,5 3 4 1 1" & vbCrLf)
                   Click(main.Label24)
               End Sub)
        Dim tk = Ui.Run(Function() Global.Fund.My.MyProject.Forms.table_k)
        Assert.True(Ui.Run(Function() tk.Visible AndAlso CStr(tk.NodeGrid.Item(4, 0).Value) = "Ф1"))
        Ui.Run(Sub()
                   ' The two combo cells choose, for this line, to replace the loads of the mark
                   ' with the same name and not to place the mark on the scheme.
                   tk.NodeGrid.Item(6, 0).Value = "[4] Заменить нагрузки в марке по названию"
                   tk.NodeGrid.Item(7, 0).Value = "[2] Не размещать марку на схеме"
                   tk.Button3.PerformClick()
               End Sub)
        ' The scenarios run after the click, with the main form disabled. The test waits up to 50
        ' pumps of 100 for it to be enabled before reading the results.
        For i = 1 To 50
            If Ui.Run(Function() main.Enabled) Then Exit For
            Ui.Pump(100)
        Next
        Assert.Contains("Сценарии по нагрузкам выполнены.", Ui.Messages)
        ' The mark's single row, with load 1, was overwritten by the first line and the second
        ' line was added, so kk, the row count, is 2. f(i, 5) to f(i, 9) are the five loads of row
        ' i.
        Assert.Equal(2, CInt(Global.Fund.Module1.kk))
        Assert.Equal({10.0F, 1.0F, 2.0F, 0.5F, 0.6F}, Enumerable.Range(5, 5).Select(Function(k) Global.Fund.Module1.f(1, k)))
        Assert.Equal({12.5F, 3.0F, 4.0F, 1.0F, 1.0F}, Enumerable.Range(5, 5).Select(Function(k) Global.Fund.Module1.f(2, k)))
        Assert.Equal("Ф1", Global.Fund.Module1.sname(2))
    End Sub

    <Fact>
    Public Sub LoadsImportedFromATextFileThroughLabel22_BecomeTheMarksCombinations()
        Dim main = Ui.StartAnew()
        Dim file = Path.Combine(Ui.Folder, "loads.txt")
        ' Each record holds five comma-separated loads with a decimal point. The second record has
        ' a negative second load, which must come through as it is.
        IO.File.WriteAllText(file, "60,4,3,1,1" & vbCrLf & "80.5,-2,1,0.5,0.5" & vbCrLf)
        Ui.EnterMark(main, "Ф1", "10")
        ' "Умножать значение вертикальной силы на -1 ?" - "Нет"
        Ui.Answers("Нагрузки") = DialogResult.No
        ' "Комби": each record is a new load combination of the mark being edited
        Ui.WithFile("Открытие файла", file, Sub()
                                                main.Check5.Checked = True
                                                main.Text1(0).Text = "Ф1"
                                                main.InputCommand0.PerformClick()
                                                Click(main.Label22)
                                            End Sub)
        Ui.Answers.Remove("Нагрузки")
        Ui.Run(Sub() main.Check5.Checked = False)
        ' Rows belonging to Ф1 are gathered by name, because the imported rows need not come
        ' straight after the mark's first row.
        Dim rows = Enumerable.Range(1, Global.Fund.Module1.kk).Where(Function(i) Global.Fund.Module1.sname(i) = "Ф1").Select(Function(i) Enumerable.Range(5, 5).Select(Function(k) Global.Fund.Module1.f(i, k)).ToArray()).ToList()
        ' Three rows: the mark's own row with load 10 plus one row for each record in the file.
        Assert.Equal(3, rows.Count)
        Assert.Contains({60.0F, 4.0F, 3.0F, 1.0F, 1.0F}, rows)
        Assert.Contains({80.5F, -2.0F, 1.0F, 0.5F, 0.5F}, rows)
        Assert.False(Ui.Run(Function() main.Text1(1).Visible))
    End Sub

    <Fact>
    Public Sub Button6_ShowsTheNormativeLoadsInTheMarksTableAndBack()
        Dim main = Ui.StartAnew()
        Ui.EnterMark(main, "Ф1", "60")
        ' Each call clicks Button6 and reads row 1, column 6. Commas become points because Val
        ' stops at a comma and would read "52,17" as 52.
        Dim toggle = Function() Val(Ui.Run(Function()
                                                main.Button6.PerformClick()
                                                main.FlexGrid.Row = 1 : main.FlexGrid.Col = 6
                                                Return main.FlexGrid.Text.Replace(",", ".")
                                            End Function))
        ' the design value divided by the factor P of "1.15/1.15/1.15/1.15 - Коэффициенты привидения ..."
        Assert.Equal(60 / 1.15, toggle(), 3)
        Assert.Equal(60.0, toggle())
    End Sub

    <Fact>
    Public Sub VectorSum_ReplacesTheMarksMomentsAndShearsByTheirResultants()
        Dim main = Ui.StartAnew()
        Ui.EnterMark(main, "Ф1", "60")
        Ui.Run(Sub()
                   ' Row 1 selects mark 1. With Ma 4 and Mb 3, m_vect stores √(4² + 3²) = 5 in
                   ' f(1, 6) and 0 in f(1, 7). With Ta = Tb = 1, it stores √2 ≈ 1.414 in f(1, 8)
                   ' and 0 in f(1, 9).
                   main.FlexGrid.Row = 1
                   main.m_vect.PerformClick()
               End Sub)
        ' Ma 4, Mb 3, Ta 1, Tb 1
        Assert.Equal({60.0F, 5.0F, 0.0F, CSng(Math.Sqrt(2)), 0.0F}, Enumerable.Range(5, 5).Select(Function(k) Global.Fund.Module1.f(1, k)))
    End Sub

    <Fact>
    Public Sub MinimalBottomStep_IsSetForTheUnlockedMarksOnly()
        Dim main = Ui.StartAnew()
        Ui.EnterMark(main, "Ф1", "60")
        Ui.EnterMark(main, "Ф2", "60")
        ' Setting f(2, 122) to 1 locks mark 2, so the command must leave its bottom-step height
        ' f(2, 57) unchanged.
        Global.Fund.Module1.f(2, 122) = 1
        Ui.Run(Sub()
                   ' The command takes its value from LabelMenu's text, here the 450 before the
                   ' dash.
                   main.LabelMenu.Text = "450 - Минимальная высота нижней ступени, мм"
                   main.m_stupen_h1.PerformClick()
               End Sub)
        ' a new mark's own height is 300
        Assert.Equal({450.0F, 300.0F}, {Global.Fund.Module1.f(1, 57), Global.Fund.Module1.f(2, 57)})
    End Sub
End Class
