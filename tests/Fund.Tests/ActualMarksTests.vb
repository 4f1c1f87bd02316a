Imports M = Fund.Module1

''' <summary>
''' "Назначение фактических марок и расход материалов" (Ctrl+M): the marks get their actual marks,
''' which the project file keeps.
''' </summary>
Public Class ActualMarksTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets the main form from its own
    ''' Ui.StartAnew call. Each test also counts the messages shown before it started.
    ''' </summary>
    Private ReadOnly main As Global.Fund.Fund = Ui.StartAnew()
    Private ReadOnly form As Global.Fund.fact_m = Ui.Run(Function() Global.Fund.My.MyProject.Forms.fact_m)
    Private ReadOnly messagesBefore As Integer = Ui.Messages.Count

    ''' <summary>
    ''' The default fact_m instance outlives the test. Dispose therefore closes it and empties the
    ''' index box, so the next test does not start with "ФМ-" already typed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   If form.Visible Then form.Close()
                   form.Text2.Text = ""
               End Sub)
    End Sub

    ''' <summary>Three marks, the first two with the same load, sized with "Все", then Ctrl+M with the index "ФМ-".</summary>
    Private Sub AssignThree()
        Ui.EnterMark(main, "Ф1", "60")
        Ui.EnterMark(main, "Ф2", "60")
        Ui.EnterMark(main, "Ф3", "120")
        Ui.Run(Sub()
                   main.Button3.PerformClick()
                   main._yuty_1.PerformClick()
                   form.Text2.Text = "ФМ-"
               End Sub)
    End Sub

    <Fact>
    Public Sub EqualMarks_ShareOneActualMark_TheThirdGetsTheNext()
        AssignThree()
        ' Marks 1 and 2 carry the same load of 60, so they share ФМ-1, and mark 3 (load 120) gets
        ' ФМ-2. sfm(i, 1) holds the actual mark of mark i.
        Assert.Equal({"ФМ-1", "ФМ-1", "ФМ-2"}, Enumerable.Range(1, 3).Select(Function(i) M.sfm(i, 1)).ToArray())
        Dim rows = Ui.Run(Function() form.Grid1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value) & " " & CStr(r.Cells(1).Value)).ToArray())
        Assert.Equal({"Ф1 ФМ-1", "Ф2 ФМ-1", "Ф3 ФМ-2", "Итого "}, rows)
    End Sub

    <Fact>
    Public Sub ActualMarks_SurviveSaveAndOpen()
        AssignThree()
        Dim file = Path.Combine(Ui.Folder, "actual.fun")
        Ui.Run(Sub() form.Close())
        Ui.WithFile("Cохранение файла", file, Sub() main.ExportMenuItem.PerformClick())
        Ui.StartAnew()
        Ui.WithFile("Открытие файла", file, Sub() main.Nfi1Item2.PerformClick())
        Assert.Equal({"ФМ-1", "ФМ-1", "ФМ-2"}, Enumerable.Range(1, 3).Select(Function(i) M.sfm(i, 1)).ToArray())
        ' After a fresh start and opening the file, Text2 reads "ФМ-" again, so the project file
        ' keeps the index as well as the actual marks.
        Assert.Equal("ФМ-", Ui.Run(Function() form.Text2.Text))
        ' Only messages shown since this test began are checked, so errors left by earlier tests
        ' cannot fail it.
        Assert.DoesNotContain(Ui.Messages.Skip(messagesBefore), Function(s) s.StartsWith("Ошибка"))
    End Sub
End Class
