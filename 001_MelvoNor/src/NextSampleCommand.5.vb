' Builds the solid geometry of a foundation family from a token stream, and places a foundation
' type in the project. The stream is read with the Visual Basic Input function from file number 1,
' which must already be open. CreateFamily1 reads records in a fixed order: holes, an optional
' "podg" layer, the main "pl1" slab, optional "pl2" and "pl3" slabs, then up to four "podk" slabs.
' Each record is a code, a shape ("1" rectangular, "100" round) and six millimetre values, and
' becomes an extrusion made by CrExtrusion or CrExtrusion_arc. Its volume in cubic feet is added
' to class fields such as vb_f, vb_sv and vb_podl. The current record lives in shared fields
' (skod, skod1, ix…ih), which is how CrSubSlab_arc sees the record CreateFamily1 last read.
Imports Autodesk.Revit.Attributes
Imports Autodesk.Revit.DB
Imports Autodesk.Revit.DB.Structure
Imports Autodesk.Revit.UI

Partial Public Class NextSampleCommand
    Implements IExternalCommand

    ''' <summary>
    ''' Returns the placed footing, or Nothing when no foundation type has the expected name.
    ''' </summary>
    Private Function CreateColumn(ByVal document As Document) As FamilyInstance
        Dim collector As New FilteredElementCollector(document)
        collector.OfClass(GetType(FamilySymbol)).OfCategory(BuiltInCategory.OST_StructuralFoundation)
        ' The type name is srsm, a hyphen and imarka formatted with no decimals, so imarka 3.6
        ' would look for a name ending in "-4"; when several types match, the first one collected
        ' is used.
        Dim symbol As FamilySymbol = TryCast(collector.FirstOrDefault(Function(w) w.Name = srsm & "-" & Format(imarka, "0")), FamilySymbol) 'имя типоразмера

        Dim column As FamilyInstance = Nothing
        If Not symbol Is Nothing Then
            ' A family symbol must be active before instances of it can be placed.
            symbol.Activate()
            'attaching components
            Dim basePoint As New XYZ(dxgipro, dygipro, 0)

            ' dxgipro and dygipro are used as they are, without the division by _foot_to_mm
            ' applied to the other coordinates, and the instance sits at Z 0 on level1.
            column = document.Create.NewFamilyInstance(basePoint, symbol, level1, StructuralType.Footing)

        End If

        Return column
    End Function 'CreateColumn

    ''' <summary>
    ''' Makes a solid box with one corner at p00, Length along X, Width along Y and Height upward;
    ''' all values are in feet.
    ''' </summary>
    Function CrExtrusion(ByVal family As Document, ByVal p00 As XYZ, ByVal Length As Double, ByVal Width As Double, ByVal Height As Double) As Extrusion

        Dim pt11 As XYZ = p00 + New XYZ(0, Width, 0)
        Dim pt22 As XYZ = p00 + New XYZ(Length, Width, 0)
        Dim pt33 As XYZ = p00 + New XYZ(Length, 0, 0)

        ' The sketch plane is horizontal through p00, so the extrusion starts at p00.Z and rises
        ' by Height.
        Dim basePlane As Plane = Plane.CreateByNormalAndOrigin(New XYZ(0, 0, 1), p00)
        Dim skPlane As SketchPlane = SketchPlane.Create(family, basePlane)

        Dim profile As New CurveArrArray
        Dim p1 As New CurveArray
        p1.Append(Line.CreateBound(p00, pt11))
        p1.Append(Line.CreateBound(pt11, pt22))
        p1.Append(Line.CreateBound(pt22, pt33))
        ' The fourth line returns to p00, which closes the loop so that NewExtrusion accepts it as
        ' a profile.
        p1.Append(Line.CreateBound(pt33, p00))
        profile.Append(p1)

        Return family.FamilyCreate.NewExtrusion(True, profile, skPlane, Height)

    End Function 'CrExtrusion


    ''' <summary>
    ''' Makes a solid cylinder of height Height; unlike CrExtrusion, p00 here is the centre of the
    ''' base rather than a corner.
    ''' </summary>
    Function CrExtrusion_arc(ByVal family As Document, ByVal p00 As XYZ, ByVal Diametr As Double, ByVal Height As Double) As Extrusion

        Dim basePlane As Plane = Plane.CreateByNormalAndOrigin(New XYZ(0, 0, 1), p00)
        Dim skPlane As SketchPlane = SketchPlane.Create(family, basePlane)

        Dim profile As New CurveArrArray
        Dim p1 As New CurveArray
        ' The arc is a full circle of radius Diametr / 2 centred on the plane origin p00; for
        ' example, Diametr 3.281 gives radius 1.64.
        p1.Append(Arc.Create(basePlane, Diametr / 2, 0, 2 * Math.PI))
        profile.Append(p1)

        Return family.FamilyCreate.NewExtrusion(True, profile, skPlane, Height)

    End Function 'CrExtrusion_arc

    ''' <summary>
    ''' Builds a round sub-slab (shape code "100", diameter il, height ih at ix, iy, iz) and, under a
    ''' column or foundation, its 50 mm pad on top, and adds their volumes to vb_f and vb_podl.
    ''' </summary>
    Sub CrSubSlab_arc(family As Document)
        CrExtrusion_arc(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, iz / _foot_to_mm), il / _foot_to_mm, ih / _foot_to_mm)
        ' Cylinder volume is pi·d²/4·h in feet: il 1000 and ih 200 give 8.455 × 0.656 ≈ 5.55 ft³,
        ' which is about 0.157 m³.
        vb_f = vb_f + Math.PI * (il / _foot_to_mm) ^ 2 / 4 * ih / _foot_to_mm
        If stip = "kol" Or stip = "fund" Then
            CrExtrusion_arc(family, New XYZ(ix / _foot_to_mm, iy / _foot_to_mm, (iz + ih) / _foot_to_mm), il / _foot_to_mm, 50 / _foot_to_mm)
            vb_podl = vb_podl + Math.PI * (il / _foot_to_mm) ^ 2 / 4 * 50 / _foot_to_mm
        End If
    End Sub

    ''' <summary>
    ''' Matches the material name exactly; it gives the first match when names repeat and Nothing
    ''' when none match.
    ''' </summary>
    Function GetMaterial(family As Document, materialName As String) As Material
        Return New FilteredElementCollector(family) _
            .OfClass(GetType(Material)).OfType(Of Material)() _
            .FirstOrDefault(Function(e) e.Name = materialName)
    End Function

    ''' <summary>
    ''' parameterName carries a material name, not a parameter name. The element must have the
    ''' MATERIAL_PARAM parameter, and the material must exist, because both results are used without
    ''' a check.
    ''' </summary>
    Sub SetMaterial(family As Document, element As Element, parameterName As String)
        Dim param = element.Parameter(BuiltInParameter.MATERIAL_PARAM) ' Pobieramy parametr
        Dim foundMaterial As Material = GetMaterial(family, parameterName) ' Pobieranie wskazanego materiału po nazwie
        param.Set(foundMaterial.Id) ' Ustawianie wartości parametru
    End Sub 'SetMaterial

    ''' <summary>
    ''' Consumes the record stream strictly in order, so every branch must read exactly the tokens
    ''' its record holds; otherwise every later value is read into the wrong field. The GoTo labels
    ''' skip the sections whose code did not appear.
    ''' </summary>
    Sub CreateFamily1(family As Document)
        Dim ip As Single
        Dim ssip As Short = 0

        ' The loop has no exit condition of its own and is left only through the GoTo statements
        ' on "podg" or "pl1".
        Do
            '3D
            'анкерные отверстия
            Input(1, skod)  '4-й знак анкерных отв.
            Input(1, skod1) 'округл. или прямоуг.
            'проверка на сквозные отверстия
            If skod = "podg" Then GoTo Point1

            ' "pl1" ends the holes when there is no podg layer, and control jumps straight to the
            ' main slab.
            If skod = "pl1" Then GoTo Point11

            Input(1, ix) 'X
            Input(1, iy) 'Y
            Input(1, iz) 'Z
            Input(1, il) 'Length
            Input(1, ib) 'Width
            Input(1, ih) 'Height
            ' lsvai keeps the height of the last hole read.
            lsvai = ih

            ' Rectangular holes are modelled but not added to any volume or to ip.
            If skod1 = "1" Then
                'ввод значений
                CrExtrusion(family,
                                New XYZ(ix / _foot_to_mm,
                                        iy / _foot_to_mm,
                                        iz / _foot_to_mm),
                                il / _foot_to_mm,
                                ib / _foot_to_mm,
                                ih / _foot_to_mm)
            Else
                CrExtrusion_arc(family,
                                New XYZ(ix / _foot_to_mm,
                                        iy / _foot_to_mm,
                                        iz / _foot_to_mm),
                                il / _foot_to_mm,
                                ih / _foot_to_mm
                                )
                ' Only round holes are counted. vb_sv gains each hole's volume, ssip counts the
                ' holes, and ip sums their areas in ft² so the podg volume can subtract them.
                vb_sv = vb_sv + Math.PI * (il / _foot_to_mm) ^ 2 / 4 * ih / _foot_to_mm
                ssip = ssip + 1
                ip = ip + Math.PI * (il / _foot_to_mm) ^ 2 / 4
            End If

        Loop

Point1:
        ' With a podg code and a shape other than "1", the dimensions are read but no layer is
        ' built.
        If skod = "podg" Then
            Input(1, ix) 'X
            Input(1, iy) 'Y
            Input(1, iz) 'Z
            Input(1, il) 'Length
            Input(1, ib) 'Width
            Input(1, ih) 'Height
        End If
        ' The podg volume is set here, replacing any earlier value rather than adding to it.
        If skod = "podg" And skod1 = "1" Then
            CrExtrusion(family,
                            New XYZ(ix / _foot_to_mm,
                                    iy / _foot_to_mm,
                                    iz / _foot_to_mm
                                    ),
                            il / _foot_to_mm,
                            ib / _foot_to_mm,
                            ih / _foot_to_mm
                            )
            ' ip holds the summed area of the round holes, and rectangular holes are not
            ' subtracted. Volumes are in cubic feet: a 1000 x
            ' 1000 x 100 mm layer gives 3.281 * 3.281 * 0.328 ≈ 3.53 ft³, which is 0.1 m³.
            vb_podg = il / _foot_to_mm * ib / _foot_to_mm * ih / _foot_to_mm - ip * ih / _foot_to_mm
            ' Thickness decides the bucket: a 150 mm layer moves its volume to vb_podb and leaves
            ' vb_podg at 0, while a 100 mm layer stays in vb_podg.
            If ih > 100 Then
                vb_podb = vb_podg
                vb_podg = 0
            End If
        End If
        ' After the podg record, the next code and shape are read so that the Point11 checks can
        ' find the pl1 slab.
        If skod = "podg" Then
            Input(1, skod)  '4-й знак плиты
            Input(1, skod1) 'округл. или прямоуг.
        End If

' Point11 is reached both after podg and directly from the hole loop. If the code is not "pl1", no
' slab is built here.
Point11:
        'плита общ  прямоуг
        If skod = "pl1" And skod1 = "1" Then
            Input(1, ix) 'X
            Input(1, iy) 'Y
            Input(1, iz) 'Z
            Input(1, il) 'Length
            Input(1, ib) 'Width
            Input(1, ih) 'Height
            CrExtrusion(family,
                            New XYZ(ix / _foot_to_mm,
                                    iy / _foot_to_mm,
                                    iz / _foot_to_mm
                                    ),
                            il / _foot_to_mm,
                            ib / _foot_to_mm,
                            ih / _foot_to_mm
                            )
            vb_f = vb_f + il / _foot_to_mm * ib / _foot_to_mm * ih / _foot_to_mm
            ' c_zerkalo is the centre of the slab footprint at its base level; for example, ix 0
            ' and il 2000 give X at 1000 mm, converted to feet.
            c_zerkalo = New XYZ((ix + il / 2) / _foot_to_mm,
                                (iy + ib / 2) / _foot_to_mm,
                                iz / _foot_to_mm
                               )
        End If
        'плита общ круглая
        If skod = "pl1" And skod1 = "100" Then
            Input(1, ix) 'X
            Input(1, iy) 'Y
            Input(1, iz) 'Z
            Input(1, il) 'Diametr
            Input(1, ib) 'не задействован, зачем то вбит в Гипро
            Input(1, ih) 'Height

            CrExtrusion_arc(family,
                            New XYZ(ix / _foot_to_mm,
                                    iy / _foot_to_mm,
                                    iz / _foot_to_mm
                                    ),
                            il / _foot_to_mm, 'Diametr
                            ih / _foot_to_mm 'Height
                            )
            ' The round main slab adds its cylinder volume to vb_f, the same total used by the
            ' rectangular one.
            vb_f = vb_f + Math.PI * (il / _foot_to_mm) ^ 2 / 4 * ih / _foot_to_mm
        End If
        ' This code decides whether any further slabs follow. "end", "next" or an istatus of -1
        ' ends the sub.
        Input(1, skod) 'следующая плита

        'начало цикла дополнительной плиты (22.05.19)
        If skod <> "end" And
           istatus <> -1 And
           skod <> "next" Then

            ' Shape codes "1" and "100" are both handled, and the first non-matching code sends
            ' control to Podk1 or to the end.
            Input(1, skod1) 'округл. или прямоуг.
            'плита ворот, яв-ся плитой
            If skod = "pl2" And skod1 = "1" Then
                Input(1, ix) 'X
                Input(1, iy) 'Y
                Input(1, iz) 'Z
                Input(1, il) 'Length/Diametr
                Input(1, ib) 'Width
                Input(1, ih) 'Height
                CrExtrusion(family,
                            New XYZ(ix / _foot_to_mm,
                                    iy / _foot_to_mm,
                                    iz / _foot_to_mm
                                    ),
                            il / _foot_to_mm,
                            ib / _foot_to_mm,
                            ih / _foot_to_mm
                            )
                vb_f = vb_f + il / _foot_to_mm * ib / _foot_to_mm * ih / _foot_to_mm
            Else
                ' A "podk" code skips the pl2 and pl3 steps and has its dimensions read at Podk1;
                ' any other code that is not pl2 ends the sub.
                If skod = "podk" Then GoTo Podk1
                If skod <> "pl2" Then GoTo Podk1_pl
            End If

            ' For pl2 with shape "1", this test fails and the Else below finds skod = "pl2", so
            ' neither GoTo fires and reading continues.
            If skod = "pl2" And skod1 = "100" Then
                Input(1, ix) 'X
                Input(1, iy) 'Y
                Input(1, iz) 'Z
                Input(1, il) 'Length/Diametr
                Input(1, ib) 'Width
                Input(1, ih) 'Height
                CrExtrusion_arc(family,
                            New XYZ(ix / _foot_to_mm,
                                    iy / _foot_to_mm,
                                    iz / _foot_to_mm
                                    ),
                            il / _foot_to_mm,
                            ih / _foot_to_mm
                            )
                vb_f = vb_f + Math.PI * (il / _foot_to_mm) ^ 2 / 4 * ih / _foot_to_mm
            Else
                If skod = "podk" Then GoTo Podk1
                If skod <> "pl2" Then GoTo Podk1_pl
            End If


            ' The pl3 record follows pl2 and is checked for end of data in the same way.
            Input(1, skod) 'слож. ворот
            If skod = "end" Or
               istatus = -1 Or
               skod = "next" Then GoTo Podk1_pl

            Input(1, skod1) 'округл. или прямоуг.
            'плита ворот, яв-ся плитой
            If skod = "pl3" And skod1 = "1" Then
                Input(1, ix) 'X
                Input(1, iy) 'Y
                Input(1, iz) 'Z
                Input(1, il) 'Length/Diametr
                Input(1, ib) 'Width
                Input(1, ih) 'Height
                CrExtrusion(family,
                            New XYZ(ix / _foot_to_mm,
                                    iy / _foot_to_mm,
                                    iz / _foot_to_mm
                                    ),
                            il / _foot_to_mm,
                            ib / _foot_to_mm,
                            ih / _foot_to_mm
                            )
                vb_f = vb_f + il / _foot_to_mm * ib / _foot_to_mm * ih / _foot_to_mm
            Else
                If skod = "podk" Then GoTo Podk1
                If skod <> "pl3" Then GoTo Podk1_pl
            End If

            If skod = "pl3" And skod1 = "100" Then
                Input(1, ix) 'X
                Input(1, iy) 'Y
                Input(1, iz) 'Z
                Input(1, il) 'Length/Diametr
                Input(1, ib) 'Width
                Input(1, ih) 'Height
                CrExtrusion_arc(family,
                            New XYZ(ix / _foot_to_mm,
                                    iy / _foot_to_mm,
                                    iz / _foot_to_mm
                                    ),
                            il / _foot_to_mm,
                            ih / _foot_to_mm
                            )
                vb_f = vb_f + Math.PI * (il / _foot_to_mm) ^ 2 / 4 * ih / _foot_to_mm
            Else
                If skod = "podk" Then GoTo Podk1
                If skod = "pl3" Then GoTo conp
                GoTo Podk1_pl
            End If
conp:

Podk1:
            ' There are two ways in: after pl3, skod is still "pl3" and the next code and shape
            ' must be read first. After a GoTo from a "podk" code, the shape is already read and
            ' only the dimensions remain.
            If skod <> "podk" Then
                Input(1, skod) 'end
                If skod = "end" Or
                   istatus = -1 Or
                   skod = "next" Then GoTo Podk1_pl
                Input(1, skod1) 'округл. или прямоуг.
                ' Only a "podk" record may follow pl3; any other code ends the sub.
                If skod <> "podk" Then GoTo Podk1_pl
                Input(1, ix) 'X
                Input(1, iy) 'Y
                Input(1, iz) 'Z
                Input(1, il) 'Length
                Input(1, ib) 'Width
                Input(1, ih) 'Height
            Else
                Input(1, ix) 'X
                Input(1, iy) 'Y
                Input(1, iz) 'Z
                Input(1, il) 'Length
                Input(1, ib) 'Width
                Input(1, ih) 'Height
            End If

            'плита дополнительная
            If skod1 = "1" Then
                CrExtrusion(family,
                                New XYZ(ix / _foot_to_mm,
                                        iy / _foot_to_mm,
                                        iz / _foot_to_mm),
                                il / _foot_to_mm,
                                ib / _foot_to_mm,
                                ih / _foot_to_mm)
                vb_f = vb_f + il / _foot_to_mm * ib / _foot_to_mm * ih / _foot_to_mm
            End If
            ' CrSubSlab_arc reads the ix…ih just read and adds its own 50 mm round pad when stip
            ' is "kol" or "fund".
            If skod1 = "100" Then CrSubSlab_arc(family)


            'фундамент
            If (stip = "kol" Or stip = "fund") And skod1 = "1" Then
                CrExtrusion(family,
                            New XYZ(ix / _foot_to_mm,
                                    iy / _foot_to_mm,
                                    (iz + ih) / _foot_to_mm
                                    ),
                            il / _foot_to_mm,
                            ib / _foot_to_mm,
                            50 / _foot_to_mm)
                ' The pad volume uses 50 mm as its height: a 1000 × 1000 pad gives 3.281 × 3.281 ×
                ' 0.164 ≈ 1.77 ft³, which is 0.05 m³.
                vb_podl = vb_podl + il / _foot_to_mm * ib / _foot_to_mm * 50 / _foot_to_mm
            End If

            ' The second podk record is read here, and the blocks below repeat the same slab,
            ' round slab and pad steps for it.
            Input(1, skod)
            If skod = "end" Or
                           istatus = -1 Or
                           skod = "next" Then GoTo Podk1_pl
            Input(1, skod1)

            If skod = "podk" Then

                Input(1, ix) 'X
                Input(1, iy) 'Y
                Input(1, iz) 'Z
                Input(1, il) 'Length
                Input(1, ib) 'Width
                Input(1, ih) 'Height

                If skod1 = "1" Then
                    CrExtrusion(family,
                                New XYZ(ix / _foot_to_mm,
                                        iy / _foot_to_mm,
                                        iz / _foot_to_mm),
                                il / _foot_to_mm,
                                ib / _foot_to_mm,
                                ih / _foot_to_mm)

                    vb_f = vb_f + il / _foot_to_mm * ib / _foot_to_mm * ih / _foot_to_mm

                End If
                If skod1 = "100" Then CrSubSlab_arc(family)
                ' Round slabs are left out here because CrSubSlab_arc has already built their pad.
                If (stip = "kol" Or stip = "fund") And skod1 <> "100" Then
                    CrExtrusion(family,
                                New XYZ(ix / _foot_to_mm,
                                        iy / _foot_to_mm,
                                        (iz + ih) / _foot_to_mm
                                        ),
                                il / _foot_to_mm,
                                ib / _foot_to_mm,
                                50 / _foot_to_mm)

                    vb_podl = vb_podl + il / _foot_to_mm * ib / _foot_to_mm * 50 / _foot_to_mm
                End If

                Input(1, skod)
                If skod = "end" Or
                           istatus = -1 Or
                           skod = "next" Then GoTo Podk1_pl
                Input(1, skod1)


                ' The third podk record is handled in the same way as the second.
                If skod = "podk" Then
                    Input(1, ix) 'X
                    Input(1, iy) 'Y
                    Input(1, iz) 'Z
                    Input(1, il) 'Length
                    Input(1, ib) 'Width
                    Input(1, ih) 'Height

                    'плита дополнительная
                    If skod1 = "1" Then
                        CrExtrusion(family,
                                    New XYZ(ix / _foot_to_mm,
                                            iy / _foot_to_mm,
                                            iz / _foot_to_mm),
                                    il / _foot_to_mm,
                                    ib / _foot_to_mm,
                                    ih / _foot_to_mm)
                        vb_f = vb_f + il / _foot_to_mm * ib / _foot_to_mm * ih / _foot_to_mm
                    End If
                    If skod1 = "100" Then CrSubSlab_arc(family)
                    If (stip = "kol" Or stip = "fund") And skod1 <> "100" Then
                        CrExtrusion(family,
                                    New XYZ(ix / _foot_to_mm,
                                            iy / _foot_to_mm,
                                            (iz + ih) / _foot_to_mm
                                            ),
                                    il / _foot_to_mm,
                                    ib / _foot_to_mm,
                                    50 / _foot_to_mm)
                        vb_podl = vb_podl + il / _foot_to_mm * ib / _foot_to_mm * 50 / _foot_to_mm
                    End If

                    Input(1, skod)
                    If skod = "end" Or
                           istatus = -1 Or
                           skod = "next" Then GoTo Podk1_pl
                    Input(1, skod1)

                    ' The fourth podk record is the last one this sub reads. After it the sub ends
                    ' without reading another code.
                    If skod = "podk" Then
                        Input(1, ix) 'X
                        Input(1, iy) 'Y
                        Input(1, iz) 'Z
                        Input(1, il) 'Length
                        Input(1, ib) 'Width
                        Input(1, ih) 'Height

                        'плита дополнительная
                        If skod1 = "1" Then
                            CrExtrusion(family,
                                        New XYZ(ix / _foot_to_mm,
                                                iy / _foot_to_mm,
                                                iz / _foot_to_mm),
                                        il / _foot_to_mm,
                                        ib / _foot_to_mm,
                                        ih / _foot_to_mm)
                            vb_f = vb_f + il / _foot_to_mm * ib / _foot_to_mm * ih / _foot_to_mm
                        End If
                        If skod1 = "100" Then CrSubSlab_arc(family)
                        If (stip = "kol" Or stip = "fund") And skod1 <> "100" Then
                            CrExtrusion(family,
                                        New XYZ(ix / _foot_to_mm,
                                                iy / _foot_to_mm,
                                                (iz + ih) / _foot_to_mm
                                                ),
                                        il / _foot_to_mm,
                                        ib / _foot_to_mm,
                                        50 / _foot_to_mm)
                            vb_podl = vb_podl + il / _foot_to_mm * ib / _foot_to_mm * 50 / _foot_to_mm
                        End If
                    End If
                End If
            End If

        End If 'конец цикла дополнительной плиты
' Every end-of-data check and every unexpected code lands here, leaving the fields with the last
' record read.
Podk1_pl:

    End Sub 'CreateFamily1


End Class
