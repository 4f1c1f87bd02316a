' Stand-in for the Revit API (Autodesk.Revit.DB elements): families, types, instances, adaptive
' points, materials, levels, sketch planes, extrusions and parameters, kept in their Document.
' Parameters are found by name; a built-in one by its enum name, a shared one by its GUID text.
Namespace Autodesk.Revit.DB

    Public Enum BuiltInCategory
        INVALID = -1
        OST_StructuralFoundation
        OST_RebarShape
    End Enum

    Public Enum BuiltInParameter
        ALL_MODEL_INSTANCE_COMMENTS
        REBAR_SHAPE_PARAM_HEIGHTTEMP
        REBAR_SHAPE_PARAM_HEIGHTTEMP2
        MATERIAL_PARAM
    End Enum

    Public Class ElementId
        Public ReadOnly Property IntegerValue As Integer
        Public Sub New(id As Integer)
            IntegerValue = id
        End Sub
        Public Overrides Function Equals(obj As Object) As Boolean
            Dim other = TryCast(obj, ElementId)
            Return other IsNot Nothing AndAlso other.IntegerValue = IntegerValue
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return IntegerValue
        End Function
        Public Overrides Function ToString() As String
            Return IntegerValue.ToString()
        End Function
    End Class

    Public Class ElementSet
    End Class

    Public Class Parameter
        Public ReadOnly Property Name As String
        Public Property Value As Object
        Friend Sub New(name As String)
            Me.Name = name
        End Sub
        ''' <summary>
        ''' Each Set overload stores any value and returns True, whereas Revit checks the value
        ''' against the parameter's storage type and read-only state.
        ''' </summary>
        Public Function [Set](value As Double) As Boolean
            Me.Value = value
            Return True
        End Function
        Public Function [Set](value As Integer) As Boolean
            Me.Value = value
            Return True
        End Function
        Public Function [Set](value As String) As Boolean
            Me.Value = value
            Return True
        End Function
        Public Function [Set](value As ElementId) As Boolean
            Me.Value = value
            Return True
        End Function
    End Class

    Public Class Element
        Public ReadOnly Property Id As ElementId
        Public ReadOnly Property Document As Document
        Public Overridable Property Name As String = ""
        Public ReadOnly Property Parameters As New List(Of Parameter)

        Friend Sub New(doc As Document)
            Document = doc
            Id = doc.NewId()
            ' Adds the element whether or not a transaction is open, whereas Revit throws when a
            ' document is changed outside a transaction.
            doc.Elements.Add(Me)
        End Sub

        ''' <summary>The element this one goes with: deleting the owner deletes it too.</summary>
        Friend Overridable ReadOnly Property Owner As Element
            Get
                Return Nothing
            End Get
        End Property

        Friend Overridable ReadOnly Property Category As BuiltInCategory
            Get
                Return BuiltInCategory.INVALID
            End Get
        End Property

        Public Function LookupParameter(name As String) As Parameter
            Return Parameters.FirstOrDefault(Function(p) p.Name = name)
        End Function

        Public Function Parameter(parameterId As BuiltInParameter) As Parameter
            Return LookupParameter(parameterId.ToString())
        End Function

        Public Function get_Parameter(parameterId As BuiltInParameter) As Parameter
            Return LookupParameter(parameterId.ToString())
        End Function

        Public Function get_Parameter(guid As Guid) As Parameter
            Return LookupParameter(guid.ToString())
        End Function

        Public Overridable Function GetTypeId() As ElementId
            ' Returns Nothing here, whereas Revit returns ElementId.InvalidElementId for an
            ' element that has no type.
            Return Nothing
        End Function

        Public Function GetDependentElements(filter As ElementFilter) As IList(Of ElementId)
            Return Document.Elements.Where(Function(e) e.Owner Is Me AndAlso filter.Passes(e)).Select(Function(e) e.Id).ToList()
        End Function
    End Class

    Public Class ElementType
        Inherits Element
        ''' <summary>The family the type came with (Nothing for system types such as bar types).</summary>
        Friend Property Family As Family
        Friend Sub New(doc As Document)
            MyBase.New(doc)
        End Sub
        Friend Overrides ReadOnly Property Owner As Element
            Get
                Return Family
            End Get
        End Property
        Friend Overrides ReadOnly Property Category As BuiltInCategory
            Get
                Return If(Family Is Nothing, BuiltInCategory.INVALID, Family.FamilyCategory)
            End Get
        End Property
    End Class

    Public Class Family
        Inherits Element
        Public Property FamilyCategory As BuiltInCategory = BuiltInCategory.INVALID
        ''' <summary>Adaptive placement points of each instance (0: not adaptive).</summary>
        Public Property PlacementPoints As Integer
        Public ReadOnly Property InstanceParameters As New List(Of String)
        Public ReadOnly Property Extrusions As New List(Of String)

        Friend Sub New(doc As Document, name As String)
            MyBase.New(doc)
            Me.Name = name
        End Sub

        Public Function GetFamilySymbolIds() As ISet(Of ElementId)
            Return New HashSet(Of ElementId)(Document.Elements.OfType(Of FamilySymbol)().Where(Function(s) s.Family Is Me).Select(Function(s) s.Id))
        End Function
    End Class

    Public Class FamilySymbol
        Inherits ElementType
        Public ReadOnly Property IsActive As Boolean
        Friend Sub New(doc As Document)
            MyBase.New(doc)
        End Sub

        Public Shadows ReadOnly Property Family As Family
            Get
                Return MyBase.Family
            End Get
        End Property

        Public Sub Activate()
            _IsActive = True
        End Sub

        Public Function Duplicate(name As String) As ElementType
            ' Does not check the name, whereas Revit's Duplicate throws when a type of that name
            ' already exists in the family.
            Dim copy As New FamilySymbol(Document) With {.Name = name}
            DirectCast(copy, ElementType).Family = Family
            For Each p In Parameters
                copy.Parameters.Add(New Parameter(p.Name) With {.Value = p.Value})
            Next
            Return copy
        End Function
    End Class

    Public Class FamilyInstance
        Inherits Element
        Public Property Symbol As FamilySymbol
        Public Property Level As Level
        ''' <summary>Insertion point in feet (adaptive instances: see PlacementPointIds).</summary>
        Public Property Point As XYZ
        Public Property Mirrored As Boolean
        ''' <summary>Turn about the vertical, radians.</summary>
        Public Property Rotation As Double
        Public ReadOnly Property PlacementPointIds As New List(Of ElementId)

        Friend Sub New(doc As Document, type As FamilySymbol)
            MyBase.New(doc)
            Symbol = type
            Parameters.Add(New Parameter(BuiltInParameter.ALL_MODEL_INSTANCE_COMMENTS.ToString()))
            For Each p In type.Family.InstanceParameters
                Parameters.Add(New Parameter(p))
            Next
        End Sub

        Public Overrides Property Name As String
            Get
                Return Symbol.Name
            End Get
            Set(value As String)
            End Set
        End Property

        Friend Overrides ReadOnly Property Owner As Element
            Get
                Return Symbol
            End Get
        End Property

        Friend Overrides ReadOnly Property Category As BuiltInCategory
            Get
                Return Symbol.Category
            End Get
        End Property

        Public Overrides Function GetTypeId() As ElementId
            Return Symbol.Id
        End Function

        Public Function ChangeTypeId(typeId As ElementId) As ElementId
            Symbol = CType(Document.GetElement(typeId), FamilySymbol)
            Return Id
        End Function
    End Class

    ''' <summary>An adaptive placement point of a family instance.</summary>
    Public Class ReferencePoint
        Inherits Element
        Private ReadOnly host As FamilyInstance
        Public Property Position As XYZ = New XYZ(0, 0, 0)
        Friend Sub New(doc As Document, host As FamilyInstance)
            MyBase.New(doc)
            Me.host = host
        End Sub
        Friend Overrides ReadOnly Property Owner As Element
            Get
                Return host
            End Get
        End Property
    End Class

    Public Class Color
        Public ReadOnly Property Red As Byte
        Public ReadOnly Property Green As Byte
        Public ReadOnly Property Blue As Byte
        Public Sub New(red As Byte, green As Byte, blue As Byte)
            Me.Red = red
            Me.Green = green
            Me.Blue = blue
        End Sub
    End Class

    Public Class Material
        Inherits Element
        Public Property Color As Color
        Private Sub New(doc As Document)
            MyBase.New(doc)
        End Sub
        Public Shared Function Create(document As Document, name As String) As ElementId
            ' Does not check that the name is unique, whereas Revit's Material.Create throws when
            ' a material of that name already exists.
            Return New Material(document) With {.Name = name}.Id
        End Function
    End Class

    Public Class Level
        Inherits Element
        Public Property Elevation As Double
        Private Sub New(doc As Document)
            MyBase.New(doc)
        End Sub
        Public Shared Function Create(document As Document, elevation As Double) As Level
            Return New Level(document) With {.Elevation = elevation}
        End Function
    End Class

    Public Class SketchPlane
        Inherits Element
        Public Property Plane As Plane
        Private Sub New(doc As Document)
            MyBase.New(doc)
        End Sub
        Public Shared Function Create(document As Document, plane As Plane) As SketchPlane
            Return New SketchPlane(document) With {.Plane = plane}
        End Function
    End Class

    Public Class Extrusion
        Inherits Element
        Public Property Profile As CurveArrArray
        Public Property Sketch As SketchPlane
        Public Property EndOffset As Double
        Friend Sub New(doc As Document)
            MyBase.New(doc)
        End Sub
        Public Overrides Function ToString() As String
            Return String.Format("{0} curve(s) from {1} ft, height {2:0.###} ft", Profile.Curves.Sum(Function(a) a.Curves.Count), Sketch.Plane.Origin, EndOffset)
        End Function
    End Class

End Namespace
