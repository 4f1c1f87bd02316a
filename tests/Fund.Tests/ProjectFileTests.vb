Imports System.Reflection
Imports M = Fund.Module1

''' <summary>
''' The project file as a person uses it: "Сохранить файл", "Новый", "Открыть файл", with the
''' marks, the geology window's boreholes and the layout plan's tables.
''' </summary>
Public Class ProjectFileTests
    ''' <summary>
    ''' xUnit builds an instance for each test, so this initializer calls Ui.StartAnew before every
    ''' test.
    ''' </summary>
    Private ReadOnly main As Global.Fund.Fund = Ui.StartAnew()
    ''' <summary>
    ''' The forms are read once through Ui.Run and shared by all the grid reads below.
    ''' </summary>
    Private ReadOnly forms As Global.Fund.My.MyProject.MyForms = Ui.Run(Function() Global.Fund.My.MyProject.Forms)

    ''' <summary>
    ''' Returns the text of every cell, row after row, by setting Row and Col and reading Text.
    ''' Position k maps to row k \ Cols and column k Mod Cols, so with 4 columns k = 6 is row 1,
    ''' column 2. The grid is left on its last cell.
    ''' </summary>
    Private Shared Function Cells(g As AxMSFlexGridLib.AxMSFlexGrid) As String()
        Return Enumerable.Range(0, g.Rows * g.Cols).Select(Function(k)
                                                                g.Row = k \ g.Cols : g.Col = k Mod g.Cols
                                                                Return g.Text
                                                            End Function).ToArray()
    End Function

    <Fact>
    Public Sub SavedProject_NewThenOpen_GivesBackMarksGeologyPlanAndFactMarkSettings()
        Ui.EnterMark(main, "Ф1", "60")
        Ui.EnterMark(main, "ФМ-3", "80")
        Dim grids = Ui.Run(Function()
                               ' ФМ-3 is made current first, so the value set in Text1(3)
                               ' afterwards belongs to ФМ-3 and is the one checked after
                               ' reopening.
                               main.Text1(0).Text = "ФМ-3"
                               main.InputCommand0.PerformClick()
                               main.Text1(3).Text = "1.2/1.5/0.3"
                               main.InputCommand0.PerformClick()
                               Dim s = forms.skvaj
                               s.DetailGrid1.Rows = 2
                               ' One data row with thirteen values; DetailGrid1 is cut to 2 rows
                               ' first so that only this row is compared.
                               SetRow(s.DetailGrid1, 1, "1", "Суглинок", "25", "1200/3600", "1.9", "20", "2", "0.35", "Нет", "2", "1.85", "18", "1.5")
                               SetRow(s.BoreholeGrid, 1, "С1", "152.35", "151", "140")
                               ' lskv(1, 32) is the only one of these checked after reopening.
                               M.lskv(1, 1) = 1 : M.lskv(1, 2) = 1 : M.lskv(1, 32) = 5000
                               forms.sh_bt.MS1.Rows = 3
                               SetRow(forms.sh_bt.MS1, 1, "1", "1000", "2000", "1")
                               forms.sh_f.FoundationGrid.Rows = 3
                               SetRow(forms.sh_f.FoundationGrid, 1, "Ф1", "1", "0", "0")
                               SetRow(forms.sh_f.FoundationGrid, 2, "ФМ-3", "1", "6000", "0")
                               SetRow(forms.WellsForm.WellGrid, 1, "С1", "1", "3000", "3000")
                               forms.sh_obj.ObjectsGrid.Rows = 3
                               SetRow(forms.sh_obj.ObjectsGrid, 1, "1", "стена")
                               SetRow(forms.sh_obj.ObjectsGrid, 2, "2", "колонна")
                               forms.fact_m.Text2.Text = "Фм"
                               forms.fact_m.Check1(6).CheckState = CheckState.Checked
                               ' These six grids are read right after saving and compared cell by
                               ' cell after reopening.
                               Return {forms.skvaj.DetailGrid1, forms.skvaj.BoreholeGrid, forms.sh_bt.MS1, forms.sh_f.FoundationGrid, forms.WellsForm.WellGrid, forms.sh_obj.ObjectsGrid}
                           End Function)
        ' A zero-based copy of f(i, 1..134) for both entries, taken before saving so it can be
        ' compared after reopening.
        Dim marks = Enumerable.Range(1, 2).Select(Function(i) Enumerable.Range(1, 134).Select(Function(k) M.f(i, k)).ToArray()).ToArray()
        ' Messages before the save; after the open, exactly one new message is expected.
        Dim said = Ui.Messages.Count
        Dim file = Path.Combine(Ui.Folder, "whole.fun")
        Ui.WithFile("Cохранение файла", file, Sub() main.ExportMenuItem.PerformClick())
        Dim saved = Ui.Run(Function() grids.Select(Function(g) Cells(g)).ToArray())
        Ui.StartAnew()
        ' "Новый" leaves no mark, no borehole and no plan table of the previous project
        Assert.Equal(0, CInt(M.kk))
        ' After StartAnew every grid has 2 rows, and all cells past the first row, which
        ' Skip(g.Cols) drops, must be empty.
        Assert.True(Ui.Run(Function() grids.All(Function(g) g.Rows = 2 AndAlso Cells(g).Skip(g.Cols).All(Function(t) t = ""))))
        Ui.WithFile("Открытие файла", file, Sub() main.Nfi1Item2.PerformClick())
        Assert.Equal({"Cохранить данные ?"}, Ui.Messages.Skip(said))
        Assert.Equal(2, CInt(M.kk))
        For i = 1 To 2
            For k = 1 To 134
                ' Precision 4 compares the values rounded to four decimals.
                Assert.Equal(marks(i - 1)(k - 1), M.f(i, k), 4)
            Next
        Next
        Assert.Equal("1.2/1.5/0.3", Ui.Run(Function() main.Text1(3).Text))
        Assert.Equal(saved, Ui.Run(Function() grids.Select(Function(g) Cells(g)).ToArray()))
        Assert.Equal(5000, M.lskv(1, 32))
        Assert.True(Ui.Run(Function() forms.fact_m.Text2.Text = "Фм" AndAlso forms.fact_m.Check1(6).Checked))
        ' The forms are shared between tests, so the fact_m settings are cleared here.
        Ui.Run(Sub() forms.fact_m.Text2.Text = "")
        Ui.Run(Sub() forms.fact_m.Check1(6).Checked = False)
        Ui.StartAnew()
    End Sub

    <Fact>
    Public Sub RefusedOpen_KeepsThePreviousProjectsPathAndTitle()
        Ui.EnterMark(main, "Ф1", "60")
        Dim file = Path.Combine(Ui.Folder, "kept.fun"), empty = Path.Combine(Ui.Folder, "empty.fun")
        ' A zero-byte file, which the open below refuses.
        IO.File.WriteAllText(empty, "")
        Ui.WithFile("Cохранение файла", file, Sub() main.ExportMenuItem.PerformClick())
        Dim title = Ui.Run(Function() main.Text)
        Ui.WithFile("Открытие файла", empty, Sub() main.Nfi1Item2.PerformClick())
        ' The refused open must leave the title as it was.
        Assert.Equal("Ошибка чтения файла", Ui.Messages.Last())
        Assert.Equal(title, Ui.Run(Function() main.Text))
        ' the next "Сохранить файл" goes to the previous project, not over the refused file
        Ui.Run(Sub() main.ExportMenuItem.PerformClick())
        ' The save went to kept.fun, so the empty file still has zero bytes.
        Assert.Equal(0L, New FileInfo(empty).Length)
        Ui.StartAnew()
    End Sub

    <Fact>
    Public Sub BackupCount_Shows_AndRepeatedSavesMakeTheDailyThenARotatingBackup()
        Assert.StartsWith("9 - количество резервных копирований", Ui.Run(Function() main.BackupCountItem.Text))
        Ui.EnterMark(main, "Ф1", "60")
        Dim file = Path.Combine(Ui.Folder, "backup.fun")
        ' Counts the numbered copies .fu1 to .fu9 that exist beside the project.
        Dim rotating = Function() Enumerable.Range(1, 9).Count(Function(n) IO.File.Exists(Path.ChangeExtension(file, ".fu" & n)))
        Ui.WithFile("Cохранение файла", file, Sub() main.ExportMenuItem.PerformClick())
        ' The second save adds the .fu0 copy but no numbered one; the third save adds exactly one
        ' numbered copy.
        Ui.Run(Sub() main.ExportMenuItem.PerformClick())
        Assert.True(IO.File.Exists(Path.ChangeExtension(file, ".fu0")))
        Assert.Equal(0, rotating())
        Ui.Run(Sub() main.ExportMenuItem.PerformClick())
        Assert.Equal(1, rotating())
        Ui.StartAnew()
    End Sub

    <Fact>
    Public Sub Save_PutsThePlanPicturesBesideTheProjectUnderItsName_AndSaysWhenTheFileCannotBeWritten()
        Ui.EnterMark(main, "Ф1", "60")
        ' A two-character file under the name the save looks for in stempdir_; the test checks
        ' only that plan.pic1 appears beside plan.fun.
        IO.File.WriteAllText(M.stempdir_ & "$$$pic1.bmp", "BM")
        Dim file = Path.Combine(Ui.Folder, "plan.fun")
        Ui.WithFile("Cохранение файла", file, Sub() main.ExportMenuItem.PerformClick())
        IO.File.Delete(M.stempdir_ & "$$$pic1.bmp")
        Assert.True(IO.File.Exists(Path.ChangeExtension(file, ".pic1")))
        ' a folder that is not there any more
        Dim fi = GetType(Global.Fund.Fund).GetField("SaveFilePath", BindingFlags.NonPublic Or BindingFlags.Instance)
        Ui.Run(Sub()
                   fi.SetValue(main, Path.Combine(Ui.Folder, "gone", "plan.fun"))
                   main.ExportMenuItem.PerformClick()
               End Sub)
        Assert.Equal("Ошибка записи файла", Ui.Messages.Last())
        ' After the failed write, FlexGrid is still visible.
        Assert.True(Ui.Run(Function() main.FlexGrid.Visible))
        Ui.StartAnew()
    End Sub
End Class
