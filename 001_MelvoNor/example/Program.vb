Imports Autodesk.Revit.DB
Imports Autodesk.Revit.DB.Structure
Imports Autodesk.Revit.UI

''' <summary>
''' Does Revit's part for NextSampleCommand: a project with one level and four materials is made
''' active, the command is run (it asks for the .rtr itself) and what the project then holds is
''' printed. ground.rtr, trench.rtr and footing.rtr beside this file are hand-made exports; the
''' .rfa files beside them are the families they need, in the Revit stand-in's text form.
''' </summary>
Module Program

    <STAThread>
    Sub Main()
        ' The project is filled before the command runs, so it finds one level and the four
        ' materials already present.
        Dim doc As New Document()
        Level.Create(doc, 0).Name = "Уровень 1"
        For Each name In {"Земля", "Песок", "Глина", "Бетон"}
            Material.Create(doc, name)
        Next
        ' The command reaches the document through data.Application.ActiveUIDocument, so the
        ' application, UI application and UI document are chained here around doc.
        Dim data As New ExternalCommandData With {.Application = New UIApplication(New Autodesk.Revit.ApplicationServices.Application()) With {.ActiveUIDocument = New UIDocument(doc)}}

        ' The empty message and new ElementSet are throwaway arguments; only the returned result
        ' is printed, by its enum name.
        Console.WriteLine("Result: " & New MelvoNor.NextSampleCommand().Execute(data, "", New ElementSet()).ToString())

        For Each f In Collect(Of Family)(doc)
            ' The category is shown only when it is not INVALID, so families without one print
            ' just their name.
            Console.WriteLine("Family {0}{1}, {2} extrusion(s)", f.Name, If(f.FamilyCategory = BuiltInCategory.INVALID, "", " (" & f.FamilyCategory.ToString() & ")"), f.Extrusions.Count)
            ' Types are matched to their family by reference, not by name.
            For Each s In Collect(Of FamilySymbol)(doc).Where(Function(x) x.Family Is f)
                Console.WriteLine("  type {0}{1}", s.Name, Params(doc, s))
            Next
        Next
        For Each i In Collect(Of FamilyInstance)(doc)
            Console.WriteLine("Instance #{0} {1}{2}", i.Id, i.Name, Params(doc, i))
            ' Only point-placed instances have Point; Rotation is in radians, so π/2 prints as
            ' "turned 90°".
            If i.Point IsNot Nothing Then Console.WriteLine("  at {0} ft, {1}, turned {2:0.#}°{3}", i.Point, i.Level.Name, i.Rotation * 180 / Math.PI, If(i.Mirrored, ", mirrored", ""))
            ' Adaptive instances list their placement points instead, each id looked up as a
            ' ReferencePoint and printed by position in feet.
            If i.PlacementPointIds.Count > 0 Then Console.WriteLine("  points (ft): " & String.Join(" ", i.PlacementPointIds.Select(Function(p) CType(doc.GetElement(p), ReferencePoint).Position)))
            Dim joined = JoinGeometryUtils.GetJoinedElements(doc, i)
            ' Joined element ids print as "#12, #15"; the separator supplies every "#" after the
            ' first.
            If joined.Count > 0 Then Console.WriteLine("  joined with #" & String.Join(", #", joined))
        Next
        For Each m In Collect(Of Material)(doc)
            Console.WriteLine("Material {0}{1}", m.Name, If(m.Color Is Nothing, "", String.Format(", colour {0},{1},{2}", m.Color.Red, m.Color.Green, m.Color.Blue)))
        Next
        Dim bars = Collect(Of RebarBarType)(doc)
        ' Only the count and the first and last names are printed, as a range, rather than every
        ' bar type.
        If bars.Count > 0 Then Console.WriteLine("Bar types: {0} ({1} … {2})", bars.Count, bars.First().Name, bars.Last().Name)
        For Each h In Collect(Of RebarHookType)(doc)
            Console.WriteLine("Hook type " & h.Name)
        Next
        For Each r In Collect(Of Rebar)(doc)
            ' The type name comes from the type id; FirstOrDefault gives Nothing when the set has
            ' no curves, which prints as empty.
            Console.WriteLine("Rebar set: {0} x {1} on #{2}, first bar {3}", doc.GetElement(r.GetTypeId()).Name, r.Quantity, r.GetHostId(), r.Curves.FirstOrDefault())
        Next
    End Sub

    ''' <summary>
    ''' Gathers the elements of class T in the collector's order, cast and copied into a list.
    ''' </summary>
    Private Function Collect(Of T As Element)(doc As Document) As List(Of T)
        Return New FilteredElementCollector(doc).OfClass(GetType(T)).Cast(Of T)().ToList()
    End Function

    Private Function Params(doc As Document, e As Element) As String
        ' Parameters without a value are skipped; an ElementId value prints as the referenced
        ' element's name, or empty when the id resolves to nothing, and each pair starts with "; "
        ' so it can follow a name directly.
        Return String.Concat(e.Parameters.Where(Function(p) p.Value IsNot Nothing).Select(Function(p) String.Format("; {0} = {1}", p.Name, If(TypeOf p.Value Is ElementId, doc.GetElement(CType(p.Value, ElementId))?.Name, p.Value))))
    End Function
End Module
