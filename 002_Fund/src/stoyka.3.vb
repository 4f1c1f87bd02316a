' Runs the calculation behind the stoyka form's Button4: it checks a post (column) foundation set
' to depth d against horizontal load and rotation, or for guyed posts against vertical bearing,
' and builds a step-by-step text report. In multilayer mode (Module1.b_mno) it first reduces the
' soil-layer grid to thickness-weighted averages and the weakest soil type, writes them into the
' single-soil controls, runs the common calculation from those controls, and then puts the
' controls back through RestoreSoilControls. ComputeCoefficients is called after each change of
' PrimaryComboBox, and its _scaleY and _scaleX results become the factor Yc2 and the friction
' coefficient f. Each row of the load grid is checked in turn, direction x then y, with the
' utilisation ratios shown in TextBox1 (strength) and TextBox2 (rotation) in a colour band. When
' OptionCheckBox is on, the report goes to Form33.R1, and two pictures are pasted through the
' clipboard over the pic1 and pic2 markers.
Imports System.Math

Partial Public Class stoyka
    Inherits Form

    ''' <summary>
    ''' Error handling uses numbered labels: label 1 reports a calculation error and restores the
    ''' soil controls, label 2 reports a clipboard error, label 444 restores the controls and shows
    ''' the report, and label 3 leaves. Every length typed by the user is in millimetres and is
    ''' turned into metres before it enters a formula, while checks against limits such as 400 or
    ''' 600 are made on the raw millimetre values.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim dMm As Short
        Dim tmp, tmp2, yn, resist, yd1, yd2 As Single
        Dim bBeam1, bBeam2, zBeam1, zBeam2, lBeam1, lBeam2, tBeam1, tBeam2 As Single
        Dim fb1, fb2, beta As Single
        Dim cIAvg, cIIAvg, fiIAvg, fiIIAvg, ilValue, eAvg, gammaAvg, kReduce As Single
        ' Holds the single-soil controls as text (type index, structure radio, CI, CII, ФI, ФII,
        ' YI, E and IL in slots 0 to 8) before multilayer averaging overwrites them. It is filled
        ' only in multilayer mode, and RestoreSoilControls reads it back on both the normal and
        ' the error exit.
        Dim saved(9) As String
        Dim layered, guyed, disturbed As Boolean
        ' maxLayer is 20, so layerH below has 21 slots (indices 0 to 20) and the layer table may
        ' hold at most 21 layers, which the row-count check further down enforces before any slot
        ' is written.
        Dim maxLayer As Object = 20
        ' Thickness in mm of each layer counted down from the ground surface, cut so that the
        ' running sum stops exactly at the embedment depth d. Slots past the layer that reaches d
        ' stay 0, and later loops treat the first 0 as the end of the layers in play.
        Dim layerH(maxLayer) As Short
        Dim sumH, topH, idx, sel, reducedFlag As Short
        Dim fLoad, mxLoad, qx, myLoad, qy, yc1, yc2 As Single
        Dim cI, cII, omega, psi, dM, bxSize, bySize, gammaI, fiI, fiII, cal, qu, minCoef As Single
        Dim txt, unitF, unitM, rep, nl, unitS, fmt As String
        Dim blp, kal, bl, gPhiI, gcI, fp, kSoil, kUnit, nCoef, fFric, fd, hBank, fiBank, gammaBank As Single
        Dim zb1x, zb1y, bb1x, bb1y, lb1x, lb1y, zb2x, zb2y, bb2x, bb2y, lb2x, lb2y, tb1x, tb1y, tb2x, tb2y As Single
        Dim gPhi1, gPhi2, aCoef, e1, e2, fFp, bCoef, cCoef, sDepth, nu, eMod, nuB1, nuB2, hfc, dfc, afc As Single
        Dim cell As DataGridViewComboBoxCell
        ' Combo-cell item index of the weakest layer found so far, or -1 if none was compared. The
        ' soil combo index is this value minus one, the same offset the layer loop uses when it
        ' selects each layer's type.
        Dim weakIdx As Short = -1
        Dim itemIdx As Short
        Dim posPic As Integer

        ' Any runtime error from here on jumps to label 1, which shows a calculation-error message
        ' and restores the saved soil controls before leaving.
        On Error GoTo 1
        ' Results are cleared and set back to white first, so a run that stops at a validation
        ' message leaves empty outputs rather than stale ratios from the previous run.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox1.BackColor = Color.White
        TextBox2.BackColor = Color.White
        ' Each check in this block leaves before any control or grid cell has been changed, so
        ' these early exits need no restoring of the soil controls.
        If ItemsGrid.RowCount = 0 Then
            MsgBox("Не заданы нагрузки.", MsgBoxStyle.Exclamation, "Нагрузки")
            Exit Sub
        End If
        If PrimaryComboBox.SelectedIndex < 0 Then
            MsgBox("Не задан грунт основания.", MsgBoxStyle.Exclamation, "Грунт")
            Exit Sub
        End If
        If SecondaryComboBox.SelectedIndex < 0 Then
            MsgBox("Не задано назначение опоры.", MsgBoxStyle.Exclamation, "Назначение")
            Exit Sub
        End If
        If Val(TextBoxSix.Text) <= 0 Then
            MsgBox("Не задано значение bx.", MsgBoxStyle.Exclamation, "Исходные данные")
            Exit Sub
        End If
        If Val(TextBoxFive.Text) <= 0 Then
            MsgBox("Не задано значение by.", MsgBoxStyle.Exclamation, "Исходные данные")
            Exit Sub
        End If
        If Val(TextBoxFour.Text) <= 0 Then
            MsgBox("Не задана глубина заделки d.", MsgBoxStyle.Exclamation, "Исходные данные")
            Exit Sub
        End If
        ' An embedment of 400 mm or less is refused, so d is at least 401 mm past this point. That
        ' keeps d minus the 300 mm topsoil allowance positive, since the layer loop also refuses
        ' topsoil thicker than d.
        If Val(TextBoxFour.Text) <= 400 Then
            MsgBox("Необходимо увеличить глубину заделки d.", MsgBoxStyle.Exclamation, "Исходные данные")
            Exit Sub
        End If
        If ParameterComboBox3.SelectedIndex < 0 Then
            MsgBox("Не задан вариант закрепления опоры.", MsgBoxStyle.Exclamation, "Закрепление опоры")
            Exit Sub
        End If
        ' VB gives And a higher rank than Or, so this reads (guy option off And variant 0) Or
        ' (variant not 0): a rotation limit is required for every case except a post with the guy
        ' option checked and no beams.
        If Not OptionCheckBox2.Checked And ParameterComboBox3.SelectedIndex = 0 Or ParameterComboBox3.SelectedIndex <> 0 Then
            If Val(TextBox3.Text) <= 0 Then
                MsgBox("Не задано предельное значение деформации (угол поворота):", MsgBoxStyle.Exclamation, "Исходные данные")
                Exit Sub
            End If
        End If
        If Not OptionCheckBox2.Checked And ParameterComboBox3.SelectedIndex = 0 Or ParameterComboBox3.SelectedIndex <> 0 Then
            If Val(TextBox3.Text) > 0.02 Then
                MsgBox("Заданное предельное значение деформации превышает 0.02 (радиан).", MsgBoxStyle.Exclamation, "Исходные данные")
                ' Button8_Click is run with Button8 as the sender before leaving, so whatever that
                ' handler does happens exactly as if the user had pressed it.
                Button8_Click(Button8, New EventArgs())
                Exit Sub
            End If
        End If
        If Not OptionCheckBox2.Checked And ParameterComboBox3.SelectedIndex = 0 Or ParameterComboBox3.SelectedIndex <> 0 Then
            If Val(TextBox3.Text) > 0.01 Then
                MsgBox("Заданное предельное значение деформации превышает 0.01 (радиан).", MsgBoxStyle.Exclamation, "Исходные данные")
                Button8_Click(Button8, New EventArgs())
                Exit Sub
            End If
        End If
        ' For the banquette variant (index 3) the clear height h' - Zb1 - Bb1/2 above the beam
        ' must be at least Bb1 and at least 600 mm. Example: h' = 1500, Zb1 = 600, Bb1 = 400 gives
        ' 1500 - 600 - 200 = 700, which passes both limits.
        If ParameterComboBox3.SelectedIndex = 3 Then
            If Val(ParameterTextBox21.Text) - Val(TextBoxNine.Text) - Val(TextBoxTen.Text) / 2 < Val(TextBoxTen.Text) Or Val(ParameterTextBox21.Text) - Val(TextBoxNine.Text) - Val(TextBoxTen.Text) / 2 < 600 Then
                MsgBox("Нарушено конструктивное требование: расстояние от верхнего обреза ригеля до верха банкетки должно быть не менее высоты сечения ригеля и не менее 600мм.", MsgBoxStyle.Exclamation, "Исходные данные")
                Exit Sub
            End If
        End If
        ' RowCount - 1 leaves out the grid's last row. More than maxLayer + 1 = 21 layers would
        ' overrun the layerH slots, so the run stops here.
        If Module1.b_mno And LoadDataGrid2.RowCount - 1 > maxLayer + 1 Then
            MsgBox("Количество грунтовых слоев не более " & Format(maxLayer, "0"), MsgBoxStyle.Exclamation, "Исходные данные")
            Exit Sub
        End If

        rep = ""
        nl = vbCrLf
        ' The reliability factor Yn is taken from the purpose combo by position: 1, 1.2, 1.3, 1.3
        ' and 1.7 for indices 0 to 4. It is later used as the divisor of the capacity in the
        ' horizontal-load check.
        If SecondaryComboBox.SelectedIndex = 0 Then yn = 1
        If SecondaryComboBox.SelectedIndex = 1 Then yn = 1.2
        If SecondaryComboBox.SelectedIndex = 2 Then yn = 1.3
        If SecondaryComboBox.SelectedIndex = 3 Then yn = 1.3
        If SecondaryComboBox.SelectedIndex = 4 Then yn = 1.7
        rep = "[[[Расчет закрепления стоечной опоры с учетом требований СП22.13330.2016 раздел 7]]]" & nl & nl
        rep = rep & "+++Исходные данные:+++" & nl
        ' topH and every layerH slot are zeroed on each run. In single-soil mode they stay zero,
        ' which later keeps the multilayer report path off and leaves the topsoil corrections out.
        topH = 0
        For idx = 0 To maxLayer
            layerH(idx) = 0
        Next
        disturbed = False
        ' Multilayer mode: the current single-soil controls are copied into saved first, because
        ' this block selects every layer's type in PrimaryComboBox and later writes the averages
        ' into the same controls.
        If Module1.b_mno Then
            ' Str adds a leading space to a non-negative number; Val in RestoreSoilControls skips
            ' it, so the index comes back unchanged.
            saved(0) = Str(PrimaryComboBox.SelectedIndex)
            saved(1) = RadioButtonOne.Checked.ToString()
            saved(2) = TextBoxOne.Text
            saved(3) = TextBoxSeven.Text
            saved(4) = TextBoxTwo.Text
            saved(5) = TextBoxEight.Text
            saved(6) = TextBoxThree.Text
            saved(7) = ParameterTextBox28.Text
            saved(8) = TextBox32.Text
            layered = False
            sumH = 0
            dMm = Val(TextBoxFour.Text)
            ' Start value for the weakest-layer search, set high enough that the first layer
            ' compared replaces it.
            minCoef = 1000
            ' Reads the layer rows from the first to the one before the grid's last row, in the
            ' same way the load grid is read later. Each row needs a thickness above zero, a soil
            ' type and a structure, and a gap jumps to label 444, which restores the saved
            ' controls.
            For idx = 0 To LoadDataGrid2.RowCount - 2
                If LoadDataGrid2(1, idx).Value = Nothing Then
                    MsgBox("В таблице грунтовых слоев не заданы все толщины грунтовых слоев.", MsgBoxStyle.Critical, "Исходные данные")
                    GoTo 444
                End If
                If CShort(LoadDataGrid2(1, idx).Value) = 0 Then
                    MsgBox("В таблице грунтовых слоев не заданы все толщины грунтовых слоев.", MsgBoxStyle.Critical, "Исходные данные")
                    GoTo 444
                End If
                If LoadDataGrid2(0, idx).Value = Nothing Then
                    MsgBox("В таблице грунтовых слоев не заданы все типы грунтов слоев.", MsgBoxStyle.Critical, "Исходные данные")
                    GoTo 444
                End If
                If LoadDataGrid2(2, idx).Value = Nothing Then
                    MsgBox("В таблице грунтовых слоев не заданы сруктура для всех грунтовых слоев.", MsgBoxStyle.Critical, "Исходные данные")
                    GoTo 444
                End If
                ' In this block, layered means the first row is the topsoil layer
                ' ("Почвенно-растительный слой"). The same variable is reset further down and then
                ' means that the report lists several layers, so the two uses must not be mixed
                ' when editing.
                If idx = 0 And LoadDataGrid2(0, idx).Value = "Почвенно-растительный слой" Then
                    layered = True
                End If
                If idx > 0 And LoadDataGrid2(0, idx).Value = "Почвенно-растительный слой" Then
                    MsgBox("Почвенно-растительный слой следует задавать только верхним слоем.", MsgBoxStyle.Critical, "Исходные данные")
                    GoTo 444
                End If
                ' The topsoil thickness is kept apart in topH. It may not exceed d, because the
                ' corrections below take up to 300 mm of it off the embedment.
                If idx = 0 And layered Then
                    topH = CShort(LoadDataGrid2(1, idx).Value)
                    If topH > Val(TextBoxFour.Text) Then
                        MsgBox("Толщина почвенно-растительного слоя превысила глубину заделки опоры d.", MsgBoxStyle.Critical, "Исходные данные")
                        GoTo 444
                    End If
                End If
                ' The weakest layer is found by selecting each layer's type in PrimaryComboBox and
                ' calling ComputeCoefficients, then comparing the product of _scaleY and _scaleX,
                ' the values later used as Yc2 and f. The topsoil row is left out. The smallest
                ' product wins and a tie keeps the earlier layer; for example, products 0.60 then
                ' 0.45 pick the second layer.
                If Not layered Or idx > 0 Then
                    cell = LoadDataGrid2.Rows(idx).Cells(0)
                    itemIdx = cell.Items.IndexOf(cell.Value)
                    PrimaryComboBox.SelectedIndex = itemIdx - 1
                    ComputeCoefficients()
                    If _scaleY * _scaleX < minCoef Then
                        weakIdx = itemIdx
                        minCoef = _scaleY * _scaleX
                    End If
                End If
                ' One layer marked "Нарушена" marks the whole base as disturbed. That later
                ' selects RadioButtonOne for the averaged soil.
                If LoadDataGrid2(2, idx).Value.ToString() = "Нарушена" Then
                    disturbed = True
                End If
                ' Layers are stacked until they reach d, and the layer that crosses d is cut to
                ' the remainder. Example with d = 2000: layers 800, 900 and 700 become 800, 900
                ' and 300 with sum 2000, and the loop stops, so deeper rows keep thickness 0.
                If sumH + CShort(LoadDataGrid2(1, idx).Value) <= dMm Then
                    layerH(idx) = CShort(LoadDataGrid2(1, idx).Value)
                    sumH = sumH + layerH(idx)
                Else
                    layerH(idx) = dMm - sumH
                    sumH = sumH + layerH(idx)
                    Exit For
                End If
            Next
            ' If the layers end above d, the base is not fully described and the run stops through
            ' label 444.
            If sumH < dMm Then
                MsgBox("В таблице грунтовых слоев суммарная толщина грунтовых слоев меньше заданной глубины заделки опоры d.", MsgBoxStyle.Critical, "Исходные данные")
                GoTo 444
            End If
            cIAvg = 0
            cIIAvg = 0
            fiIAvg = 0
            fiIIAvg = 0
            ilValue = 0
            eAvg = 0
            gammaAvg = 0
            reducedFlag = 0
            ' Topsoil handling. Up to 300 mm of topsoil is disregarded, and its thickness is added
            ' to the second layer (index 1) so the thicknesses still sum to the depth being
            ' averaged over.
            If layered Then
                sel = 1
                ' Thin topsoil: the whole thickness is added to layer 2 with no reduction.
                ' Example: topsoil 200 over a 900 mm layer gives a layer of 1100 mm.
                If topH <= 300 Then
                    layerH(1) = layerH(1) + topH
                    tmp = 1
                Else
                    ' Thick topsoil: only the part beyond 300 mm is added to layer 2, and d itself
                    ' is reduced by 300 mm further down. Example: d = 2000, topsoil 500, layer 2
                    ' of 900 becomes 1100; the rows below index 0 then sum to 1700 = 2000 - 300.
                    layerH(1) = layerH(1) + topH - 300
                    reducedFlag = 1
                    ' A soil name containing "IL" takes the reduction factor from that layer's IL
                    ' column: 0.9 when IL is empty or at most 0.5, and 1 above 0.5. Other soils
                    ' take it from the density column: 0.7, 0.85 or 1 for the three density
                    ' values, and a missing density stops the run.
                    If InStr(LoadDataGrid2(0, 1).Value.ToString(), "IL") > 0 Then
                        If LoadDataGrid2(9, 1).Value = Nothing Then
                            tmp = 0.9
                        Else
                            If Val(Replace(LoadDataGrid2(9, 1).Value.ToString(), ",", ".")) <= 0.5 Then
                                tmp = 0.9
                            End If
                            If Val(Replace(LoadDataGrid2(9, 1).Value.ToString(), ",", ".")) > 0.5 Then
                                tmp = 1
                            End If
                        End If
                    Else
                        If LoadDataGrid2(10, 1).Value = Nothing Then
                            MsgBox("В таблице грунтовых слоев для второго слоя не задана плотность песчаного грунта.", MsgBoxStyle.Critical, "Исходные данные")
                            GoTo 444
                        End If
                        If LoadDataGrid2(10, 1).Value.ToString() = "Плотный" Then
                            tmp = 0.7
                        End If
                        If LoadDataGrid2(10, 1).Value.ToString() = "Средней плотности" Then
                            tmp = 0.85
                        End If
                        If LoadDataGrid2(10, 1).Value.ToString() = "Рыхлый" Then
                            tmp = 1
                        End If
                    End If
                End If
                ' The factor is kept in kReduce so the layer report can show it and scale the
                ' second layer's printed values by it.
                kReduce = tmp
            Else
                ' Without topsoil the averaging starts at the first row and every layer counts
                ' with factor 1.
                sel = 0
                tmp = 1
            End If
            ' Averaging loop. The reduction factor in tmp applies only to row index 1, the layer
            ' that took in the topsoil, because tmp goes back to 1 as soon as index 2 is reached.
            For idx = sel To LoadDataGrid2.RowCount - 2
                If idx = 2 Then
                    tmp = 1
                End If
                ' The first layer with thickness 0 lies wholly below d, so it and every later row
                ' are left out.
                If layerH(idx) > 0 Then
                    ' Empty cohesion cells are written back into the grid as "0", because cohesion
                    ' may be zero. ФI, ФII, YI and E must be present and nonzero, or the run stops
                    ' through label 444.
                    If LoadDataGrid2(3, idx).Value = Nothing Then
                        LoadDataGrid2(3, idx).Value = "0"
                    End If
                    If LoadDataGrid2(4, idx).Value = Nothing Then
                        LoadDataGrid2(4, idx).Value = "0"
                    End If
                    If LoadDataGrid2(5, idx).Value = Nothing Then
                        MsgBox("В таблице грунтовых слоев не задано значение ФI для всех грунтовых слоев.", MsgBoxStyle.Critical, "Исходные данные")
                        GoTo 444
                    End If
                    If Val(Replace(LoadDataGrid2(5, idx).Value.ToString(), ",", ".")) = 0 Then
                        MsgBox("В таблице грунтовых слоев не задано значение ФI для всех грунтовых слоев.", MsgBoxStyle.Critical, "Исходные данные")
                        GoTo 444
                    End If
                    If LoadDataGrid2(6, idx).Value = Nothing Then
                        MsgBox("В таблице грунтовых слоев не задано значение ФII для всех грунтовых слоев.", MsgBoxStyle.Critical, "Исходные данные")
                        GoTo 444
                    End If
                    If Val(Replace(LoadDataGrid2(6, idx).Value.ToString(), ",", ".")) = 0 Then
                        MsgBox("В таблице грунтовых слоев не задано значение ФII для всех грунтовых слоев.", MsgBoxStyle.Critical, "Исходные данные")
                        GoTo 444
                    End If
                    If LoadDataGrid2(7, idx).Value = Nothing Then
                        MsgBox("В таблице грунтовых слоев не задано значение YI для всех грунтовых слоев.", MsgBoxStyle.Critical, "Исходные данные")
                        GoTo 444
                    End If
                    If Val(Replace(LoadDataGrid2(7, idx).Value.ToString(), ",", ".")) = 0 Then
                        MsgBox("В таблице грунтовых слоев не задано значение YI для всех грунтовых слоев.", MsgBoxStyle.Critical, "Исходные данные")
                        GoTo 444
                    End If
                    If LoadDataGrid2(8, idx).Value = Nothing Then
                        MsgBox("В таблице грунтовых слоев не задано значение E для всех грунтовых слоев.", MsgBoxStyle.Critical, "Исходные данные")
                        GoTo 444
                    End If
                    If Val(Replace(LoadDataGrid2(8, idx).Value.ToString(), ",", ".")) = 0 Then
                        MsgBox("В таблице грунтовых слоев не задано значение E для всех грунтовых слоев.", MsgBoxStyle.Critical, "Исходные данные")
                        GoTo 444
                    End If
                    ' An empty IL cell is written back as "0" so that the reads below and the
                    ' later report have a value to parse.
                    If LoadDataGrid2(9, idx).Value = Nothing Then
                        LoadDataGrid2(9, idx).Value = "0"
                    End If
