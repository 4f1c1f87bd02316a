Imports System.Text.RegularExpressions

''' <summary>
''' A mark's loads as a person adds them: the moment from P at the pedestal's offset ("Добавить
''' момент Mb (Ma) от Р"), the surface load qп of the Редактировать menu and a load on the ledges
''' ("Нагрузки на уступы фундамента").
''' </summary>
Public Class LoadTests
    Private ReadOnly main As Global.Fund.Fund = Ui.StartAnew()

    Private Shared Function Num(text As String, label As String) As Double
        Return Val(Regex.Match(text, Regex.Escape(label) & " ?= (-?[0-9.,]+)").Groups(1).Value.Replace(",", "."))
    End Function

    ' "Выполнить расчет текущей марки с отчетом": the sizing's N and the sole's area A·B from its report.
    Private Function Sized() As Double()
        Dim r = Ui.Run(Function()
                           main.CalculateMenuItem.PerformClick()
                           Dim t = Global.Fund.My.MyProject.Forms.Form33.R1.Text
                           Global.Fund.My.MyProject.Forms.Form33.Hide()
                           Return t
                       End Function)
        Return {Num(r, "Полная вертикальная сила N"), Num(r, "Размеры подошвы A") * Num(r, "м, B")}
    End Function

    <Fact>
    Public Sub MomentFromP_IsAddedOnBothAxes()
        ' Ф1: P 60, Ma 4, Mb 3; "Учитывать разнонаправленность" is on from the start
        Ui.EnterMark(main, "Ф1", "60")
        Ui.Run(Sub() main.ActionMenuItem.PerformClick())
        Typing(New Dictionary(Of String, String) From {{"Добавить к Мa от Р", "0.2"}, {"Добавить к Мb от Р", "0.1"}},
               Sub() main.ApplyMomentMenuItem.PerformClick())
        Dim shown = Ui.Run(Function()
                               Dim t = main.InputTextBox3(1).Text
                               main.ActionMenuItem.PerformClick()
                               Return t
                           End Function)
        Assert.Equal(16, Num(shown, "Ma"), 3)
        Assert.Equal(9, Num(shown, "Mb"), 3)
    End Sub

    <Fact>
    Public Sub SurfaceLoadQp_FromTheMenu_ReachesTheSizingsN()
        Ui.EnterMark(main, "Ф1", "60")
        ' the part of the sizing's N that grows with the sole: (N - P) / (A·B)
        Dim perArea = Function()
                          Dim n = Sized()
                          Return (n(0) - 60) / n(1)
                      End Function
        Dim before = perArea()
        Dim captions = Ui.Run(Function() {main.LoadMenuItem.Text, main.SeventhMenuItem.Text})
        Typing(New Dictionary(Of String, String) From {{"Дополнительно", "1,5"}}, Sub() main.SeventhMenuItem.PerformClick())
        Dim shown = Ui.Run(Function() main.SeventhMenuItem.Text)
        Dim after = perArea()
        Ui.Run(Sub()
                   main.LoadMenuItem.Text = captions(0)
                   main.SeventhMenuItem.Text = captions(1)
               End Sub)
        Assert.Equal(1.5, after - before, 3)
        Assert.Contains("1.5", shown)
    End Sub

    <Fact>
    Public Sub LedgeLoadEnteredInPolez_IsAddedToTheMarksN()
        Dim polez = Ui.Run(Function() Global.Fund.My.MyProject.Forms.polez)
        Dim stored = Ui.Run(Function() polez.MS2.Rows)
        Ui.EnterMark(main, "Ф1", "60")
        Dim before = Sized()
        ' a permanent load of 10 т/м2 on a 1 x 1 m patch round the pedestal: 10 t more on the sole
        Ui.Run(Sub()
                   main.Text1(0).Text = "Ф1"
                   main.InputCommand0.PerformClick()
                   main.Command14.PerformClick()
               End Sub)
        For Each typed In {({1, "-500"}), ({2, "-500"}), ({3, "1000"}), ({4, "1000"}), ({6, "10"})}
            Typing(New Dictionary(Of String, String) From {{"Нагрузка на уступ", CStr(typed(1))}},
                   Sub()
                       polez.MS1.Row = 1 : polez.MS1.Col = CInt(typed(0))
                       Ui.Raise(polez.MS1, "OnDoubleClick", EventArgs.Empty)
                   End Sub)
        Next
        Ui.Run(Sub()
                   polez.Command2.PerformClick()
                   main.InputCommand0.PerformClick()
               End Sub)
        Dim after = Sized()
        Ui.Run(Sub() polez.MS2.Rows = stored)
        Assert.Equal(60 + 10, after(0) - (before(0) - 60) / before(1) * after(1), 2)
    End Sub
End Class
