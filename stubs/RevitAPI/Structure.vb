' Stand-in for the Revit API (Autodesk.Revit.DB.Structure): bar, hook and shape types and the rebar
' sets hosted on a family instance, with their curves, bar type and number of bars.
Namespace Autodesk.Revit.DB.Structure

    Public Enum StructuralType
        UnknownFraming
        Footing
    End Enum

    Public Enum RebarStyle
        Standard
    End Enum

    Public Enum RebarHookOrientation
        Left
        Right
    End Enum

    Public Enum RebarFreeFormValidationResult
        Success
    End Enum

    Public Class RebarBarType
        Inherits ElementType
        Public Property BarDiameter As Double
        Public Property StandardBendDiameter As Double
        Public Property StandardHookBendDiameter As Double
        Private Sub New(doc As Document)
            MyBase.New(doc)
        End Sub
        Public Shared Function Create(doc As Document) As RebarBarType
            Return New RebarBarType(doc)
        End Function
    End Class

    Public Class RebarHookType
        Inherits ElementType
        Public Property HookAngle As Double
        Public Property StraightLineMultiplier As Double
        Private Sub New(doc As Document)
            MyBase.New(doc)
        End Sub
        Public Shared Function Create(doc As Document, angle As Double, multiplier As Double) As RebarHookType
            Return New RebarHookType(doc) With {.HookAngle = angle, .StraightLineMultiplier = multiplier}
        End Function
    End Class

    ''' <summary>A rebar shape; one comes with each loaded family of category OST_RebarShape.</summary>
    Public Class RebarShape
        Inherits ElementType
        Friend Sub New(doc As Document)
            MyBase.New(doc)
        End Sub
    End Class

    Public Class Rebar
        Inherits Element
        Private host As Element
        Private barType As RebarBarType
        Public Property Curves As New List(Of Curve)
        ''' <summary>Placement point of a shape-driven bar (CreateFromRebarShape).</summary>
        Public Property Origin As XYZ
        Public Property Normal As XYZ
        Public Property Quantity As Integer = 1
        Public Property ArrayLength As Double

        Private Sub New(doc As Document, barType As RebarBarType, host As Element)
            MyBase.New(doc)
            If barType Is Nothing Then Throw New ArgumentNullException(NameOf(barType))
            If host Is Nothing Then Throw New ArgumentNullException(NameOf(host))
            Me.barType = barType
            Me.host = host
        End Sub

        Friend Overrides ReadOnly Property Owner As Element
            Get
                Return host
            End Get
        End Property

        Public Function GetHostId() As ElementId
            Return host.Id
        End Function

        Public Overrides Function GetTypeId() As ElementId
            Return barType.Id
        End Function

        ''' <summary>A copy of this set on another host, every point moved to f(p).</summary>
        Friend Function CopyTo(newHost As Element, f As Func(Of XYZ, XYZ)) As Rebar
            Dim copy As New Rebar(Document, barType, newHost) With {.Curves = Curves, .Origin = Origin, .Quantity = Quantity, .ArrayLength = ArrayLength, .Normal = Normal}
            copy.Parameters.AddRange(Parameters)
            copy.Move(f)
            Return copy
        End Function

        Friend Sub Move(f As Func(Of XYZ, XYZ))
            Curves = Curves.Select(Function(c) c.Moved(f)).ToList()
            If Origin IsNot Nothing Then Origin = f(Origin)
        End Sub

        Public Shared Function CreateFromCurves(doc As Document, style As RebarStyle, barType As RebarBarType, startHook As RebarHookType, endHook As RebarHookType, host As Element, norm As XYZ, curves As IList(Of Curve), startHookOrient As RebarHookOrientation, endHookOrient As RebarHookOrientation, useExistingShapeIfPossible As Boolean, createNewShape As Boolean) As Rebar
            If norm Is Nothing Then Throw New ArgumentNullException(NameOf(norm))
            Dim bar As New Rebar(doc, barType, host) With {.Normal = norm}
            bar.Curves.AddRange(curves)
            Return bar
        End Function

        Public Shared Function CreateFromRebarShape(doc As Document, rebarShape As RebarShape, barType As RebarBarType, host As Element, origin As XYZ, xVec As XYZ, yVec As XYZ) As Rebar
            If rebarShape Is Nothing Then Throw New ArgumentNullException(NameOf(rebarShape))
            Dim bar As New Rebar(doc, barType, host) With {.Origin = origin, .Normal = xVec.Cross(yVec)}
            bar.Parameters.Add(New Parameter(BuiltInParameter.REBAR_SHAPE_PARAM_HEIGHTTEMP.ToString()))
            bar.Parameters.Add(New Parameter(BuiltInParameter.REBAR_SHAPE_PARAM_HEIGHTTEMP2.ToString()))
            For Each p In rebarShape.Family.InstanceParameters
                bar.Parameters.Add(New Parameter(p))
            Next
            Return bar
        End Function

        Public Shared Function CreateFreeForm(doc As Document, barType As RebarBarType, host As Element, curves As IList(Of CurveLoop), ByRef [error] As RebarFreeFormValidationResult) As Rebar
            Dim bar As New Rebar(doc, barType, host)
            For Each loop1 In curves
                bar.Curves.AddRange(loop1.Curves)
            Next
            ' This stub sets Success every time and never checks the loops. Revit validates the
            ' curves and reports a failure through this argument.
            [error] = RebarFreeFormValidationResult.Success
            Return bar
        End Function

        Public Function GetShapeDrivenAccessor() As RebarShapeDrivenAccessor
            Return New RebarShapeDrivenAccessor(Me)
        End Function
    End Class

    Public Class RebarShapeDrivenAccessor
        Private ReadOnly bar As Rebar
        Friend Sub New(bar As Rebar)
            Me.bar = bar
        End Sub

        ''' <summary>numberOfBarPositions bars spread over arrayLength (feet); an excluded end bar is not counted.</summary>
        Public Sub SetLayoutAsFixedNumber(numberOfBarPositions As Integer, arrayLength As Double, barsOnNormalSide As Boolean, includeFirstBar As Boolean, includeLastBar As Boolean)
            bar.Quantity = numberOfBarPositions - If(includeFirstBar, 0, 1) - If(includeLastBar, 0, 1)
            bar.ArrayLength = arrayLength
        End Sub
    End Class

End Namespace