67:
                    ' Each characteristic is summed as value × thickness in metres × reduction
                    ' factor. Commas are replaced by points because Val reads only "." as the
                    ' decimal point and stops at the first comma.
                    cIAvg = cIAvg + Val(Replace(LoadDataGrid2(3, idx).Value.ToString(), ",", ".")) * layerH(idx) / 1000 * tmp
                    cIIAvg = cIIAvg + Val(Replace(LoadDataGrid2(4, idx).Value.ToString(), ",", ".")) * layerH(idx) / 1000 * tmp
                    fiIAvg = fiIAvg + Val(Replace(LoadDataGrid2(5, idx).Value.ToString(), ",", ".")) * layerH(idx) / 1000 * tmp
                    fiIIAvg = fiIIAvg + Val(Replace(LoadDataGrid2(6, idx).Value.ToString(), ",", ".")) * layerH(idx) / 1000 * tmp
                    gammaAvg = gammaAvg + Val(Replace(LoadDataGrid2(7, idx).Value.ToString(), ",", ".")) * layerH(idx) / 1000 * tmp
                    eAvg = eAvg + Val(Replace(LoadDataGrid2(8, idx).Value.ToString(), ",", ".")) * layerH(idx) / 1000 * tmp
                    ' ilValue is overwritten on each pass, so after the loop it holds the IL of
                    ' the deepest layer within d.
                    ilValue = Val(Replace(LoadDataGrid2(9, idx).Value.ToString(), ",", "."))
                Else
                    Exit For
                End If
            Next
            ' With topsoil over 300 mm, the depth used for averaging and for all later formulas is
            ' d - 300, the length over which the thicknesses from row index 1 were summed.
            If layered And topH > 300 Then
                dMm = dMm - 300
            End If
            ' Dividing by the depth in metres gives the thickness-weighted mean. Example: d = 2000
            ' with two 1000 mm layers of ФI 20 and 30 gives (20·1 + 30·1)/2 = 25.
            cIAvg = cIAvg / (dMm / 1000)
            cIIAvg = cIIAvg / (dMm / 1000)
            fiIAvg = fiIAvg / (dMm / 1000)
            fiIIAvg = fiIIAvg / (dMm / 1000)
            gammaAvg = gammaAvg / (dMm / 1000)
            eAvg = eAvg / (dMm / 1000)
        End If
        ' Number format for the report: the combo's number n gives "0.0" followed by n - 1 "#"
        ' signs. For example, 3 gives "0.0##", which shows at least one and at most three
        ' decimals.
        If ParameterComboBox4.SelectedIndex >= 0 Then
            fmt = "0.0" & StrDup(CInt(Val(ParameterComboBox4.Text)) - 1, "#")
        Else
            fmt = "0.0####"
        End If
        ' From here on, layered means the report lists several layers. guyed selects the
        ' vertical-bearing check, and sel becomes the layer the report starts from.
        layered = False
        guyed = False
        sel = 0
        ' For a guyed post the soil at the foot decides, so sel becomes the deepest layer with a
        ' nonzero thickness. In single-soil mode all thicknesses are zero and sel stays 0.
        If OptionCheckBox2.Checked And OptionCheckBox2.Visible Then
            guyed = True
            For idx = 0 To maxLayer
                If layerH(idx) > 0 Then
                    sel = idx
                End If
            Next
        ElseIf Module1.b_mno And layerH(1) > 0 Then
            If OptionCheckBox.Checked Then
                rep = rep & "Основание опоры многослойное (слои от поверхности):" & nl
            End If
            layered = True
        End If
