Imports M = Fund.Module1

''' <summary>
''' The reports of the Файл menu ("Вывод на печать", "Полный отчет в WORD"), shown in the report
''' window Form33, and its "Сохранить" beside the saved project.
''' </summary>
Public Class ReportTests
    ''' <summary>
    ''' The main form is started anew for every test instance.
    ''' </summary>
    Private ReadOnly main As Global.Fund.Fund = Ui.StartAnew()

    ''' <summary>
    ''' A property rather than a field: after Close, the next read of the My.Forms default instance
    ''' gives a new Form33.
    ''' </summary>
    Private Shared ReadOnly Property Form33 As Global.Fund.Form33
        Get
            Return Global.Fund.My.MyProject.Forms.Form33
        End Get
    End Property

    ''' <summary>The report window's text after the item's click; the window is then closed as the user closes it.</summary>
    Private Shared Function Report(item As ToolStripMenuItem) As String
        ' Clicks the item, takes R1's text and closes the window, all inside one Ui.Run.
        Return Ui.Run(Function()
                          item.PerformClick()
                          Dim r = Form33.R1.Text
                          Form33.Close()
                          Return r
                      End Function)
    End Function

    <Fact>
    Public Sub PrintedReports_HoldEveryMark()
        Ui.EnterMark(main, "Ф1", "60")
        Ui.EnterMark(main, "Ф2", "90", "20")
        Ui.EnterMark(main, "Ф3", "40")
        Ui.Run(Sub() main.Button3.PerformClick())
        Dim r = Report(main.PrintMenuItem)
        For i = 1 To 3
            Assert.Contains($"{{ Подбор размеров подошвы марки Ф{i} ", r)
            ' A is f(i, 14) and B is f(i, 13), both shown as "0.0##". For example, 2 prints as
            ' "2.0" and 1.25 as "1.25".
            Assert.Contains($"Размеры подошвы A = {Format(M.f(i, 14), "0.0##")}м, B = {Format(M.f(i, 13), "0.0##")}м", r)
        Next
        ' "Основной расчет" of the report window (shown by the current mark's report) loads the full report again
        Assert.Equal(r.Replace(vbCr, ""), Ui.Run(Function()
                                   main.CalculateMenuItem.PerformClick()
                                   Form33.MainCalcItem.PerformClick()
                                   Dim t = Form33.R1.Text
                                   Form33.Close()
                                   Return t.Replace(vbCr, "")
                               End Function))
        Dim razl = Report(main.VnpMenuItem2)
        ' The text must have a "Фундамент- " heading for every mark and no selection text; r is
        ' passed as the failure message.
        Assert.True({"Ф1", "Ф2", "Ф3"}.All(Function(n) razl.Contains("Фундамент- " & n)) AndAlso Not razl.Contains("Подбор"), razl)
        Dim use = Report(main.ResultsListMenuItem)
        ' The results list leaves FlexGrid2 visible, so it is hidden for the following tests.
        Ui.Run(Sub() main.FlexGrid2.Visible = False)
        Assert.Contains("Проверка основания - ", use)
    End Sub

    <Fact>
    Public Sub StepAndPedestalReport_NamesEachMarkWithItsBars()
        Ui.EnterMark(main, "Ф1", "60")
        Ui.EnterMark(main, "Ф2", "90", "20")
        Ui.Run(Sub() main.Button3.PerformClick())
        Dim r = Report(main.VnpMenuItem3)
        ' Splitting on "{ Марка " gives the text before the first mark plus one part for each
        ' mark, which is 3 for two marks.
        Dim parts = r.Split({"{ Марка "}, StringSplitOptions.None)
        Assert.Equal(3, parts.Length)
        Assert.StartsWith("Ф1 }", parts(1))
        Assert.StartsWith("Ф2 }", parts(2))
        Assert.True(parts.Skip(1).All(Function(p) p.Contains("Количество стержней К = ") AndAlso p.Contains("Диаметр стержней d = ")), r)
    End Sub

    <Fact>
    Public Sub SavedReport_IsWrittenBesideTheProjectAndOpensAgain()
        Ui.EnterMark(main, "Ф1", "60")
        Ui.Run(Sub() main.Button3.PerformClick())
        ' The report is expected under the project's name with .rtf, in the same folder.
        Dim file = Path.Combine(Ui.Folder, "proj3.fun"), rtf = Path.Combine(Ui.Folder, "proj3.rtf")
        Ui.WithFile("Cохранение файла", file, Sub() main.ExportMenuItem.PerformClick())
        Dim title = Ui.Run(Function()
                               main.PrintMenuItem.PerformClick()
                               Form33.SaveReportItem.PerformClick()
                               Dim t = Form33.Text
                               Form33.Close()
                               Return t
                           End Function)
        Assert.Equal("Отчет ( " & rtf & " )", title)
        Assert.Contains("Отчет сохранен !", Ui.Messages)
        ' A new RichTextBox loads the file, so the check reads what was written to disk.
        Assert.Contains("{ Подбор размеров подошвы марки Ф1 ", Ui.Run(Function()
                                                                    Dim again As New RichTextBox()
                                                                    again.LoadFile(rtf)
                                                                    Return again.Text
                                                                End Function))
        ' "Полный отчет в WORD": its form's "Сформировать отчет" writes the report as the same RTF
        IO.File.Delete(rtf)
        Ui.Run(Sub()
                   main.MarksTableMenuItem.PerformClick()
                   Global.Fund.My.MyProject.Forms.word_form.Button1.PerformClick()
               End Sub)
        ' The file is checked up to 50 times with Pump(100) between checks, and the assertion
        ' follows the loop.
        For i = 1 To 50
            If IO.File.Exists(rtf) Then Exit For
            Ui.Pump(100)
        Next
        Ui.Run(Sub() Global.Fund.My.MyProject.Forms.word_form.Close())
        Assert.True(IO.File.Exists(rtf))
    End Sub
End Class
