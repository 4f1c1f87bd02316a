Imports Autodesk.Revit.DB

Partial Public Class NextSampleCommand

    ''' <summary>
    ''' Moves one adaptive placement point of a ground or trench body to a point of the export.
    ''' x, y, z are millimetres; x and y are shifted by dxgr/dygr, the file's and the user's offset.
    ''' </summary>
    Private Sub MovePointToXYZ(doc As Document, pointId As ElementId, x As Double, y As Double, z As Double)
        Dim point As ReferencePoint = doc.GetElement(pointId)
        point.Position = New XYZ((x + dxgr) / _foot_to_mm, (y + dygr) / _foot_to_mm, z / _foot_to_mm)
    End Sub

End Class