56:
        ' Report of the soil as entered. In guyed or single-soil mode only one entry (row sel or
        ' the controls) is printed. In layered mode the rows are printed until the first layer
        ' with zero thickness.
        If OptionCheckBox.Checked Then
            For idx = sel To maxLayer
                If (guyed Or Not Module1.b_mno) And idx > sel Then
                    Exit For
                End If
                If layerH(idx) = 0 And layered Then
                    Exit For
                End If
                If layerH(idx) <> 0 And layered Then
                    rep = rep & "Слой №" & Format(idx + 1, "0") & ":" & nl
                End If
                If Module1.b_mno Then
                    rep = rep & "Грунт основания (Структура грунта " & LoadDataGrid2(2, idx).Value.ToString() & ") - " & LoadDataGrid2(0, idx).Value.ToString() & nl
                Else
                    If RadioButtonOne.Checked Then
                        txt = RadioButtonOne.Text
                    Else
                        txt = RadioButtonTwo.Text
                    End If
                    rep = rep & "Грунт основания (" & LCase(txt) & ") - " & PrimaryComboBox.Text & nl
                End If
                If layerH(idx) <> 0 And layered Then
                    ' Rows other than index 1, or any row when there is no topsoil, show their
                    ' clipped thickness as it stands. Row index 1 with topsoil is explained by the
                    ' two blocks below it.
                    If topH = 0 Or idx > 1 Or idx = 0 Then
                        rep = rep & "Толщина слоя hsl = " & Format(layerH(idx), "0") & " мм" & nl
                    End If
                    ' Thin topsoil: the layer's own thickness is found again as the merged value
                    ' minus topH. Example: merged 1100 with topH 200 shows 900, then the accepted
                    ' 1100.
                    If topH > 0 And topH <= 300 And idx = 1 Then
                        rep = rep & "Толщина слоя hsl = " & Format(layerH(1) - topH, "0") & " мм" & nl
                        rep = rep & "При толщине почвенно-растительного слоя до 300мм расчет производим без учета его влияния." & nl
                        rep = rep & "Толщину второго слоя увеличиваем на толщину почвенно-растительного слоя." & nl
                        rep = rep & "Принимаем толщину слоя hsl = " & Format(layerH(1), "0") & " мм" & nl
                    End If
                End If
                ' Thick topsoil: the layer's own thickness is the merged value minus (topH - 300).
                ' Example: merged 1100 with topH 500 shows 900, then 1100 and the factor kReduce.
                If topH > 0 And topH > 300 And idx = 1 Then
                    rep = rep & "Толщина слоя hsl = " & Format(layerH(1) - topH + 300, "0") & " мм" & nl
                    rep = rep & "При толщине почвенно-растительного слоя более 300мм толщину второго " & nl
                    rep = rep & "слоя увеличиваем на толщину почвенно-растительного слоя минус 300мм." & nl
                    rep = rep & "Принимаем толщину слоя hsl = " & Format(layerH(1), "0") & " мм" & nl
                    rep = rep & "Значения характеристик грунта второго слоя принимаем с учетом понижающего коэффициента К = " & Format(kReduce, "0.0#") & nl
                End If
                ' The topsoil row itself gets no property lines, because its values take no part
                ' in the averages.
                If topH > 0 And layered And idx = 0 Then
                Else
                    ' Per-layer values are printed already multiplied by kReduce for the second
                    ' layer under thick topsoil, so the report shows the numbers that went into
                    ' the averages.
                    If Module1.b_mno Then
                        If layered And topH > 300 And idx = 1 Then
                            tmp = kReduce
                        Else
                            tmp = 1
                        End If
                        rep = rep & Label2.Text & " " & Format(Val(Replace(LoadDataGrid2(3, idx).Value.ToString(), ",", ".")) * tmp, "0.0###") & nl
                        rep = rep & Label8.Text & " " & Format(Val(Replace(LoadDataGrid2(4, idx).Value.ToString(), ",", ".")) * tmp, "0.0###") & nl
                        rep = rep & Label3.Text & " " & Format(Val(Replace(LoadDataGrid2(5, idx).Value.ToString(), ",", ".")) * tmp, "0.0###") & nl
                        rep = rep & Label9.Text & " " & Format(Val(Replace(LoadDataGrid2(6, idx).Value.ToString(), ",", ".")) * tmp, "0.0###") & nl
                        rep = rep & Label4.Text & " " & Format(Val(Replace(LoadDataGrid2(7, idx).Value.ToString(), ",", ".")) * tmp, "0.0###") & nl
                        rep = rep & Label33.Text & " " & Format(Val(Replace(LoadDataGrid2(8, idx).Value.ToString(), ",", ".")) * tmp, "0.0###") & nl
                    Else
                        rep = rep & Label2.Text & " " & TextBoxOne.Text & nl
                        rep = rep & Label8.Text & " " & TextBoxSeven.Text & nl
                        rep = rep & Label3.Text & " " & TextBoxTwo.Text & nl
                        rep = rep & Label9.Text & " " & TextBoxEight.Text & nl
                        rep = rep & Label4.Text & " " & TextBoxThree.Text & nl
                        rep = rep & Label33.Text & " " & ParameterTextBox28.Text & nl
                    End If
                    If Not Module1.b_mno Then
                        If OptionCheckBox2.Checked And OptionCheckBox2.Visible And Label32.Visible Then
                            rep = rep & Label32.Text & " " & TextBox32.Text & nl
                        End If
                    Else
                        ' The IL line is printed only for the deepest layer in play, the one whose
                        ' IL was kept in ilValue, and only when its soil name contains "IL".
                        If idx = maxLayer Then
                            If InStr(LoadDataGrid2(0, idx).Value.ToString(), "IL") > 0 Then
                                rep = rep & Label32.Text & " " & Format(ilValue, fmt) & nl
                            End If
                        Else
                            If layerH(idx + 1) = 0 Then
                                If InStr(LoadDataGrid2(0, idx).Value.ToString(), "IL") > 0 Then
                                    rep = rep & Label32.Text & " " & Format(ilValue, "0.0###") & nl
                                End If
                            End If
                        End If
                    End If
                End If
45:
                rep = rep & nl
            Next
        End If
46:
        ' The averages and the weakest type are written into the single-soil controls, so the
        ' common code below reads multilayer and single-soil data in the same way. Structure is
        ' set to RadioButtonOne if any layer was marked disturbed. Label 444 puts the saved values
        ' back afterwards.
        If layered Then
            PrimaryComboBox.SelectedIndex = weakIdx - 1
            If disturbed Then
                RadioButtonOne.Checked = True
            Else
                RadioButtonTwo.Checked = True
            End If
            TextBoxOne.Text = Format(cIAvg, "0.0###")
            TextBoxSeven.Text = Format(cIIAvg, "0.0###")
            TextBoxTwo.Text = Format(fiIAvg, "0.0###")
            TextBoxEight.Text = Format(fiIIAvg, "0.0###")
            TextBoxThree.Text = Format(gammaAvg, "0.0###")
            ParameterTextBox28.Text = Format(eAvg, "0.0###")
            TextBox32.Text = Format(ilValue, "0.0###")
        End If
        ' A guyed post in multilayer mode takes the foot layer's own type, structure and values
        ' straight from the grid, with no averaging and no reduction factor.
        If guyed And Module1.b_mno Then
            cell = LoadDataGrid2.Rows(sel).Cells(0)
            itemIdx = cell.Items.IndexOf(cell.Value)
            PrimaryComboBox.SelectedIndex = itemIdx - 1
            If LoadDataGrid2(2, sel).Value.ToString() = "Нарушена" Then
                RadioButtonOne.Checked = True
            Else
                RadioButtonTwo.Checked = True
            End If
            TextBoxOne.Text = LoadDataGrid2(3, sel).Value.ToString()
            TextBoxSeven.Text = LoadDataGrid2(4, sel).Value.ToString()
            TextBoxTwo.Text = LoadDataGrid2(5, sel).Value.ToString()
            TextBoxEight.Text = LoadDataGrid2(6, sel).Value.ToString()
            TextBoxThree.Text = LoadDataGrid2(7, sel).Value.ToString()
            ParameterTextBox28.Text = LoadDataGrid2(8, sel).Value.ToString()
            TextBox32.Text = LoadDataGrid2(9, sel).Value.ToString()
        End If
        ' Called again with the final soil type selected, so Yc2 and f belong to the weakest
        ' layer, the foot layer or the single soil, depending on the mode.
        ComputeCoefficients()
        yc2 = _scaleY
        fFric = _scaleX
        If (Not OptionCheckBox2.Checked And ParameterComboBox3.SelectedIndex = 0 Or ParameterComboBox3.SelectedIndex <> 0) And (PrimaryComboBox.SelectedIndex = 14 Or PrimaryComboBox.SelectedIndex = 18) Then
            If Val(TextBox3.Text) > 0.01 Then
                MsgBox("Заданное предельное значение деформации превышает 0.01 (радиан).", MsgBoxStyle.Exclamation, "Исходные данные")
                Button8_Click(Button8, New EventArgs())
                Exit Sub
            End If
        End If
        ' Report of the input data that the calculation actually uses, taken from the controls
        ' after they were set above.
        If OptionCheckBox.Checked Then
            If layered Then
                rep = rep & "При многослойном основании в расчет принимаем средневзвешенные характеристики," & nl
                rep = rep & "вычисленные на участке, равном по длине глубине заделки опоры d." & nl
                rep = rep & "Тип грунта основания и его структуру принимаем по самому слабому слою" & nl & nl
            End If
            If guyed Then
                rep = rep & "Для стоечной опоры с оттяжками или стойки порталов с внутренними связями" & nl
                rep = rep & "Тип грунта основания и его структуру принимаем по слою в основании стойки" & nl & nl
            End If
            If Module1.b_mno Then
                If RadioButtonOne.Checked Then
                    txt = RadioButtonOne.Text
                Else
                    txt = RadioButtonTwo.Text
                End If
                rep = rep & "Грунт основания (" & LCase(txt) & ") - " & PrimaryComboBox.Text & nl
                rep = rep & Label2.Text & " " & TextBoxOne.Text & nl
                rep = rep & Label8.Text & " " & TextBoxSeven.Text & nl
                rep = rep & Label3.Text & " " & TextBoxTwo.Text & nl
                rep = rep & Label9.Text & " " & TextBoxEight.Text & nl
                rep = rep & Label4.Text & " " & TextBoxThree.Text & nl
                rep = rep & Label33.Text & " " & ParameterTextBox28.Text & nl
                If OptionCheckBox2.Checked And OptionCheckBox2.Visible And Label32.Visible Then
                    rep = rep & Label32.Text & " " & TextBox32.Text & nl
                End If
            End If
            rep = rep & "Характеристики грунтов указаны с учетом требований СП22.13330.2016 п.7.2" & nl
            If RadioButtonFive.Checked Then
                txt = RadioButtonFive.Text
            Else
                txt = RadioButtonSix.Text
            End If
            rep = rep & nl & "Сечение стойки - " & LCase(txt) & nl
            rep = rep & "Назначение опоры - " & LCase(SecondaryComboBox.Text) & nl
            rep = rep & "Глубина заделки опоры d = " & Format(Val(TextBoxFour.Text), "0") & " мм" & nl
            ' The report states the 300 mm reduction of d when topsoil is over 300 mm, the same
            ' reduction applied to dM below.
            If topH > 300 Then
                rep = rep & "При толщине почвенно-растительного слоя более 300 мм глубину заделки уменьшаем на 300мм" & nl
                rep = rep & "Принимаем в расчет глубину заделки опоры d = " & Format(Val(TextBoxFour.Text) - 300, "0") & " мм" & nl
            End If
            If RadioButtonSix.Checked Then
                rep = rep & "Среднее значение диаметра сечения стойки b = " & Format(Val(TextBoxFive.Text), "0") & " мм" & nl & nl
            Else
                rep = rep & "Среднее значение ширины сечения стойки bx = " & Format(Val(TextBoxSix.Text), "0") & " мм" & nl
                rep = rep & "Среднее значение ширины сечения стойки by = " & Format(Val(TextBoxFive.Text), "0") & " мм" & nl
                rep = rep & "Грань bx(by) перпендикулярна плоскости действия Mx,Qx (My,Qy)" & nl
            End If
            ' "pic1" is a text marker. After the report is loaded into Form33.R1, it is replaced
            ' by the PictureBoxTwo image pasted from the clipboard.
            rep = rep & "Вариант закрепления стойки - " & ParameterComboBox3.Text & nl & nl & "pic1" & nl & nl & "Рисунок 1. Схема закрепления стойки" & nl & nl
            If ParameterComboBox3.SelectedIndex <= 3 And ParameterComboBox3.SelectedIndex <> 0 Then
                rep = rep & "Расстояние от поверхности грунта до середины высоты верхнего ригеля Zb1x = " & Format(Val(TextBoxNine.Text), "0") & " мм" & nl
                rep = rep & "Высота верхнего ригеля Bb1x = " & Format(Val(TextBoxTen.Text), "0") & " мм" & nl
                rep = rep & "Длина верхнего ригеля Lb1x = " & Format(Val(TextBoxEleven.Text), "0") & " мм" & nl
                rep = rep & "Ширина верхнего ригеля Tb1x = " & Format(Val(ParameterTextBox24.Text), "0") & " мм" & nl
                rep = rep & "Расстояние от поверхности грунта до середины высоты верхнего ригеля Zb1y = " & Format(Val(ParameterTextBox15.Text), "0") & " мм" & nl
                rep = rep & "Высота верхнего ригеля Bb1y = " & Format(Val(TextBoxSixteen.Text), "0") & " мм" & nl
                rep = rep & "Длина верхнего ригеля Lb1y = " & Format(Val(ParameterTextBox17.Text), "0") & " мм" & nl
                rep = rep & "Ширина верхнего ригеля Tb1y = " & Format(Val(ParameterTextBox25.Text), "0") & " мм" & nl
            End If
            If ParameterComboBox3.SelectedIndex = 2 Then
                rep = rep & "Расстояние от нижнего основания стойки до середины высоты нижнего ригеля Zb2x = " & Format(Val(TextBoxTwelve.Text), "0") & " мм" & nl
                rep = rep & "Высота нижнего ригеля Bb2x = " & Format(Val(TextBoxThirteen.Text), "0") & " мм" & nl
                rep = rep & "Длина нижнего ригеля Lb2x = " & Format(Val(TextBoxFourteen.Text), "0") & " мм" & nl
                rep = rep & "Ширина нижнего ригеля Tb2x = " & Format(Val(ParameterTextBox26.Text), "0") & " мм" & nl
                rep = rep & "Расстояние от нижнего основания стойки до середины высоты нижнего ригеля Zb2y = " & Format(Val(TextBoxEighteen.Text), "0") & " мм" & nl
                rep = rep & "Высота нижнего ригеля Bb2y = " & Format(Val(TextBoxNineteen.Text), "0") & " мм" & nl
                rep = rep & "Длина нижнего ригеля Lb2y = " & Format(Val(TextBoxTwenty.Text), "0") & " мм" & nl
                rep = rep & "Ширина нижнего ригеля Tb2y = " & Format(Val(ParameterTextBox27.Text), "0") & " мм" & nl
            End If
            If ParameterComboBox3.SelectedIndex <> 0 Then
                rep = rep & "Значения с индексом (х) для ригелей, расположенных перпендикулярна плоскости действия Mx и Qx, а значения с индексом (y) для ригелей, расположенных перпендикулярно плоскости действия My и Qy." & nl
            End If
            If ParameterComboBox3.SelectedIndex = 3 Then
                rep = rep & "Высота банкетки h' = " & Format(Val(ParameterTextBox21.Text), "0") & " мм" & nl
                rep = rep & Label25.Text & " " & ParameterTextBox22.Text & nl
                rep = rep & Label24.Text & " " & ParameterTextBox23.Text & nl
            End If
            rep = rep & nl
        End If
        ' Only the unit labels are set here; the number scaling comes from kUnit below.
        If RadioButtonFour.Checked Then
            unitF = " кН"
            unitM = " кНм"
        Else
            unitF = " т"
            unitM = " тм"
        End If
        ' Soil values are read from the controls in both modes. In multilayer mode these are the
        ' averages or foot-layer values written above.
        cI = Val(TextBoxOne.Text)
        fiI = Val(TextBoxTwo.Text)
        cII = Val(TextBoxSeven.Text)
        fiII = Val(TextBoxEight.Text)
        gammaI = Val(TextBoxThree.Text)
        eMod = Val(ParameterTextBox28.Text)
        ' dM is d in metres, less 0.3 m for topsoil over 300 mm. Example: 2000 mm with 500 mm of
        ' topsoil gives 1.7 m.
        dM = Val(TextBoxFour.Text) / 1000
        If topH > 300 Then
            dM = dM - 0.3
        End If
        bxSize = Val(TextBoxSix.Text) / 1000
        bySize = Val(TextBoxFive.Text) / 1000
        ' kSoil scales the soil inputs CI, YI and E by 9.80665 when RadioButtonSeven is checked.
        ' kUnit scales loads by 9.80665 when RadioButtonThree is checked, and calculated forces
        ' and stresses are divided by it again for display in the report.
        If RadioButtonSeven.Checked Then
            kSoil = 9.80665
        Else
            kSoil = 1
        End If
        If RadioButtonThree.Checked Then
            kUnit = 9.80665
            unitS = " т/м2"
        Else
            kUnit = 1
            unitS = " кПа"
        End If
        ' All beam and banquette sizes are read whatever the variant. The variant blocks below use
        ' only the ones that apply and zero the beam forces of absent beams.
        zb1x = Val(TextBoxNine.Text) / 1000
        zb1y = Val(ParameterTextBox15.Text) / 1000
        bb1x = Val(TextBoxTen.Text) / 1000
        bb1y = Val(TextBoxSixteen.Text) / 1000
        lb1x = Val(TextBoxEleven.Text) / 1000
        lb1y = Val(ParameterTextBox17.Text) / 1000
        zb2x = Val(TextBoxTwelve.Text) / 1000
        zb2y = Val(TextBoxEighteen.Text) / 1000
        bb2x = Val(TextBoxThirteen.Text) / 1000
        bb2y = Val(TextBoxNineteen.Text) / 1000
        lb2x = Val(TextBoxFourteen.Text) / 1000
        lb2y = Val(TextBoxTwenty.Text) / 1000
        tb1x = Val(ParameterTextBox24.Text) / 1000
        tb1y = Val(ParameterTextBox25.Text) / 1000
        tb2x = Val(ParameterTextBox26.Text) / 1000
        tb2y = Val(ParameterTextBox27.Text) / 1000
        hBank = Val(ParameterTextBox21.Text) / 1000
        fiBank = Val(ParameterTextBox22.Text)
        gammaBank = Val(ParameterTextBox23.Text)
        ' The calculation runs only in the final Else. When one of these checks fails, its message
        ' is shown and the flow falls through to label 444, which restores the controls and still
        ' shows the partial report.
        If fiI <= 0 Then
            MsgBox("Не задано значение ФI.", MsgBoxStyle.Exclamation, "Исходные данные")
        ElseIf fiII <= 0 Then
            MsgBox("Не задано значение ФII.", MsgBoxStyle.Exclamation, "Исходные данные")
        ElseIf gammaI <= 0 Then
            MsgBox("Не задано значение YI.", MsgBoxStyle.Exclamation, "Исходные данные")
        ElseIf eMod <= 0 And ParameterTextBox28.Visible Then
            MsgBox("Не задано значение E.", MsgBoxStyle.Exclamation, "Исходные данные")
        ElseIf fiBank <= 0 And ParameterTextBox22.Visible Then
            MsgBox("Не задано значение ФI'.", MsgBoxStyle.Exclamation, "Исходные данные")
        ElseIf gammaBank <= 0 And ParameterTextBox23.Visible Then
            MsgBox("Не задано значение YI'.", MsgBoxStyle.Exclamation, "Исходные данные")
        ElseIf dM - zb2x < 0 Then
            MsgBox("Не выполняется требование d>zb2x.", MsgBoxStyle.Exclamation, "Исходные данные")
        ElseIf dM - zb2y < 0 Then
            MsgBox("Не выполняется требование d>zb2y.", MsgBoxStyle.Exclamation, "Исходные данные")
        ElseIf hBank - zb1x < 0 And ParameterComboBox3.SelectedIndex = 3 Then
            MsgBox("Не выполняется требование h'>zb1x.", MsgBoxStyle.Exclamation, "Исходные данные")
        ElseIf hBank - zb1y < 0 And ParameterComboBox3.SelectedIndex = 3 Then
            MsgBox("Не выполняется требование h'>zb1y.", MsgBoxStyle.Exclamation, "Исходные данные")
        Else
            ' For a guyed post the IL value must fit the selected soil index: 9, 12 and 16 need 0
            ' to 0.25; 13 and 17 need above 0.25 up to 0.5; 10 needs above 0.25; 14 and 18 need
            ' above 0.5. A mismatch jumps to label 533, and other indices pass unchecked.
            If OptionCheckBox2.Checked And OptionCheckBox2.Visible Then
                tmp = Val(TextBox32.Text)
                If PrimaryComboBox.SelectedIndex = 9 And (tmp < 0 Or tmp > 0.25) Then GoTo 533
                If PrimaryComboBox.SelectedIndex = 10 And tmp <= 0.25 Then GoTo 533
                If PrimaryComboBox.SelectedIndex = 12 And (tmp < 0 Or tmp > 0.25) Then GoTo 533
                If PrimaryComboBox.SelectedIndex = 13 And (tmp <= 0.25 Or tmp > 0.5) Then GoTo 533
                If PrimaryComboBox.SelectedIndex = 14 And tmp <= 0.5 Then GoTo 533
                If PrimaryComboBox.SelectedIndex = 16 And (tmp < 0 Or tmp > 0.25) Then GoTo 533
                If PrimaryComboBox.SelectedIndex = 17 And (tmp <= 0.25 Or tmp > 0.5) Then GoTo 533
                If PrimaryComboBox.SelectedIndex = 18 And tmp <= 0.5 Then GoTo 533
                GoTo 54
