Imports System.Text.RegularExpressions
Imports M = Fund.Module1

''' <summary>
''' Sizing the sole as a new user does it: the side ratio of the "Подошва" menu and Comm6, R by
''' borehole after formula 5.7 of SP 22.13330 with the inputs of "Геология и расчет Rгр", the soil
''' type picked in "Скважины", and the pedestal designed with each mark's own loads.
''' </summary>
Public Class SoleSizingTests
    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts from a new project in the
    ''' shared main form. StartAnew drops any edit left open and answers "Нет" to saving.
    ''' </summary>
    Private ReadOnly main As Global.Fund.Fund = Ui.StartAnew()

    ''' <summary>
    ''' Clicks a report menu item on the forms' thread and returns what the item wrote into Form33's
    ''' R1 box. The window is hidden after reading, so no report stays on screen for the next step.
    ''' </summary>
    Private Shared Function Report(item As ToolStripMenuItem) As String
        Return Ui.Run(Function()
                          item.PerformClick()
                          Dim r = Global.Fund.My.MyProject.Forms.Form33.R1.Text
                          Global.Fund.My.MyProject.Forms.Form33.Hide()
                          Return r
                      End Function)
    End Function

    ''' <summary>"Скважины" opened with one borehole С1 (mouth at the zero mark 152.35) of one 5 m layer of soil set row 1: loam φII 20°, cII 2 t/m², γII 1.9, soil type `type`.</summary>
    Private Function OneBorehole(type As String) As Global.Fund.skvaj
        ' Must be called inside Ui.Run. It clicks the "Скважины" button, then writes the grids and
        ' the module's arrays directly, as typing in the window would.
        main.Command15.PerformClick()
        Dim s = Global.Fund.My.MyProject.Forms.skvaj
        ' The flex grid writes Text into its current cell, so the row is set once and the column
        ' is moved before each value.
        Dim setRow = Sub(g As AxMSFlexGridLib.AxMSFlexGrid, texts As String())
                         g.Row = 1
                         For c = 0 To texts.Length - 1 : g.Col = c : g.Text = texts(c) : Next
                     End Sub
        s.DetailGrid1.Rows = 3
        ' Thirteen values fill columns 0 to 12, so `type` becomes the cell of column 9.
        setRow(s.DetailGrid1, {"1", "Суглинок", "25", "1200/3600", "1.9", "20", "2", "0.35", "Нет", type, "1.85", "18", "1.5"})
        ' Column 13 gets no text; only its back colour is set.
        s.DetailGrid1.Col = 13 : s.DetailGrid1.CellBackColor = Drawing.Color.FromArgb(200, 150, 100)
        s.BoreholeGrid.Rows = 3
        setRow(s.BoreholeGrid, {"С1", "152.35", "151", "140"})
        ' The arrays are set to match the grids: borehole 1 has one layer, that layer uses soil
        ' row 1, and it is 5000 mm thick (the 5 m of the summary).
        M.lskv(1, 1) = 1 : M.lskv(1, 2) = 1 : M.lskv(1, 32) = 5000
        ' The first collapse slot, which the collapse tests use as the count of depths, is set to
        ' zero.
        M.nskv(1, 1) = 0
        s.BoreholeGrid.Row = 1
        s.Text1.Text = "152.35"
        Return s
    End Function

    <Fact>
    Public Sub NewMark_IsSizedWithinTheMenusSideRatio()
        ' The seventh field gets "15" where EnterMark defaults to "4". R is typed in, so the
        ' sizing does not depend on a borehole.
        Ui.EnterMark(main, "Ф2", "120", "15")
        Ui.Run(Sub() main.RecalcButton.PerformClick())
        ' After recalculation, the larger of the two read values over the smaller must not pass
        ' 1.5, with 0.0001 allowed for rounding. For example, 1.8 by 1.2 gives 1.5 and passes,
        ' while 1.9 by 1.2 gives 1.583 and fails.
        Dim a = M.f(1, 14), b = M.f(1, 13)
        Assert.True(b > 0 AndAlso Math.Max(a / b, b / a) <= 1.5001, $"{a} x {b}")
        ' The ratio box and both values are read right after the recalculation with Menu2. Menu3
        ' is clicked back in the same step, so the 1.5 ratio is restored before any assertion can
        ' fail.
        Dim square = Ui.Run(Function()
                                main.Menu2.PerformClick()
                                main.RecalcButton.PerformClick()
                                Dim r = {main.Comm6.Text, CStr(M.f(1, 14)), CStr(M.f(1, 13))}
                                main.Menu3.PerformClick()
                                Return r
                            End Function)
        Assert.Equal("1", square(0))
        Assert.Equal(square(1), square(2))
        ' Choosing Menu3 clears Menu2 and sets the ratio box back to "1.5".
        Assert.True(Ui.Run(Function() main.Menu3.Checked AndAlso Not main.Menu2.Checked AndAlso main.Comm6.Text = "1.5"))
    End Sub

    ''' <summary>"MIN размер стороны" of the Подошва menu, with `value` typed into the program's request box.</summary>
    Private Sub TypeMinSide(value As String)
        ' The request box is modal, so the click does not return until the box closes. A 50 ms
        ' timer started before the click ticks inside the box's message loop, types the value and
        ' presses the accept button; Using disposes the timer once the click returns.
        Ui.Run(Sub()
                   Using timer As New Timer With {.Interval = 50}
                       AddHandler timer.Tick, Sub()
                                                  ' The open forms are copied to a list first, because
                                                  ' accepting the box closes it and changes
                                                  ' Application.OpenForms during the loop.
                                                  For Each w In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.Text = "Запрос").ToList()
                                                      w.Controls.OfType(Of TextBox)().First().Text = value
                                                      CType(w.AcceptButton, Button).PerformClick()
                                                  Next
                                              End Sub
                       timer.Start()
                       main.MrsMenuItemSecond.PerformClick()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub MinSideFromTheMenu_IsTheLowerBoundOfBothSides()
        Ui.EnterMark(main, "Ф1", "60")
        TypeMinSide("2.1")
        Ui.Run(Sub() main.RecalcButton.PerformClick())
        ' The sizes are read before the minimum is reset to 0. The reset comes before the
        ' assertions, so a failing test does not leave 2.1 set on the shared main form.
        Dim a = M.f(1, 14), b = M.f(1, 13)
        TypeMinSide("0")
        Assert.True(a >= 2.1F AndAlso b >= 2.1F, $"{a} x {b}")
        Assert.Equal("0 = MIN размер стороны, м", Ui.Run(Function() main.MrsMenuItemSecond.Text))
    End Sub

    <Fact>
    Public Sub SoilType_IsPickedInTheBoreholeWindowAndPassesItsCheck()
        Dim checkText = Ui.Run(Function()
                                   Dim s = OneBorehole("")
                                   ' The water mark in column 2 goes to 139, below the layer's
                                   ' bottom at 152.35 − 5 = 147.35. The layer is therefore not
                                   ' split, and the soil-type cell starts empty.
                                   s.BoreholeGrid.Col = 2 : s.BoreholeGrid.Text = "139" : s.BoreholeGrid.Col = 3 : s.BoreholeGrid.Text = "138"
                                   s.DetailGrid1.Row = 1 : s.DetailGrid1.Col = 1
                                   ' With cell (1, 1) selected, choosing the list's second entry
                                   ' is what fills column 9; the returned text expects "2" there.
                                   s.List1.SelectedIndex = 1
                                   s.Command2.PerformClick()
                                   Dim r = s.Label3.Text
                                   s.DetailGrid1.Col = 9
                                   ' The check message and the soil-type cell are joined with "|",
                                   ' so one assertion covers both.
                                   r &= "|" & Trim(s.DetailGrid1.Text)
                                   s.Close()
                                   Return r
                               End Function)
        Assert.Equal(7, Ui.Run(Function() Global.Fund.My.MyProject.Forms.skvaj.List1.Items.Count))
        Assert.Equal("Ошибок не обнаружено.|2", checkText)
    End Sub

    <Fact>
    Public Sub BoreholeMarkWithABasement_HasTheROfFormula57()
        Ui.Run(Sub()
                   ' Closing the window leaves the borehole data in the module's arrays, which the
                   ' main form reads when it calculates the mark.
                   OneBorehole("2").Close()
                   main.Text1(0).Text = "Ф1"
                   main.InputCommand0.PerformClick()
                   main.Combo1(0).SelectedIndex = 0
                   ' The loop skips index 0 of this array. Field 10 is left blank, unlike
                   ' EnterMark's "30", so R is not given and comes from the borehole.
                   Dim v = {"Ф1", "1.2", "1.2", "1.5/1.8/0", "2/0", "60", "4", "3", "1", "1", "", "0", "0", "0", "0", "0", "0", "0"}
                   For i = 1 To 17 : main.Text1(i).Text = v(i) : Next
                   ' c and φ from the tables (k = 1.1); a rigid building L/H = 30/10; a basement 12 m wide, hs 0.5, hcf 0.2, Ycf 2.2
                   main.Option3.Checked = True
                   main.Check3.Checked = False
                   main.Text6(0).Text = "30" : main.Text6(1).Text = "10"
                   main.Check2.Checked = True
                   main.Text6(3).Text = "12" : main.Text6(4).Text = "0.5" : main.Text6(5).Text = "0.2" : main.Text6(6).Text = "2.2"
                   main.InputCommand0.PerformClick()
                   main.RecalcButton.PerformClick()
               End Sub)
        Dim text = Report(main.CalculateMenuItem)
        ' The option group is set back to Option2, because the main form and its choice are shared
        ' with later tests.
        Ui.Run(Sub() main.Option2.Checked = True)
        ' by hand: fine sand (type 2) γc1 1.3, γc2 1.3 + (1.1 - 1.3)(3 - 1.5)/2.5 = 1.18; γ'II the backfill 1.7;
        ' d1 = hs + hcf·Ycf/γ'II, db = d - hs - hcf = 1.1; b the smaller side
        Dim fi = 20 * Math.PI / 180, den = 1 / Math.Tan(fi) + fi - Math.PI / 2
        Dim mg = Math.PI / 4 / den, mq = 1 + Math.PI / den, mc = Math.PI / Math.Tan(fi) / den
        ' 0.7 is hs + hcf = 0.5 + 0.2, and d1 = 0.5 + 0.44 / 1.7 = 0.759.
        Dim b = Math.Min(M.f(1, 13), M.f(1, 14)), d1 = 0.5 + 0.2 * 2.2 / 1.7, db = M.f(1, 16) - 0.7
        ' The leading factor is 1.3 · 1.18 / 1.1 = 1.395. γII 1.9 and cII 2 are those of soil row
        ' 1.
        Dim r = 1.3 * 1.18 / 1.1 * (mg * b * 1.9 + mq * d1 * 1.7 + (mq - 1) * db * 1.7 + mc * 2)
        ' The match runs from the R phrase to the end of its line, so the checks that follow see
        ' only that line.
        Dim line = Regex.Match(text, "Расчетное сопротивление грунта основания R = ([0-9.]+)[^\n]*").Value
        Assert.Equal(r, Val(Regex.Match(line, "R = ([0-9.]+)").Groups(1).Value), 2)
        ' "0.0##" keeps one to three decimals, so d1 = 0.7588 shows as "0.759".
        Assert.Contains($"Yc1 = 1.3, Yc2 = 1.18, k = 1.1, b = {Format(b, "0.0##")}м, d1 = {Format(d1, "0.0##")}м, db = {Format(db, "0.0##")}м", line)
    End Sub

    <Fact>
    Public Sub PedestalReport_TakesEachMarksOwnN()
        Ui.EnterMark(main, "Ф1", "60")
        Ui.EnterMark(main, "Ф3", "200")
        Ui.Run(Sub() main.Button3.PerformClick())
        ' Distinct keeps each N once, in order of first appearance. The result must therefore be
        ' exactly 60 then 200, with neither mark's section using the other mark's load.
        Dim n = Regex.Matches(Report(main.VnpMenuItem3), "Расчетная вертикальная сила N = ([0-9.]+)т").Cast(Of Match)().Select(Function(x) Val(x.Groups(1).Value)).Distinct().ToArray()
        Assert.Equal({60.0, 200.0}, n)
    End Sub
End Class
