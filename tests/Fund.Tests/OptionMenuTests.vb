Imports M = Fund.Module1

''' <summary>Menu items that hold a choice or a value, set as a person does: the DWG constructor's bolt menus and the main form's sizing step.</summary>
Public Class OptionMenuTests
    <Fact>
    Public Sub SizingStep_FromTheMenu_SizesTheSoleInItsSteps()
        Dim main = Ui.StartAnew()
        Ui.EnterMark(main, "ФШ", "60")
        ' Typing answers the "Дополнительно" prompt that the menu click shows, with 150.
        Typing(New Dictionary(Of String, String) From {{"Дополнительно", "150"}}, Sub() main.EdwfrwMenuItem.PerformClick())
        Try
            Assert.StartsWith("150 - ", Ui.Run(Function() main.EdwfrwMenuItem.Text))
            Ui.Run(Sub() main.RecalcButton.PerformClick())
            ' The sides are in metres, and CInt turns them into whole millimetres so the modulo
            ' checks are exact.
            Dim a = CInt(M.f(M.kk, 14) * 1000), b = CInt(M.f(M.kk, 13) * 1000)
            ' Both sides must be multiples of 150 and at least one must not be a multiple of 300.
            ' For example, 1350 x 1200 passes, because 1350 Mod 300 = 150, which shows the new
            ' step was used.
            Assert.True(a Mod 150 = 0 AndAlso b Mod 150 = 0 AndAlso (a Mod 300 <> 0 OrElse b Mod 300 <> 0), $"{a}x{b}")
        Finally
            ' The 300 mm step is set back in Finally, so it is restored even when an assertion
            ' fails.
            Typing(New Dictionary(Of String, String) From {{"Дополнительно", "300"}}, Sub() main.EdwfrwMenuItem.PerformClick())
        End Try
    End Sub
    <Fact>
    Public Sub BoltSteel_FromTheMenu_IsWhatTheTypeOneBoltOfTheDrawingTakes()
        Dim main = Ui.StartAnew()
        Ui.EnterMark(main, "ФБ", "60")
        Dim aut = Ui.Run(Function() Global.Fund.My.MyProject.Forms.aut)
        Dim seen = Ui.Messages.Count
        Dim ok As Boolean, codes As Short()
        Try
            Ui.Run(Sub()
                       main._yuty_3.PerformClick()
                       aut.Combo1.Text = "ФБ"
                       aut.Text1(0).Text = "1200"
                       aut.Text1(1).Text = "1200"
                       aut.Command1.PerformClick()
                       ' a pedestal 600 x 600 with a bolt at its centre
                       aut.Text1(5).Text = "600"
                       aut.Text1(4).Text = "600"
                       aut.Text1(3).Text = "0"
                       aut.Text1(2).Text = "0"
                       aut.Text1(8).Text = "600"
                       aut.Command5.PerformClick()
                       aut.Option1.Checked = True
                       aut.Text1(9).Text = "0"
                       aut.Text1(10).Text = "0"
                       aut.Text1(11).Text = "100"
                       aut.Command15.PerformClick()
                       ' Opening the bolt menu before any steel is chosen must show the steel
                       ' warning, which is checked after Pump lets the message loop run.
                       aut.BoltMenu.ShowDropDown()
                   End Sub)
            Ui.Pump(300)
            Assert.Contains("Предварительно выберите марку стали !", Ui.Messages.Skip(seen))
            ' The message count is taken again, so the later check only sees messages from
            ' choosing the steel and the bolt.
            seen = Ui.Messages.Count
            ' "Болт, сталь" - Ст20, then "Болт тип 1.1" - М20
            Ui.Run(Sub()
                       aut.SortItem4.PerformClick()
                       aut.BoltMenu.ShowDropDown()
                       aut.BoltItem3.PerformClick()
                   End Sub)
            Ui.Pump(300)
            ' Choosing SortItem4 must leave SortItem1 unchecked, so the steel items act as a
            ' single choice.
            ok = Ui.Run(Function() aut.SortItem4.Checked AndAlso aut.BoltItem3.Checked AndAlso Not aut.SortItem1.Checked)
            ' The codes are read from vbm at the constructor's current indices cf and cp, in slots
            ' 1 and 13. They must be 3 and 4.
            codes = {M.vbm(M.cf, M.cp, 1), M.vbm(M.cf, M.cp, 13)}
        Finally
            ' the mark leaves the constructor's list ("Удалить из списка")
            Ui.Run(Sub()
                       ' The mark is removed from the constructor's list and the form closed in
                       ' Finally. This cleanup runs before any of the assertions below.
                       aut.Command19.PerformClick()
                       aut.Close()
                   End Sub)
        End Try
        Assert.Empty(Ui.Messages.Skip(seen))
        Assert.True(ok)
        Assert.Equal({3S, 4S}, codes)
    End Sub
End Class