533:
                MsgBox("Значение показателя IL не соответствует выбранному типу грунта.", MsgBoxStyle.Exclamation, "Исходные данные")
                GoTo 444
            End If
54:
            ' A guyed post is checked for vertical bearing only, so every load row must have F > 0
            ' and no positive Mx, My, Qx or Qy.
            If OptionCheckBox2.Checked And OptionCheckBox2.Visible Then
                For idx = 0 To ItemsGrid.RowCount - 2
                    If ItemsGrid(0, idx).Value = Nothing Then
                        fLoad = 0
                    Else
                        txt = ItemsGrid(0, idx).Value.ToString()
                        txt = Replace(txt, ",", ".")
                        fLoad = Val(txt)
                    End If
                    If ItemsGrid(1, idx).Value = Nothing Then
                        mxLoad = 0
                    Else
                        txt = ItemsGrid(1, idx).Value.ToString()
                        txt = Replace(txt, ",", ".")
                        mxLoad = Val(txt)
                    End If
                    If ItemsGrid(2, idx).Value = Nothing Then
                        qx = 0
                    Else
                        txt = ItemsGrid(2, idx).Value.ToString()
                        txt = Replace(txt, ",", ".")
                        qx = Val(txt)
                    End If
                    If ItemsGrid(3, idx).Value = Nothing Then
                        myLoad = 0
                    Else
                        txt = ItemsGrid(3, idx).Value.ToString()
                        txt = Replace(txt, ",", ".")
                        myLoad = Val(txt)
                    End If
                    If ItemsGrid(4, idx).Value = Nothing Then
                        qy = 0
                    Else
                        txt = ItemsGrid(4, idx).Value.ToString()
                        txt = Replace(txt, ",", ".")
                        qy = Val(txt)
                    End If
                    If fLoad <= 0 Then
                        MsgBox("Для опор с оттяжками и стоек порталов с внутренними связями значение нагрузки F должно быть положительным.", MsgBoxStyle.Exclamation, "Исходные данные")
                        GoTo 444
                    End If
                    If mxLoad > 0 Or myLoad > 0 Or qx > 0 Or qy > 0 Then
                        MsgBox("Для опор с оттяжками и стоек порталов с внутренними связями значение нагрузок, за исключением нагрузки F, должно быть нулевым.", MsgBoxStyle.Exclamation, "Исходные данные")
                        GoTo 444
                    End If
                Next
            End If
            If dMm > 500.001 And (Module1.dsyss <> Val(Module1.sys99) And Module1.dsyss + 1 <> Val(Module1.sys99) And Module1.dsyss - 1 <> Val(Module1.sys99)) Then
                GoTo 46
            End If
            ' One pass per load combination. yc1 goes back to 1 each time, so a reduction found
            ' for one row does not carry into the next.
            For idx = 0 To ItemsGrid.RowCount - 2
                yc1 = 1
                If ItemsGrid(0, idx).Value = Nothing Then
                    fLoad = 0
                Else
                    txt = ItemsGrid(0, idx).Value.ToString()
                    txt = Replace(txt, ",", ".")
                    fLoad = Val(txt)
                End If
                If ItemsGrid(1, idx).Value = Nothing Then
                    mxLoad = 0
                Else
                    txt = ItemsGrid(1, idx).Value.ToString()
                    txt = Replace(txt, ",", ".")
                    mxLoad = Val(txt)
                End If
                If ItemsGrid(2, idx).Value = Nothing Then
                    qx = 0
                Else
                    txt = ItemsGrid(2, idx).Value.ToString()
                    txt = Replace(txt, ",", ".")
                    qx = Val(txt)
                End If
                If ItemsGrid(3, idx).Value = Nothing Then
                    myLoad = 0
                Else
                    txt = ItemsGrid(3, idx).Value.ToString()
                    txt = Replace(txt, ",", ".")
                    myLoad = Val(txt)
                End If
                If ItemsGrid(4, idx).Value = Nothing Then
                    qy = 0
                Else
                    txt = ItemsGrid(4, idx).Value.ToString()
                    txt = Replace(txt, ",", ".")
                    qy = Val(txt)
                End If
                ' Every check in this row block ends the whole loop with Exit For, not only the
                ' current row. Ratios and report text from rows already checked remain.
                If OptionCheckBox2.Checked And OptionCheckBox2.Visible Then
                    If fLoad = 0 Then
                        MsgBox("В таблице строка номер " & Str(idx + 1) & " не задана нагрузка F.", MsgBoxStyle.Exclamation, "Нагрузки")
                        Exit For
                    End If
                Else
                    If fLoad < 0 Then
                        MsgBox("В таблице строка номер " & Str(idx + 1) & " задана выдергивающая вертикальная сила.", MsgBoxStyle.Exclamation, "Нагрузки")
                        Exit For
                    End If
                    If fLoad = 0 And mxLoad = 0 And qx = 0 And myLoad = 0 And qy = 0 Then
                        MsgBox("В таблице строка номер " & Str(idx + 1) & " не заданы нагрузки.", MsgBoxStyle.Exclamation, "Нагрузки")
                        Exit For
                    End If
                    If fLoad = 0 Then
                        MsgBox("В таблице строка номер " & Str(idx + 1) & " не задана нагрузка F.", MsgBoxStyle.Exclamation, "Нагрузки")
                        Exit For
                    End If
                    ' Mx and Qx must be given together, and so must My and Qy, and the x pair is
                    ' required. After these checks qx and mxLoad are nonzero, so the later
                    ' division by Qx has a nonzero divisor, and qy is nonzero whenever the y pass
                    ' runs.
                    If mxLoad <> 0 And qx = 0 Then
                        MsgBox("В таблице строка номер " & Str(idx + 1) & " не задана нагрузка Qx.", MsgBoxStyle.Exclamation, "Нагрузки")
                        Exit For
                    End If
                    If mxLoad = 0 And qx <> 0 Then
                        MsgBox("В таблице строка номер " & Str(idx + 1) & " не задана нагрузка Mx.", MsgBoxStyle.Exclamation, "Нагрузки")
                        Exit For
                    End If
                    If myLoad <> 0 And qy = 0 Then
                        MsgBox("В таблице строка номер " & Str(idx + 1) & " не задана нагрузка Qy.", MsgBoxStyle.Exclamation, "Нагрузки")
                        Exit For
                    End If
                    If myLoad = 0 And qy <> 0 Then
                        MsgBox("В таблице строка номер " & Str(idx + 1) & " не задана нагрузка My.", MsgBoxStyle.Exclamation, "Нагрузки")
                        Exit For
                    End If
                    If mxLoad = 0 And qx = 0 Then
                        MsgBox("В таблице строка номер " & Str(idx + 1) & " не заданы нагрузки Qx и Mx.", MsgBoxStyle.Exclamation, "Нагрузки")
                        Exit For
                    End If
                End If
                ' Signs are dropped, because only the magnitudes enter the checks.
                mxLoad = Abs(mxLoad)
                myLoad = Abs(myLoad)
                qx = Abs(qx)
                qy = Abs(qy)
                ' "pic2" is placed only in the first combination and not for a guyed post. The
                ' paste step below replaces it with the PictureBoxOne image.
                If OptionCheckBox.Checked Then
                    rep = rep & "+++Расчет на сочетание нагрузок №" & Format(idx + 1, "0") & "+++" & nl
                    If idx = 0 Then
                        If OptionCheckBox2.Checked And OptionCheckBox2.Visible And fLoad > 0 Then
                        Else
                            rep = rep & nl & "pic2" & nl & nl & "Рисунок 2. Схема к расчету" & nl & nl
                        End If
                    End If
                    rep = rep & "Нагрузки:" & nl
                    rep = rep & "F = " & Format(fLoad, "0.0##") & unitF & nl
                    rep = rep & "Mx = " & Format(mxLoad, "0.0##") & unitM & nl
                    rep = rep & "My = " & Format(myLoad, "0.0##") & unitM & nl
                    rep = rep & "Qx = " & Format(qx, "0.0##") & unitF & nl
                    rep = rep & "Qy = " & Format(qy, "0.0##") & unitF & nl
                    rep = rep & "Нарузки Mx и Qx действуют в одной плоскости" & nl
                    rep = rep & "Нарузки My и Qy действуют в одной плоскости" & nl & nl
                End If
                ' Taking 0.3 m off the top of the embedment moves the shear down by 0.3 m, so the
                ' moment grows by 0.3·Q. Example: Mx = 10 and Qx = 4 give 10 + 1.2 = 11.2.
                If topH > 300 Then
                    mxLoad = mxLoad + 0.3 * qx
                    myLoad = myLoad + 0.3 * qy
                End If
                If OptionCheckBox.Checked Then
                    If topH > 300 Then
                        rep = rep & "При толщине почвенно-растительного слоя более 300 пересчитываем значение Mx и My:" & Format(Val(TextBoxFour.Text), "0") & " мм" & nl
                        rep = rep & "Учет уменьшения длины заделки на 300мм: Mx = Mx+0.3*Qx = " & Format(mxLoad, "0.0##") & unitM & nl
                        rep = rep & "Учет уменьшения длины заделки на 300мм: My = My+0.3*Qy = " & Format(myLoad, "0.0##") & unitM & nl
                    End If
                End If
                ' Guyed post: the vertical check F ≤ Yc·R·A/Yg with Yc = 1 and Yg = 1.3. F is
                ' greater than 0 here because of the earlier row check.
                If OptionCheckBox2.Checked And OptionCheckBox2.Visible And fLoad > 0 Then
                    If OptionCheckBox.Checked Then
                        rep = rep & "Выполняем расчет основания как для стоечной опоры с оттяжками или стойки порталов с внутренними связями на вдавливание" & nl
                        rep = rep & "Принимаем значение коэффициента условий работы Yc = 1" & nl
                        rep = rep & "Принимаем значение коэффициента надежности по грунту Yg = 1.3" & nl
                    End If
                    ' R is chosen in kPa by soil combo index. For indices above 10 it is
                    ' interpolated linearly on IL between points spaced 0.1 apart (0.15 for the
                    ' last span), with indices 11 and 15 taking IL = 0. Example: IL 0.15 gives
                    ' 4700 - 1100·0.5 = 4150.
                    If PrimaryComboBox.SelectedIndex <= 1 Then
                        resist = 5200
                    End If
                    If PrimaryComboBox.SelectedIndex = 2 Or PrimaryComboBox.SelectedIndex = 3 Then
                        resist = 3900
                    End If
                    If PrimaryComboBox.SelectedIndex = 4 Or PrimaryComboBox.SelectedIndex = 5 Then
                        resist = 2050
                    End If
                    If PrimaryComboBox.SelectedIndex = 6 Or PrimaryComboBox.SelectedIndex = 7 Then
                        resist = 1300
                    End If
                    If PrimaryComboBox.SelectedIndex = 8 Then
                        resist = 2050
                    End If
                    If PrimaryComboBox.SelectedIndex = 9 And Val(TextBox32.Text) = 0 Then
                        resist = 2050
                    End If
                    If PrimaryComboBox.SelectedIndex = 9 And Val(TextBox32.Text) > 0 Then
                        resist = 800
                    End If
                    If PrimaryComboBox.SelectedIndex = 10 And Val(TextBox32.Text) <= 1 Then
                        resist = 800
                    End If
                    If PrimaryComboBox.SelectedIndex = 10 And Val(TextBox32.Text) > 1 Then
                        resist = 0
                    End If
                    If PrimaryComboBox.SelectedIndex > 10 Then
                        tmp = Val(TextBox32.Text)
                        If PrimaryComboBox.SelectedIndex = 11 Or PrimaryComboBox.SelectedIndex = 15 Then
                            tmp = 0
                        End If
                        If tmp <= 0 Then
                            resist = 5850
                        ElseIf tmp > 0 And tmp <= 0.1 Then
                            resist = 5850 - 1150 * (tmp - 0) / 0.1
                        ElseIf tmp > 0.1 And tmp <= 0.2 Then
                            resist = 4700 - 1100 * (tmp - 0.1) / 0.1
                        ElseIf tmp > 0.2 And tmp <= 0.3 Then
                            resist = 3600 - 1300 * (tmp - 0.2) / 0.1
                        ElseIf tmp > 0.3 And tmp <= 0.4 Then
                            resist = 2300 - 700 * (tmp - 0.3) / 0.1
                        ElseIf tmp > 0.4 And tmp <= 0.5 Then
                            resist = 1600 - 300 * (tmp - 0.4) / 0.1
                        ElseIf tmp > 0.5 And tmp <= 0.6 Then
                            resist = 1300 - 500 * (tmp - 0.5) / 0.1
                        ElseIf tmp > 0.6 And tmp <= 0.75 Then
                            resist = 800 - 400 * (tmp - 0.6) / 0.15
                        ElseIf tmp > 0.75 Then
                            resist = 0
                        End If
                    End If
