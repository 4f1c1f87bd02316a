' Stand-in for the Revit API (Autodesk.Revit.DB geometry): points, planes, lines, arcs and the curve
' arrays and loops that profiles and rebar are made of. Lengths are in feet, as in Revit.
Namespace Autodesk.Revit.DB

    Public Class XYZ
        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public ReadOnly Property Z As Double
        Public Shared ReadOnly Property BasisX As New XYZ(1, 0, 0)
        Public Shared ReadOnly Property BasisY As New XYZ(0, 1, 0)
        Public Shared ReadOnly Property BasisZ As New XYZ(0, 0, 1)

        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x
            Me.Y = y
            Me.Z = z
        End Sub

        Public Shared Operator +(a As XYZ, b As XYZ) As XYZ
            Return New XYZ(a.X + b.X, a.Y + b.Y, a.Z + b.Z)
        End Operator

        Friend Function Minus(b As XYZ) As XYZ
            Return New XYZ(X - b.X, Y - b.Y, Z - b.Z)
        End Function

        Friend Function Times(k As Double) As XYZ
            Return New XYZ(X * k, Y * k, Z * k)
        End Function

        Friend Function Dot(b As XYZ) As Double
            Return X * b.X + Y * b.Y + Z * b.Z
        End Function

        Friend Function Cross(b As XYZ) As XYZ
            Return New XYZ(Y * b.Z - Z * b.Y, Z * b.X - X * b.Z, X * b.Y - Y * b.X)
        End Function

        Friend Function Unit() As XYZ
            Return Times(1 / Math.Sqrt(Dot(Me)))
        End Function

        Public Overrides Function ToString() As String
            Return String.Format("({0:0.###}; {1:0.###}; {2:0.###})", X, Y, Z)
        End Function
    End Class

    Public Class Plane
        Public ReadOnly Property Normal As XYZ
        Public ReadOnly Property Origin As XYZ
        Public ReadOnly Property XVec As XYZ
        Public ReadOnly Property YVec As XYZ

        Private Sub New(normal As XYZ, origin As XYZ)
            Me.Normal = normal.Unit()
            Me.Origin = origin
            XVec = If(Math.Abs(Me.Normal.Z) > 0.999999, XYZ.BasisX, XYZ.BasisZ.Cross(Me.Normal).Unit())
            YVec = Me.Normal.Cross(XVec)
        End Sub

        Public Shared Function CreateByNormalAndOrigin(normal As XYZ, origin As XYZ) As Plane
            Return New Plane(normal, origin)
        End Function
    End Class

    Public MustInherit Class Curve
        Public MustOverride Function GetEndPoint(index As Integer) As XYZ

        ''' <summary>The curve with every point p moved to f(p).</summary>
        Friend MustOverride Function Moved(f As Func(Of XYZ, XYZ)) As Curve
    End Class

    Public Class Line
        Inherits Curve
        Private start, finish As XYZ
        Public Property Origin As XYZ
        Public Property Direction As XYZ
        Public Property IsBound As Boolean

        ''' <summary>Revit's shortest allowed curve, in feet.</summary>
        Private Const ShortCurveTolerance As Double = 1 / 256

        Public Shared Function CreateBound(endpoint1 As XYZ, endpoint2 As XYZ) As Line
            Dim length = Math.Sqrt(endpoint2.Minus(endpoint1).Dot(endpoint2.Minus(endpoint1)))
            If length < ShortCurveTolerance Then Throw New ArgumentException("Curve length is too small for Revit's tolerance.")
            Return New Line With {.start = endpoint1, .finish = endpoint2, .Origin = endpoint1, .Direction = endpoint2.Minus(endpoint1).Unit(), .IsBound = True}
        End Function

        Public Shared Function CreateUnbound(origin As XYZ, direction As XYZ) As Line
            Return New Line With {.Origin = origin, .Direction = direction.Unit()}
        End Function

        Public Overrides Function GetEndPoint(index As Integer) As XYZ
            ' An unbound line gives Nothing here, whereas Revit throws when the end point of an
            ' unbound curve is requested.
            Return If(index = 0, start, finish)
        End Function

        Friend Overrides Function Moved(f As Func(Of XYZ, XYZ)) As Curve
            Return New Line With {.start = f(start), .finish = f(finish), .Origin = f(start), .Direction = f(finish).Minus(f(start)).Unit(), .IsBound = True}
        End Function

        Public Overrides Function ToString() As String
            Return start.ToString() & "-" & finish.ToString()
        End Function
    End Class

    Public Class Arc
        Inherits Curve
        Private plane As Plane
        Public Property Radius As Double
        Private startAngle, endAngle As Double

        Public Shared Function Create(plane As Plane, radius As Double, startAngle As Double, endAngle As Double) As Arc
            Return New Arc With {.plane = plane, .Radius = radius, .startAngle = startAngle, .endAngle = endAngle}
        End Function

        Public ReadOnly Property Center As XYZ
            Get
                Return plane.Origin
            End Get
        End Property

        Public Overrides Function GetEndPoint(index As Integer) As XYZ
            Dim a = If(index = 0, startAngle, endAngle)
            Return plane.Origin + plane.XVec.Times(Radius * Math.Cos(a)) + plane.YVec.Times(Radius * Math.Sin(a))
        End Function

        Friend Overrides Function Moved(f As Func(Of XYZ, XYZ)) As Curve
            Dim o = f(plane.Origin)
            Return Create(Plane.CreateByNormalAndOrigin(f(plane.Origin + plane.Normal).Minus(o), o), Radius, startAngle, endAngle)
        End Function
    End Class

    Public Class CurveArray
        Friend ReadOnly Curves As New List(Of Curve)
        Public Sub Append(curve As Curve)
            Curves.Add(curve)
        End Sub
    End Class

    Public Class CurveArrArray
        Friend ReadOnly Curves As New List(Of CurveArray)
        Public Sub Append(curveArray As CurveArray)
            Curves.Add(curveArray)
        End Sub
    End Class

    Public Class CurveLoop
        Friend ReadOnly Curves As New List(Of Curve)
        ''' <summary>
        ''' Does not check the curves, whereas Revit throws when they do not form a contiguous
        ''' chain.
        ''' </summary>
        Public Shared Function Create(curves As IList(Of Curve)) As CurveLoop
            Dim loop1 As New CurveLoop
            loop1.Curves.AddRange(curves)
            Return loop1
        End Function
    End Class

End Namespace
