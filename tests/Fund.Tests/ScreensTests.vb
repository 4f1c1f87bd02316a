''' <summary>Screens of the main form a new user reaches first: the force axis, the concrete menu, boreholes, structure type.</summary>
Public Class ScreensTests
    <Fact>
    Public Sub Axis_ForcesTypedIntoTheTableGiveTheirResultant()
        ' A fresh project whose message count is noted, so only the messages of this test are
        ' searched.
        Dim main = Ui.StartAnew()
        Dim seen = Ui.Messages.Count
        Ui.Run(Sub() main.cmdrasch(4).PerformClick())
        Dim v = {"40", "100", "0", "60", "0", "200", "100", "-50", "-50"}
        ' a value goes into a cell with Enter (or a double click) and the input box
        Dim type = Sub(r As Integer, c As Integer, value As String) Ui.Typing(New Dictionary(Of String, String) From {{"Нейтральная ось", value}},
                      Sub()
                          ' Row r, column c is made current and Enter (character 13) is raised as
                          ' a key press; the input box titled Нейтральная ось gets the value.
                          main.BoreholeGrid.Row = r : main.BoreholeGrid.Col = c
                          Ui.Raise(main.BoreholeGrid, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                      End Sub)
        ' i \ 3 + 2 gives rows 2 to 4 and i Mod 3 + 1 gives columns 1 to 3, with Command7 clicked
        ' before each row; for example, i = 4 is row 3, column 2, value "0".
        For i = 0 To 8
            If i Mod 3 = 0 Then Ui.Run(Sub() main.Command7.PerformClick())
            type(i \ 3 + 2, i Mod 3 + 1, v(i))
        Next
        Ui.Run(Sub() main.Command9.PerformClick())
        Ui.Pump(200)
        ' The expected point agrees with the first-column-weighted mean: X = (40·100 + 60·0 +
        ' 100·(−50)) / 200 = −5 and Y = (40·0 + 60·200 + 100·(−50)) / 200 = 35, where 200 is the
        ' first column's sum.
        Assert.Contains(Ui.Messages.Skip(seen), Function(m) m.Contains("X=-5.000 мм  Y=35.000 мм") AndAlso m.Contains("N(т)=200.0"))
        Ui.Run(Sub()
                   ' Command8 is clicked three times with row 1 current. A single 0 is then typed
                   ' into row 1, column 1, which makes the sum zero.
                   For r = 1 To 3 : main.BoreholeGrid.Row = 1 : main.Command8.PerformClick() : Next
               End Sub)
        type(1, 1, "0")
        Ui.Run(Sub()
                   main.Command9.PerformClick()
                   main.cmdrasch(4).PerformClick()
               End Sub)
        Ui.Pump(200)
        Assert.Equal("Сумма сил равна нулю !", Ui.Messages.Last())
    End Sub

    <Fact>
    Public Sub Backfill_GroundwaterSwitchSplitsTheLayersAtTheWater()
        Dim main = Ui.StartAnew()
        Ui.EnterMark(main, "Ф1", "60")
        Dim z = Ui.Run(Function() Global.Fund.My.MyProject.Forms.vzv)
        ' Raises MouseMove at (1,1) on the control.
        Dim move = Sub(c As Control) Ui.Raise(c, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 1, 1, 0))
        ' "Засыпка" for a base 1.8 m deep with the water 0.5 m above it: Y' of the two layers once a cell of the
        ' lower one is typed in (a double click and the input box)
        Dim weight = Function(c As Integer, value As String)
                         ' The layers are typed into row 2, column c. The returned text is
                         ' Label4's, read just before the window is closed.
                         Ui.Run(Sub() main.Button1.PerformClick())
                         Ui.Typing(New Dictionary(Of String, String) From {{"Грунтовые слои", value}},
                                   Sub()
                                       z.LayerGrid1.Row = 2 : z.LayerGrid1.Col = c
                                       Ui.Raise(z.LayerGrid1, "OnDoubleClick", EventArgs.Empty)
                                   End Sub)
                         Return Ui.Run(Function()
                                           Dim w = z.Label4.Text
                                           z.Close()
                                           Return w
                                       End Function)
                     End Function
        Ui.Run(Sub()
                   ' Row 1 of the marks table is clicked, so the settings that follow belong to
                   ' Ф1.
                   main.FlexGrid.Row = 1 : Ui.Click(main.FlexGrid)
                   main.rfrefe.PerformClick()
                   Global.Fund.My.MyProject.Forms.skvaj.Text9.Text = "0.5"
                   ' the help of a button leaves the information frame to the soil layers, with the groundwater switch
                   move(main.PanelButton6) : move(main.Frame1)
                   Ui.Click(main.Check4)
                   z.LayerGrid1.Rows = 4
                   ' Row 1: 1.3, 2.7, 0.7 and 1.8 in columns 1 to 4. Row 2 leaves column 4 empty.
                   Ui.SetRow(z.LayerGrid1, 1, "1", "1.3", "2.7", "0.7", "1.8")
                   Ui.SetRow(z.LayerGrid1, 2, "2", "0.5", "2.7", "0.7")
               End Sub)
        Assert.True(Ui.Run(Function() main.Check4.Visible AndAlso main.Check4.Checked))
        ' 1.578 agrees with (1.3·1.8 + 0.5·1.0) / 1.8, where 1.0 = (2.7 − 1) / (1 + 0.7) comes
        ' from the lower row's columns 2 and 3.
        Assert.Equal("  Y' = 1.578", weight(1, "0.5"))
        ' Row 2's column 5 reads Есть while the switch is on.
        Assert.Equal("Есть", Ui.Run(Function() Ui.Cell(z.LayerGrid1, 2, 5)))
        Ui.Run(Sub() Ui.Click(main.Check4))
        ' dry again: the lower layer's submerged weight is not taken for its YI, which is asked for
        Assert.Equal(" Задайте все исходные данные !", weight(1, "0.5"))
        ' With 1.9 typed into column 4, (1.3·1.8 + 0.5·1.9) / 1.8 = 1.8278, shown as 1.828.
        Assert.Equal("  Y' = 1.828", weight(4, "1.9"))
        Ui.Run(Sub() z.LayerGrid1.Rows = 2)
    End Sub

    <Fact>
    Public Sub ConcreteMenu_ClassReachesTheMarksPedestalReport()
        Dim main = Ui.StartAnew()
        ' These menu texts are captured here and written back at the end, so later tests see them
        ' as they were.
        Dim menu = Ui.Run(Function() {main.RbLabelItem.Text, main.RbtLabelItem.Text, main.DcsdMenuItem.Text, main.DcreMenuItem.Text, main.ModulusMenuItems(1).Text})
        Ui.EnterMark(main, "Ф1", "200", "30")
        ' Picks the grade, recalculates and reads Ам from the pedestal report. A comma in the
        ' number becomes a point before Val. The window is hidden rather than closed.
        Dim am = Function(grade As Short) Ui.Run(Function()
                                                     main.GradeMenuItems(grade).PerformClick()
                                                     main.RecalcButton.PerformClick()
                                                     main.VnpMenuItem3.PerformClick()
                                                     Dim r = Global.Fund.My.MyProject.Forms.Form33.R1.Text
                                                     Global.Fund.My.MyProject.Forms.Form33.Hide()
                                                     Return Val(Text.RegularExpressions.Regex.Match(r, "Ам = Мр/\(Rb\*h0\*h0\*Bог\)= ([0-9.,]+)").Groups(1).Value.Replace(",", "."))
                                                 End Function)
        Dim am15 = am(7), am25 = am(9)
        ' The last grade clicked, 9, is the only one checked, and f(1, 129) holds its index.
        Assert.True(Ui.Run(Function() main.GradeMenuItems(9).Checked AndAlso Not main.GradeMenuItems(7).Checked AndAlso Fund.Module1.f(1, 129) = 9))
        ' In the report's formula Ам divides by Rb, so the ratio of the two Ам values is compared
        ' with 14.5 / 8.5 ≈ 1.706, give or take 3% (about 1.655 to 1.757).
        Assert.InRange(am15 / am25, 14.5 / 8.5 * 0.97, 14.5 / 8.5 * 1.03)
        Ui.Run(Sub()
                   main.GradeMenuItems(7).PerformClick()
                   main.RbLabelItem.Text = menu(0) : main.RbtLabelItem.Text = menu(1) : main.DcsdMenuItem.Text = menu(2) : main.DcreMenuItem.Text = menu(3) : main.ModulusMenuItems(1).Text = menu(4)
               End Sub)
    End Sub

    <Fact>
    Public Sub StructureType_ChosenInTipso_IsStoredSavedAndShownAgain()
        Dim main = Ui.StartAnew()
        ' Command11's text from before is put back after the reload, so the text shown afterwards
        ' comes from the opened file.
        Dim before = Ui.Run(Function() main.Command11.Text)
        Dim file = Path.Combine(Ui.Folder, "tipso.fun")
        Ui.EnterMark(main, "Ф1", "60")
        Ui.Run(Sub()
                   main.Text1(0).Text = "Ф1"
                   main.InputCommand0.PerformClick()
                   main.Command11.PerformClick()
               End Sub)
        ' tipso acts on its choices once it is active, as after a user's click on it
        Ui.Run(Sub() Activated(Global.Fund.My.MyProject.Forms.tipso))
        Ui.Run(Sub()
                   Dim t = Global.Fund.My.MyProject.Forms.tipso
                   t.RadioButton2.Checked = True
                   t.Command1.PerformClick()
                   main.InputCommand0.PerformClick()
               End Sub)
        ' The choice is stored as 9 in f(1, 37), and after reopening Command11 is expected to show
        ' 10.
        Assert.Equal(9, CInt(Fund.Module1.f(1, 37)))
        Ui.WithFile("Cохранение файла", file, Sub() main.ExportMenuItem.PerformClick())
        Ui.StartAnew()
        Ui.Run(Sub() main.Command11.Text = before)
        Ui.WithFile("Открытие файла", file, Sub() main.Nfi1Item2.PerformClick())
        Dim shown = Ui.Run(Function()
                               main.Text1(0).Text = "Ф1"
                               main.InputCommand0.PerformClick()
                               Dim c = main.Command11.Text
                               ' InputCommand1 runs after Command11's text is read, and then the
                               ' text is reset.
                               main.InputCommand1.PerformClick()
                               main.Command11.Text = before
                               Return c
                           End Function)
        Assert.Equal("10", shown)
    End Sub

    <Fact>
    Public Sub GeologyImport_IntoAFilledWindow_GivesTheFilesLayersAndSoils()
        Dim main = Ui.Ready()
        ' A soil line with its number, the quoted name and 22 further fixed values.
        Dim soil = Function(n As Integer, name As String) n & ",""" & name & """,30,1500,4500,1.8,30,0.1,0.3,""Нет"",3,1.75,28,0.1,255,200,0,0,0,0,0,0,0.5,0"
        Dim geo = Function(file As String, soils As String(), layers As String)
                      Dim txt = Path.Combine(Ui.Folder, file)
                      ' The file is a header line followed by the element, borehole and prosad
                      ' blocks between their start and end markers. Г1's line ends with the given
                      ' layer string.
                      IO.File.WriteAllLines(txt, {"заголовок", "zenmetro_geo_element_start"}.Concat(soils.Select(Function(name As String, i As Integer) CStr(soil(i + 1, name)))).Concat({"zenmetro_geo_element_end", "zenmetro_geo_skvaj_start", """Г1"",160.5,140.0,130.0," & layers, "zenmetro_geo_skvaj_end", "zenmetro_geo_prosad_start", """Г1"",1,2,1.0,9.806652,3,4,5", "zenmetro_geo_prosad_end"}))
                      Return txt
                  End Function
        Dim s = Ui.Run(Function()
                           main.Command15.PerformClick()
                           Return Global.Fund.My.MyProject.Forms.skvaj
                       End Function)
        ' Clicking Label17 with the open dialog answered imports the file into the already open
        ' skvaj window.
        Dim import = Sub(txt As String) Ui.WithFile("Открытие файла", txt, Sub() Ui.Click(s.Label17))
        import(geo("geo2.txt", {"Глина", "Суглинок"}, "2,1,1000,2,1000"))
        ' The second import goes into a window that already holds geo2's soils.
        import(geo("geo4.txt", {"Песок", "Супесь", "Гравий", "Торф"}, "4,1,1000,2,1000,3,1000,4,1000"))
        Dim got = Ui.Run(Function()
                             Dim r = {Fund.Module1.lskv(1, 1), Fund.Module1.lskv(1, 2), Fund.Module1.lskv(1, 3), Fund.Module1.lskv(1, 4), Fund.Module1.lskv(1, 5)}
                             s.DetailGrid1.Row = 4 : s.DetailGrid1.Col = 1
                             Dim name = s.DetailGrid1.Text
                             s.Close()
                             ' The grids and lskv(1, 1) are reset for the following tests.
                             s.BoreholeGrid.Rows = 2 : s.DetailGrid1.Rows = 2 : s.BackupGrid.Rows = 2
                             Fund.Module1.lskv(1, 1) = 0
                             Return (r, name)
                         End Function)
        ' Row 4 holds Торф, the fourth soil of geo4. Had geo2's two soils stayed ahead of the new
        ' ones, row 4 would hold Супесь.
        Assert.Equal("Торф", got.name)
        ' lskv(1, 1) equals the leading 4 of the layer string, and lskv(1, 2..5) equal the numbers
        ' before each 1000.
        Assert.Equal({4S, 1S, 2S, 3S, 4S}, got.r)
    End Sub

    <Fact>
    Public Sub MarksTable_PagesByItsVisibleRowsAndSelectsTheTopMark()
        Dim main = Ui.StartAnew()
        ' Thirty marks, so the table scrolls and row n holds the mark Фn.
        For i = 1 To 30 : Ui.EnterMark(main, "Ф" & i, "60") : Next
        Dim last = Ui.Run(Function() main.FlexGrid.TopRow)
        Ui.Run(Sub() main.Command2(1).PerformClick())
        Dim up = Ui.Run(Function() (main.FlexGrid.TopRow, main.FlexGrid.Row, main.Text1(0).Text))
        ' One page up must move TopRow back by more than one row, make the top row current and
        ' show that row's mark.
        Assert.True(up.Item1 < last - 1 AndAlso up.Item2 = up.Item1 AndAlso up.Item3 = "Ф" & up.Item1, $"{last} -> {up}")
        Ui.Run(Sub() main.Command1(0).PerformClick())
        Dim down = Ui.Run(Function() (main.FlexGrid.TopRow, main.FlexGrid.Row, main.Text1(0).Text))
        ' Paging down returns to the starting TopRow, with that row current.
        Assert.Equal((last, last, "Ф" & last), down)
        Assert.Equal("Ф" & last, Ui.Run(Function()
                                            main.FlexGrid.Col = 1
                                            Return main.FlexGrid.Text
                                        End Function))
        ' the scroll bar beside the table scrolls it the same way
        Dim scrolled = Ui.Run(Function()
                                  ' A ThumbTrack scroll to 5 puts row 5 at the top and makes it
                                  ' current.
                                  Ui.Raise(main.MarkScrollBar, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbTrack, 5))
                                  Return (main.FlexGrid.TopRow, main.FlexGrid.Row, main.Text1(0).Text)
                              End Function)
        Assert.Equal((5, 5, "Ф5"), scrolled)
        ' Page Down moves the highlighted row a page on; the current mark follows it and the table stays
        Dim key = Sub(m As String) Ui.Raise(main.FlexGrid, m, New KeyEventArgs(Keys.PageDown))
        Dim paged = Ui.Run(Function()
                               main.Command2(1).PerformClick()
                               key("OnKeyDown") : key("OnKeyUp")
                               Return (main.FlexGrid.TopRow, main.FlexGrid.Row, main.Text1(0).Text)
                           End Function)
        ' PageDown moves the current row past the one before, keeps it at or below TopRow, and the
        ' mark shown follows it.
        Assert.True(paged.Item2 > up.Item2 AndAlso paged.Item2 >= paged.Item1 AndAlso paged.Item3 = "Ф" & paged.Item2, $"{up} -> {paged}")
        Ui.StartAnew()
    End Sub
End Class