53:
                    ' The foot area is bx·by for a rectangular section (RadioButtonFive) and
                    ' π·bx²/4 otherwise. Both sizes are in metres, so A is in m².
                    If RadioButtonFive.Checked Then
                        aCoef = bxSize * bySize
                    Else
                        aCoef = PI * bxSize ^ 2 / 4
                    End If
                    If OptionCheckBox.Checked Then
                        rep = rep & "Для заданного типа грунта принимаем расчетное сопротивление" & nl
                        rep = rep & "грунта основания под подошвой стоечной опоры по таблице 7.3 СП22.13330.2016" & nl
                        rep = rep & "R = " & Format(resist / kUnit, fmt) & unitS & nl
                        rep = rep & "Площадь подошвы стойки A = " & Format(aCoef, fmt) & " м2" & nl
                    End If
                    ' Utilisation ratio: F converted by kUnit, divided by R·A/1.3. Example: F =
                    ' 100 kN, R = 2050, A = 0.16 m² gives a capacity of 252.3 kN and a ratio of
                    ' 0.396.
                    tmp = fLoad
                    tmp = tmp * kUnit / (1 * resist * aCoef / 1.3)
                    TextBox1.Text = Format(tmp, "0.0###")
                    ' The colour bands are green up to 0.8, yellow up to 0.9, orange up to 1 and
                    ' red above 1. The rotation ratio later uses the same bands.
                    If tmp <= 1 Then
                        If tmp <= 0.8 Then
                            TextBox1.BackColor = Color.LightGreen
                        End If
                        If tmp > 0.8 And tmp <= 0.9 Then
                            TextBox1.BackColor = Color.Yellow
                        End If
                        If tmp > 0.9 Then
                            TextBox1.BackColor = Color.Orange
                        End If
                    Else
                        TextBox1.BackColor = Color.Red
                    End If
                    If OptionCheckBox.Checked Then
                        rep = rep & "Проверяем выполнение требований условия 7.6 СП22.13330.2016:" & nl
                        rep = rep & "F<=Yc*R*A/Yg" & nl
                        rep = rep & Format(fLoad, fmt) & unitF & " <= 1*" & Format(resist / kUnit, fmt) & "*" & Format(aCoef, fmt) & "/1.3" & nl
                        rep = rep & Format(fLoad, fmt) & unitF & " <=" & Format(1 * resist * aCoef / 1.3 / kUnit, fmt) & unitF & nl
                        If tmp <= 1 Then
                            rep = rep & "+++Условие выполняется+++" & nl
                        Else
                            rep = rep & "---Условие не выполняется---" & nl
                        End If
                    End If
                Else
                    ' With both moments nonzero and unequal, Yc1 depends on the smaller-to-larger
                    ' ratio. Each later test narrows the earlier one: up to 1 gives 0.71, up to
                    ' 0.6 gives 0.73, up to 0.4 gives 0.77, up to 0.2 gives 0.86. Example: Mx =
                    ' 10, My = 3 gives ratio 0.3 and Yc1 = 0.77.
                    If mxLoad <> 0 And myLoad <> 0 And mxLoad <> myLoad Then
                        tmp = mxLoad
                        tmp2 = myLoad
                        txt = "My/Mx"
                        If myLoad > mxLoad Then
                            tmp = myLoad
                            tmp2 = mxLoad
                            txt = "Mx/My"
                        End If
                        tmp = tmp2 / tmp
                        If tmp <= 1 Then
                            yc1 = 0.71
                        End If
                        If tmp <= 0.8 Then
                            yc1 = 0.71
                        End If
                        If tmp <= 0.6 Then
                            yc1 = 0.73
                        End If
                        If tmp <= 0.4 Then
                            yc1 = 0.77
                        End If
                        If tmp <= 0.2 Then
                            yc1 = 0.86
                        End If
                        If OptionCheckBox.Checked Then
                            rep = rep & "Отношение " & txt & " = " & Format(tmp, "0.0##") & nl
                            rep = rep & "Принимаем значение коэффициента условий работы Yc1 = " & Format(yc1, "0.0##") & nl
                        End If
                    Else
                        ' Equal moments or a zero moment leave Yc1 at 1, the value set at the
                        ' start of the row, and the report says which case applied.
                        If OptionCheckBox.Checked Then
                            If mxLoad = myLoad Then
                                rep = rep & "При Mx = My принимаем значение коэффициента условий работы Yc1 = 1" & nl
                            ElseIf mxLoad = 0 Then
                                rep = rep & "При Mx = 0 принимаем значение коэффициента условий работы Yc1 = 1" & nl
                            ElseIf myLoad = 0 Then
                                rep = rep & "При My = 0 принимаем значение коэффициента условий работы Yc1 = 1" & nl
                            End If
                        End If
