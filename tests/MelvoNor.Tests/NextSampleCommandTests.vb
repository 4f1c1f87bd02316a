Imports System.Windows.Forms
Imports Autodesk.Revit.DB
Imports Autodesk.Revit.DB.Structure
Imports Autodesk.Revit.UI

''' <summary>
''' Runs NextSampleCommand.Execute as Revit does, on a project with one level and the materials
''' Земля, Песок, Глина. A timer plays the user: it types the .rtr's path into the open-file dialog
''' (or cancels it), lets the test set zast/zast1 and presses Импорт; any other window is noted and
''' closed.
''' </summary>
Public Class NextSampleCommandTests
    Implements IDisposable

    ''' <summary>
    ''' Millimetres per foot; every expected coordinate and volume is divided by this (or its cube)
    ''' because the document's positions and parameters are compared in feet.
    ''' </summary>
    Private Const FootToMm As Double = 304.8
    ''' <summary>
    ''' Each test instance gets its own folder with a fresh GUID, so runs never see each other's
    ''' files.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "melvonor-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly rtr As String = Path.Combine(dir, "export.rtr")
    Private ReadOnly messages As New List(Of String)
    Private doc As Document

    Public Sub New()
        Directory.CreateDirectory(dir)
        ' The three .rfa files are written as plain key=value lines beside the export. Together
        ' with export.rtr they make the four files that the cancel and rebar tests expect to find
        ' afterwards.
        File.WriteAllLines(Path.Combine(dir, "torevit.rfa"), {"category=OST_StructuralFoundation", "instanceparameter=Фундамент, м3", "instanceparameter=Подготовка, м3", "instanceparameter=Подбетонка, м3", "instanceparameter=Подливка, м3"})
        ' The ground body type declares 8 points and the trench one 6; the ground and trench tests
        ' check placement point counts against these.
        File.WriteAllLines(Path.Combine(dir, "Zenmetro-geo_4.rfa"), {"points=8", "type=ИГЭ1_empty_ZENMETRO", "typeparameter=Грунт"})
        File.WriteAllLines(Path.Combine(dir, "Zenmetro-geo_3.rfa"), {"points=6", "type=ИГЭ1_empty_ZENMETRO", "typeparameter=Грунт"})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deletes the folder recursively, along with the export and anything the command left in
        ' it.
        Directory.Delete(dir, True)
    End Sub

    ''' <summary>Writes the export as Fund does: the text, then +3 on even bytes and -3 on odd ones.</summary>
    Private Sub WriteRtr(ParamArray lines As String())
        ' Lines are joined with CRLF and a trailing CRLF is added, so the last line is also
        ' terminated.
        Dim b = Text.Encoding.UTF8.GetBytes(String.Join(vbCrLf, lines) & vbCrLf)
        For i = 0 To b.Length - 1
            ' Adding 253 and taking the result mod 256 is the same as subtracting 3 with
            ' wrap-around. For example, 65 at index 1 becomes 62, and 254 at index 0 becomes 1.
            b(i) = CByte((b(i) + If(i Mod 2 = 0, 3, 253)) Mod 256)
        Next
        File.WriteAllBytes(rtr, b)
    End Sub

    Private Function Run(Optional onForm As Action(Of Form) = Nothing, Optional cancel As Boolean = False) As Result
        ' A new document is built on every call with one level and three materials, four elements
        ' in all. The cancel test relies on that count.
        doc = New Document()
        Level.Create(doc, 0).Name = "Уровень 1"
        For Each name In {"Земля", "Песок", "Глина"}
            Material.Create(doc, name)
        Next
        Dim data As New ExternalCommandData With {.Application = New UIApplication(New Autodesk.Revit.ApplicationServices.Application()) With {.ActiveUIDocument = New UIDocument(doc)}}
        Dim command As New MelvoNor.NextSampleCommand()
        ' Forms that are already open are recorded first, so the timer only acts on windows that
        ' the command opens.
        Dim seen As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Using timer As New Timer With {.Interval = 50}
            ' The Windows Forms timer ticks on the UI thread whenever messages are pumped. The
            ' command's modal dialogs keep pumping, so the handler runs while Execute is blocked
            ' inside them.
            AddHandler timer.Tick,
                Sub()
                    For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso Not seen.Contains(x)).ToList()
                        ' Each form is added to seen before it is handled, so a window that stays
                        ' open across several ticks is handled only once.
                        seen.Add(f)
                        If f.Text = "Открытие файла" Then
                            ' The editable combo box, with DropDown style, is taken as the file
                            ' name field, and the export path is typed into it.
                            If Not cancel Then f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = rtr
                            CType(If(cancel, f.CancelButton, f.AcceptButton), Button).PerformClick()
                        ElseIf f.Name = "zast" OrElse f.Name = "zast1" Then
                            ' The test's callback runs before OK is pressed, so the grid and
                            ' option changes it makes are what the command reads.
                            onForm?.Invoke(f)
                            CType(f.Controls.Find("OK_Button", False)(0), Button).PerformClick()
                        Else
                            ' Any other window, such as a message box, has its title recorded and
                            ' is then closed. Most tests assert that messages is empty, so an
                            ' unexpected window fails them.
                            messages.Add(f.Text)
                            f.Close()
                        End If
                    Next
                End Sub
            timer.Start()
            ' Execute is called on the test thread. Returning from inside Using disposes the timer
            ' only after the command has finished.
            Return command.Execute(data, "", New ElementSet())
        End Using
    End Function

    Private Shared Function Find(Of T As System.Windows.Forms.Control)(f As Form, name As String) As T
        ' The search includes nested controls. If nothing matches, indexing the empty array
        ' throws, which fails the test at once.
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    Private Function All(Of T As Element)() As List(Of T)
        Return New FilteredElementCollector(doc).OfClass(GetType(T)).Cast(Of T)().ToList()
    End Function

    Private Function MaterialId(name As String) As ElementId
        Return All(Of Material)().First(Function(m) m.Name = name).Id
    End Function

    <Fact>
    Public Sub GroundFile_BuildsOneBodyPerElementWithChosenMaterials()
        WriteRtr("G",
                 "#Земля;ИГЭ1", "0;0;-5000;0", "10000;0;-5000;0", "10000;10000;-5000;0", "0;10000;-5000;0",
                 "#Земля;ИГЭ2", "0;0;-9000;-5000", "10000;0;-9000;-5000", "10000;10000;-9000;-5000", "0;10000;-9000;-5000",
                 "$$kol:2", "$$X:-1000", "$$Y:2000", "$$kol1:2    ", "ИГЭ1;R200G180B100#", "ИГЭ2;R120G80B40#")
        ' Rows 0 and 1 of the grid's second column receive materials for the two codes, in file
        ' order.
        Dim status = Run(Sub(f)
                             Dim grid = Find(Of DataGridView)(f, "dgv1")
                             grid(1, 0).Value = "Песок"
                             grid(1, 1).Value = "Глина"
                             Find(Of RadioButton)(f, "RadioButton2").Checked = True
                         End Sub)

        Assert.Equal(Result.Succeeded, status)
        Assert.Empty(messages)
        Dim bodies = All(Of FamilyInstance)()
        ' Each body takes its name from its code with "_ZENMETRO" appended, and the code is also
        ' written to the instance comments.
        Assert.Equal({"ИГЭ1_ZENMETRO", "ИГЭ2_ZENMETRO"}, bodies.Select(Function(b) b.Name))
        Assert.Equal({"ИГЭ1", "ИГЭ2"}, bodies.Select(Function(b) CStr(b.Parameter(BuiltInParameter.ALL_MODEL_INSTANCE_COMMENTS).Value)))
        Assert.Equal(MaterialId("Песок"), bodies(0).Symbol.LookupParameter("Грунт").Value)
        Assert.Equal(MaterialId("Глина"), bodies(1).Symbol.LookupParameter("Грунт").Value)
        Dim sand = All(Of Material)().First(Function(m) m.Name = "Песок").Color
        ' The ИГЭ1 line's R200G180B100 ends up on Песок, the material chosen in row 0, so the
        ' code's colour goes to the chosen material.
        Assert.Equal({200, 180, 100}, {sand.Red, sand.Green, sand.Blue}.Select(Function(c) CInt(c)))
        ' The third file point drives adaptive points 6 (bottom) and 7 (top), shifted by -$$X/-$$Y.
        Dim p = bodies(0).PlacementPointIds.Select(Function(id) CType(doc.GetElement(id), ReferencePoint).Position).ToList()
        ' Eight points come from the 8-point ground type. The first file point of each element
        ' line is given as X;Y, and the third and fourth fields show up as the bottom and top Z
        ' values checked here.
        Assert.Equal(8, p.Count)
        ' Third point (10000, 10000) minus $$X = -1000 and $$Y = 2000 gives 11000 and 8000 mm.
        Assert.Equal(11000 / FootToMm, p(6).X, 4)
        Assert.Equal(8000 / FootToMm, p(6).Y, 4)
        Assert.Equal(-5000 / FootToMm, p(6).Z, 4)
        Assert.Equal(0, p(7).Z, 6)
        ' No temporary torevit$$$.rfa may remain in the folder after the run.
        Assert.False(File.Exists(Path.Combine(dir, "torevit$$$.rfa")))
    End Sub

    <Fact>
    Public Sub GroundFileWithCodeLeftWithoutMaterial_BuildsAllBodies()
        WriteRtr("G",
                 "#Земля;ИГЭ1", "0;0;-5000;0", "10000;0;-5000;0", "10000;10000;-5000;0", "0;10000;-5000;0",
                 "#Земля;ИГЭ2", "0;0;-9000;-5000", "10000;0;-9000;-5000", "10000;10000;-9000;-5000", "0;10000;-9000;-5000",
                 "$$kol:2", "$$X:0", "$$Y:0", "$$kol1:2    ", "ИГЭ1;R200G180B100#", "ИГЭ2;R120G80B40#")
        Dim status = Run(Sub(f)
                             ' Only row 0 receives a material; row 1 keeps its default. Both
                             ' bodies are still expected.
                             Find(Of DataGridView)(f, "dgv1")(1, 0).Value = "Песок"
                             Find(Of RadioButton)(f, "RadioButton2").Checked = True
                         End Sub)

        Assert.Equal(Result.Succeeded, status)
        Assert.Empty(messages)
        Dim bodies = All(Of FamilyInstance)()
        Assert.Equal({"ИГЭ1_ZENMETRO", "ИГЭ2_ZENMETRO"}, bodies.Select(Function(b) b.Name))
        Assert.Equal(MaterialId("Песок"), bodies(0).Symbol.LookupParameter("Грунт").Value)
        Assert.False(File.Exists(Path.Combine(dir, "torevit$$$.rfa")))
    End Sub

    <Fact>
    Public Sub TrenchFile_BuildsThreePointBodiesAndJoinsOneCode()
        ' Trench elements list three points each, and both share the code ИГЭ1, so $$kol1 is 1.
        WriteRtr("T",
                 "#Земля;ИГЭ1", "0;0;-2000;0", "3000;0;-2000;0", "0;3000;-2000;0",
                 "#Земля;ИГЭ1", "3000;0;-2000;0", "3000;3000;-2000;0", "0;3000;-2000;0",
                 "$$kol:2", "$$X:0", "$$Y:0", "$$kol1:1    ", "ИГЭ1;R10G20B30#")
        Dim status = Run(Sub(f)
                             Find(Of DataGridView)(f, "dgv1")(1, 0).Value = "Земля"
                             Find(Of CheckBox)(f, "CheckBox2").Checked = True
                         End Sub)

        Assert.Equal(Result.Succeeded, status)
        Assert.Empty(messages)
        Dim bodies = All(Of FamilyInstance)()
        ' Each three-point element becomes its own body, placed from the 6-point type.
        Assert.Equal(2, bodies.Count)
        Assert.All(bodies, Sub(b)
                               Assert.Equal("ИГЭ1_ZENMETRO", b.Name)
                               Assert.Equal("Zenmetro-geo_3", b.Symbol.Family.Name)
                               Assert.Equal(6, b.PlacementPointIds.Count)
                           End Sub)
        Assert.Equal(MaterialId("Земля"), bodies(0).Symbol.LookupParameter("Грунт").Value)
        ' With CheckBox2 ticked, the two bodies of the same code are expected to be joined to each
        ' other and to nothing else.
        Assert.Equal({bodies(1).Id}, JoinGeometryUtils.GetJoinedElements(doc, bodies(0)))
    End Sub

    <Fact>
    Public Sub RebarFile_BuildsFootingWithMeshThenMirrorsAndTurnsIt()
        WriteRtr("""A500"",""A400"",""A240"",""B500""", "1",
                 """F1"",""fund"",1000,500,30,""X"",0",
                 """a1"",100,250,500,0,100,0,300",
                 """a2"",100,750,500,0,200,0,300",
                 """podg"",1,-100,-100,-100,1200,1200,100",
                 """pl1"",1,0,0,0,1000,1000,300",
                 """arm"",""1""", "12,5,1000,50,50,50,950,900",
                 """arm"",""2""", "12,5,1000,50,50,62,950,900",
                 """end""")
        Dim status = Run()

        Assert.Equal(Result.Succeeded, status)
        Assert.Empty(messages)
        Assert.Equal(72, All(Of RebarBarType)().Count)
        Dim family = All(Of Family)().Single()
        Assert.Equal("F1-1", family.Name)
        Assert.Equal(4, family.Extrusions.Count)
        ' Only the mirrored copy is left, turned by -30° about (1000, 500) mm.
        Dim footing = All(Of FamilyInstance)().Single()
        Assert.Equal("F1-1", footing.Name)
        Assert.True(footing.Mirrored)
        Assert.Equal(-Math.PI / 6, footing.Rotation, 6)
        ' A 1000 × 1000 × 300 mm plate is converted to cubic feet by dividing by 304.8³.
        Assert.Equal(1000.0 * 1000 * 300 / FootToMm ^ 3, CDbl(footing.LookupParameter("Фундамент, м3").Value), 3)
        ' The round holes' areas (100 and 200 mm) are taken out of the 1200 x 1200 x 100 mm layer.
        Assert.Equal((1200.0 * 1200 - Math.PI * (100 ^ 2 + 200 ^ 2) / 4) * 100 / FootToMm ^ 3, CDbl(footing.LookupParameter("Подготовка, м3").Value), 3)
        Dim bars = All(Of Rebar)()
        Assert.Equal(2, bars.Count)
        Assert.All(bars, Sub(b)
                             ' The bar type name is built from the 12 mm diameter on the bar lines
                             ' and the first grade in the header line.
                             Assert.Equal(" 12-А500", doc.GetElement(b.GetTypeId()).Name)
                             Assert.Equal(5, b.Quantity)
                             Assert.Equal(footing.Id, b.GetHostId())
                         End Sub)
        ' An ordinal sort gives a fixed order. The folder must hold exactly the four starting
        ' files, so no work files are left behind.
        Assert.Equal({"Zenmetro-geo_3.rfa", "Zenmetro-geo_4.rfa", "export.rtr", "torevit.rfa"}, Directory.GetFiles(dir).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal))
    End Sub

    <Fact>
    Public Sub DialogCancelled_LeavesProjectAndFolderAsTheyWere()
        WriteRtr("G")
        ' Cancelling the open-file dialog still returns Succeeded.
        Dim status = Run(cancel:=True)

        Assert.Equal(Result.Succeeded, status)
        ' Four elements means only the level and the three materials from Run exist, so nothing
        ' was added.
        Assert.Equal(4, New FilteredElementCollector(doc).Count())
        Assert.Equal(4, Directory.GetFiles(dir).Length)
    End Sub

    <Fact>
    Public Sub RebarFileEndingAfterVerticalBars_KeepsTheBarsRead()
        WriteRtr("""A500"",""A400"",""A240"",""B500""", "1",
                 """K1"",""kol"",0,0,0,0",
                 """pl1"",1,0,0,0,1200,1200,400",
                 """podk"",1,400,400,400,400,400,1000",
                 """arm"",""1""", "12,7,1200,50,50,50,1150,1100",
                 """arm"",""2""", "12,7,1200,50,50,62,1150,1100",
                 """arm"",""5""", "16,3,0,450,450,50,1350,300,1", "750",
                 """end""")
        Dim status = Run()

        Assert.Equal(Result.Succeeded, status)
        Assert.Empty(messages)
        Dim bars = All(Of Rebar)()
        ' Besides the two 12 mm mesh bars, the single "arm 5" line is expected to yield two 16 mm
        ' bars, three bars each.
        Assert.Equal({" 12-А500", " 12-А500", " 16-А500", " 16-А500"}, bars.Select(Function(b) doc.GetElement(b.GetTypeId()).Name))
        Assert.Equal({7, 7, 3, 3}, bars.Select(Function(b) b.Quantity))
        Assert.False(File.Exists(Path.Combine(dir, "torevit$$$.rfa")))
    End Sub
End Class
