Imports M = Fund.Module1

''' <summary>The DWG constructor (aut) as a person uses it: a calculated mark with a step, a pedestal and bolts drawn into fm.lsp for AutoCAD.</summary>
Public Class DrawingTests
    <Fact>
    Public Sub DwgConstructor_WritesFmLspWithTheMarksSoleStepPedestalAndBolts()
        Dim main = Ui.StartAnew()
        ' a mark typed in the main form and calculated ("Текущий")
        Ui.EnterMark(main, "ФД", "60")
        Ui.Run(Sub() main.RecalcButton.PerformClick())
        Dim a = CInt(M.f(M.kk, 14) * 1000), b = CInt(M.f(M.kk, 13) * 1000)
        Assert.True(a >= 1200 AndAlso b >= 1200, $"{a}x{b} " & String.Join("|", Ui.Messages))
        Dim fm = M.stempdir_common & "fm.lsp", since = Date.Now.AddSeconds(-1)
        Dim aut = Ui.Run(Function() Global.Fund.My.MyProject.Forms.aut)
        Dim acad = Ui.Run(Function() Global.Fund.My.MyProject.Forms.acad)
        Ui.Run(Sub()
                   main._yuty_3.PerformClick()
                   ' the mark with its sole A x B, one mark per sheet
                   aut.Combo1.Text = "ФД"
                   aut.Text1(0).Text = CStr(a)
                   aut.Text1(1).Text = CStr(b)
                   aut.Command1.PerformClick()
                   ' picked from the list again: no anchor base is set for it in a new session
                   aut.Combo1.SelectedIndex = -1
                   aut.Combo1.SelectedIndex = 0
                   aut.Text1(22).Text = "1"
                   ' a pedestal 900 x 600 on the sole's axis, 1500 high ("Подколонник" - "Добавить")
                   aut.Text1(5).Text = "900"
                   aut.Text1(4).Text = "600"
                   aut.Text1(3).Text = "0"
                   aut.Text1(2).Text = "0"
                   aut.Text1(8).Text = "1500"
                   aut.Command5.PerformClick()
                   ' a step 300 high, 150 in from the sole; two bolts 600 apart on the pedestal
                   aut.Text1(7).Text = "300"
                   aut.Text1(6).Text = "150"
                   aut.Command7.PerformClick()
                   aut.Option1.Checked = True
                   aut.Text1(10).Text = "0"
                   aut.Text1(11).Text = "100"
                   For Each x In {"-300", "300"} : aut.Text1(9).Text = x : aut.Command15.PerformClick() : Next
                   ' "Графика": the line types read from linetype.txt
                   aut.m_nastr.PerformClick()
                   For Each i In {0, 1, 3, 6} : acad.Combo1(i).SelectedIndex = 0 : Next
                   acad.Close()
                   aut.Command12.PerformClick()
               End Sub)
        Assert.True(File.Exists(fm) AndAlso File.GetLastWriteTime(fm) >= since, String.Join("|", Ui.Messages))
        Dim lsp = File.ReadAllText(fm)
        Ui.Run(Sub() aut.Close())
        Assert.Contains($"(command ""_line"" (list (+ x1 0) (+ y1 {b})) (list (+ x1 0) (+ y1 0)) (list (+ x1 {a}) (+ y1 0)) (list (+ x1 {a}) (+ y1 {b})) (list (+ x1 0) (+ y1 {b})) _c)", lsp)
        Dim l = a \ 2 - 450, r = a \ 2 + 450, d = b \ 2 - 300, u = b \ 2 + 300
        Assert.Contains($"(command ""_line"" (list (+ x1 {l}) (+ y1 {u})) (list (+ x1 {l}) (+ y1 {d})) (list (+ x1 {r}) (+ y1 {d})) (list (+ x1 {r}) (+ y1 {u})) (list (+ x1 {l}) (+ y1 {u})) _c)", lsp)
        Assert.Contains($"(command ""_line"" (list (+ x1 150) (+ y1 {b - 150})) (list (+ x1 150) (+ y1 150)) (list (+ x1 {a - 150}) (+ y1 150))", lsp)
        Assert.Contains($"(command ""_circle"" (list (+ x1 {a \ 2 - 300}) (+ y1 {b \ 2})) 25", lsp)
        Assert.Contains($"(command ""_circle"" (list (+ x1 {a \ 2 + 300}) (+ y1 {b \ 2})) 25", lsp)
        Assert.Contains("(setvar ""celtype"" ""CONTINUOUS"")", lsp)
        Assert.Contains("(setvar ""pickbox"" x2 )", lsp)
        Assert.True(Ui.Run(Function() main.Enabled))
    End Sub
End Class