6:
                    End If
                    If OptionCheckBox.Checked Then
                        rep = rep & "По таблице 7.2 значение коэффициента условий работы закрепления Yc2 = " & Format(yc2, fmt) & nl
                        rep = rep & "Для заданного типа опоры принимаем коэффициент надежности Yn = " & Format(yn, fmt) & nl
                    End If
                    If OptionCheckBox.Checked Then
                        rep = rep & "Значение коэффициента трения грунта по бетону f = " & Format(fFric, fmt) & nl & nl
                    End If
                    ' ω = 1 - 0.03·CI with CI in t/m², obtained as CI·kSoil/9.80665. Example: CI =
                    ' 20 kPa with kSoil = 1 gives 2.04 t/m² and ω = 0.939.
                    omega = 1 - 0.03 * kSoil * cI / 9.80665
                    If OptionCheckBox.Checked Then
                        rep = rep & "Коэффициент формы эпюры давления грунта на стойку:" & nl
                        rep = rep & "w = 1-0.03*CI = " & Format(omega, "0.0##") & nl
                        rep = rep & "где CI = " & Format(kSoil * cI / 9.80665, fmt) & " т/м2" & nl
                    End If
                    ' The shear angle Ш is in radians: arctan(tan ФI + CI/100), with CI in kPa.
                    ' Example: ФI = 30° and CI = 10 kPa give arctan(0.577 + 0.1) = 34.1°.
                    psi = Tan(fiI * PI / 180) + cI * kSoil / 100
                    psi = Atan(psi)
                    If OptionCheckBox.Checked Then
                        rep = rep & "Расчётное значение угла сдвига грунта:" & nl
                        rep = rep & "Ш = arctg(tg(ФII) + CII/100кПа) = arctg(tg(" & Format(fiI, "0.0##") & ") + " & Format(cI, "0.0##") & "/100кПа) = " & Format(psi * 180 / PI, fmt) & " (градусы)" & nl
                    End If
                    ' Cal uses Ш/3 only for a round section whose TextBoxSix size is exactly 800;
                    ' every other section uses Ш/5.
                    If RadioButtonSix.Checked And Val(TextBoxSix.Text) = 800 Then
                        cal = 2 * Tan(psi / 3) / (3 * Tan(PI / 4 - psi / 2))
                        If OptionCheckBox.Checked Then
                            rep = rep & "Cal = 2*tg(Ш/3)/[3*tg(45-Ш/2)]" & nl
                            rep = rep & "Cal = 2*tg(" & Format(psi * 180 / PI, fmt) & "/3)/[3*tg(45-" & Format(psi * 180 / PI, fmt) & "/2)] = " & Format(cal, fmt) & nl
                        End If
                    Else
                        cal = 2 * Tan(psi / 5) / (3 * Tan(PI / 4 - psi / 2))
                        If OptionCheckBox.Checked Then
                            rep = rep & "Cal = 2*tg(Ш/5)/[3*tg(45-Ш/2)]" & nl
                            rep = rep & "Cal = 2*tg(" & Format(psi * 180 / PI, fmt) & "/5)/[3*tg(45-" & Format(psi * 180 / PI, fmt) & "/2)] = " & Format(cal, fmt) & nl
                        End If
                    End If
                    ' sel is used again here as the direction index: 0 for Mx and Qx with width
                    ' bx, 1 for My and Qy with width by. The y pass is skipped when Qy is 0; the x
                    ' pass always runs, because the row checks require Qx.
                    For sel = 0 To 1
                        If qy = 0 And sel = 1 Then
                        Else
                            If OptionCheckBox.Checked Then
                                If sel = 0 Then
                                    rep = rep & nl & "+++Выполняем расчет несущей способности (устойчивости) основания на нагрузки Mx и Qx+++" & nl & nl
                                End If
                                If sel = 1 Then
                                    rep = rep & nl & "+++Выполняем расчет несущей способности (устойчивости) основания на нагрузки My и Qy+++" & nl & nl
                                End If
                            End If
                            If sel = 0 Then
                                blp = bxSize
                            Else
                                blp = bySize
                            End If
                            ' Example: Cal = 0.2, d = 2.0 m and bl' = 0.4 m give Kal = 1 +
                            ' 0.2·2/0.4 = 2, so the design width bl = 0.8 m.
                            kal = 1 + cal * dM / blp
                            If OptionCheckBox.Checked Then
                                If sel = 0 Then
                                    rep = rep & "Принимаем bl' = bx" & nl
                                End If
                                If sel = 1 Then
                                    rep = rep & "Принимаем bl' = by" & nl
                                End If
                                rep = rep & "Kal = 1+Cal*d/bl' = "
                                rep = rep & "1+" & Format(cal, fmt) & "*" & Format(dM, fmt) & "/" & Format(blp, fmt) & " = " & Format(kal, fmt) & nl
                            End If
                            bl = blp * kal
                            If OptionCheckBox.Checked Then
                                rep = rep & "Расчетная ширина стойки:" & nl
                                rep = rep & "bl = bl'*Kal = "
                                rep = rep & Format(blp, fmt) & "*" & Format(kal, fmt) & " = " & Format(bl, fmt) & " м" & nl
                            End If
                            ' The passive pressure at depth d is GфI = YI·d·tan²(45 + ФI/2), and
                            ' Fp is its triangular resultant over width bl. Example: YI = 18, d =
                            ' 2, ФI = 30 gives tan²60 = 3, so GфI = 108 kPa and Fp = 108·0.8·2/2 =
                            ' 86.4 kN.
                            gPhiI = gammaI * kSoil * dM * Tan((45 + fiI / 2) * PI / 180) ^ 2
                            If OptionCheckBox.Checked Then
                                rep = rep & "GфI = YI*d*(tg(45+ФI/2))^2" & nl
                                rep = rep & "GфI = " & Format(gammaI, fmt) & "*" & Format(dM, fmt) & "*(tg(45+" & Format(fiI, fmt) & "/2))^2 = " & Format(gPhiI / kUnit, fmt) & unitS & nl
                            End If
                            fp = gPhiI * bl * dM / 2
                            If OptionCheckBox.Checked Then
                                rep = rep & "Пассивное давление грунта на поверхности стойки:" & nl
                                rep = rep & "Fp = GфI*bl*d/2 = "
                                rep = rep & Format(gPhiI / kUnit, fmt) & "*" & Format(bl, fmt) & "*" & Format(dM, fmt) & "/2 = " & Format(fp / kUnit, fmt) & unitF & nl
                            End If
                            ' The cohesion part is GcI = 2·CI·tan(45 + ФI/2), and n is its ratio
                            ' to GфI. Example: CI = 10 and ФI = 30 give 34.64 kPa and n =
                            ' 34.64/108 = 0.32.
                            gcI = 2 * cI * kSoil * Tan((45 + fiI / 2) * PI / 180)
                            If OptionCheckBox.Checked Then
                                rep = rep & "GcI = 2*CI*tg(45+ФI/2)" & nl
                                rep = rep & "GcI = 2*" & Format(cI, fmt) & " *tg(45+" & Format(fiI, fmt) & "/2) = " & Format(gcI / kUnit, fmt) & unitS & nl
                            End If
                            nCoef = gcI / gPhiI
                            If OptionCheckBox.Checked Then
                                rep = rep & "Коэффициент n = GcI/GфI = "
                                rep = rep & Format(gcI / kUnit, fmt) & "/" & Format(gPhiI / kUnit, fmt) & " = " & Format(nCoef, fmt) & nl
                            End If
                            ' fd uses the uncorrected width bl', not bl. Example: f = 0.3, bl' =
                            ' 0.4 and d = 2 give fd = 0.03.
                            fd = fFric * blp / 2 / dM
                            If OptionCheckBox.Checked Then
                                rep = rep & "Коэффициент fd = f*bl'/2/d = "
                                rep = rep & Format(fFric, fmt) & "*" & Format(blp, fmt) & "/2/" & Format(dM, fmt) & " = " & Format(fd, fmt) & nl
                            End If
                            ' Beam variants 1, 2 and 3 all have an upper beam. Its depth, height,
                            ' length and width are taken from the x set or the y set according to
                            ' the pass.
                            If ParameterComboBox3.SelectedIndex <= 3 And ParameterComboBox3.SelectedIndex <> 0 Then
                                If sel = 0 Then
                                    zBeam1 = zb1x
                                    bBeam1 = bb1x
                                    lBeam1 = lb1x
                                    tBeam1 = tb1x
                                Else
                                    zBeam1 = zb1y
                                    bBeam1 = bb1y
                                    lBeam1 = lb1y
                                    tBeam1 = tb1y
                                End If
                                If sel = 0 And OptionCheckBox.Checked Then
                                    rep = rep & "Принимаем Zb1 = Zb1x, Bb1 = Bb1x, Lb1 = Lb1x, Tb1 = Tb1x" & nl
                                End If
                                If sel = 1 And OptionCheckBox.Checked Then
                                    rep = rep & "Принимаем Zb1 = Zb1y, Bb1 = Bb1y, Lb1 = Lb1y, Tb1 = Tb1y" & nl
                                End If
                                yd1 = (blp / 2 + tBeam1) * fFric / dM
                                If OptionCheckBox.Checked Then
                                    rep = rep & "Коэффициент Yd1 = (bl'/2+Tb1)*f/d" & nl
                                    rep = rep & "Yd1 = (" & Format(blp, fmt) & "/2+" & Format(tBeam1, fmt) & ")*" & Format(fFric, fmt) & "/" & Format(dM, fmt) & " = " & Format(yd1, fmt) & nl
                                End If
                                ' Soil pressure at the upper beam's depth Zb1, with the same tan²
                                ' factor as GфI.
                                gPhi1 = zBeam1 * gammaI * kSoil * Tan((45 + fiI / 2) * PI / 180) ^ 2
                                If OptionCheckBox.Checked Then
                                    rep = rep & "Давление на верхний ригель от веса грунта:" & nl
                                    rep = rep & "Gф1 = Zb1*YI*(tg(45+ФI/2))^2 = " & Format(zBeam1, fmt) & "*" & Format(gammaI, fmt) & "*(tg(45+" & Format(fiI, fmt) & "/2))^2 = " & Format(gPhi1 / kUnit, fmt) & unitS & nl
                                End If
                                ' For a round section Fb1 leaves Yc1 out, because the final check
                                ' applies Yc1 to the whole capacity. A rectangular section applies
                                ' Yc1 inside Fb1 instead. Only the length beyond the post width
                                ' counts, scaled by (1 + 0.3/Lb1). Example: Lb1 = 1.5, bl' = 0.4,
                                ' Bb1 = 0.3 gives 1.1·0.3·(GcI + Gф1)·1.2.
                                If RadioButtonSix.Checked Then
                                    fb1 = (lBeam1 - blp) * bBeam1 * (gcI + gPhi1) * (1 + 0.3 / lBeam1)
                                    If OptionCheckBox.Checked Then
                                        rep = rep & "Сила от общего давление грунта на верхний ригель:" & nl
                                        rep = rep & "Fb1 = (Lb1-bl')*Bb1*(GcI+Gф1)*(1+0.3/Lb1)" & nl
                                        rep = rep & "Fb1 = (" & Format(lBeam1, fmt) & "-" & Format(blp, fmt) & ")*" & Format(bBeam1, fmt) & "*(" & Format(gcI / kUnit, fmt) & "+" & Format(gPhi1 / kUnit, fmt) & ")*(1+0.3/" & Format(lBeam1, fmt) & ") = " & Format(fb1 / kUnit, fmt) & unitF & nl
                                    End If
                                Else
                                    fb1 = (lBeam1 - blp) * bBeam1 * (gcI + gPhi1) * yc1 * (1 + 0.3 / lBeam1)
                                    If OptionCheckBox.Checked Then
                                        rep = rep & "Сила от общего давление грунта на верхний ригель:" & nl
                                        rep = rep & "Fb1 = (Lb1-bl')*Bb1*(GcI+Gф1)*Yc1*(1+0.3/Lb1)" & nl
                                        rep = rep & "Fb1 = (" & Format(lBeam1, fmt) & "-" & Format(blp, fmt) & ")*" & Format(bBeam1, fmt) & "*(" & Format(gcI / kUnit, fmt) & "+" & Format(gPhi1 / kUnit, fmt) & ")*" & Format(yc1, fmt) & "*(1+0.3/" & Format(lBeam1, fmt) & ") = " & Format(fb1 / kUnit, fmt) & unitF & nl
                                    End If
                                End If
                            End If
                            ' Lower beam (variant 2): Zb2 is measured up from the foot, so its
                            ' soil pressure is taken at depth d - Zb2.
                            If ParameterComboBox3.SelectedIndex = 2 Then
                                If sel = 0 Then
                                    zBeam2 = zb2x
                                    bBeam2 = bb2x
                                    lBeam2 = lb2x
                                    tBeam2 = tb2x
                                Else
                                    zBeam2 = zb2y
                                    bBeam2 = bb2y
                                    lBeam2 = lb2y
                                    tBeam2 = tb2y
                                End If
                                If sel = 0 Then
                                    rep = rep & "Принимаем Zb2 = Zb2x, Bb2 = Bb2x, Lb2 = Lb2x, Tb2 = Tb2x" & nl
                                End If
                                If sel = 1 Then
                                    rep = rep & "Принимаем Zb2 = Zb2y, Bb2 = Bb2y, Lb2 = Lb2y, Tb2 = Tb2y" & nl
                                End If
                                yd2 = (blp / 2 + tBeam2) * fFric / dM
                                If OptionCheckBox.Checked Then
                                    rep = rep & "Коэффициент Yd2 = (bl'/2+Tb2)*f/d" & nl
                                    rep = rep & "Yd2 = (" & Format(blp, fmt) & "/2+" & Format(tBeam2, fmt) & ")*" & Format(fFric, fmt) & "/" & Format(dM, fmt) & " = " & Format(yd2, fmt) & nl
                                End If
                                gPhi2 = (dM - zBeam2) * gammaI * kSoil * Tan((45 + fiI / 2) * PI / 180) ^ 2
                                If OptionCheckBox.Checked Then
                                    rep = rep & "Давление на нижний ригель от веса грунта:" & nl
                                    rep = rep & "Gф2 = (d-Zb2)*YI*(tg(45+ФI/2))^2 = (" & Format(dM, fmt) & "-" & Format(zBeam2, fmt) & ")*" & Format(gammaI, fmt) & "*(tg(45+" & Format(fiI, fmt) & "/2))^2 = " & Format(gPhi2 / kUnit, fmt) & unitS & nl
                                End If
                                If RadioButtonSix.Checked Then
                                    fb2 = (lBeam2 - blp) * bBeam2 * (gcI + gPhi2) * (1 + 0.3 / lBeam2)
                                    If OptionCheckBox.Checked Then
                                        rep = rep & "Сила от общего давление грунта на нижний ригель:" & nl
                                        rep = rep & "Fb2 = (Lb2-bl')*Bb2*(GcI+Gф2)*(1+0.3/Lb2)" & nl
                                        rep = rep & "Fb2 = (" & Format(lBeam2, fmt) & "-" & Format(blp, fmt) & ")*" & Format(bBeam2, fmt) & "*(" & Format(gcI / kUnit, fmt) & "+" & Format(gPhi2 / kUnit, fmt) & ")*(1+0.3/" & Format(lBeam2, fmt) & ") = " & Format(fb2 / kUnit, fmt) & unitF & nl
                                    End If
                                Else
                                    fb2 = (lBeam2 - blp) * bBeam2 * (gcI + gPhi2) * yc1 * (1 + 0.3 / lBeam2)
                                    If OptionCheckBox.Checked Then
                                        rep = rep & "Сила от общего давление грунта на нижний ригель:" & nl
                                        rep = rep & "Fb2 = (Lb2-bl')*Bb2*(GcI+Gф2)*Yc1*(1+0.3/Lb2)" & nl
                                        rep = rep & "Fb2 = (" & Format(lBeam2, fmt) & "-" & Format(blp, fmt) & ")*" & Format(bBeam2, fmt) & "*(" & Format(gcI / kUnit, fmt) & "+" & Format(gPhi2 / kUnit, fmt) & ")*" & Format(yc1, fmt) & "*(1+0.3/" & Format(lBeam2, fmt) & ") = " & Format(fb2 / kUnit, fmt) & unitF & nl
                                    End If
                                End If
                            End If
                            ' Banquette variant: Gф1 is replaced by the banquette soil's pressure
                            ' over the height h' - Zb1, and Fb1 uses the full beam length with no
                            ' 0.3/L term. Yd1 and Zb1 from the upper-beam block still apply.
                            If ParameterComboBox3.SelectedIndex = 3 Then
                                gPhi1 = (hBank - zBeam1) * gammaBank * kSoil * Tan((45 + fiBank / 2) * PI / 180) ^ 2
                                If OptionCheckBox.Checked Then
                                    rep = rep & "Давление на ригель от веса грунта:" & nl
                                    rep = rep & "Gф1 = (nh'-Zb1)*YI'*(tg(45+ФI'/2))^2 = (" & Format(hBank, fmt) & "-" & Format(zBeam1, fmt) & ")*" & Format(gammaBank, fmt) & "*(tg(45+" & Format(fiBank, fmt) & "/2))^2 = " & Format(gPhi1 / kUnit, fmt) & unitS & nl
                                End If
                                fb1 = lBeam1 * bBeam1 * (gcI + gPhi1)
                                If OptionCheckBox.Checked Then
                                    rep = rep & "Сила от общего давление грунта на ригель:" & nl
                                    rep = rep & "Fb1 = Lb1*Bb1*(GcI+Gф1) = " & Format(lBeam1, fmt) & "*" & Format(bBeam1, fmt) & "*(" & Format(gcI / kUnit, fmt) & "+" & Format(gPhi1 / kUnit, fmt) & ") = " & Format(fb1 / kUnit, fmt) & unitF & nl
                                End If
                            End If
                            ' fb1 and fb2 keep their values across passes and rows, so the
                            ' variants without a beam set them to 0 here. That drops the absent
                            ' beam terms from B, C and Qu.
                            If ParameterComboBox3.SelectedIndex = 0 Then
                                fb1 = 0
                                fb2 = 0
                                zBeam1 = 0
                                zBeam2 = 0
                                If OptionCheckBox.Checked Then
                                    rep = rep & "При безригельном закреплении принимаем значение общего" & nl
                                    rep = rep & "давления грунта на ригели Fb1=Fb2=Zb1=Zb2=0" & nl
                                End If
                            End If
                            If ParameterComboBox3.SelectedIndex = 1 Then
                                fb2 = 0
                                zBeam2 = 0
                                If OptionCheckBox.Checked Then
                                    rep = rep & "При одноригельном закреплении принимаем значение общего" & nl
                                    rep = rep & "давления грунта на нижний ригель Fb2=Zb2=0" & nl
                                End If
                            End If
                            If ParameterComboBox3.SelectedIndex = 3 Then
                                fb2 = 0
                                zBeam2 = 0
                                If OptionCheckBox.Checked Then
                                    rep = rep & "При закреплении с банкеткой принимаем значение общего" & nl
                                    rep = rep & "давления грунта на нижний ригель Fb2=Zb2=0" & nl
                                End If
                            End If
                            ' A = H/d, the height of the load's resultant (M/Q) relative to d.
                            ' Example: Mx = 10, Qx = 4 and d = 2 give A = 1.25.
                            If sel = 0 Then
                                aCoef = mxLoad / qx / dM
                            Else
                                aCoef = myLoad / qy / dM
                            End If
                            ' The beam forces and the friction of the vertical load are expressed
                            ' relative to Fp. fF uses F converted by kUnit, because Fp is already
                            ' in kN.
                            e1 = fb1 / fp
                            e2 = fb2 / fp
                            fFp = fFric * fLoad * kUnit / fp
                            If OptionCheckBox.Checked Then
                                If sel = 0 Then
                                    rep = rep & "Значение A = H/d = Mx/Qx/d = " & Format(mxLoad, fmt) & "/" & Format(qx, fmt) & "/" & Format(dM, fmt) & " = " & Format(aCoef, fmt) & nl
                                End If
                                If sel = 1 Then
                                    rep = rep & "Значение A = H/d = My/Qy/d = " & Format(myLoad, fmt) & "/" & Format(qy, fmt) & "/" & Format(dM, fmt) & " = " & Format(aCoef, fmt) & nl
                                End If
                                rep = rep & "Значение e1 = Fb1/Fp = " & Format(fb1 / kUnit, fmt) & "/" & Format(fp / kUnit, fmt) & " = " & Format(e1, fmt) & nl
                                rep = rep & "Значение e2 = Fb2/Fp = " & Format(fb2 / kUnit, fmt) & "/" & Format(fp / kUnit, fmt) & " = " & Format(e2, fmt) & nl
                                rep = rep & "Значение fF = f*F/Fp = " & Format(fFric, fmt) & "*" & Format(fLoad, fmt) & "/" & Format(fp / kUnit, fmt) & " = " & Format(fFp, fmt) & nl
                            End If
                            ' B and C are the coefficients of the quadratic for S. The
                            ' constants 0.5625 and 0.03125 are part of the formula as it is
                            ' written out in the report below. S is where Qu below is least:
                            ' the friction f*F*(1-S) of Qu enters C as -fF*(1+A), beside the
                            ' beam terms e1, e2.
                            bCoef = (3 * aCoef * nCoef - 0.5625) / (1.5 * (aCoef + nCoef + 1))
                            If ParameterComboBox3.SelectedIndex <> 3 Then
                                tmp = 1
                            Else
                                tmp = -1
                            End If
                            ' The sign held in tmp flips the Zb1/d term for variant 3
                            ' (banquette). C takes the arms from the load's point (A+Zb1/d) and
                            ' Qu below from the rotation centre (S-Zb1/d), so the two take
                            ' opposite signs; the "+"/"-" text of the report follows each.
                            cCoef = -((2 * nCoef + 1) * (3 * aCoef + 3 * fd + 2) - nCoef - 3 * (e1 * (aCoef + zBeam1 * tmp / dM - yd1) - e2 * (aCoef - zBeam2 / dM + yd2 + 1) - fFp * (1 + aCoef)) + 0.03125) / (6 * (aCoef + nCoef + 1))
                            ' S is the larger root of S² + B·S + C = 0, the relative depth of the
                            ' rotation centre, which then goes into Qu.
                            sDepth = -bCoef / 2 + Sqrt((bCoef / 2) ^ 2 - cCoef)
                            If OptionCheckBox.Checked Then
                                rep = rep & "Значение B = (3*A*n-0.5625)/(1.5*(A+n+1))" & nl
                                rep = rep & "B = (3*" & Format(aCoef, fmt) & "*" & Format(nCoef, fmt) & "-0.5625)/(1.5*(" & Format(aCoef, fmt) & "+" & Format(nCoef, fmt) & "+1)) = " & Format(bCoef, fmt) & nl
                                If ParameterComboBox3.SelectedIndex <> 3 Then
                                    txt = "+"
                                Else
                                    txt = "-"
                                End If
                                rep = rep & "Значение C = -({[(2*n+1)*(3*A+3*fd+2)-n]-3*[e1*(A" & txt & "Zb1/d-Yd1)-" & nl
                                rep = rep & "-e2*(A-Zb2/d+Yd2+1)-fF*(1+A)]}+0.03125)/[6*(A+n+1)]" & nl
                                rep = rep & "C = -({[(2*" & Format(nCoef, fmt) & "+1)*(3*" & Format(aCoef, fmt) & "+3*" & Format(fd, fmt) & "+2)-" & Format(nCoef, fmt) & "]-3*[" & Format(e1, fmt) & "*(" & Format(aCoef, fmt) & txt & Format(zBeam1, fmt) & "/" & Format(dM, fmt) & "-" & Format(yd1, fmt) & ")-" & nl
                                rep = rep & "-" & Format(e2, fmt) & "*(" & Format(aCoef, fmt) & "-" & Format(zBeam2, fmt) & "/" & Format(dM, fmt) & "+" & Format(yd2, fmt) & "+1)-" & Format(fFp, fmt) & "*(1+" & Format(aCoef, fmt) & ")]}+0.03125)/[6*(" & Format(aCoef, fmt) & "+" & Format(nCoef, fmt) & "+1)] = " & Format(cCoef, fmt) & nl
                                rep = rep & "Относительная глубина центра поворота:" & nl
                                rep = rep & "S = -B/2+Корень[(B/2)^2-C] = -" & Format(bCoef, fmt) & "/2+Корень[(" & Format(bCoef, fmt) & "/2)^2-" & Format(cCoef, fmt) & "] = " & Format(sDepth, fmt) & nl
                            End If
                            ' One upper beam: S is kept no higher than the beam (S ≥ Zb1/d). Two
                            ' beams: S is kept no lower than the lower beam (S ≤ 1 - Zb2/d). The
                            ' banquette variant keeps S at 0 or above.
                            If ParameterComboBox3.SelectedIndex = 1 Then
                                If fb1 <> 0 And sDepth < zBeam1 / dM Then
                                    sDepth = zBeam1 / dM
                                    If OptionCheckBox.Checked Then
                                        rep = rep & "Значение Zb1/d = " & Format(zBeam1, fmt) & "/" & Format(dM, fmt) & " = " & Format(zBeam1 / dM, fmt) & nl
                                        rep = rep & "При S<Zb1/d принимаем S=Zb1/d" & nl
                                    End If
                                End If
                            End If
                            If ParameterComboBox3.SelectedIndex = 2 Then
                                If fb2 <> 0 And sDepth > 1 - zBeam2 / dM Then
                                    sDepth = 1 - zBeam2 / dM
                                    If OptionCheckBox.Checked Then
                                        rep = rep & "Значение 1-Zb2/d = 1-" & Format(zBeam2, fmt) & "/" & Format(dM, fmt) & " = " & Format(1 - zBeam2 / dM, fmt) & nl
                                        rep = rep & "При S>1-Zb2/d принимаем S=1-Zb2/d" & nl
                                    End If
                                End If
                            End If
                            If ParameterComboBox3.SelectedIndex = 3 Then
                                If sDepth < 0 Then
                                    sDepth = 0
                                    If OptionCheckBox.Checked Then
                                        rep = rep & "При наличии банкетки и значение S<0 принимаем S=0" & nl
                                    End If
                                End If
                            End If
                            If ParameterComboBox3.SelectedIndex <> 3 Then
                                tmp = 1
                            Else
                                tmp = -1
                            End If
                            ' Qu adds ω times the stem resistance, the beam terms and the
                            ' friction, then divides by (A + S). Example with no beams, n = 0, fd
                            ' = 0 and no friction: S = 0.7 gives 2·(0.343 - 1.05 + 1)/3 = 0.195,
                            ' times Fp 86.4 is 16.88, divided by 1.95 is 8.66 kN, times ω.
                            qu = omega * (fp * (2 * (sDepth ^ 3 + 3 * nCoef * (sDepth ^ 2 - sDepth + 0.5) - 1.5 * sDepth + 1) / 3 + (2 * nCoef + 1) * fd) + fb1 * (sDepth - zBeam1 / dM * tmp + yd1) + fb2 * (1 - sDepth - zBeam2 / dM + yd2) + fFric * fLoad * kUnit * (1 - sDepth)) / (aCoef + sDepth)
                            If OptionCheckBox.Checked Then
                                If ParameterComboBox3.SelectedIndex <> 3 Then
                                    txt = "-"
                                Else
                                    txt = "+"
                                End If
                                rep = rep & "Значение предельной горизонтальной нагрузки:" & nl
                                rep = rep & "Qu = w*[Fp*{2*[S^3+3*n*(S^2-S+0.5)-1.5*S+1]/3+(2*n+1)*fd}+" & nl
                                rep = rep & "+Fb1*(S" & txt & "Zb1/d+Yd1)+Fb2*(1-S-Zb2/d+Yd2)+f*F*(1-S)]/(A+S)" & nl
                                rep = rep & "Qu = " & Format(omega, fmt) & "*[" & Format(fp / kUnit, fmt) & "*{2*[" & Format(sDepth, fmt) & "^3+3*" & Format(nCoef, fmt) & "*(" & Format(sDepth, fmt) & "^2-" & Format(sDepth, fmt) & "+0.5)-1.5*" & Format(sDepth, fmt) & "+1]/3+(2*" & Format(nCoef, fmt) & "+1)*" & Format(fd, fmt) & "}+" & nl
                                rep = rep & "+" & Format(fb1 / kUnit, fmt) & "*(" & Format(sDepth, fmt) & txt & Format(zBeam1, fmt) & "/" & Format(dM, fmt) & "+" & Format(yd1, fmt) & ")+" & Format(fb2 / kUnit, fmt) & "*(1-" & Format(sDepth, fmt) & "-" & Format(zBeam2, fmt) & "/" & Format(dM, fmt) & "+" & Format(yd2, fmt) & ")+" & Format(fFric, fmt) & "*" & Format(fLoad, fmt) & "*(1-" & Format(sDepth, fmt) & ")]/(" & Format(aCoef, fmt) & "+" & Format(sDepth, fmt) & ") = " & Format(qu / kUnit, fmt) & unitF & nl
                            End If
                            ' The ratio is Q in kN over Yc2·Qu/Yn, with Yc1 as an extra factor for
                            ' a round section. Example: Qx = 4, Yc2 = 1, Qu = 8.66, Yn = 1.2 gives
                            ' 0.554, which is green.
                            If sel = 0 Then
                                tmp = qx
                            Else
                                tmp = qy
                            End If
                            If RadioButtonSix.Checked Then
                                tmp = tmp * kUnit / (yc2 * qu * yc1 / yn)
                            Else
                                tmp = tmp * kUnit / (yc2 * qu / yn)
                            End If
                            ' Each pass overwrites TextBox1, so after the loops it shows the ratio
                            ' of the last direction of the last row checked.
                            TextBox1.Text = Format(tmp, "0.0###")
                            If tmp <= 1 Then
                                If tmp <= 0.8 Then
                                    TextBox1.BackColor = Color.LightGreen
                                End If
                                If tmp > 0.8 And tmp <= 0.9 Then
                                    TextBox1.BackColor = Color.Yellow
                                End If
                                If tmp > 0.9 Then
                                    TextBox1.BackColor = Color.Orange
                                End If
                            Else
                                TextBox1.BackColor = Color.Red
                            End If
                            If OptionCheckBox.Checked Then
                                rep = rep & "Проверяем выполнение требований условия 7.5 СП22.13330.2016:" & nl
                                If RadioButtonSix.Checked Then
                                    If sel = 0 Then
                                        rep = rep & "Qx<=Yc1*Yc2*Qu/Yn" & nl
                                        tmp2 = qx
                                    End If
                                    If sel = 1 Then
                                        rep = rep & "Qy<=Yc1*Yc2*Qu/Yn" & nl
                                        tmp2 = qy
                                    End If
                                    rep = rep & Format(tmp2, fmt) & unitF & " <= " & Format(yc1, fmt) & "*" & Format(yc2, fmt) & "*" & Format(qu / kUnit, fmt) & "/" & Format(yn, fmt) & nl
                                    rep = rep & Format(tmp2, fmt) & unitF & " <=" & Format(yc1 * yc2 * qu / yn / kUnit, fmt) & unitF & nl
                                Else
                                    If sel = 0 Then
                                        rep = rep & "Qx<=Yc2*Qu/Yn" & nl
                                        tmp2 = qx
                                    End If
                                    If sel = 1 Then
                                        rep = rep & "Qy<=Yc2*Qu/Yn" & nl
                                        tmp2 = qy
                                    End If
                                    rep = rep & Format(tmp2, fmt) & unitF & " <= " & Format(yc2, fmt) & "*" & Format(qu / kUnit, fmt) & "/" & Format(yn, fmt) & nl
                                    rep = rep & Format(tmp2, fmt) & unitF & " <=" & Format(yc2 * qu / yn / kUnit, fmt) & unitF & nl
                                End If
                                If tmp <= 1 Then
                                    rep = rep & "+++Условие выполняется+++" & nl
                                Else
                                    rep = rep & "---Условие не выполняется---" & nl
                                End If
                            End If
                            If OptionCheckBox.Checked Then
                                If sel = 0 Then
                                    rep = rep & nl & "+++Выполняем расчет значения деформации (угла поворота) на нагрузки Mx и Qx+++" & nl & nl
                                End If
                                If sel = 1 Then
                                    rep = rep & nl & "+++Выполняем расчет значения деформации (угла поворота) на нагрузки My и Qy+++" & nl & nl
                                End If
                            End If
                            ' Rotation without beams: ν comes from graf at bl/d. A negative ν is
                            ' taken to mean it cannot be found; TextBox2 then shows a red " !" and
                            ' the jump to label 31 skips to the next direction.
                            If ParameterComboBox3.SelectedIndex = 0 Then
                                nu = graf(bl / dM)
                                If OptionCheckBox.Checked Then
                                    If nu > 0 Then
                                        rep = rep & "Значение коэффициента v = " & Format(nu, fmt) & nl
                                    End If
                                    If nu < 0 Then
                                        rep = rep & "Невозможно определить значение коэффициента v" & nl
                                    End If
                                End If
                                If nu < 0 Then
                                    TextBox2.BackColor = Color.Red
                                    TextBox2.Text = " !"
                                    GoTo 31
                                End If
                                If sel = 0 Then
                                    tmp = qx
                                Else
                                    tmp = qy
                                End If
                                ' β = 0.75·Q·(6A + 3)·ν/(E·d²), with Q converted by kUnit and E by
                                ' kSoil, so β comes out in radians in the same units in both unit
                                ' settings.
                                beta = 0.75 * tmp * kUnit * (6 * aCoef + 3) * nu / (eMod * kSoil * dM ^ 2)
                                If OptionCheckBox.Checked Then
                                    If sel = 0 Then
                                        txt = "Qx"
                                    Else
                                        txt = "Qy"
                                    End If
                                    rep = rep & "Значение угла поворота B = 0.75*" & txt & "*(6*A+3)*v/E/d^2" & nl
                                    rep = rep & " B = 0.75*" & Format(tmp, fmt) & "*(6*" & Format(aCoef, fmt) & "+3)*" & Format(nu, fmt) & "/" & Format(eMod, fmt) & "/" & Format(dM, fmt) & "^2 = " & Format(beta, fmt) & " (радианы)" & nl
                                End If
                            End If
                            ' One or two beams: ν for each beam comes from graf at 3·Bb·Lb/d². The
                            ' lower beam's νb2 is 0 unless variant 2.
                            If ParameterComboBox3.SelectedIndex = 1 Or ParameterComboBox3.SelectedIndex = 2 Then
                                nuB1 = graf(3 * bBeam1 * lBeam1 / dM ^ 2)
                                If OptionCheckBox.Checked Then
                                    If nuB1 > 0 Then
                                        rep = rep & "Значение коэффициента vb1 = " & Format(nuB1, fmt) & nl
                                    End If
                                    If nuB1 < 0 Then
                                        rep = rep & "Невозможно определить значение коэффициента vb1" & nl
                                    End If
                                End If
                                If nuB1 < 0 Then
                                    TextBox2.BackColor = Color.Red
                                    TextBox2.Text = " !"
                                    GoTo 31
                                End If
                                If ParameterComboBox3.SelectedIndex = 2 Then
                                    nuB2 = graf(3 * bBeam2 * lBeam2 / dM ^ 2)
                                    If OptionCheckBox.Checked Then
                                        If nuB2 > 0 Then
                                            rep = rep & "Значение коэффициента vb2 = " & Format(nuB2, fmt) & nl
                                        End If
                                        If nuB2 < 0 Then
                                            rep = rep & "Невозможно определить значение коэффициента vb2" & nl
                                        End If
                                    End If
                                    If nuB2 < 0 Then
                                        TextBox2.BackColor = Color.Red
                                        TextBox2.Text = " !"
                                        GoTo 31
                                    End If
                                Else
                                    nuB2 = 0
                                    If OptionCheckBox.Checked Then
                                        rep = rep & "Значение коэффициента vb2 = 0" & nl
                                    End If
                                End If
                                If sel = 0 Then
                                    tmp = qx
                                Else
                                    tmp = qy
                                End If
                                ' The upper beam's coefficient is weighted by (6A + 5) and the
                                ' lower one's by (6A + 1), over the same E·d² as the beamless
                                ' case.
                                beta = 0.75 * tmp * kUnit * ((6 * aCoef + 5) * nuB1 + (6 * aCoef + 1) * nuB2) / (eMod * kSoil * dM ^ 2)
                                If OptionCheckBox.Checked Then
                                    If sel = 0 Then
                                        txt = "Qx"
                                    Else
                                        txt = "Qy"
                                    End If
                                    rep = rep & "Значение угла поворота B = 0.75*" & txt & "*[(6*A+5)*vb1+(6*A+1)*vb2]/E/d^2" & nl
                                    rep = rep & " B = 0.75*" & Format(tmp, fmt) & "*[(6*" & Format(aCoef, fmt) & "+5)*" & Format(nuB1, fmt) & "+(6*" & Format(aCoef, fmt) & "+1)*" & Format(nuB2, fmt) & "]/" & Format(eMod, fmt) & "/" & Format(dM, fmt) & "^2 = " & Format(beta, fmt) & " (радианы)" & nl
                                End If
                            End If
                            ' Banquette variant: only the upper beam's νb1 applies. The lever arm
                            ' and depth are shifted by h' before β is formed.
                            If ParameterComboBox3.SelectedIndex = 3 Then
                                nuB1 = graf(3 * bBeam1 * lBeam1 / dM ^ 2)
                                If OptionCheckBox.Checked Then
                                    If nuB1 > 0 Then
                                        rep = rep & "Значение коэффициента vb1 = " & Format(nuB1, fmt) & nl
                                    End If
                                    If nuB1 < 0 Then
                                        rep = rep & "Невозможно определить значение коэффициента vb1" & nl
                                    End If
                                End If
                                If nuB1 < 0 Then
                                    TextBox2.BackColor = Color.Red
                                    TextBox2.Text = " !"
                                    GoTo 31
                                End If
                                nuB2 = 0
                                If OptionCheckBox.Checked Then
                                    rep = rep & "Значение коэффициента vb2 = 0" & nl
                                End If
                                If sel = 0 Then
                                    tmp = mxLoad / qx
                                Else
                                    tmp = myLoad / qy
                                End If
                                ' RadioButtonTwo is the structure chosen when no layer is marked
                                ' "Нарушена". It shifts by 0.25·h'; the other structure shifts by
                                ' 0.5·h'. Example: M/Q = 2.5, h' = 1.0, d = 2 gives Hfc = 2.25,
                                ' dfc = 2.25 and Afc = 1.
                                If RadioButtonTwo.Checked Then
                                    hfc = tmp - 0.25 * hBank
                                    dfc = dM + 0.25 * hBank
                                    afc = hfc / dfc
                                    If OptionCheckBox.Checked Then
                                        If sel = 0 Then
                                            txt = "Mx/Qx"
                                            tmp = mxLoad
                                            tmp2 = qx
                                        Else
                                            txt = "My/Qy"
                                            tmp = myLoad
                                            tmp2 = qy
                                        End If
                                        rep = rep & "Значение Hfc = " & txt & "-0.25*h' = " & Format(tmp, fmt) & "/" & Format(tmp2, fmt) & "-0.25*" & Format(hBank, fmt) & " = " & Format(hfc, fmt) & " м" & nl
                                        rep = rep & "Значение dfc = d+0.25*h' = " & Format(dM, fmt) & "+0.25*" & Format(hBank, fmt) & " = " & Format(dfc, fmt) & " м" & nl
                                        rep = rep & "Значение Afc = Hfc/dfc = " & Format(hfc, fmt) & "/" & Format(dfc, fmt) & " = " & Format(afc, fmt) & nl
                                    End If
                                Else
                                    hfc = tmp - 0.5 * hBank
                                    dfc = dM + 0.5 * hBank
                                    afc = hfc / dfc
                                    If OptionCheckBox.Checked Then
                                        If sel = 0 Then
                                            txt = "Mx/Qx"
                                            tmp = mxLoad
                                            tmp2 = qx
                                        Else
                                            txt = "My/Qy"
                                            tmp = myLoad
                                            tmp2 = qy
                                        End If
                                        rep = rep & "Значение Hfc = " & txt & "-0.5*h' = " & Format(tmp, fmt) & "/" & Format(tmp2, fmt) & "-0.5*" & Format(hBank, fmt) & " = " & Format(hfc, fmt) & " м" & nl
                                        rep = rep & "Значение dfc = d+0.5*h' = " & Format(dM, fmt) & "+0.5*" & Format(hBank, fmt) & " = " & Format(dfc, fmt) & " м" & nl
                                        rep = rep & "Значение Afc = Hfc/dfc = " & Format(hfc, fmt) & "/" & Format(dfc, fmt) & " = " & Format(afc, fmt) & nl
                                    End If
                                End If
                                If sel = 0 Then
                                    tmp = qx
                                Else
                                    tmp = qy
                                End If
                                beta = 0.75 * tmp * kUnit * ((6 * afc + 5) * nuB1 + (6 * afc + 1) * nuB2) / (eMod * kSoil * dfc ^ 2)
                                If OptionCheckBox.Checked Then
                                    If sel = 0 Then
                                        txt = "Qx"
                                    Else
                                        txt = "Qy"
                                    End If
                                    rep = rep & "Значение угла поворота B = 0.75*" & txt & "*[(6*Afc+5)*vb1+(6*Afc+1)*vb2]/E/dfc^2" & nl
                                    rep = rep & " B = 0.75*" & Format(tmp, fmt) & "*[(6*" & Format(afc, fmt) & "+5)*" & Format(nuB1, fmt) & "+(6*" & Format(afc, fmt) & "+1)*" & Format(nuB2, fmt) & "]/" & Format(eMod, fmt) & "/" & Format(dfc, fmt) & "^2 = " & Format(beta, fmt) & " (радианы)" & nl
                                End If
                            End If
                            ' The rotation ratio is β over the limit typed in TextBox3, banded
                            ' with the same colours as the strength ratio.
                            tmp = beta / Val(TextBox3.Text)
                            TextBox2.Text = Format(tmp, "0.0###")
                            If tmp <= 1 Then
                                If tmp <= 0.8 Then
                                    TextBox2.BackColor = Color.LightGreen
                                End If
                                If tmp > 0.8 And tmp <= 0.9 Then
                                    TextBox2.BackColor = Color.Yellow
                                End If
                                If tmp > 0.9 Then
                                    TextBox2.BackColor = Color.Orange
                                End If
                            Else
                                TextBox2.BackColor = Color.Red
                            End If
                            If OptionCheckBox.Checked Then
                                rep = rep & "Проверяем выполнение требований пункта 7.5 СП22.13330.2016:" & nl
                                rep = rep & "B <= " & TextBox3.Text & " (радианы)" & nl
                                tmp2 = qy
                                If tmp <= 1 Then
                                    rep = rep & "+++Условие выполняется+++" & nl & nl
                                Else
                                    rep = rep & "---Условие не выполняется---" & nl & nl
                                End If
                            End If
                        End If
