Imports System.Text.RegularExpressions
Imports M = Fund.Module1

''' <summary>
''' The main form's own jobs as a person does them: a mark typed in the edit fields, "Текущий",
''' the report, and the File menu (new, save, open).
''' </summary>
Public Class MainFormTests
    Private ReadOnly main As Global.Fund.Fund = Ui.StartAnew()

    ''' <summary>
    ''' Finds the first place in the report where the label is followed by " = " and a number, turns
    ''' a decimal comma into a dot and parses it with Val. For example, "A = 1,8" gives 1.8. When
    ''' the label is missing, the group is empty and Val returns 0, so a later assertion fails on
    ''' the value and not here.
    ''' </summary>
    Private Shared Function Num(report As String, label As String) As Double
        Return Val(Regex.Match(report, Regex.Escape(label) & " = (-?[0-9.,]+)").Groups(1).Value.Replace(",", "."))
    End Function

    <Fact>
    Public Sub CurrentMark_GetsFootingThatPassesTheChecksItsReportStates()
        ' EnterMark adds mark Ф1 with P = 60, and RecalcButton then sizes the current mark.
        Ui.EnterMark(main, "Ф1", "60")
        Ui.Run(Sub() main.RecalcButton.PerformClick())
        Assert.Equal(1, CInt(M.kk))
        ' f(i, 14) and f(i, 13) are the sole's sides A and B of mark i. The next assertions
        ' compare them with the report's "A" and "B".
        Dim a = M.f(1, 14), b = M.f(1, 13)
        ' Both sides must be at least 1.2. An area above 1.44 means at least one of them is larger
        ' than 1.2.
        Assert.True(a >= 1.2 AndAlso b >= 1.2 AndAlso a * b > 1.44, $"A={a} B={b}")
        ' Form33's R1 is read and the form hidden in the same UI call, so the report window does
        ' not stay open over the later steps.
        Dim report = Ui.Run(Function()
                                main.CalculateMenuItem.PerformClick()
                                Dim r = Global.Fund.My.MyProject.Forms.Form33.R1.Text
                                Global.Fund.My.MyProject.Forms.Form33.Hide()
                                Return r
                            End Function)
        ' xUnit rounds both numbers to 3 decimals, so only printing precision may differ between
        ' the stored sizes and the report.
        Assert.Equal(a, Num(report, "A"), 3)
        Assert.Equal(b, Num(report, "B"), 3)
        Dim r0 = Num(report, "R")
        ' These are the pressure checks the report states: mean pressure up to R, edge up to
        ' 1.2·R, corner up to 1.5·R, and no uplift (Pmin not negative). On failure, the whole
        ' report is the message.
        Assert.True(r0 > 0 AndAlso Num(report, "Pср") <= r0 AndAlso Num(report, "Pкр") <= 1.2 * r0 AndAlso Num(report, "Pугл") <= 1.5 * r0 AndAlso Num(report, "Pmin") >= 0, report)
        ' The corner pressure shown in the report is also what the mark stores in f(1, 11).
        Assert.Equal(M.f(1, 11), Num(report, "Pугл"), 2)
        ' "Коэффициенты использования": "Проверка основания" holds the highest of the pressure ratios
        Dim use = Ui.Run(Function()
                             main.ResultsListMenuItem.PerformClick()
                             Global.Fund.My.MyProject.Forms.Form33.Hide()
                             ' Row 14, column 1 of FlexGrid2 holds "Проверка основания". The grid
                             ' is hidden after reading, and Form33, which the menu opens, is
                             ' hidden as well.
                             main.FlexGrid2.Row = 14 : main.FlexGrid2.Col = 1
                             Dim t = main.FlexGrid2.Text
                             main.FlexGrid2.Visible = False
                             Return Val(t)
                         End Function)
        ' The use ratio is the largest pressure over its own limit. For example, Pср 20, Pкр 30,
        ' Pугл 33 and R 25 give max(20, 25, 22) / 25 = 1.0.
        Assert.Equal(Math.Max(Math.Max(Num(report, "Pср"), Num(report, "Pкр") / 1.2), Num(report, "Pугл") / 1.5) / r0, use, 2)
        ' "План" draws the mark into the "Схема" frame's picture (P1) and shows it.
        Assert.True(Ui.Run(Function()
                               main.cmdrasch(0).PerformClick()
                               Dim bmp = CType(main.DrawPanel.Image, Drawing.Bitmap)
                               ' The drawing counts only if at least one pixel differs from the
                               ' top-left pixel, taken as the background. Index k walks the bitmap
                               ' row by row, with x = k Mod width and y = k \ width.
                               Return main.DrawPanel.Visible AndAlso Enumerable.Range(0, bmp.Width * bmp.Height).Any(Function(k) bmp.GetPixel(k Mod bmp.Width, k \ bmp.Width) <> bmp.GetPixel(0, 0))
                           End Function))
        ' "Все" sizes every mark the same way; a large Ma lengthens side A, the side in its plane.
        Ui.EnterMark(main, "Ф2", "90", "20")
        Ui.Run(Sub() main.Button3.PerformClick())
        Dim area2 = M.f(2, 14) * M.f(2, 13)
        ' Ф2 carries more load than Ф1 and a moment in A's plane, so its sole must be larger, with
        ' A longer than B.
        Assert.True(area2 > a * b AndAlso M.f(2, 14) > M.f(2, 13) AndAlso M.f(2, 13) > 0, $"{M.f(2, 14)}x{M.f(2, 13)}")
        ' a finer sizing step from the menu ("Шаг изменения размера подошвы") finds a smaller sole
        Ui.Run(Sub()
                   ' The number at the start of the menu caption is the sizing step in
                   ' millimetres. The current mark, Ф2, is sized again after the step is changed.
                   main.EdwfrwMenuItem.Text = "100 - Шаг изменения размера подошвы (при подборе), мм"
                   main.RecalcButton.PerformClick()
               End Sub)
        Dim finer = M.f(2, 14) * M.f(2, 13)
        ' The 300 mm caption is put back before the assertion, so the step is restored whether the
        ' check passes or not.
        Ui.Run(Sub() main.EdwfrwMenuItem.Text = "300 - Шаг изменения размера подошвы (при подборе), мм")
        Assert.True(finer < area2, $"{finer} {area2}")
    End Sub

    <Fact>
    Public Sub StepAndPedestalReport_HoldsThePedestalDesignedWithTheMenusConcrete()
        Ui.EnterMark(main, "Ф1", "60")
        Dim report = Ui.Run(Function()
                                main.RecalcButton.PerformClick()
                                ' VnpMenuItem3 writes the step and pedestal report into Form33.
                                ' The pedestal was designed by the RecalcButton click just before
                                ' it.
                                main.VnpMenuItem3.PerformClick()
                                Dim r = Global.Fund.My.MyProject.Forms.Form33.R1.Text
                                Global.Fund.My.MyProject.Forms.Form33.Hide()
                                Return r
                            End Function)
        Assert.Contains("{ Расчет подколонника на поперечную силу и момент", report)
        ' These labels end with "=", so the pattern expects "= " right after the label and allows
        ' no minus sign.
        Dim value = Function(label As String) Val(Regex.Match(report, Regex.Escape(label) & "= ([0-9.,]+)").Groups(1).Value.Replace(",", "."))
        ' Ам must be positive and no greater than Аr, the limit shown on the report's "Аr =
        ' Er*(1-0.5*Er)" line. InRange includes both ends.
        Assert.InRange(value("Ам = Мр/(Rb*h0*h0*Bог)"), 0.001, value("Аr = Er*(1-0.5*Er)"))
        ' the bar diameters of sides A and B, found for the bars that fit on each face; the concrete alone carries the shear (no "п")
        Assert.Matches("^ *\d+/ *\d+$", Ui.Run(Function() main.Text3(13).Text))
    End Sub

    <Fact>
    Public Sub SavedProject_OpensAgainWithTheSameMarksAndData()
        Ui.EnterMark(main, "Ф1", "60")
        Ui.EnterMark(main, "Ф2", "80")
        Ui.Run(Sub() main.Button3.PerformClick())
        ' The first 30 values of both marks are snapshotted after sizing, to be compared after the
        ' file is opened again.
        Dim saved = Enumerable.Range(1, 2).Select(Function(i) Enumerable.Range(1, 30).Select(Function(k) M.f(i, k)).ToArray()).ToArray()
        Dim file = Path.Combine(Ui.Folder, "project.fun")
        Ui.WithFile("Cохранение файла", file, Sub() main.ExportMenuItem.PerformClick())
        Assert.True(IO.File.Exists(file))
        ' StartAnew clears the marks, which the count of 0 confirms. What is read next can only
        ' come from the file.
        Ui.StartAnew()
        Assert.Equal(0, CInt(M.kk))
        Ui.WithFile("Открытие файла", file, Sub() main.Nfi1Item2.PerformClick())
        Assert.Equal(2, CInt(M.kk))
        ' Rows 1 and 2, column 1 of the mark grid must hold the names in the order the marks were
        ' entered.
        Assert.Equal({"Ф1", "Ф2"}, Ui.Run(Function() Enumerable.Range(1, 2).Select(Function(i)
                                                                                        main.FlexGrid.Row = i : main.FlexGrid.Col = 1
                                                                                        Return main.FlexGrid.Text
                                                                                    End Function).ToArray()))
        ' the file holds each value as text of seven significant digits
        For i = 1 To 2
            For k = 1 To 30
                ' The values are compared at 4 decimals, so only the rounding of the file's text
                ' form is tolerated.
                Assert.Equal(saved(i - 1)(k - 1), M.f(i, k), 4)
            Next
        Next
    End Sub

    <Fact>
    Public Sub GivenPlateConfirmedInItsEditor_StaysWithTheMarkThroughSaveAndOpen()
        Dim plate = {"450", "300", "500", "400", "300", "200", "200"}
        Ui.EnterMark(main, "Ф1", "60")
        Ui.Run(Sub()
                   main.cmdrasch(5).PerformClick()
                   main.GridFive.Col = 1
                   For i = 1 To 7
                       ' Rows 1 to 7 of GridFive's column 1 take the plate's seven dimensions in
                       ' order. After the file is opened again, they come back as the text values
                       ' M.sgem(1, 1..7).
                       main.GridFive.Row = i : main.GridFive.Text = plate(i - 1)
                   Next
                   main.ConfirmButton.PerformClick()
                   main.cmdrasch(5).PerformClick()
               End Sub)
        Dim file = Path.Combine(Ui.Folder, "plate.fun")
        Ui.WithFile("Cохранение файла", file, Sub() main.ExportMenuItem.PerformClick())
        Ui.StartAnew()
        Ui.WithFile("Открытие файла", file, Sub() main.Nfi1Item2.PerformClick())
        Assert.Equal(plate, Enumerable.Range(1, 7).Select(Function(k) M.sgem(1, k)).ToArray())
    End Sub

    <Fact>
    Public Sub GivenPlate_IsDrawnWithItsStepsInTheSection()
        Ui.EnterMark(main, "Ф1", "60")
        Dim stepLines = Function() Ui.Run(Function()
                                               main.cmdrasch(2).PerformClick()
                                               Dim bmp = CType(main.DrawPanel.Image, Drawing.Bitmap)
                                               ' Only pixels exactly of colour (255, 128, 0) are
                                               ' counted, which are the lines of the plate's steps
                                               ' in the section drawn by cmdrasch(2).
                                               Return Enumerable.Range(0, bmp.Width * bmp.Height).Count(Function(k) bmp.GetPixel(k Mod bmp.Width, k \ bmp.Width).ToArgb() = Drawing.Color.FromArgb(255, 128, 0).ToArgb())
                                           End Function)
        ' "Текущий", then the box "Геометрия фундамента (заданная плита)" as a click leaves it: no plate typed yet
        Ui.Run(Sub()
                   main.RecalcButton.PerformClick()
                   main.Check1(2).CheckState = CheckState.Checked
               End Sub)
        ' Checking box 2 alone sets the mark's geometry code f(1, 30) to 2, before any plate is
        ' typed.
        Assert.Equal(2, CInt(M.f(1, 30)))
        ' the first drawing shows the "Схема" frame; the second is the one to compare
        stepLines()
        Dim empty = stepLines()
        Ui.Run(Sub()
                   main.cmdrasch(5).PerformClick()
                   main.GridFive.Col = 1
                   For i = 1 To 7
                       ' A given plate with three 300 mm steps must draw more step-coloured pixels
                       ' than the section with no plate.
                       main.GridFive.Row = i : main.GridFive.Text = {"450", "300", "300", "300", "300", "200", "200"}(i - 1)
                   Next
                   main.ConfirmButton.PerformClick()
                   main.cmdrasch(5).PerformClick()
               End Sub)
        Dim given = stepLines()
        Assert.True(given > empty, empty & " " & given)
    End Sub

    <Fact>
    Public Sub ClickOnAMarksRow_SelectsItWithItsOwnGeometryBox()
        Ui.EnterMark(main, "Ф1", "60")
        Ui.Run(Sub() main.Check1(2).CheckState = CheckState.Checked)
        Ui.EnterMark(main, "Ф2", "60")
        Dim boxes = Function() Ui.Run(Function() Enumerable.Range(0, 5).Where(Function(k) main.Check1(k).Checked).ToArray())
        ' A new mark starts with box 0. Ф1's box 2 is not carried over to Ф2.
        Assert.Equal({0}, boxes())
        Ui.Run(Sub()
                   main.FlexGrid.Row = 1
                   ' Clicking Ф1's row loads its name into the edit field and switches the boxes
                   ' to Ф1's own choice, with only box 2 checked.
                   Ui.Click(main.FlexGrid)
               End Sub)
        Assert.Equal("Ф1", Ui.Run(Function() main.Text1(0).Text))
        Assert.Equal({2}, boxes())
    End Sub

    <Fact>
    Public Sub MarkIsLockedOnlyOnceItsPedestalIsDesigned()
        Ui.EnterMark(main, "Ф1", "60")
        ' Messages are counted before the action, so Skip(seen) looks only at the ones this action
        ' shows.
        Dim seen = Ui.Messages.Count
        Ui.Run(Sub()
                   main.RecalcButton.PerformClick()
                   main.deded.Checked = True
                   main.Button4.PerformClick()
               End Sub)
        Assert.Contains("Для фиксации марки необходимо выполнить все расчеты, включая расчет армирования (команда ПОДКОЛОННИК) !", Ui.Messages.Skip(seen))
        ' Side B and the minimum width f(1, 1) are kept before locking, to check what locking
        ' changes and what unlocking gives back.
        Dim b = M.f(1, 13), bmin = M.f(1, 1)
        Dim locked = Ui.Run(Function()
                                ' cmdrasch(6) designs the pedestal, so the second lock attempt is
                                ' accepted.
                                main.cmdrasch(6).PerformClick()
                                main.Button4.PerformClick()
                                ' Once locked, the flag f(1, 122) is 1 and Bmin equals the mark's
                                ' current B.
                                Dim r = {M.f(1, 122), M.f(1, 1)}
                                ' unlocking gives the mark back its Bmin and the button its check mode, even with a result shown red
                                M.likisp(1, 2) = Drawing.ColorTranslator.ToOle(Drawing.Color.Red)
                                main.Button4.PerformClick()
                                ' The colour value is reset to 0 and "deded" unchecked, so the red
                                ' mark does not stay in the mark's state after the unlock.
                                M.likisp(1, 2) = 0
                                main.deded.Checked = False
                                Return r
                            End Function)
        Assert.Equal({1.0F, b}, locked)
        Assert.Equal({0.0F, bmin}, {M.f(1, 122), M.f(1, 1)})
    End Sub

    <Fact>
    Public Sub RoundMark_IsCheckedForBearingWithTheSideOfItsEqualSquare()
        Ui.EnterMark(main, "Ф1", "60")
        ' "Квадр." turns the sole round; "Всегда выполнять проверку по несущей способности" adds section 5.7 to the report
        Dim report = Ui.Run(Function()
                                ' Command3(2) and m_nesush are each clicked twice, so both
                                ' settings are back to how they were once the report is made.
                                main.Command3(2).PerformClick()
                                main.m_nesush.PerformClick()
                                main.CalculateMenuItem.PerformClick()
                                main.m_nesush.PerformClick()
                                main.Command3(2).PerformClick()
                                Global.Fund.My.MyProject.Forms.Form33.Hide()
                                Return Global.Fund.My.MyProject.Forms.Form33.R1.Text
                            End Function)
        Dim d = Num(report, "Диаметр фундамента b")
        Assert.True(d > 0, report)
        ' The side of the square with the circle's area is compared within 0.001. For example, D =
        ' 2 gives sqrt(3.1415·4/4) ≈ 1.772.
        Assert.Equal(Math.Sqrt(3.1415 * d * d / 4), Num(report, "L' = корень(3.1415*D^2/4)-2*eb"), 0.001)
    End Sub

    <Fact>
    Public Sub MarkWithoutName_IsRefusedWithItsMessage()
        Ui.EnterMark(main, "Ф1", "60")
        Dim seen = Ui.Messages.Count
        Ui.Run(Sub()
                   ' The mark is first opened by its name, and the name is then cleared before
                   ' "Применить" is clicked a second time.
                   main.Text1(0).Text = "Ф1"
                   main.InputCommand0.PerformClick()
                   main.Text1(0).Text = ""
                   main.InputCommand0.PerformClick()
               End Sub)
        Assert.Contains("Укажите название марки !", Ui.Messages.Skip(seen))
        ' After the refusal, the edit fields stay visible and no mark is added, so the count stays
        ' 1.
        Assert.True(Ui.Run(Function() main.Text1(1).Visible))
        Assert.Equal(1, CInt(M.kk))
        Ui.Run(Sub() main.InputCommand1.PerformClick())
    End Sub

    <Fact>
    Public Sub MarkOpenedAgainOnRussianWindows_KeepsItsFractionalSoilData()
        ' a new mark's soil weights: γ'II 1.7 in Text6(2); 1.8, 1.8 and 1.2 in ThirdTextBox, FourthTextBox and FifthTextBox
        Ui.EnterMark(main, "Ф1", "60")
        ' on Russian Windows (decimal comma) "Применить" opens the mark with the fields filled from it, "Применить" again stores them
        Ui.Run(Sub()
                   Dim culture = Threading.Thread.CurrentThread.CurrentCulture
                   ' The culture is switched only for this thread and put back in Finally, so a
                   ' failure inside does not leave ru-RU in place for later code.
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ru-RU")
                   Try
                       main.Text1(0).Text = "Ф1"
                       main.InputCommand0.PerformClick()
                       main.InputCommand0.PerformClick()
                   Finally
                       Threading.Thread.CurrentThread.CurrentCulture = culture
                   End Try
               End Sub)
        ' With a decimal comma, the fractions must survive the round trip exactly as Single
        ' values. A weight stored as 1 or 2 would fail here.
        Assert.Equal({1.7F, 1.8F, 1.8F, 1.2F}, {M.f(1, 39), M.f(1, 94), M.f(1, 97), M.f(1, 98)})
    End Sub
End Class
