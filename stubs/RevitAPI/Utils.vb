' Stand-in for the Revit API (Autodesk.Revit.DB utilities): placing adaptive instances, mirroring and
' rotating an instance together with the rebar it hosts, and joining geometry.
Namespace Autodesk.Revit.DB

    Public Class AdaptiveComponentInstanceUtils
        Public Shared Function CreateAdaptiveComponentInstance(doc As Document, famSymb As FamilySymbol) As FamilyInstance
            If famSymb.Family.PlacementPoints = 0 Then Throw New ArgumentException("The family is not adaptive.")
            Dim inst As New FamilyInstance(doc, famSymb)
            For i = 1 To famSymb.Family.PlacementPoints
                inst.PlacementPointIds.Add(New ReferencePoint(doc, inst).Id)
            Next
            Return inst
        End Function

        Public Shared Function GetInstancePlacementPointElementRefIds(famInst As FamilyInstance) As IList(Of ElementId)
            Return New List(Of ElementId)(famInst.PlacementPointIds)
        End Function
    End Class

    Public Class ElementTransformUtils
        ''' <summary>Adds a mirrored copy of the instance and of its rebar; the original stays.</summary>
        Public Shared Sub MirrorElement(document As Document, elementToMirror As ElementId, plane As Plane)
            ' Any element but a family instance fails this cast, whereas Revit mirrors other
            ' elements too.
            Dim inst = CType(document.GetElement(elementToMirror), FamilyInstance)
            Dim f As Func(Of XYZ, XYZ) = Function(p) p.Minus(plane.Normal.Times(2 * p.Minus(plane.Origin).Dot(plane.Normal)))
            Dim copy As New FamilyInstance(document, inst.Symbol) With {.Level = inst.Level, .Point = f(inst.Point), .Mirrored = Not inst.Mirrored, .Rotation = -inst.Rotation}
            copy.Parameters.Clear()
            copy.Parameters.AddRange(inst.Parameters.Select(Function(p) New Parameter(p.Name) With {.Value = p.Value}))
            For Each bar In document.Elements.OfType(Of [Structure].Rebar)().Where(Function(r) r.Owner Is inst).ToList()
                bar.CopyTo(copy, f)
            Next
        End Sub

        ''' <summary>Turns the instance and its rebar about the axis by angle (radians, right hand).</summary>
        Public Shared Sub RotateElement(document As Document, elementToRotate As ElementId, axis As Line, angle As Double)
            ' As in MirrorElement, only a family instance can be turned here, unlike Revit.
            Dim inst = CType(document.GetElement(elementToRotate), FamilyInstance)
            Dim d = axis.Direction, c = Math.Cos(angle), s = Math.Sin(angle)
            Dim f As Func(Of XYZ, XYZ) = Function(p)
                                             Dim v = p.Minus(axis.Origin)
                                             Return axis.Origin + v.Times(c) + d.Cross(v).Times(s) + d.Times(d.Dot(v) * (1 - c))
                                         End Function
            inst.Point = f(inst.Point)
            inst.Rotation += angle
            For Each bar In document.Elements.OfType(Of [Structure].Rebar)().Where(Function(r) r.Owner Is inst)
                bar.Move(f)
            Next
        End Sub
    End Class

    Public Class JoinGeometryUtils
        Public Shared Function AreElementsJoined(document As Document, firstElement As Element, secondElement As Element) As Boolean
            Return document.Joins.Any(Function(p) (p(0) Is firstElement AndAlso p(1) Is secondElement) OrElse (p(0) Is secondElement AndAlso p(1) Is firstElement))
        End Function

        Public Shared Sub JoinGeometry(document As Document, firstElement As Element, secondElement As Element)
            If AreElementsJoined(document, firstElement, secondElement) Then Throw New ArgumentException("The elements are already joined.")
            ' Any pair not yet joined is stored, with no check that the geometry meets, whereas
            ' Revit throws ArgumentException for elements it cannot join.
            document.Joins.Add({firstElement, secondElement})
        End Sub

        Public Shared Function GetJoinedElements(document As Document, element As Element) As ICollection(Of ElementId)
            Return document.Joins.Where(Function(p) p.Contains(element)).Select(Function(p) If(p(0) Is element, p(1), p(0)).Id).ToList()
        End Function
    End Class

End Namespace