31:
                    Next
                End If
30:
            Next
        End If
444:
        ' Puts back the soil controls saved before averaging.
        If Module1.b_mno Then RestoreSoilControls(saved)
        ' Report display: the text goes into Form33.R1, which is reset to black regular type and
        ' has its caret moved to the start, before reds() is called and the pictures are pasted.
        If OptionCheckBox.Checked Then
            My.Forms.Form33.R1.Text = rep
            My.Forms.Form33.R1.ForeColor = Color.Black
            My.Forms.Form33.R1.SelectAll()
            My.Forms.Form33.R1.SelectionColor = Color.Black
            My.Forms.Form33.R1.SelectionFont = New Font(My.Forms.Form33.R1.SelectionFont, FontStyle.Regular)
            My.Forms.Form33.R1.SelectionStart = 1
            My.Forms.Form33.R1.SelectionLength = 0
            reds()
            ' Clipboard work runs under label 2, so a clipboard failure gives its own message
            ' instead of the calculation-error message.
            On Error GoTo 2
            My.Computer.Clipboard.Clear()
            ' The image is set again up to three more times while the clipboard shows no image. On
            ' the third retry Module1.bufer is called.
            My.Computer.Clipboard.SetImage(PictureBoxTwo.Image)
            Module1.k_bufer = 0
            While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                My.Computer.Clipboard.SetImage(PictureBoxTwo.Image)
                Module1.k_bufer = Module1.k_bufer + 1
                If Module1.k_bufer = 3 Then
                    Module1.bufer()
                End If
            End While
            On Error GoTo 1
            ' InStr counts from 1 while SelectionStart counts from 0. Selecting the four
            ' characters of "pic1" and pasting replaces the marker with the image.
            posPic = InStr(1, My.Forms.Form33.R1.Text, "pic1")
            If posPic > 0 Then
                My.Forms.Form33.R1.SelectionStart = posPic - 1
                My.Forms.Form33.R1.SelectionLength = 4
                My.Forms.Form33.R1.Paste()
                My.Computer.Clipboard.Clear()
            End If
            On Error GoTo 2
            My.Computer.Clipboard.Clear()
            ' The same retry loop loads PictureBoxOne for the "pic2" marker. That marker exists
            ' only when the first combination was reported for a post that is not guyed, and
            ' without it the paste is skipped.
            My.Computer.Clipboard.SetImage(PictureBoxOne.Image)
            Module1.k_bufer = 0
            While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                My.Computer.Clipboard.SetImage(PictureBoxOne.Image)
                Module1.k_bufer = Module1.k_bufer + 1
                If Module1.k_bufer = 3 Then
                    Module1.bufer()
                End If
            End While
            On Error GoTo 1
            posPic = InStr(1, My.Forms.Form33.R1.Text, "pic2")
            If posPic > 0 Then
                My.Forms.Form33.R1.SelectionStart = posPic - 1
                My.Forms.Form33.R1.SelectionLength = 4
                My.Forms.Form33.R1.Paste()
                My.Computer.Clipboard.Clear()
            End If
            My.Forms.Form33.R1.SelectionStart = 1
            My.Forms.Form33.R1.SelectionLength = 0
            My.Forms.Form33.Show()
            My.Forms.Form33.Activate()
            ' Module1.b_stoyka is set only after the report window has been shown.
            Module1.b_stoyka = True
        End If
