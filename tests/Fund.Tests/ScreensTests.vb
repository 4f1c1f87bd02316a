''' <summary>Screens of the main form a new user reaches first: the force axis, the concrete menu, boreholes, structure type.</summary>
Public Class ScreensTests
    <Fact>
    Public Sub Axis_DrawsTheForcesAndGivesTheirResultant()
        Dim main = Ui.StartAnew()
        Dim seen = Ui.Messages.Count
        Ui.Run(Sub()
                   main.cmdrasch(4).PerformClick()
                   Dim v = {"50", "100", "0", "50", "-100", "200", "100", "0", "-100"}
                   For r = 1 To 3
                       main.Command7.PerformClick()
                       For c = 1 To 3 : main.BoreholeGrid.Col = c : main.BoreholeGrid.Text = v((r - 1) * 3 + c - 1) : Next
                   Next
                   main.Command9.PerformClick()
               End Sub)
        Ui.Pump(200)
        Assert.Contains(Ui.Messages.Skip(seen), Function(m) m.Contains("X=0.000 мм  Y=0.000 мм") AndAlso m.Contains("N(т)=200.0"))
        Ui.Run(Sub()
                   For r = 1 To 3 : main.BoreholeGrid.Row = 1 : main.Command8.PerformClick() : Next
                   main.cmdrasch(4).PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub ConcreteMenu_ClassReachesTheMarksPedestalReport()
        Dim main = Ui.StartAnew()
        Dim menu = Ui.Run(Function() {main.RbLabelItem.Text, main.RbtLabelItem.Text, main.DcsdMenuItem.Text, main.DcreMenuItem.Text, main.ModulusMenuItems(1).Text})
        Ui.EnterMark(main, "Ф1", "200", "30")
        Dim am = Function(grade As Short) Ui.Run(Function()
                                                     main.GradeMenuItems(grade).PerformClick()
                                                     main.RecalcButton.PerformClick()
                                                     main.VnpMenuItem3.PerformClick()
                                                     Dim r = Global.Fund.My.MyProject.Forms.Form33.R1.Text
                                                     Global.Fund.My.MyProject.Forms.Form33.Hide()
                                                     Return Val(Text.RegularExpressions.Regex.Match(r, "Ам = Мр/\(Rb\*h0\*h0\*Bог\)= ([0-9.,]+)").Groups(1).Value.Replace(",", "."))
                                                 End Function)
        Dim am15 = am(7), am25 = am(9)
        Assert.True(Ui.Run(Function() main.GradeMenuItems(9).Checked AndAlso Not main.GradeMenuItems(7).Checked AndAlso Fund.Module1.f(1, 129) = 9))
        Assert.InRange(am15 / am25, 14.5 / 8.5 * 0.97, 14.5 / 8.5 * 1.03)
        Ui.Run(Sub()
                   main.GradeMenuItems(7).PerformClick()
                   main.RbLabelItem.Text = menu(0) : main.RbtLabelItem.Text = menu(1) : main.DcsdMenuItem.Text = menu(2) : main.DcreMenuItem.Text = menu(3) : main.ModulusMenuItems(1).Text = menu(4)
               End Sub)
    End Sub

    <Fact>
    Public Sub StructureType_ChosenInTipso_IsStoredSavedAndShownAgain()
        Dim main = Ui.StartAnew()
        Dim before = Ui.Run(Function() main.Command11.Text)
        Dim file = Path.Combine(Ui.Folder, "tipso.fun")
        Ui.EnterMark(main, "Ф1", "60")
        Ui.Run(Sub()
                   main.Text1(0).Text = "Ф1"
                   main.InputCommand0.PerformClick()
                   main.Command11.PerformClick()
               End Sub)
        Ui.Pump(300)
        Ui.Run(Sub()
                   Dim t = Global.Fund.My.MyProject.Forms.tipso
                   t.RadioButton2.Checked = True
                   t.Command1.PerformClick()
                   main.InputCommand0.PerformClick()
               End Sub)
        Assert.Equal(9, CInt(Fund.Module1.f(1, 37)))
        Ui.WithFile("Cохранение файла", file, Sub() main.ExportMenuItem.PerformClick())
        Ui.StartAnew()
        Ui.Run(Sub() main.Command11.Text = before)
        Ui.WithFile("Открытие файла", file, Sub() main.Nfi1Item2.PerformClick())
        Dim shown = Ui.Run(Function()
                               main.Text1(0).Text = "Ф1"
                               main.InputCommand0.PerformClick()
                               Dim c = main.Command11.Text
                               main.InputCommand1.PerformClick()
                               main.Command11.Text = before
                               Return c
                           End Function)
        Assert.Equal("10", shown)
    End Sub
End Class
