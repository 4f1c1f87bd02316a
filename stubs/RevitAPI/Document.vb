' Stand-in for the Revit API (Autodesk.Revit.DB.Document, Transaction, FilteredElementCollector and
' Autodesk.Revit.Creation): an in-memory document that keeps every element the command creates.
' A family file (.rfa) is read and written as plain text lines, "key=value":
'   category=OST_StructuralFoundation   the family's category (none: INVALID)
'   points=8                            adaptive placement points of each instance
'   type=<name>                         one line per type (none: one type named as the family)
'   typeparameter=<name>, instanceparameter=<name>
'   extrusion=<text>                    a solid of the family (written by SaveAs)
' A blank file is an empty family of one type. A "\" in a path is a folder separator, as on Windows.
Namespace Autodesk.Revit.DB

    Public Class Document
        Friend ReadOnly Elements As New List(Of Element)
        Friend ReadOnly Joins As New List(Of Element())
        Private ReadOnly definition As New List(Of String)
        Private lastId As Integer

        Public ReadOnly Property IsFamilyDocument As Boolean
        Public Property Title As String = ""
        Public ReadOnly Property Create As Creation.Document
        Public ReadOnly Property FamilyCreate As Creation.FamilyItemFactory

        ''' <summary>A new, empty project document.</summary>
        Public Sub New()
            Create = New Creation.Document(Me)
        End Sub

        ''' <summary>A family document opened from a family file.</summary>
        Friend Sub New(fileName As String)
            definition.AddRange(IO.File.ReadAllLines(fileName))
            IsFamilyDocument = True
            Title = FamilyName(fileName)
            FamilyCreate = New Creation.FamilyItemFactory(Me)
        End Sub

        Friend Function NewId() As ElementId
            lastId += 1
            Return New ElementId(lastId)
        End Function

        Private Shared Function FamilyName(fileName As String) As String
            Return IO.Path.GetFileNameWithoutExtension(fileName.Replace("\"c, "/"c))
        End Function

        Public Function GetElement(id As ElementId) As Element
            If id Is Nothing Then Return Nothing
            Return Elements.FirstOrDefault(Function(e) e.Id.Equals(id))
        End Function

        ''' <summary>Deletes the element and everything that depends on it (types, instances, rebar, points).</summary>
        Public Function Delete(elementId As ElementId) As ICollection(Of ElementId)
            Dim gone As New List(Of Element)
            Dim first = GetElement(elementId)
            If first IsNot Nothing Then gone.Add(first)
            Dim more As List(Of Element)
            Do
                more = Elements.Where(Function(e) Not gone.Contains(e) AndAlso gone.Contains(e.Owner)).ToList()
                gone.AddRange(more)
            Loop While more.Count > 0
            Elements.RemoveAll(Function(e) gone.Contains(e))
            Joins.RemoveAll(Function(p) gone.Contains(p(0)) OrElse gone.Contains(p(1)))
            Return gone.Select(Function(e) e.Id).ToList()
        End Function

        ''' <summary>
        ''' Does nothing in this stub, whereas Revit recomputes the document's geometry and
        ''' parameters here.
        ''' </summary>
        Public Sub Regenerate()
        End Sub

        ''' <summary>Loads a family file into this document; family is Nothing when the file is missing.</summary>
        Public Function LoadFamily(filename As String, ByRef family As Family) As Boolean
            family = Nothing
            If Not IO.File.Exists(filename) Then Return False
            family = AddFamily(FamilyName(filename), IO.File.ReadAllLines(filename))
            Return True
        End Function

        ''' <summary>Loads this family document into a project, under the name it was saved with.</summary>
        Public Function LoadFamily(targetDocument As Document) As Family
            Return targetDocument.AddFamily(Title, Saved())
        End Function

        Public Sub SaveAs(filepath As String)
            ' Overwrites a file that already exists, whereas Revit's SaveAs throws when the file
            ' exists unless overwriting is requested through save options.
            IO.File.WriteAllLines(filepath, Saved())
            Title = FamilyName(filepath)
        End Sub

        ''' <summary>
        ''' Closes nothing and always returns True, whereas in Revit the document is closed and can
        ''' no longer be used afterwards.
        ''' </summary>
        Public Function Close() As Boolean
            Return True
        End Function

        Private Function Saved() As List(Of String)
            Dim lines As New List(Of String)(definition)
            lines.AddRange(Elements.OfType(Of Extrusion)().Select(Function(x) "extrusion=" & x.ToString()))
            Return lines
        End Function

        Private Function AddFamily(name As String, lines As IEnumerable(Of String)) As Family
            Dim fam As New Family(Me, name)
            Dim types As New List(Of String), typeParameters As New List(Of String)
            For Each line In lines
                Dim k = line.IndexOf("="c)
                If k < 0 Then Continue For
                Dim value = line.Substring(k + 1)
                Select Case line.Substring(0, k).Trim()
                    Case "category" : fam.FamilyCategory = CType([Enum].Parse(GetType(BuiltInCategory), value), BuiltInCategory)
                    Case "points" : fam.PlacementPoints = CInt(value)
                    Case "type" : types.Add(value)
                    Case "typeparameter" : typeParameters.Add(value)
                    Case "instanceparameter" : fam.InstanceParameters.Add(value)
                    Case "extrusion" : fam.Extrusions.Add(value)
                End Select
            Next
            If types.Count = 0 Then types.Add(name)
            For Each t In types
                Dim symbol As ElementType
                If fam.FamilyCategory = BuiltInCategory.OST_RebarShape Then symbol = New [Structure].RebarShape(Me) Else symbol = New FamilySymbol(Me)
                symbol.Name = t
                symbol.Family = fam
                For Each p In typeParameters
                    symbol.Parameters.Add(New Parameter(p))
                Next
            Next
            Return fam
        End Function
    End Class

    ''' <summary>Start and Commit bracket changes; disposing a started, uncommitted transaction undoes them.</summary>
    Public Class Transaction
        Implements IDisposable
        Private ReadOnly doc As Document
        Private before As List(Of Element)

        Public Sub New(document As Document)
            doc = document
        End Sub

        Public Sub New(document As Document, name As String)
            doc = document
        End Sub

        Public Sub Start()
            before = New List(Of Element)(doc.Elements)
        End Sub

        Public Sub Start(name As String)
            Start()
        End Sub

        Public Sub Commit()
            before = Nothing
        End Sub

        ''' <summary>
        ''' Rolls back only the list of elements, so parameter values and joins changed inside the
        ''' transaction stay as they are, whereas Revit undoes every change of a started transaction
        ''' that was not committed.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            If before Is Nothing Then Return
            doc.Elements.Clear()
            doc.Elements.AddRange(before)
            before = Nothing
        End Sub
    End Class

    ''' <summary>OfClass (exact class) and OfCategory narrow this same collector and return it.</summary>
    Public Class FilteredElementCollector
        Implements IEnumerable(Of Element)
        Private items As List(Of Element)

        Public Sub New(document As Document)
            items = New List(Of Element)(document.Elements)
        End Sub

        Public Function OfClass(type As Type) As FilteredElementCollector
            items = items.Where(Function(e) e.GetType() Is type).ToList()
            Return Me
        End Function

        Public Function OfCategory(category As BuiltInCategory) As FilteredElementCollector
            items = items.Where(Function(e) e.Category = category).ToList()
            Return Me
        End Function

        Public Function ToElements() As IList(Of Element)
            Return New List(Of Element)(items)
        End Function

        ''' <summary>
        ''' Enumerates every element even when no filter has been applied, whereas Revit throws when
        ''' a collector without any filter is iterated.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator(Of Element) Implements IEnumerable(Of Element).GetEnumerator
            Return items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return items.GetEnumerator()
        End Function
    End Class

    Public MustInherit Class ElementFilter
        Friend MustOverride Function Passes(e As Element) As Boolean
    End Class

    Public Class ElementClassFilter
        Inherits ElementFilter
        Private ReadOnly type As Type
        Public Sub New(type As Type)
            Me.type = type
        End Sub
        Friend Overrides Function Passes(e As Element) As Boolean
            Return e.GetType() Is type
        End Function
    End Class

End Namespace

Namespace Autodesk.Revit.Creation

    Public Class Document
        Private ReadOnly doc As DB.Document
        Friend Sub New(doc As DB.Document)
            Me.doc = doc
        End Sub

        Public Function NewFamilyInstance(location As DB.XYZ, symbol As DB.FamilySymbol, level As DB.Level, structuralType As DB.Structure.StructuralType) As DB.FamilyInstance
            ' Places the symbol whether or not it was activated, whereas Revit throws when a
            ' family symbol that is not active is placed.
            Return New DB.FamilyInstance(doc, symbol) With {.Point = location, .Level = level}
        End Function
    End Class

    Public Class FamilyItemFactory
        Private ReadOnly doc As DB.Document
        Friend Sub New(doc As DB.Document)
            Me.doc = doc
        End Sub

        Public Function NewExtrusion(isSolid As Boolean, profile As DB.CurveArrArray, sketchPlane As DB.SketchPlane, [end] As Double) As DB.Extrusion
            Return New DB.Extrusion(doc) With {.Profile = profile, .Sketch = sketchPlane, .EndOffset = [end]}
        End Function
    End Class

End Namespace