3:
        ' Turns error handling off before the normal exit, so nothing after this point jumps to
        ' labels 1 or 2.
        On Error GoTo 0
        Exit Sub
1:
        MsgBox("Ошибка вычислений.", MsgBoxStyle.Critical, "Ошибка")
        ' Puts back the single-soil controls once they were saved (saved(1) is "True" or "False").
        If Module1.b_mno And saved(1) <> "" Then RestoreSoilControls(saved)
        Resume 3
2:
        ' Reached from the clipboard steps only, and it skips the rest of the pasting. The soil
        ' controls were already restored at label 444.
        MsgBox("Ошибка доступа у буферу обмена.", MsgBoxStyle.Critical, "Ошибка")
        Resume 3
    End Sub

    ''' <summary>
    ''' Puts back the single-soil controls that Button4_Click saved before layer averaging.
    ''' saved(1) holds "True" or "False" and is converted back to Boolean when assigned.
    ''' </summary>
    Private Sub RestoreSoilControls(saved() As String)
        ' Val ignores the leading space that Str put in front of the saved index.
        PrimaryComboBox.SelectedIndex = Val(saved(0))
        RadioButtonOne.Checked = saved(1)
        ' Setting RadioButtonOne to False does not check its partner, so RadioButtonTwo is checked
        ' here explicitly to leave one structure option selected.
        If Not RadioButtonOne.Checked Then
            RadioButtonTwo.Checked = True
        End If
        TextBoxOne.Text = saved(2)
        TextBoxSeven.Text = saved(3)
        TextBoxTwo.Text = saved(4)
        TextBoxEight.Text = saved(5)
        TextBoxThree.Text = saved(6)
        ParameterTextBox28.Text = saved(7)
        TextBox32.Text = saved(8)
    End Sub

End Class
