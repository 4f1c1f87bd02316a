''' <summary>
''' One ground or trench body read from the export by LoadPoints: "#material;name" and its base
''' points. The number of base points picks the family Zenmetro-geo_N.
''' </summary>
Public Class ElemInfo
    Public MaterialName As String
    Public ElementName As String
    Public Points As New List(Of PointInfo)

    Public ReadOnly Property BasePointsCount As Integer
        Get
            Return Points.Count
        End Get
    End Property
End Class

''' <summary>
''' A base point of a body: plan position and bottom and top elevations, in millimetres.
''' </summary>
Public Class PointInfo
    Public X As Double
    Public Y As Double
    Public ZelevationBottom As Double
    Public ZelevationTop As Double
End Class
