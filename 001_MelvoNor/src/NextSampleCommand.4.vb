' Fills reinforcement metadata into rebar bar types and creates individual rebar elements in the
' Revit document held by this class. write_arm_dop walks bar diameters 3 to 40 and four class-name
' fields, finds a placed Rebar whose type name matches, and writes naming, standard, mass and flag
' parameters into that type inside one transaction. Four lookup functions map a diameter to one of
' the RebarBarType fields stored on the class. The CreateRebar methods turn millimetre coordinates
' into model points by dividing by _foot_to_mm and adding the dxgipro/dygipro offsets.
' CreateRebar13, CreateRebar8 and CreateRebar9 read the shared ix/iy/iz fields, so callers must
' set those fields before each call.
Option Strict Off
Imports System.Math
Imports Autodesk.Revit.DB.Structure
Imports Autodesk.Revit.DB
Imports Autodesk.Revit.UI

Partial Public Class NextSampleCommand

    Private Sub write_arm_dop()

        Dim barDiam As Short
        Dim barClass As String

        Dim Diametr As String
        Dim mass As Single

        ' The count of RebarBarType elements is stored in level_count; this collector is used for
        ' nothing else here.
        Dim docs As FilteredElementCollector = New FilteredElementCollector(Me.doc)

        level_count = docs.OfClass(GetType(RebarBarType)).Count
        ' Every parameter write below happens inside this single transaction; if anything throws
        ' before Commit, disposing the uncommitted transaction rolls all of them back.
        Using trans As New Transaction(Me.doc)
            trans.Start("Допинформация по арматуре в свойства типа")
            ' Walks every integer from 3 to 40, and the filter below lets through only the listed
            ' diameters, so 9, 11, 13 and similar values are skipped without touching the
            ' document.
            barDiam = 3
            Do
                If barDiam = 3 Or barDiam = 4 Or barDiam = 5 Or barDiam = 6 Or barDiam = 7 Or barDiam = 8 Or barDiam = 10 Or barDiam = 12 Or barDiam = 14 Or barDiam = 16 Or barDiam = 18 Or barDiam = 20 Or barDiam = 22 Or barDiam = 25 Or barDiam = 28 Or barDiam = 32 Or barDiam = 36 Or barDiam = 40 Then
                    ' Each pass writes to the bar type named Str(barDiam) & "-" & barClass, when a bar
                    ' of that type exists.
                    For j4 As Integer = 1 To 4 Step 1
                        ' The class suffix comes from four class fields in turn, so each diameter
                        ' is tried against up to four type names.
                        If (j4 = 1) Then barClass = six
                        If (j4 = 2) Then barClass = six_
                        If (j4 = 3) Then barClass = sixs
                        If (j4 = 4) Then barClass = sixs_

                        ' The Rebar collector is rebuilt on every pass (up to 18 diameters × 4
                        ' classes = 72 times), and a type is found only through a placed bar that
                        ' uses it.
                        Dim barTypeCollector As IEnumerable(Of Rebar) = New FilteredElementCollector(Me.doc).OfClass(GetType(Rebar)).Cast(Of Rebar)()
                        ' Str puts a leading space before a positive number, so for barDiam = 12
                        ' the compared name is " 12-" followed by barClass; a type named without
                        ' that space does not match.
                        Dim barsToUpgrade As List(Of Rebar) = barTypeCollector.Where(Function(x) Me.doc.GetElement(x.GetTypeId()).Name = Str(barDiam) & "-" & barClass).ToList
                        ' When no placed bar uses the matching type name, that bar type is left
                        ' unchanged even if it exists in the document.
                        If barsToUpgrade.Count > 0 Then
                            ' Only the first matching bar is used to reach the type; every match
                            ' shares the same type name, so any one of them leads to the same
                            ' type.
                            Dim barType As RebarBarType = barsToUpgrade(0).Document.GetElement(barsToUpgrade(0).GetTypeId())
                            If Not barType.LookupParameter("Арм.Наименование") Is Nothing Then


                                ' CheckBox3 on dllForm decides whether the suffix "С" is appended
                                ' to the A500 and A400 names; the A240 name below never gets it.
                                If dllForm.CheckBox3.Checked = True Then
                                    Diametr = "С"
                                Else
                                    Diametr = ""
                                End If
                                ' Each class code is checked in two spellings that differ in their
                                ' first character. If barClass contained more than one code, the
                                ' later Set would overwrite the earlier one. Format(barDiam, "0")
                                ' gives "12" with no leading space, unlike the Str used for
                                ' matching.
                                If InStr(barClass, "A500") > 0 Or InStr(barClass, "А500") > 0 Then
                                    barType.LookupParameter("Арм.Наименование").Set(Format(barDiam, "0") + "-А500" + Diametr)

                                End If
                                If InStr(barClass, "A400") > 0 Or InStr(barClass, "А400") > 0 Then
                                    barType.LookupParameter("Арм.Наименование").Set(Format(barDiam, "0") + "-А400" + Diametr)
                                End If
                                If InStr(barClass, "A240") > 0 Or InStr(barClass, "А240") > 0 Then
                                    barType.LookupParameter("Арм.Наименование").Set(Format(barDiam, "0") & "-А240")
                                End If

                            End If
                            If Not barType.LookupParameter("Арм.Обозначение") Is Nothing Then

                                ' The same fixed standard string is written to every matched type,
                                ' whatever its class or diameter.
                                barType.LookupParameter("Арм.Обозначение").Set("ГОСТ 34028-2016")

                            End If
                            If Not barType.LookupParameter("Арм.МассаПогМетра") Is Nothing Then
                                ' Starts at 0, so diameters 3, 4 and 5, which reach this point but
                                ' have no entry below, get a mass of 0 written.
                                mass = 0
                                If barDiam = 6 Then mass = 0.222
                                If barDiam = 7 Then mass = 0.302
                                If barDiam = 8 Then mass = 0.395
                                If barDiam = 9 Then mass = 0.499
                                If barDiam = 10 Then mass = 0.617
                                If barDiam = 12 Then mass = 0.888
                                If barDiam = 14 Then mass = 1.208
                                If barDiam = 16 Then mass = 1.578
                                If barDiam = 18 Then mass = 1.998
                                If barDiam = 20 Then mass = 2.466
                                If barDiam = 22 Then mass = 2.984
                                If barDiam = 25 Then mass = 3.853
                                If barDiam = 28 Then mass = 4.834
                                If barDiam = 32 Then mass = 6.313
                                If barDiam = 36 Then mass = 7.99
                                If barDiam = 40 Then mass = 9.865
                                barType.LookupParameter("Арм.МассаПогМетра").Set(mass)

                            End If
                            If Not barType.LookupParameter("Арм.КлассЧисло") Is Nothing Then
                                ' The number written depends only on which class code barClass
                                ' contains; if it contains none, the parameter is left untouched.
                                If InStr(barClass, "A500") > 0 Or InStr(barClass, "А500") > 0 Then barType.LookupParameter("Арм.КлассЧисло").Set(34028105003)
                                If InStr(barClass, "A400") > 0 Or InStr(barClass, "А400") > 0 Then barType.LookupParameter("Арм.КлассЧисло").Set(34028104000)
                                If InStr(barClass, "A240") > 0 Or InStr(barClass, "А240") > 0 Then barType.LookupParameter("Арм.КлассЧисло").Set(34028102400)

                            End If
                            ' Both flags are reset to 0 on every matched type, regardless of their
                            ' previous value.
                            If Not barType.LookupParameter("Арм.ПогМетрыВкл") Is Nothing Then barType.LookupParameter("Арм.ПогМетрыВкл").Set(0)
                            If Not barType.LookupParameter("Арм.ВыполненаСемейством") Is Nothing Then barType.LookupParameter("Арм.ВыполненаСемейством").Set(0)
                        End If
                    Next

                End If

                barDiam = barDiam + 1
            Loop While barDiam <= 40
            ' A single commit after the whole diameter loop applies all type updates together.
            trans.Commit()
        End Using

    End Sub
    ''' <summary>
    ''' Maps a diameter to the matching rebarType field, covering the same 18 diameters that
    ''' write_arm_dop accepts; any other value, such as 9 or 0, returns Nothing, so callers must
    ''' check the result before using it.
    ''' </summary>
    Private Function rebarcheck(ByVal idg As Short) As RebarBarType
        If idg = 3 Then
            rebarcheck = rebarType3
        ElseIf idg = 4 Then
            rebarcheck = rebarType4
        ElseIf idg = 5 Then
            rebarcheck = rebarType5
        ElseIf idg = 6 Then
            rebarcheck = rebarType6
        ElseIf idg = 7 Then
            rebarcheck = rebarType7
        ElseIf idg = 8 Then
            rebarcheck = rebarType8
        ElseIf idg = 10 Then
            rebarcheck = rebarType10
        ElseIf idg = 12 Then
            rebarcheck = rebarType12
        ElseIf idg = 14 Then
            rebarcheck = rebarType14
        ElseIf idg = 16 Then
            rebarcheck = rebarType16
        ElseIf idg = 18 Then
            rebarcheck = rebarType18
        ElseIf idg = 20 Then
            rebarcheck = rebarType20
        ElseIf idg = 22 Then
            rebarcheck = rebarType22
        ElseIf idg = 25 Then
            rebarcheck = rebarType25
        ElseIf idg = 28 Then
            rebarcheck = rebarType28
        ElseIf idg = 32 Then
            rebarcheck = rebarType32
        ElseIf idg = 36 Then
            rebarcheck = rebarType36
        ElseIf idg = 40 Then
            rebarcheck = rebarType40
        Else
            rebarcheck = Nothing
        End If
    End Function
    ''' <summary>
    ''' Same mapping as rebarcheck but over the rebarType_ fields; unlisted diameters return
    ''' Nothing.
    ''' </summary>
    Private Function rebarcheck_(ByVal idg As Short) As RebarBarType
        If idg = 3 Then
            rebarcheck_ = rebarType_3
        ElseIf idg = 4 Then
            rebarcheck_ = rebarType_4
        ElseIf idg = 5 Then
            rebarcheck_ = rebarType_5
        ElseIf idg = 6 Then
            rebarcheck_ = rebarType_6
        ElseIf idg = 7 Then
            rebarcheck_ = rebarType_7
        ElseIf idg = 8 Then
            rebarcheck_ = rebarType_8
        ElseIf idg = 10 Then
            rebarcheck_ = rebarType_10
        ElseIf idg = 12 Then
            rebarcheck_ = rebarType_12
        ElseIf idg = 14 Then
            rebarcheck_ = rebarType_14
        ElseIf idg = 16 Then
            rebarcheck_ = rebarType_16
        ElseIf idg = 18 Then
            rebarcheck_ = rebarType_18
        ElseIf idg = 20 Then
            rebarcheck_ = rebarType_20
        ElseIf idg = 22 Then
            rebarcheck_ = rebarType_22
        ElseIf idg = 25 Then
            rebarcheck_ = rebarType_25
        ElseIf idg = 28 Then
            rebarcheck_ = rebarType_28
        ElseIf idg = 32 Then
            rebarcheck_ = rebarType_32
        ElseIf idg = 36 Then
            rebarcheck_ = rebarType_36
        ElseIf idg = 40 Then
            rebarcheck_ = rebarType_40
        Else
            rebarcheck_ = Nothing
        End If
    End Function
    ''' <summary>
    ''' Same mapping over the rebarTypes fields; unlisted diameters return Nothing.
    ''' </summary>
    Private Function rebarchecks(ByVal idg As Short) As RebarBarType
        If idg = 3 Then
            rebarchecks = rebarTypes3
        ElseIf idg = 4 Then
            rebarchecks = rebarTypes4
        ElseIf idg = 5 Then
            rebarchecks = rebarTypes5
        ElseIf idg = 6 Then
            rebarchecks = rebarTypes6
        ElseIf idg = 7 Then
            rebarchecks = rebarTypes7
        ElseIf idg = 8 Then
            rebarchecks = rebarTypes8
        ElseIf idg = 10 Then
            rebarchecks = rebarTypes10
        ElseIf idg = 12 Then
            rebarchecks = rebarTypes12
        ElseIf idg = 14 Then
            rebarchecks = rebarTypes14
        ElseIf idg = 16 Then
            rebarchecks = rebarTypes16
        ElseIf idg = 18 Then
            rebarchecks = rebarTypes18
        ElseIf idg = 20 Then
            rebarchecks = rebarTypes20
        ElseIf idg = 22 Then
            rebarchecks = rebarTypes22
        ElseIf idg = 25 Then
            rebarchecks = rebarTypes25
        ElseIf idg = 28 Then
            rebarchecks = rebarTypes28
        ElseIf idg = 32 Then
            rebarchecks = rebarTypes32
        ElseIf idg = 36 Then
            rebarchecks = rebarTypes36
        ElseIf idg = 40 Then
            rebarchecks = rebarTypes40
        Else
            rebarchecks = Nothing
        End If
    End Function
    ''' <summary>
    ''' Same mapping over the rebarTypes_ fields; unlisted diameters return Nothing.
    ''' </summary>
    Private Function rebarchecks_(ByVal idg As Short) As RebarBarType
        If idg = 3 Then
            rebarchecks_ = rebarTypes_3
        ElseIf idg = 4 Then
            rebarchecks_ = rebarTypes_4
        ElseIf idg = 5 Then
            rebarchecks_ = rebarTypes_5
        ElseIf idg = 6 Then
            rebarchecks_ = rebarTypes_6
        ElseIf idg = 7 Then
            rebarchecks_ = rebarTypes_7
        ElseIf idg = 8 Then
            rebarchecks_ = rebarTypes_8
        ElseIf idg = 10 Then
            rebarchecks_ = rebarTypes_10
        ElseIf idg = 12 Then
            rebarchecks_ = rebarTypes_12
        ElseIf idg = 14 Then
            rebarchecks_ = rebarTypes_14
        ElseIf idg = 16 Then
            rebarchecks_ = rebarTypes_16
        ElseIf idg = 18 Then
            rebarchecks_ = rebarTypes_18
        ElseIf idg = 20 Then
            rebarchecks_ = rebarTypes_20
        ElseIf idg = 22 Then
            rebarchecks_ = rebarTypes_22
        ElseIf idg = 25 Then
            rebarchecks_ = rebarTypes_25
        ElseIf idg = 28 Then
            rebarchecks_ = rebarTypes_28
        ElseIf idg = 32 Then
            rebarchecks_ = rebarTypes_32
        ElseIf idg = 36 Then
            rebarchecks_ = rebarTypes_36
        ElseIf idg = 40 Then
            rebarchecks_ = rebarTypes_40
        Else
            rebarchecks_ = Nothing
        End If
    End Function
    ''' <summary>
    ''' Places a shape-driven bar, using the shape rShape, at a position given in millimetres. The
    ''' bar is laid out with the X and Y axes, then its two height parameters and its GUID-addressed
    ''' parameter are set from the arguments.
    ''' </summary>
    Private Function CreateRebar5(ByVal document As Document, ByVal host As FamilyInstance, ByVal barType As RebarBarType, ByVal rShape As RebarShape, ByVal height As Double, ByVal circleHeight As Double, ByVal diameter As Double, ByVal izx As Integer, ByVal izy As Integer, ByVal izz As Integer) As Rebar
        ' Shifts the insertion corner by half the difference between 600 and diameter, all in
        ' millimetres. For diameter = 400 both izx and izy drop by 100. Because izx and izy are
        ' Integers, a fractional half, as with diameter 401, is rounded on assignment.
        izx -= (600 - diameter) / 2
        izy -= (600 - diameter) / 2
        ' The diameter is converted only after the shift above, because the shift must be computed
        ' in millimetres.
        diameter = diameter / _foot_to_mm
        Dim point As XYZ = New XYZ(izx / _foot_to_mm + dxgipro, izy / _foot_to_mm + dygipro, izz / _foot_to_mm)
        Dim newRebar As Rebar = Rebar.CreateFromRebarShape(document, rShape, barType, host, point, XYZ.BasisX, XYZ.BasisY)
        newRebar.get_Parameter(BuiltInParameter.REBAR_SHAPE_PARAM_HEIGHTTEMP).Set(height)
        newRebar.get_Parameter(BuiltInParameter.REBAR_SHAPE_PARAM_HEIGHTTEMP2).Set(circleHeight)
        ' This parameter is addressed by GUID rather than by name and receives half of the
        ' converted diameter.
        newRebar.get_Parameter(New Guid("451baa80-7503-48d3-8c39-ff293fe0bad9")).Set(diameter / 2)
        Return newRebar
    End Function
    ''' <summary>
    ''' Builds an open, descending polyline that approximates one turn of a helix. step_angle = π/33
    ''' and i runs 0 to 64, giving 65 segments that sweep 65π/33, just short of a full 2π turn.
    ''' step_t = dh/65, so the last point sits exactly dh below origin. The first point is origin +
    ''' (radius, 0, 0).
    ''' </summary>
    Private Function GetCircle(ByVal origin As XYZ, ByVal radius As Double, ByVal dh As Double) As IList(Of Curve)
        Dim count As Integer = 32
        Dim lines As IList(Of Curve) = New List(Of Curve)
        Dim step_angle As Double = Math.PI / (count + 1)
        Dim step_t As Double = dh / (2 * count + 1)
        For i As Integer = 0 To count * 2
            Dim x1 As Double = radius * Cos(step_angle * i)
            Dim y1 As Double = radius * Sin(step_angle * i)
            Dim x2 As Double = radius * Cos(step_angle * (i + 1))
            Dim y2 As Double = radius * Sin(step_angle * (i + 1))
            ' Consecutive segments share end points, because segment i ends at the angle and depth
            ' where segment i+1 starts, which keeps the list contiguous.
            lines.Add(Line.CreateBound(origin + New XYZ(x1, y1, -i * step_t), origin + New XYZ(x2, y2, -(i + 1) * step_t)))
        Next
        Return lines
    End Function

    ''' <summary>
    ''' Builds a free-form spiral bar as three CurveLoops. Each loop holds three tight end turns
    ''' with a pitch of BarDiameter or circleCount turns with a pitch of circleHeight. The position
    ''' is converted from millimetres, but diameter / 2 goes to GetCircle as the radius without
    ''' conversion.
    ''' </summary>
    Private Function CreateRebar4(ByVal document As Document, ByVal host As FamilyInstance, ByVal barType As RebarBarType, ByVal circleCount As Integer, ByVal circleHeight As Double, ByVal diameter As Double, ByVal izx As Integer, ByVal izy As Integer, ByVal izz As Integer) As Rebar
        Dim start_p As XYZ = New XYZ(izx / _foot_to_mm + dxgipro, izy / _foot_to_mm + dygipro, izz / _foot_to_mm)
        Dim l As List(Of Curve)
        Dim l2 As New List(Of Curve)
        Dim l_last_p As XYZ = Nothing
        Dim l_first_p As XYZ
        Dim cl As IList(Of CurveLoop) = New List(Of CurveLoop)

        ' Each turn ends dh below its start_p, and start_p then drops by the same dh, so the next
        ' turn begins at the same height. Only the horizontal gap between the end angle and angle
        ' 0 is left, and the connecting Line closes it.
        For i As Integer = 0 To 2
            l = GetCircle(start_p, diameter / 2, barType.BarDiameter)
            If Not l_last_p Is Nothing Then
                l_first_p = l.First.GetEndPoint(0)
                l2.Add(Line.CreateBound(l_last_p, l_first_p))
            End If
            l2.AddRange(l)
            l_last_p = l.LastOrDefault.GetEndPoint(1)
            start_p += New XYZ(0, 0, -barType.BarDiameter)
        Next
        ' CurveLoop.Create needs contiguous curves, which the connector lines provide. The list is
        ' cleared afterwards, but l_last_p is kept so the next loop opens with a connector from
        ' this loop's end.
        cl.Add(CurveLoop.Create(l2))
        l2.Clear()

        ' The main body of the spiral: circleCount turns, each descending circleHeight.
        For k As Integer = 0 To circleCount - 1
            l = GetCircle(start_p, diameter / 2, circleHeight)
            If Not l_last_p Is Nothing Then
                l_first_p = l.First.GetEndPoint(0)
                l2.Add(Line.CreateBound(l_last_p, l_first_p))
            End If
            l2.AddRange(l)
            l_last_p = l.LastOrDefault.GetEndPoint(1)
            start_p += New XYZ(0, 0, -circleHeight)
        Next
        cl.Add(CurveLoop.Create(l2))
        l2.Clear()
        ' Three closing tight turns that mirror the opening ones.
        For i As Integer = 0 To 2
            l = GetCircle(start_p, diameter / 2, barType.BarDiameter)
            If Not l_last_p Is Nothing Then
                l_first_p = l.First.GetEndPoint(0)
                l2.Add(Line.CreateBound(l_last_p, l_first_p))
            End If
            l2.AddRange(l)
            l_last_p = l.LastOrDefault.GetEndPoint(1)
            start_p += New XYZ(0, 0, -barType.BarDiameter)
        Next
        cl.Add(CurveLoop.Create(l2))

        ' The three loops are passed as one free-form bar; the error output argument is Nothing.
        Dim newRebar As Rebar = Rebar.CreateFreeForm(document, barType, host, cl, Nothing)
        Return newRebar
    End Function

    ''' <summary>
    ''' Creates a single straight bar from (ix, iy) to (ix1, iy1) at height iz in the shared fields,
    ''' with the same hook type on both ends facing opposite orientations about the vertical normal.
    ''' </summary>
    Private Function CreateRebar13(ByVal document As Document, ByVal host As FamilyInstance, ByVal barType As RebarBarType, ByVal hookType As RebarHookType) As Rebar

        Dim origin As XYZ = New XYZ(ix / _foot_to_mm + dxgipro, iy / _foot_to_mm + dygipro, iz / _foot_to_mm)
        Dim normal As XYZ = New XYZ(0, 0, 1)
        Dim origin1 As XYZ = New XYZ(ix1 / _foot_to_mm + dxgipro, iy1 / _foot_to_mm + dygipro, iz / _foot_to_mm)
        Dim segment As Line = Line.CreateBound(origin, origin1)
        Dim curves As IList(Of Curve) = New List(Of Curve)
        curves.Add(segment)
        Dim newRebar As Rebar = Rebar.CreateFromCurves(document, RebarStyle.Standard, barType, hookType, hookType, host, normal, curves, RebarHookOrientation.Left, RebarHookOrientation.Right, True, True)

        Return newRebar
    End Function
    ''' <summary>
    ''' Creates a closed four-sided bar in the horizontal plane at iz through the points in the
    ''' shared ix/iy fields. It ends back at (ix, iy), and both hooks use the Left orientation.
    ''' </summary>
    Private Function CreateRebar8(ByVal document As Document, ByVal host As FamilyInstance, ByVal barType As RebarBarType, ByVal hookType As RebarHookType) As Rebar

        Dim origin As XYZ = New XYZ(ix / _foot_to_mm + dxgipro, iy / _foot_to_mm + dygipro, iz / _foot_to_mm)
        Dim normal As XYZ = New XYZ(0, 0, 1)
        Dim origin1 As XYZ = New XYZ(ix1 / _foot_to_mm + dxgipro, iy1 / _foot_to_mm + dygipro, iz / _foot_to_mm)
        Dim origin2 As XYZ = New XYZ(ix2 / _foot_to_mm + dxgipro, iy2 / _foot_to_mm + dygipro, iz / _foot_to_mm)
        Dim origin3 As XYZ = New XYZ(ix3 / _foot_to_mm + dxgipro, iy3 / _foot_to_mm + dygipro, iz / _foot_to_mm)
        Dim origin4 As XYZ = New XYZ(ix / _foot_to_mm + dxgipro, iy / _foot_to_mm + dygipro, iz / _foot_to_mm)
        Dim segment As Line = Line.CreateBound(origin, origin1)
        Dim segment1 As Line = Line.CreateBound(origin1, origin2)
        Dim segment2 As Line = Line.CreateBound(origin2, origin3)
        Dim segment3 As Line = Line.CreateBound(origin3, origin4)
        Dim curves As IList(Of Curve) = New List(Of Curve)
        curves.Add(segment)
        curves.Add(segment1)
        curves.Add(segment2)
        curves.Add(segment3)
        Dim newRebar As Rebar = Rebar.CreateFromCurves(document, RebarStyle.Standard, barType, hookType, hookType, host, normal, curves, RebarHookOrientation.Left, RebarHookOrientation.Left, True, True)

        Return newRebar
    End Function
    ''' <summary>
    ''' Creates a two-segment bent bar through (ix, iy), (ix1, iy1) and (ix2, iy2) at height iz,
    ''' with both hooks in the Left orientation.
    ''' </summary>
    Private Function CreateRebar9(ByVal document As Document, ByVal host As FamilyInstance, ByVal barType As RebarBarType, ByVal hookType As RebarHookType) As Rebar

        Dim origin As XYZ = New XYZ(ix / _foot_to_mm + dxgipro, iy / _foot_to_mm + dygipro, iz / _foot_to_mm)
        Dim normal As XYZ = New XYZ(0, 0, 1)
        Dim origin1 As XYZ = New XYZ(ix1 / _foot_to_mm + dxgipro, iy1 / _foot_to_mm + dygipro, iz / _foot_to_mm)
        Dim origin2 As XYZ = New XYZ(ix2 / _foot_to_mm + dxgipro, iy2 / _foot_to_mm + dygipro, iz / _foot_to_mm)
        Dim segment As Line = Line.CreateBound(origin, origin1)
        Dim segment1 As Line = Line.CreateBound(origin1, origin2)
        Dim curves As IList(Of Curve) = New List(Of Curve)
        curves.Add(segment)
        curves.Add(segment1)
        Dim newRebar As Rebar = Rebar.CreateFromCurves(document, RebarStyle.Standard, barType, hookType, hookType, host, normal, curves, RebarHookOrientation.Left, RebarHookOrientation.Left, True, True)

        Return newRebar
    End Function
End Class
