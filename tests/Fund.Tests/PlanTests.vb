Imports System.Reflection
Imports Fund.Module1

''' <summary>
''' The layout plan (Схема, from the main form's menu): its tables hand their work to the plan, which
''' draws them and makes the artificial wells.
''' </summary>
Public Class PlanTests
    Implements IDisposable

    ''' <summary>
    ''' The main form; its shemm item opens the plan in the constructor.
    ''' </summary>
    Private ReadOnly main As Global.Fund.Fund
    Private ReadOnly plan As Global.Fund.PlanForm
    ''' <summary>
    ''' The values of kk, sname(1), sname(2) and the four f cells from before the constructor
    ''' overwrites them, so that Dispose can write them back.
    ''' </summary>
    Private ReadOnly marks As (Short, String(), Single(,))
    ''' <summary>
    ''' Field initializers run before the constructor body, so this is the message count before any
    ''' plan window opens. The well-creation test skips this many messages, so it searches only the
    ''' messages that follow.
    ''' </summary>
    Private ReadOnly messagesBefore As Integer = Ui.Messages.Count

    ''' <summary>Marks Ф1 (A 2 m, B 1 m) and Ф2 (1 × 1 m), base points 1 (0,0) and 2 (6000,0), Ф1 on point 1 and Ф2 on point 2; the plan open.</summary>
    Public Sub New()
        main = Ui.Ready()
        ' This tuple must be built before the lambda below assigns kk, sname and f. Otherwise the
        ' later restore would write back the test's own values.
        marks = (kk, {sname(1), sname(2)}, New Single(,) {{f(1, 1), f(1, 2)}, {f(2, 1), f(2, 2)}})
        plan = Ui.Run(Function()
                          ' The names written to sname are the same names typed into
                          ' FoundationGrid below, and they are set before shemm is clicked.
                          kk = 2 : sname(1) = "Ф1" : sname(2) = "Ф2"
                          f(1, 2) = 2 : f(1, 1) = 1 : f(2, 2) = 1 : f(2, 1) = 1
                          main.shemm.PerformClick()
                          Dim p = Global.Fund.My.MyProject.Forms.PlanForm
                          p.ToolStripButton1.PerformClick()
                          Dim b = Global.Fund.My.MyProject.Forms.sh_bt
                          ' Four rows: rows 1 and 2 get the two base points and row 3 stays empty;
                          ' Dispose shrinks the table back to 2 rows.
                          b.MS1.Rows = 4
                          ' Base point 1 is at (0,0) and base point 2 at (6000,0). Every expected
                          ' coordinate in these tests is worked out from these two points.
                          SetRow(b.MS1, 1, "1", "0", "0")
                          SetRow(b.MS1, 2, "2", "6000", "0")
                          b.Command1.PerformClick()
                          b.Close()
                          ' The form is activated before its grid is filled, as the other tests
                          ' here do before typing into a plan table.
                          p.ToolStripButton2.PerformClick()
                          Dim s = Global.Fund.My.MyProject.Forms.sh_f
                          Activated(s)
                          ' After the name come the base point and two offsets. Ф1 sits on point 1
                          ' and Ф2 on point 2, both with zero offset, so their centres are 6000
                          ' apart along X.
                          SetRow(s.FoundationGrid, 1, "Ф1", "1", "0", "0")
                          SetRow(s.FoundationGrid, 2, "Ф2", "2", "0", "0")
                          s.Command1.PerformClick()
                          s.Close()
                          ' The plan form is kept in the field plan, so the tests can read
                          ' PictureBox1 and click its tool buttons.
                          Return p
                      End Function)
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so this undoes the
    ''' constructor's setup after every test. It empties the plan tables, closes plan_skv and the
    ''' plan, and restores the saved module values.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   Dim forms = Global.Fund.My.MyProject.Forms
                   ' Each table gets back its own starting row count (2, 1, 1 and 2), which drops
                   ' the data rows the tests filled.
                   forms.sh_bt.MS1.Rows = 2
                   forms.sh_f.FoundationGrid.Rows = 1
                   forms.WellsForm.WellGrid.Rows = 1
                   forms.skvaj.BoreholeGrid.Rows = 2
                   forms.plan_skv.Close()
                   plan.Close()
                   ' marks.Item2 and Item3 are zero-based, so index 0 goes back to sname(1), and
                   ' (0, 1) goes back to f(1, 2).
                   kk = marks.Item1 : sname(1) = marks.Item2(0) : sname(2) = marks.Item2(1)
                   f(1, 1) = marks.Item3(0, 0) : f(1, 2) = marks.Item3(0, 1) : f(2, 1) = marks.Item3(1, 0) : f(2, 2) = marks.Item3(1, 1)
               End Sub)
    End Sub

    <Fact>
    Public Sub WellLevel_TypedWithAComma_KeepsItsDecimals()
        Dim w = Ui.Run(Function() Global.Fund.My.MyProject.Forms.WellsForm)
        ' The input box titled Отметки is answered with a comma decimal. The cell must come back
        ' as 151.750, with a point and three decimals.
        Typing(New Dictionary(Of String, String) From {{"Отметки", "151,75"}}, Sub()
                                           ' Two rows give one data row; row 1, column 4 is the
                                           ' cell the double click edits.
                                           w.ElevationGrid.Rows = 2
                                           w.ElevationGrid.Row = 1 : w.ElevationGrid.Col = 4
                                           Ui.Raise(w.ElevationGrid, "OnDoubleClick", EventArgs.Empty)
                                       End Sub)
        Assert.Equal("151.750", Ui.Run(Function() Cell(w.ElevationGrid, 1, 4)))
        ' Puts the table back to its header row alone for the next test.
        Ui.Run(Sub() w.ElevationGrid.Rows = 1)
    End Sub

    ''' <summary>The boxes of the blue outlines of the soles in the plan's picture, left one first.</summary>
    Private Function Soles() As Drawing.RectangleF()
        ' Scans every pixel for exact Color.Blue, then splits the blue pixels at the middle of
        ' their X range. The box for each side spans the min to max X and Y of its pixels, so a
        ' side whose pixels run from x 10 to 30 gets a width of 20. If there is no blue pixel at
        ' all, xs.Min throws.
        Return Ui.Run(Function()
                          Dim bmp = CType(plan.PictureBox1.Image, Drawing.Bitmap)
                          Dim xs As New List(Of Integer), ys As New List(Of Integer)
                          For x = 0 To bmp.Width - 1
                              For y = 0 To bmp.Height - 1
                                  If bmp.GetPixel(x, y).ToArgb() = Drawing.Color.Blue.ToArgb() Then xs.Add(x) : ys.Add(y)
                              Next
                          Next
                          ' For example, blue X from 10 to 110 gives a mid of 60. A pixel at 60
                          ' goes to the left box, because only X > mid counts as side 1.
                          Dim mid = (xs.Min() + xs.Max()) / 2
                          ' Side 0 collects the indices with X at or below mid, and side 1 those
                          ' above it. So box 0 is the left sole and box 1 the right sole.
                          Return {0, 1}.Select(Function(side) Enumerable.Range(0, xs.Count).Where(Function(i) (xs(i) > mid) = (side = 1)).ToList()).
                              Select(Function(ix) New Drawing.RectangleF(ix.Min(Function(i) xs(i)), ix.Min(Function(i) ys(i)), ix.Max(Function(i) xs(i)) - ix.Min(Function(i) xs(i)), ix.Max(Function(i) ys(i)) - ix.Min(Function(i) ys(i)))).ToArray()
                      End Function)
    End Function

    <Fact>
    Public Sub FoundationsApplied_AreDrawnAtTheirPositionsWithTheirSoles()
        ' The picture is read only after Pump(300).
        Ui.Pump(300)
        ' Ф1 left, Ф2 6000 mm to its right.
        Dim boxes = Soles()
        ' Ф2's sole is 1000 mm wide, so its pixel width divided by 1000 gives the pixels per mm.
        ' The other boxes are measured in mm with this scale and allowed ±50 mm, so Ф1's 2000 mm
        ' width must fall in 1950–2050.
        Dim mm = boxes(1).Width / 1000.0
        Assert.InRange(boxes(0).Width / mm, 1950, 2050)
        Assert.InRange(boxes(0).Height / mm, 950, 1050)
        Assert.InRange(boxes(1).Height / mm, 950, 1050)
        ' This is the distance between the two box centres in mm. Base points at 0 and 6000 with
        ' zero offsets make it 6000.
        Assert.InRange((boxes(1).X + boxes(1).Width / 2 - boxes(0).X - boxes(0).Width / 2) / mm, 5950, 6050)
        ' Precision 0 rounds both centre Y values to whole pixels before comparing them.
        Assert.Equal(boxes(0).Y + boxes(0).Height / 2, boxes(1).Y + boxes(1).Height / 2, 0)
    End Sub

    <Fact>
    Public Sub WellSetOnThePlan_TakesTheClickedPointFromItsBasePoint()
        Dim w = Ui.Run(Function() Global.Fund.My.MyProject.Forms.WellsForm)
        Ui.Run(Sub()
                   Dim b = Global.Fund.My.MyProject.Forms.skvaj.BoreholeGrid
                   ' Г1 and Г2 exist in BoreholeGrid before WellsForm is opened from the plan's
                   ' ToolStripButton3.
                   b.Rows = 4
                   SetRow(b, 1, "Г1") : SetRow(b, 2, "Г2")
                   plan.ToolStripButton3.PerformClick()
                   Activated(w)
                   ' Each row holds the name, base point, X and Y. Row 2 is made current before
                   ' Button3, so the click on the picture that follows is applied to Г2.
                   SetRow(w.WellGrid, 1, "Г1", "1", "0", "3000")
                   SetRow(w.WellGrid, 2, "Г2", "1", "1000", "3000")
                   w.WellGrid.Row = 2
                   w.Button3.PerformClick()
               End Sub)
        Ui.Pump(300)
        Dim f2 = Soles()(1)
        ' The mouse goes down on the pixel centre of Ф2's box, which the plan maps back to
        ' (6000,0).
        Ui.Run(Sub() Ui.Raise(plan.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, CInt(f2.X + f2.Width / 2), CInt(f2.Y + f2.Height / 2), 0)))
        ' The centre of Ф2, (6000,0), from base point 1 at (0,0).
        Ui.Run(Sub()
                   ' Name and base point stay as typed, and only X and Y take the clicked place.
                   Assert.Equal({"Г2", "1"}, {Cell(w.WellGrid, 2, 0), Cell(w.WellGrid, 2, 1)})
                   Assert.InRange(CInt(Cell(w.WellGrid, 2, 2)), 5950, 6050)
                   Assert.InRange(CInt(Cell(w.WellGrid, 2, 3)), -50, 50)
                   ' Row 1 was not current, so its X keeps its typed 0.
                   Assert.Equal("0", Cell(w.WellGrid, 1, 2))
               End Sub)
    End Sub

    <Fact>
    Public Sub Create_MakesAnArtificialWellUnderEachTickedFoundationFromTheNearestWell()
        ' Yes is kept under the title Искусственные скважины until the pump below has run; it is
        ' removed afterwards so later tests do not get it.
        Ui.Answers("Искусственные скважины") = DialogResult.Yes
        Ui.Run(Sub()
                   Dim forms = Global.Fund.My.MyProject.Forms
                   forms.skvaj.BoreholeGrid.Rows = 3
                   SetRow(forms.skvaj.BoreholeGrid, 1, "Г1", "152.35", "151", "140")
                   ' These lskv values for row 1 are expected again in row 3, for Иск2.
                   lskv(1, 1) = 1 : lskv(1, 2) = 3 : lskv(1, 32) = 5000
                   plan.ToolStripButton3.PerformClick()
                   Activated(forms.WellsForm)
                   ' Г1 is the only well. It sits on base point 2 at offset (−1000, 500), which is
                   ' the absolute point (5000, 500).
                   SetRow(forms.WellsForm.WellGrid, 1, "Г1", "2", "-1000", "500")
                   forms.WellsForm.Close()
                   ' A fresh window, as after its closing: an earlier test may have left it hidden.
                   forms.plan_skv.Close()
                   ' Button3 and then Button2 of plan_skv are clicked in that order, and the test
                   ' expects one artificial well for each of the two foundations.
                   plan.ToolStripButton7.PerformClick()
                   forms.plan_skv.Button3.PerformClick()
                   forms.plan_skv.Button2.PerformClick()
               End Sub)
        Ui.Pump(300)
        Ui.Answers.Remove("Искусственные скважины")
        ' Only the messages after messagesBefore are searched, so text left by earlier tests
        ' cannot satisfy this check.
        Assert.Contains("Создано искусственных скважин: 2", Ui.Messages.Skip(messagesBefore))
        Ui.Run(Sub()
                   Dim forms = Global.Fund.My.MyProject.Forms
                   Dim b = forms.skvaj.BoreholeGrid, w = forms.WellsForm.WellGrid
                   ' Two rows, Иск1 and Иск2, are inserted after Г1, so the row count goes from 3
                   ' to 5 and row 2 repeats Г1's levels.
                   Assert.Equal(5, b.Rows)
                   Assert.Equal({"Иск1", "152.35", "151", "140"}, Enumerable.Range(0, 4).Select(Function(c) Cell(b, 2, c)))
                   Assert.Equal("Иск2", Cell(b, 3, 0))
                   Assert.Equal({3S, 5000S}, {lskv(3, 2), lskv(3, 32)})
                   ' Relative to base point 2 of Г1, under the centres (0,0) and (6000,0).
                   Assert.Equal({"Иск1", "2", "-6000", "0"}, Enumerable.Range(0, 4).Select(Function(c) Cell(w, 2, c)))
                   ' Ф1's centre at (0,0) less base point 2 at (6000,0) gives −6000 and 0. Ф2's
                   ' centre coincides with base point 2, which gives 0 and 0.
                   Assert.Equal({"Иск2", "2", "0", "0"}, Enumerable.Range(0, 4).Select(Function(c) Cell(w, 3, c)))
               End Sub)
    End Sub

    <Fact>
    Public Sub WellsMovedToAnotherBasePoint_KeepTheirPlace_AndWellsWithoutOneStayAsTheyAre()
        Dim w = Ui.Run(Function() Global.Fund.My.MyProject.Forms.WellsForm)
        ' Button2 asks for a target base point in the input box titled Скважины, and it is
        ' answered 2.
        Typing(New Dictionary(Of String, String) From {{"Скважины", "2"}},
               Sub()
                   Dim b = Global.Fund.My.MyProject.Forms.skvaj.BoreholeGrid
                   b.Rows = 5
                   SetRow(b, 1, "Г1") : SetRow(b, 2, "Г2") : SetRow(b, 3, "Г3")
                   plan.ToolStripButton3.PerformClick()
                   Activated(w)
                   ' Г1 on point 1 at (1000,500) is the absolute point (1000,500). Relative to
                   ' point 2 this is 1000 − 6000 = −5000 and 500 − 0 = 500.
                   SetRow(w.WellGrid, 1, "Г1", "1", "1000", "500")
                   SetRow(w.WellGrid, 2, "Г2", "", "", "")
                   ' Г3 names base point 5, which MS1 does not have, so it is expected unchanged.
                   SetRow(w.WellGrid, 3, "Г3", "5", "100", "100")
                   w.Button2.PerformClick()
               End Sub)
        Ui.Run(Sub()
                   Assert.Equal({"2", "-5000", "500"}, Enumerable.Range(1, 3).Select(Function(c) Cell(w.WellGrid, 1, c)))
                   Assert.Equal({"", "", ""}, Enumerable.Range(1, 3).Select(Function(c) Cell(w.WellGrid, 2, c)))
                   Assert.Equal({"5", "100", "100"}, Enumerable.Range(1, 3).Select(Function(c) Cell(w.WellGrid, 3, c)))
                   ' MS1 still has 4 rows, so moving the wells adds no base point.
                   Assert.Equal(4, Global.Fund.My.MyProject.Forms.sh_bt.MS1.Rows)
               End Sub)
    End Sub
End Class
