' Designs and checks the longitudinal bars of one foundation pedestal. It records the bar
' diameters or error codes in Text3(13), sspl3, sspl4, srez1 and srez2, the utilization ratios in
' nkion, nkiom and nkios, and, when iris is 4, report text. raschog_Click works through side A and
' then side B. Each side runs bending, shear, tension and bar-size selection, and then both use
' the shared eccentric-compression block at label 567, where direction and passMode choose the way
' back. A biaxial case then goes to an external module through the temp file ndm_tr_xxx, and a
' local bearing and mesh check under the plate ends the run. CompressionKg supplies the
' compressive force for these checks.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class Fund
	Inherits System.Windows.Forms.Form

    Public Sub raschog_Click()
        Dim meshCount, meshDiam, areaLocEf, barLenY, barLenX, meshSizeY, meshSizeX As Integer
        Dim barCountY, barCountX, widthY, widthX, areaLoc, areaMax, maxSizeY, maxSizeX As Integer
        Dim edgeY, edgeX, meshStep, plateY, plateX, pedWidthB, pedWidthA, timerMs As Integer
        Dim areaSel, rbsLoc, momentCapacity, slenderness, randomEccB, randomEccA, eccB, eccA As Single
        Dim forceKg, momentB, areaExcess, asReq, nComp, nTens, momentA, shearA, shearB, qpSaved, momentKgCm As Single
        Dim allowedLoad2, areaB, sigmaX, tau, sigmaMc, sigmaMt, phiSxy, muSxy, barArea, minPercent As Single
        Dim loadN, allowedLoad1, rbLoc, phiB, stepA, stepB As Single
        Dim zoneX, arLimit, erLimit, amValue, ncr, stiffness, phiL, deltaE, alphaRatio, extraMoment, modRatio As Single
        Dim momentR, etaCoef, calcLength, totalEccB, widthACm, heightACm, totalEccA, eaCandidate, eccTotal, eccE0 As Single
        Dim asArea, h0Cm, capHeightCm, momentUsed, rbtKg, rbKg, sectionModulus, ratio, diamReq As Single
        Dim as1Req, amTension, eccE, eccPrime, eccTens, nTension, asBend, shearRatio, projLen As Single
        Dim momentBTotal, shearBTotal, momentShort, fkDenom As Single
        Dim meshName, crackFlag, sep, diamText, percentMark As String
        Dim shearSuffix, momentSuffix, forceSuffix, errCode, diamCode, diamStr As String
        Dim passMode, isCurrent, answer, waitFlag, panelHidden, side, barIdx, coord As Short
        Dim concreteIdx, caseIdx, caseCount, barsA, barsB, ndmCases, okFlag, diamIdx, divisor As Short
        Dim concreteDone, direction, overDiam As Short
        Dim plainConcrete, fixedDiamFail, showReport As Boolean

        ' ind fixes the pedestal row for the whole calculation, and every Module1.f(ind, …) and
        ' _loadTable(ind, …) read below uses it.
        Dim ind As Short = PedestalIndex
        ' N своей марки: разложение нагрузок (CalculateRazValues) марки ind, а не последней подобранной
        Dim selKeep As Short = _selectedIndex
        ' _selectedIndex is restored straight after the call because later tests of _selectedIndex
        ' = ind decide whether the Form33 items, the NDM report setting and the drawing belong to
        ' the pedestal being calculated.
        _selectedIndex = ind : CalculateRazValues() : _selectedIndex = selKeep
        _verticalForce = qpdsvn
        ' szsl keeps the menu text for a1 in millimetres. It is parsed with Val wherever it is
        ' used, so a non-numeric entry reads as 0.
        szsl = ZsavoMenuItem.Text
        ' Bars per face at a spacing of at most f(60) across the width f(20) (side A) and f(73)
        ' across f(19) (side B), between corner bars a1 from the edges; nsh11/nsh12 is the spacing.
        ikoa = -Int(-(Module1.f(ind, 20) - 2 * Val(szsl)) / Module1.f(ind, 60)) + 1
        ikob = -Int(-(Module1.f(ind, 19) - 2 * Val(szsl)) / Module1.f(ind, 73)) + 1
        ' With those numbers nsh11 = 500/3 ≈ 166.7. This actual spacing stays within the limit
        ' because the bar count was rounded up.
        nsh11 = (Module1.f(ind, 20) - 2 * Val(szsl)) / (ikoa - 1)
        nsh12 = (Module1.f(ind, 19) - 2 * Val(szsl)) / (ikob - 1)
        ' overDiam is set when no listed diameter is large enough. It is not cleared before side
        ' B, so a side A result of ">40" also sends side B past its compression check and past the
        ' NDM step, straight to label 678.
        overDiam = 0
        sCommand = "svaya"
        ' nkion collects the largest utilization ratio of all checks, and -1 marks a failed size
        ' selection or a failed NDM case. The bar and concrete checks raise it only while it is
        ' non-negative. The compression checks compare without that test, so they can lift -1 to a
        ' real ratio.
        nkion = 0
        ' direction 1 is side A and 2 is side B. The shared block at label 567 and label 4 read it
        ' to decide where control goes next.
        direction = 1
        ' concreteDone becomes 1 once the compression block has run in passMode 0. After a
        ' reselection, side B tests it and goes straight back to label 567 instead of repeating
        ' its concrete-only check and result text.
        concreteDone = 0
        ' _pedestalShearRatio keeps the largest of up to four shear ratios: two per side, computed
        ' only when the side has a moment.
        _pedestalShearRatio = 0
        ' nkiom holds the ratio of the required bar area to the provided bar area. Side B only
        ' raises it, so it ends as the larger of the two sides.
        nkiom = 0
        nkia_1a = 0
        nkia_2a = 0
        nkia_1b = 0
        nkia_2b = 0
        ' iris = 4 guards nearly all report text below, either directly or through showReport.
        If iris = 4 Then
            BuildCalculationText()
        End If
        ' _capHeight is the height left after the three layer heights. At zero or below, side A
        ' ends with "h<0"; side B repeats the same subtraction, fails the same way, and the method
        ' ends at label 44 through label 678.
        _capHeight = Module1.f(ind, 3) - _layerHeight1 - _layerHeight2 - _layerHeight3
        diamStr = ""
        diamCode = ""
        errCode = ""
        ' When _loadTable(ind, 1) is positive the shear is divided by it, so 12 over a value of 3
        ' gives 4. _loadTable(ind, 4) and _loadTable(ind, 2) instead set the moments to zero.
        _shearQ = Module1.f(ind, 8)
        If _loadTable(ind, 1) > 0 Then
            _shearQ = Module1.f(ind, 8) / _loadTable(ind, 1)
        End If
        Moment = Module1.f(ind, 6)
        If _loadTable(ind, 4) > 0 Then
            Moment = 0
        End If
        ' _momentRa and _momentRb keep the moments before the added loads and the shear arm are
        ' applied. Moment itself is rewritten several times below.
        _momentRa = Moment
        _momentRb = Module1.f(ind, 7)
        If _loadTable(ind, 2) > 0 Then
            _momentRb = 0
        End If
        If _capHeight <= 0 Then
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Высота плитной части превысила высоту фундамента !" & vbCrLf
            errCode = "h<0"
            GoTo 2374
        End If
        forceSuffix = ""
        momentSuffix = ""
        shearSuffix = ""
        MomentLongTermFactor = Module1.f(ind, 26)
        ' With f(ind, 49) = 1, the long-term factor is reweighted as if the added moment f(ind,
        ' 51) were wholly long-term. Moment 10, factor 0.5 and addition 5 give |(5+5)/15| ≈ 0.667.
        ' If the moment and the addition cancel out, the factor is set to 1 so that no division by
        ' zero occurs.
        If Module1.f(ind, 51) <> 0 And Module1.f(ind, 49) = 1 Then
            If Moment + Module1.f(ind, 51) <> 0 Then
                MomentLongTermFactor = Math.Abs((Moment * MomentLongTermFactor + Module1.f(ind, 51)) / (Moment + Module1.f(ind, 51)))
            Else
                MomentLongTermFactor = 1
            End If
            Moment += Module1.f(ind, 51)
            momentSuffix = "+Ma(д)"
        End If
        ShearLongTermFactor = Module1.f(ind, 27)
        ' The shear factor is reweighted the same way, with the added shear f(ind, 53) counted as
        ' wholly long-term.
        If Module1.f(ind, 53) <> 0 And Module1.f(ind, 49) = 1 Then
            If _shearQ + Module1.f(ind, 53) <> 0 Then
                ShearLongTermFactor = Math.Abs((_shearQ * ShearLongTermFactor + Module1.f(ind, 53)) / (_shearQ + Module1.f(ind, 53)))
            Else
                ShearLongTermFactor = 1
            End If
            _shearQ += Module1.f(ind, 53)
            shearSuffix = "+Ta(д)"
        End If
        ' tabog1 is used when i_start is not 0 and rasclad_a otherwise. Both run before the shear
        ' arm is added below, so they see Moment and _shearQ with the added loads but not yet
        ' taken to the pedestal base.
        AppendAdditionalLoads()
        If i_start <> 0 Then
            tabog1()
        Else
            rasclad_a()
        End If
        ' nm1 is the long-term share of the base moment: |M·Km + Q·hcap·Kq| / |M + Q·hcap|, with
        ' the added shear f(ind, 53) taken out of the arm term. M = 10, Km = 0.5, Q·hcap = 2 and
        ' Kq = 1 give 7/12 ≈ 0.583. With zero moment, nm1 is 1.
        nm1 = Math.Abs(Moment * MomentLongTermFactor + (_shearQ - Module1.f(ind, 53)) * _capHeight * ShearLongTermFactor)
        ' fkk divides the base moment by the same sum with the moment term over f(ind, 86) and the
        ' shear term over f(ind, 87). If both are the same positive value k, fkk equals k. When
        ' the sum is zero, fkk takes f(ind, 86).
        fkDenom = Math.Abs(Moment / Module1.f(ind, 86) + (_shearQ - Module1.f(ind, 53)) / Module1.f(ind, 87) * _capHeight)
        ' From here Moment is the absolute moment at the pedestal base, M plus the arm term, and
        ' all later side A checks use it.
        Moment = Math.Abs(Moment + (_shearQ - Module1.f(ind, 53)) * _capHeight)
        If fkDenom <> 0 Then
            fkk = Moment / fkDenom
        Else
            fkk = Module1.f(ind, 86)
        End If
        If Moment <> 0 Then
            nm1 /= Moment
        Else
            nm1 = 1
        End If
        momentShort = momentKgCm - momentKgCm * nm1
        shearBTotal = Module1.f(ind, 9)
        If _loadTable(ind, 1) > 0 Then
            shearBTotal = Module1.f(ind, 9) / _loadTable(ind, 1)
        End If
        shearBTotal += Module1.f(ind, 54)
        momentBTotal = Module1.f(ind, 7)
        If _loadTable(ind, 2) > 0 Then
            momentBTotal = 0
        End If
        momentBTotal += Module1.f(ind, 52)
        momentBTotal = Math.Abs(momentBTotal + (shearBTotal - Module1.f(ind, 54)) * _capHeight)
5673:
        ' Side A takes f(ind, 19) for the depth in h0 and _sectionHeight, and f(ind, 20) for the
        ' width qbx and b. h0 is in metres, while _sectionHeight and qbx are in centimetres. Side
        ' B swaps the two sizes.
        _effectiveDepth = Module1.f(ind, 19) / 1000 - Val(ZsavoMenuItem.Text) / 1000
        _sectionHeight = Module1.f(ind, 19) / 10
        qbx = Module1.f(ind, 20) / 10
        ' AreaOfSteel holds the Am of the report, |M|/(Rb·b·h0²), with Rb = f(ind, 130) and b =
        ' f(ind, 20)/1000. M = 20, Rb = 1000, h0 = 0.55 and b = 0.6 give about 0.110.
        AreaOfSteel = Math.Abs(Moment) / Module1.f(ind, 130) / _effectiveDepth / _effectiveDepth / Module1.f(ind, 20) * 1000
        ' Val(IeuMenuItem.Text) stands in the Rs place of the printed formula. A value of 3550
        ' gives Er = 0.8/(1+3550/2038735.9/0.0035) ≈ 0.534, and Ar = Er·(1−0.5·Er) ≈ 0.391.
        ReductionFactor = 0.8 / (1 + Val(IeuMenuItem.Text) / 2038735.9 / 0.0035)
        ReinforcementRatio = ReductionFactor * (1 - 0.5 * ReductionFactor)
        serr = ""
        _verticalForceDn = 0
        ' N(-) is built only when _loadTable(ind, 5) or _loadTable(ind, 3) is positive, with the
        ' divisor taken from _loadTable(ind, 1) and 0 replaced by 1. With f(ind, 5) = 0 it is
        ' −N/divisor + f(ind, 50); otherwise it is f(ind,5)/divisor − (N − f(ind,5)/divisor) +
        ' f(ind, 50). For N = 100, f(ind,5) = 40, divisor 2 and no addition, that is 20 − 80 =
        ' −60.
        If _loadTable(ind, 5) > 0 Or _loadTable(ind, 3) > 0 Then
            divisor = CShort(_loadTable(ind, 1))
            If divisor = 0 Then divisor = 1
            If Module1.f(ind, 5) = 0 Then
                _verticalForceDn = -_verticalForce / divisor + Module1.f(ind, 50)
            Else
                _verticalForceDn = Module1.f(ind, 5) / divisor - (_verticalForce - Module1.f(ind, 5) / divisor) + Module1.f(ind, 50)
            End If
        End If
        ' qpSaved holds N before rasclad_a1, the nmax_r override and the N(д) addition. Side B
        ' restores it so that it starts from the value before these changes, not one that already
        ' includes them.
        qpSaved = _verticalForce
        rasclad_a1()
        If Module1.f(PedestalIndex, 75) <> 0 Then
            _verticalForce = nmax_r
        End If
        If Module1.f(ind, 50) <> 0 And Module1.f(ind, 49) = 1 Then
            _verticalForce += Module1.f(ind, 50)
            forceSuffix = "+N(д)"
        End If
        If i_start <> 0 Then
            tabog3()
        End If
        If iris = 4 Then
            pech1()
        End If
        ' momentA and shearA keep side A's base moment and shear for the NDM request. momentB and
        ' shearB are taken the same way on side B.
        momentA = Moment
        shearA = Math.Abs(_shearQ)
        ' nComp and nTens are the two forces written into the NDM records. nComp is N when N ≥ 0
        ' and −1 when N < 0. nTens is the more negative of N and N(-) when either is below zero,
        ' otherwise 0. For N = −10 and N(-) = −25 this gives nTens = −25 and nComp = −1.
        nTens = 0
        nComp = 0
        If _verticalForce >= 0 Then nComp = _verticalForce
        If _verticalForceDn < 0 Then nTens = _verticalForceDn
        If _verticalForce < 0 Then
            nTens = _verticalForce
            nComp = -1
        End If
        If _verticalForceDn < _verticalForce And _verticalForce < 0 Then nTens = _verticalForceDn
        ' A zero moment with a positive N and no N(-) leaves nothing for bending to size. In the
        ' setting where ererw is unchecked and Module1.b_arm is set (the same pair that sets
        ' plainConcrete in the compression block), side A ends with "-".
        If Moment = 0 And _verticalForce > 0 And _verticalForceDn = 0 Then
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Расчетное усилие (Мр) отсутствует" & vbCrLf
            If Not ererw.Checked And Module1.b_arm Then
                errCode = "-"
                GoTo 2374
            End If
        End If
        If iris = 4 Then
            If Moment <> 0 Then
                ' And binds tighter than Or, so this test, used throughout, reads (N < 0 And
                ' Val(IeuMenuItem.Text) <> 0) Or N(-) < 0. This is the tension case, and for it
                ' the Am lines are left out of the report.
                If _verticalForce < 0 And Val(IeuMenuItem.Text) <> 0 Or _verticalForceDn < 0 Then GoTo 5511
                _reportText &= "Определяем значение Ам:" & vbCrLf
                _reportText &= "Ам = Мр/(Rb*h0*h0*Bог)= " & Format(AreaOfSteel, "0.000") & vbCrLf
5511:
                _reportText &= "Значение граничной относительной высоты сжатой зоны Er (СП63.13330.2018 формула 8.1):" & vbCrLf
                _reportText &= "Er = 0.8/(1+Rs/Es/0.0035) = " & Format(ReductionFactor, "0.000") & vbCrLf
            End If
        End If
        ' With f(ind, 35) = 1 and seys6(6) unchecked, each checked box among seys6(7), (8) and (9)
        ' multiplies Er in turn, so two checked boxes compound (0.85·0.7 = 0.595), while serr
        ' keeps only the last factor. Ar is then recomputed: Er 0.534·0.85 ≈ 0.454 gives Ar ≈
        ' 0.351.
        If Module1.f(ind, 35) = 1 And Not seys6(6).Checked Then
            If seys6(7).Checked Then
                ReductionFactor = ReductionFactor * 0.85
                serr = "0.85"
            End If
            If seys6(8).Checked Then
                ReductionFactor = ReductionFactor * 0.7
                serr = "0.7"
            End If
            If seys6(9).Checked Then
                ReductionFactor = ReductionFactor * 0.5
                serr = "0.5"
            End If
            ReinforcementRatio = ReductionFactor * (1 - 0.5 * ReductionFactor)
        End If
        If iris = 4 Then
            If serr <> "" Then
                _reportText &= "Согласно требований СП 14.13330.2014 п.6.7.2 с учетом поправочного коэффициента " & serr & " Er = " & Format(ReductionFactor, "0.000") & vbCrLf
            End If
            _reportText &= "Определяем значение Аr:" & vbCrLf
            _reportText &= "Аr = Er*(1-0.5*Er)= " & Format(ReinforcementRatio, "0.000") & vbCrLf
            If _verticalForce < 0 And Val(IeuMenuItem.Text) <> 0 Or _verticalForceDn < 0 Then GoTo 5512
            If _verticalForce = 0 Or MenuItem03.Checked And _verticalForce > 0 Then
                If Moment <> 0 Then _reportText &= "Выполняем проверку условия Am < Ar:" & vbCrLf
                If AreaOfSteel >= ReinforcementRatio And Moment <> 0 And MenuItem09.Checked Then _reportText &= "Условие не выполняется - требуется сжатая арматура" & vbCrLf
                If AreaOfSteel < ReinforcementRatio And Moment <> 0 And MenuItem09.Checked Then _reportText &= "Условие выполняется - сжатая арматура не требуется " & vbCrLf
            End If
        End If
        If _verticalForce < 0 And Val(IeuMenuItem.Text) <> 0 Or _verticalForceDn < 0 Then GoTo 5512
        ' For pure bending (N = 0, or a positive N with MenuItem03 checked), an Am at or above Ar
        ' times Val(KstMenuItem.Text) ends side A with "A0". nkion is then set to Am/Ar, for
        ' example 0.42/0.391 ≈ 1.07, replacing its value rather than raising it.
        If _verticalForce = 0 Or MenuItem03.Checked And _verticalForce > 0 Then
            If AreaOfSteel >= ReinforcementRatio * Val(KstMenuItem.Text) Then
                nkion = AreaOfSteel / ReinforcementRatio
                errCode = "A0"
                GoTo 2374
            End If
        End If
5512:
        ' pop runs on every path that reaches the shear checks, whether or not the tension test
        ' jumped here.
        pop()
        ' Without a moment both shear checks are skipped, and this side leaves _pedestalShearRatio
        ' at 0.
        If Moment = 0 Then GoTo 8811
        If iris = 4 And MenuItem09.Checked Then _reportText &= "Выполняем проверку на поперечное армирование по расчету" & vbCrLf
        If iris = 4 Then
            _reportText &= "Проверяем по формуле 8.57 условие: Qр < 2.5*Rbt*Bог*h0" & sfn2 & " = " & Format(Module1.f(ind, 131) * 2.5 * _effectiveDepth * Module1.f(ind, 20) / 1000 * qfn22, "0.000") & "т" & vbCrLf
        End If
        ' The first check compares |Q| with 2.5·Rbt·b·h0·qfn22, with Rbt from f(ind, 131). The
        ' ratio is assigned outright, since the field was reset to 0 at the start. Reaching the
        ' limit sets "500", the code the report ties to shear reinforcement by calculation; it
        ' does not stop the side.
        _pedestalShearRatio = Math.Abs(_shearQ) / (Module1.f(ind, 131) * 2.5 * Module1.f(ind, 20) / 1000 * _effectiveDepth * qfn22)
        If Math.Abs(_shearQ) >= Module1.f(ind, 131) * 2.5 * Module1.f(ind, 20) / 1000 * _effectiveDepth * qfn22 Then errCode = "500"
        If Math.Abs(_shearQ) >= Module1.f(ind, 131) * 2.5 * Module1.f(ind, 20) / 1000 * _effectiveDepth * qfn22 Then
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Условие не выполняется (поперечное армирование по расчету) " & vbCrLf
        Else
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Условие выполняется" & vbCrLf
        End If
        ' The inclined-section length C is the pedestal height capped at 3·h0, so a height of 2.0
        ' with h0 = 0.55 gives C = 1.65.
        projLen = _capHeight
        If projLen > 3 * _effectiveDepth Then projLen = 3 * _effectiveDepth
        If iris = 4 And MenuItem09.Checked Then _reportText &= "Принимаем длину проекции наклонного сечения С= " & Format(projLen, "0.000") & "м" & vbCrLf
        If iris = 4 Then
            _reportText &= "Проверяем по формуле 8.57 условие: Qр < 1.5*Rbt*Bог*h0*h0" & sfn2 & "/C = " & Format(Module1.f(ind, 131) * 1.5 * Module1.f(ind, 20) / 1000 * _effectiveDepth * _effectiveDepth * qfn22 / projLen, "0.000") & "т" & vbCrLf
        End If
        shearRatio = Math.Abs(_shearQ) / (Module1.f(ind, 131) * 1.5 * Module1.f(ind, 20) / 1000 * _effectiveDepth * _effectiveDepth * qfn22 / projLen)
        ' The larger of the two shear ratios is kept. Either limit being reached sets "500", which
        ' later shows as a "п" in the result text.
        If shearRatio > _pedestalShearRatio Then _pedestalShearRatio = shearRatio
        If Math.Abs(_shearQ) >= Module1.f(ind, 131) * 1.5 * Module1.f(ind, 20) / 1000 * _effectiveDepth * _effectiveDepth * qfn22 / projLen Then errCode = "500"
        If Math.Abs(_shearQ) >= Module1.f(ind, 131) * 1.5 * Module1.f(ind, 20) / 1000 * _effectiveDepth * _effectiveDepth * qfn22 / projLen Then
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Условие не выполняется (поперечное армирование по расчету)" & vbCrLf
        Else
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Условие выполняется" & vbCrLf
        End If
8811:
        ' The area follows from Am as Rb·h0·(1−√(1−2Am))/(Rs·10)·b, in m². Am = 0.110, Rb = 1000,
        ' h0 = 0.55, Rs = 3550 and b = 0.6 give about 0.001086 m², which is 10.86 cm². A negative
        ' 1−2Am has no root, so 3.0E+30 is used; then no listed size fits and the side ends as
        ' ">40", unless b_arm forces the fixed size.
        If 1 - 2 * AreaOfSteel < 0 Then
            asReq = 3.0E+30F
        Else
            asReq = Module1.f(ind, 130) * _effectiveDepth * (1 - Math.Sqrt(1 - 2 * AreaOfSteel)) / Val(IeuMenuItem.Text) / 10 * Module1.f(ind, 20) / 1000
        End If
4534:
        ' asBend keeps the bending area before the tension branch may replace asReq.
        asBend = asReq
        If _verticalForce < 0 And Val(IeuMenuItem.Text) <> 0 Or _verticalForceDn < 0 Then
            If _verticalForce <= _verticalForceDn Then
                nTension = _verticalForce
            Else
                nTension = _verticalForceDn
            End If
            ' With no moment, the face takes its share of a centrally tensioned section: notn =
            ' bars on one face / all bars, with corner bars counted once. ikoa = ikob = 4 gives
            ' 4/12, and N = −30 then needs 30·(1/3)/35500 ≈ 0.000282 m², which is 2.82 cm².
            If Moment = 0 Then
                notn = ikoa / (ikoa * 2 + ikob * 2 - 4)
                asReq = Math.Abs(nTension) * notn / Val(IeuMenuItem.Text) / 10
                If iris = 4 And MenuItem09.Checked Then _reportText &= vbCrLf & "Подбираем арматуру как для центрально растянутого элемента:" & vbCrLf
                If iris = 4 And MenuItem09.Checked Then _reportText &= "Общее кол-во стержней в оголовке Кст = " & Format(ikoa * 2 + ikob * 2 - 4, "0") & "шт." & vbCrLf
                If iris = 4 And MenuItem09.Checked Then _reportText &= "Кол-во стержней по грани Кгр = " & Format(ikoa, "0") & "шт." & vbCrLf
                If iris = 4 And MenuItem09.Checked Then _reportText &= "Ks = Кгр/Кст = " & Format(notn, "0.00####") & vbCrLf
                If iris = 4 And MenuItem09.Checked And _verticalForce = nTension Then _reportText &= "Для грани Аs,треб = N*Кs/Rs = " & Format(asReq * 10000, "0.0####") & "см2" & vbCrLf
                If iris = 4 And MenuItem09.Checked And _verticalForce <> nTension Then _reportText &= "Для грани Аs,треб = N(-)*Кs/Rs = " & Format(asReq * 10000, "0.0####") & "см2" & vbCrLf
                ' In plain-concrete mode the report states that the concrete section fails, and
                ' nkion rises to the area in cm² plus 1, so 2.82 cm² gives 3.82.
                If Not ererw.Checked And Module1.b_arm Then
                    If iris = 4 And MenuItem09.Checked Then _reportText &= "Прочность бетонного сечения не обеспечена." & vbCrLf
                    ratio = asReq * 10000 + 1
                    If nkion < ratio Then nkion = ratio
                End If
            Else
                If iris = 4 And MenuItem09.Checked Then _reportText &= vbCrLf & "Подбираем арматуру как для внецентренно растянутого элемента:" & vbCrLf
                ' e0 = |M|/|N| and e' = h/2 − a1 + e0, with h = _sectionHeight/100 in metres; then
                ' As = |N|·e'/(Rs·10·(h0 − a1)). For M = 6, N = −30, h = 0.6, a1 = 0.05 and h0 =
                ' 0.55 this gives e0 = 0.2, e' = 0.45 and As = 30·0.45/35500/0.5 ≈ 0.00076 m².
                eccTens = Math.Abs(Moment) / Math.Abs(nTension)
                If iris = 4 And MenuItem09.Checked Then _reportText &= "Эксцентриситет e0 = Mp/N = " & Format(eccTens, "0.00#") & "м" & vbCrLf
                eccPrime = _sectionHeight / 100 / 2 - Val(ZsavoMenuItem.Text) / 1000 + eccTens
                If iris = 4 And MenuItem09.Checked Then _reportText &= "Значение e' = h/2-a1+e0 = " & Format(eccPrime, "0.00#") & "м" & vbCrLf
                asReq = Math.Abs(nTension) * eccPrime / Val(IeuMenuItem.Text) / 10 / (_effectiveDepth - Val(ZsavoMenuItem.Text) / 1000)
                If iris = 4 And MenuItem09.Checked Then _reportText &= "При симметричном армировании вычисляем значение As,треб из формулы 8.23:" & vbCrLf
                If iris = 4 And MenuItem09.Checked Then _reportText &= "As,треб = N*e'/Rs/(h0-a1) = " & Format(asReq * 10000, "0.00#") & "см2" & vbCrLf
                If Not ererw.Checked And Module1.b_arm And asReq > 0 Then
                    If iris = 4 And MenuItem09.Checked Then _reportText &= "Прочность бетонного сечения не обеспечена." & vbCrLf
                    ratio = asReq * 10000 + 1
                    If nkion < ratio Then nkion = ratio
                End If
                ' In plain-concrete mode the compressed-zone check is skipped and control goes on
                ' to label 5.
                If Not ererw.Checked And Module1.b_arm Then GoTo 5
                ' The check below runs only when e' exceeds h0 − a1. It uses e = −h/2 + a1 + e0
                ' and Rsc from Val(IeuMenuItemOne.Text). With the numbers above, e' = 0.45 is
                ' below 0.5, so it is skipped.
                If eccPrime > _effectiveDepth - Val(ZsavoMenuItem.Text) / 1000 Then
                    eccE = -_sectionHeight / 100 / 2 + Val(ZsavoMenuItem.Text) / 1000 + eccTens
                    If iris = 4 And MenuItem09.Checked Then _reportText &= "Значение e = -h/2+a1+e0 = " & Format(eccE, "0.00#") & "м" & vbCrLf
                    amTension = (Math.Abs(nTension) * eccE - Val(IeuMenuItemOne.Text) * 10 * asReq * (_effectiveDepth - Val(ZsavoMenuItem.Text) / 1000)) / Module1.f(ind, 130) / qbx * 100 / _effectiveDepth / _effectiveDepth
                    If iris = 4 And MenuItem09.Checked Then _reportText &= "Вычисляем значение Ам :" & vbCrLf
                    If iris = 4 And MenuItem09.Checked Then _reportText &= "Am = (N*e-Rsc*As,треб*(h0-a1))/Rb/Bог/h0/h0 = " & Format(amTension, "0.00#") & vbCrLf
                    If iris = 4 And MenuItem09.Checked Then _reportText &= "При e'>h0-a1 выполняем проверку условия Am <= Ar:" & vbCrLf
                    If amTension > ReinforcementRatio And MenuItem09.Checked And iris = 4 Then _reportText &= "Условие не выполняется - требуется увеличение класса бетона или размеров сечения" & vbCrLf
                    If amTension <= ReinforcementRatio And MenuItem09.Checked And iris = 4 Then _reportText &= "Условие выполняется" & vbCrLf
                    ' Exceeding Ar·Kst ends side A with "A0". nkion becomes Am/Ar, or 1 + |Am| for
                    ' a negative Am, again replacing the earlier value.
                    If amTension > ReinforcementRatio * Val(KstMenuItem.Text) Then
                        If amTension >= 0 Then
                            nkion = amTension / ReinforcementRatio
                            errCode = "A0"
                            GoTo 2374
                        End If
                        If amTension < 0 Then
                            nkion = 1 + Math.Abs(amTension)
                            errCode = "A0"
                            GoTo 2374
                        End If
                    End If
                End If
            End If
        End If
5:
        ' Only the bending cases print the As lines; the tension case goes straight to label 5513.
        If _verticalForce < 0 And Val(IeuMenuItem.Text) <> 0 Or _verticalForceDn < 0 Then GoTo 5513
        If Moment <> 0 Then
            If _verticalForce = 0 Or MenuItem03.Checked And _verticalForce > 0 Then
                If iris = 4 And MenuItem09.Checked Then _reportText &= "Определяем требуемую площадь As,треб сечения арматуры :" & vbCrLf
                If iris = 4 And MenuItem09.Checked Then _reportText &= "As,треб = Rb*Bог*h0*(1-корень(1-2*Am))/Rs = " & Format(asReq * 10000, "0.000") & "см2" & vbCrLf
            End If
            If asBend > asReq And _verticalForceDn < 0 Then
                asReq = asBend
                If iris = 4 And MenuItem09.Checked Then _reportText &= "Окончательно принимаем As,треб = " & Format(asReq * 10000, "0.000") & "см2" & vbCrLf
            End If
        End If
5513:
        If iris = 4 And MenuItem09.Checked Then _reportText &= scon16 & Format(nsh11, "0") & "мм" & vbCrLf
        If iris = 4 And MenuItem09.Checked Then _reportText &= scon17 & Format(ikoa, "0") & "шт." & vbCrLf
        ' With MenuItem03 unchecked, a compressed side is not sized for bending alone. passMode 1
        ' first runs the compression block with qrkn = ikoa bars of qrdn = 0.01 cm, a near-zero
        ' area, and label 5004 brings control back to label 3021 with the area found in as1Req.
        If Not MenuItem03.Checked And _verticalForce > 0 Then
            as1Req = 0
            passMode = 1
            qrkn = ikoa
            qrdn = 0.01
            GoTo 567
        End If
        GoTo TakeAreaA
3021:
        ' On return passMode goes back to 0. When N(-) is negative and the tension area exceeds
        ' the compression area, the tension area is kept. Otherwise as1Req, which is in cm²,
        ' becomes asReq in m². The pass left areaSel in cm² (as1Req, or 1e-7 when as1Req came out
        ' negative), hence the division by 10000.
        passMode = 0
        If _verticalForceDn < 0 And asReq > as1Req / 10000 Then
            areaSel = asReq
            GoTo 33322
        End If
        If as1Req > 0 Then asReq = as1Req / 10000
        If as1Req < 0 Then asReq = 0
        areaSel /= 10000
        GoTo 33322
' A side sized without the pass keeps the bending or tension area as its selected area.
TakeAreaA:
        areaSel = asReq
33322:
        ' Outside report mode (iris not 4 and MenuItem09 unchecked), nfsmaxogol_b keeps the
        ' largest side A area it has been given, and asReq is raised to it. areaExcess records the
        ' rise so that nkiom still measures this pedestal's own need: a stored 12 cm² against 10
        ' cm² gives asReq = 12 and areaExcess = 2 cm².
        areaExcess = 0
        If iris <> 4 And Not MenuItem09.Checked Then
            If nfsmaxogol_b > asReq Then
                areaExcess = nfsmaxogol_b - asReq
                asReq = nfsmaxogol_b
            End If
            If asReq > nfsmaxogol_b Then nfsmaxogol_b = asReq
        End If
        qrkn = ikoa
        qrkv = ikoa
        kpaptr = 0
        ' These flags are cleared once per side. The crack pass sets crackFlag to "!" and
        ' re-enters at label 87564 without this reset.
        srastre = ""
        crackFlag = ""
87564:
        qrkn = ikoa
        qrkv = ikoa
        ' nfsoa records the selected area in cm². It is rewritten on each pass through this label.
        nfsoa = areaSel * 10000
        ' The needed diameter is d = √(4·As/(Kst·ikoa)/π), floored at 12 mm and at f(ind, 91) mm.
        ' As = 10.86 cm² over 4 bars with Kst = 1 gives 2.715 cm² per bar and d ≈ 18.6 mm.
        diamReq = asReq / Val(KstMenuItem.Text) / ikoa
        diamReq = Math.Sqrt(4 * diamReq / 3.141592654)
        If diamReq < 0.012 Then diamReq = 0.012
        If diamReq * 1000 < Module1.f(ind, 91) Then diamReq = Module1.f(ind, 91) / 1000
        diamStr = ""
        percentMark = ""
        fixedDiamFail = False
        ' The minimum reinforcement percent is f(ind, 62), unless Module1.b_arm_sp63 is set. In
        ' that case tension gives 0.1, and otherwise slenderness interpolates between 0.1 at 5 and
        ' 0.25 at 25, so 15 gives 0.175. slenderness is set only in the compression block, so a
        ' selection made before that block has run in this call sees 0 and gets 0.1.
        minPercent = Module1.f(ind, 62)
        If Module1.b_arm_sp63 Then
            If _verticalForce < 0 And Val(IeuMenuItem.Text) <> 0 Or _verticalForceDn < 0 Then
                minPercent = 0.1
            Else
                If slenderness <= 5 Then
                    minPercent = 0.1
                ElseIf slenderness >= 25 Then
                    minPercent = 0.25
                Else
                    minPercent = 0.1 + 0.15 * (slenderness - 5) / 20
                End If
            End If
        End If
46:
        ' Sizes are tried in Module1.kda order. Outside b_arm, the first size at or above the need
        ' with Module1.sortd set is taken, unless it fails the minimum percent; then the search
        ' goes on and "%" is noted. In b_arm mode the size equal to f(ind, 91) is taken whenever
        ' kda holds it.
        For diamIdx = 1 To 14
            If diamStr <> "" And Module1.b_arm Then GoTo 5681
            If CSng(Module1.kda(diamIdx) / 1000) >= diamReq And (Module1.sortd(diamIdx - 1) And Not Module1.b_arm Or Module1.b_arm) Then
                diamStr = Str(Module1.kda(diamIdx))
                If Module1.b_arm Then GoTo 5681
                ' The percent is the area of ikoa bars over b·h0 in mm², with width f(ind, 20) and
                ' depth f(ind, 19) − a1. Four 20 mm bars (1256.6 mm²) over 600·550 give 0.38 %,
                ' which meets 0.175 %.
                If (Val(diamStr) / 1000) ^ 2 * 3.141592654 / 4 * ikoa / (Module1.f(ind, 19) - Val(ZsavoMenuItem.Text)) / Module1.f(ind, 20) * 1000000.0 < minPercent / 100 And minPercent <> 0 Then
                    diamStr = ""
                    percentMark = "%"
                Else
                    ' Setting diamIdx to 14 ends the loop after this pass, because Next then moves
                    ' it to 15.
                    diamIdx = 14
                End If
            End If
5681:
            ' In b_arm mode this replaces any size picked earlier with f(ind, 91). If no size at
            ' or above the need came before it, fixedDiamFail makes the report say that strength
            ' is not provided at that diameter, and the crack check is skipped.
            If Module1.kda(diamIdx) = CShort(Module1.f(ind, 91)) And Module1.b_arm Then
                If diamStr = "" Then fixedDiamFail = True
                diamStr = Str(Module1.kda(diamIdx))
                diamIdx = 15
                Exit For
            End If
        Next diamIdx
56811:
        ' With no acceptable size, the text becomes ">40", with "%" added when sizes were dropped
        ' for the minimum percent. overDiam is set and nkion becomes −1, which blocks the later
        ' raises that test for nkion ≥ 0.
        If diamStr = "" Then
            qrdn = 0
            qrdv = 0
            qrdnb = 0
            diamText = ">40" & percentMark
            diamStr = " "
            diamCode = "45"
            overDiam = 1
            nkion = -1
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Требуемый диаметр стержня превышает 40мм !!! " & vbCrLf
            If iris = 4 And percentMark = "%" And MenuItem09.Checked Then _reportText &= "(Подобран по требованию минимального процента армирования - " & Format(minPercent, "0.0##") & "% )" & vbCrLf
            If iris = 4 And kpaptr <> 0 And srastre <> "" And MenuItem09.Checked Then _reportText &= "(Неудовлетворительный расчет на трещинообразование)" & vbCrLf
            If iris = 4 And kpaptr <> 0 And srastre <> "" And MenuItem09.Checked Then _reportText &= srastre & vbCrLf
        Else
            ' qrdn and qrdv take the diameter in cm and qrdnb takes it in mm. qrdnb is side A's
            ' diameter in the NDM records, paired with side A's bar count; qrdna is side B's.
            qrdn = Val(diamStr) / 10
            qrdv = Val(diamStr) / 10
            qrdnb = Val(diamStr)
            ' ankerpodk_a runs once per selection and not again on the crack passes marked "!".
            If crackFlag <> "!" Then ankerpodk_a()
            ' rastre is skipped when there is no moment under compression without uplift, for a
            ' forced fixed diameter, and in plain-concrete mode. When it leaves both kpaptr and
            ' idlks non-zero, the area grows by 10 % and the selection repeats (10.86, 11.95,
            ' 13.14 cm² and so on) until that clears or no size fits.
            If Moment = 0 And _verticalForce > 0 And _verticalForceDn >= 0 Then GoTo 554
            If fixedDiamFail Or Not ererw.Checked And Module1.b_arm Or plainConcrete Then GoTo 554
            rastre()
            If kpaptr <> 0 And idlks <> 0 Then
                asReq = asReq * 1.1
                crackFlag = "!"
                GoTo 87564
            End If
554:
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Диаметр стержней d = " & Format(Val(diamStr), "0") & "мм" & vbCrLf
            If iris = 4 And MenuItem09.Checked And (_verticalForce <= 0 Or _verticalForceDn < 0) And Module1.b_arm And fixedDiamFail Then _reportText &= "При заданном диаметре арматуры прочность не обеспечена!" & vbCrLf
            If iris = 4 And MenuItem09.Checked And MenuItem03.Checked And _verticalForce > 0 And Module1.b_arm And fixedDiamFail Then _reportText &= "При заданном диаметре арматуры прочность на чистый изгиб не обеспечена!" & vbCrLf
            If Not Module1.b_arm And iris = 4 And percentMark = "%" And MenuItem09.Checked Then _reportText &= "(Подобран по требованию минимального процента армирования - " & Format(minPercent, "0.0##") & "% )" & vbCrLf
            If Not Module1.b_arm And iris = 4 And crackFlag = "!" And srastre <> "" And MenuItem09.Checked Then _reportText &= "(Подобран по результам расчета на трещинообразование)" & vbCrLf
            If iris = 4 And srastre <> "" And MenuItem09.Checked Then _reportText &= srastre & vbCrLf
            diamText = diamStr & percentMark
            ' nkiom is the need over the supplied area, (As − areaExcess)/(ikoa·πd²/4). For
            ' example, 10.86 cm² over four 20 mm bars (12.57 cm²) gives 0.864. nkion is raised to
            ' it only while non-negative.
            nkiom = (asReq - areaExcess) / (Val(diamStr) ^ 2 * 3.141592654 / 4 / 1000000.0 * ikoa)
            ratio = nkiom
            If ratio > nkion And nkion >= 0 Then nkion = ratio
        End If
        ' qkitro and qkitro1 start from side A's qkitr values. Side B raises them, and a −1 from
        ' either side stays.
        qkitro = qkitr
        qkitro1 = qkitr1
        kpaptr = 0
        ' The concrete-only bending check (plain-concrete mode, with a moment and N = 0) uses W =
        ' h²·b/6 in m³, so 0.6 m by 0.6 m gives 0.036. If |M| ≤ Rbt·W·Kst the text becomes "н".
        ' Either way its ratio |M|/(Rbt·W) can raise nkion.
        sectionModulus = (Module1.f(ind, 19) / 1000) ^ 2 * Module1.f(ind, 20) / 1000 / 6
        If ererw.Checked Or Not Module1.b_arm Or Moment = 0 Or _verticalForce <> 0 Then GoTo 9595
        If iris = 4 And MenuItem09.Checked Then _reportText &= "Выполняем проверку на способность бетона воспринять момент" & vbCrLf
        If iris = 4 And MenuItem09.Checked Then _reportText &= "без продольной арматуры (СП63.13330.2018 формула 7.8)" & vbCrLf
        If iris = 4 And MenuItem09.Checked Then _reportText &= "Mр <= Rbt*Bог*Aог*Aог/6 = " & Format(Module1.f(ind, 131) * sectionModulus, "0.000") & "тм" & vbCrLf
        If Math.Abs(Moment) <= Module1.f(ind, 131) * sectionModulus * Val(KstMenuItem.Text) Then
            diamText = "н"
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Условие выполняется" & vbCrLf
        Else
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Неравенство не выполняется. Прочность бетонного сечения не обеспечена." & vbCrLf
        End If
        ratio = Math.Abs(Moment) / Module1.f(ind, 131) / sectionModulus
        If ratio > nkion And nkion >= 0 Then nkion = ratio
9595:
        ' Side A's result is the diameter text plus "/", with "п" before the slash when a shear
        ' limit was reached. srez1 takes "500" only if it is empty or "-". Side B later appends
        ' its own text after the slash.
        If errCode <> "500" Then Text3(13).Text = diamText & "/"
        If errCode = "500" Then
            Text3(13).Text = diamText & "п/"
            s44a = "п"
            If srez1 = "" Or srez1 = "-" Then srez1 = errCode
        End If
        ' sspl3 keeps the largest side A result over calls. It is replaced when it is empty or
        ' "н/", or when it parses to a non-zero value smaller than the new one. Outside report
        ' mode, qrdnb follows it.
        If sspl3 = "" Or sspl3 = "н/" Or Val(sspl3) <> 0 And Val(sspl3) < Val(diamText) Then
            sspl3 = diamText & s44a & "/"
            If iris <> 4 And Not MenuItem09.Checked Then qrdnb = Val(sspl3)
        End If
        ' A ">40" result always replaces sspl3. qrdnb = 50 puts that side above the 40 mm limit
        ' that the NDM gate tests.
        If InStr(1, diamText, ">40") > 0 Then
            sspl3 = diamText & s44a & "/"
            qrdnb = 50
        End If
        If sspl3 <> "" And Val(sspl3) > qrdnb And iris <> 4 And Not MenuItem09.Checked Then qrdnb = Val(sspl3)
2374:
        ' Unless the cap height failed or no size fitted, side A goes on to the compression block
        ' at label 567, which returns through label 4 to label 578. Otherwise control reaches
        ' label 578 directly.
        If errCode <> "h<0" And overDiam <> 1 Then GoTo 567
578:
        ' Error codes replace side A's diameter text and also go to srez1, except that "-" goes
        ' there only when srez1 is empty. The tests below then let sspl3 decide srez1, the later
        ' ones winning, so ">40" outranks "N!", which outranks "h<0", "Rb" and "A0".
        If errCode = "A0" Then
            Text3(13).Text = errCode & "/"
            sspl3 = errCode & "/"
            srez1 = errCode
        End If
        If errCode = "Rb" Then
            Text3(13).Text = errCode & "/"
            sspl3 = errCode & "/"
            srez1 = errCode
        End If
        If errCode = "-" Then
            Text3(13).Text = errCode & "/"
            sspl3 = errCode & "/"
            If srez1 = "" Then srez1 = errCode
        End If
        If errCode = "h<0" Then
            Text3(13).Text = errCode & "/"
            sspl3 = errCode & "/"
            srez1 = errCode
        End If
        If errCode = "N!" Then
            Text3(13).Text = errCode & "/"
            sspl3 = errCode & "/"
            srez1 = errCode
        End If
        If InStr(1, sspl3, "A0") > 0 Then srez1 = "A0"
        If InStr(1, sspl3, "Rb") > 0 Then srez1 = "Rb"
        If InStr(1, sspl3, "h<0") > 0 Then srez1 = "h<0"
        If InStr(1, sspl3, "N!") > 0 Then srez1 = "N!"
        If InStr(1, sspl3, ">40") > 0 Then srez1 = ">40"
        ' Side B starts here. direction 2 makes label 4 record side B's result and go on to the
        ' NDM step instead of returning to label 578.
        concreteDone = 0
        direction = 2
        If iris = 4 Then _reportText &= vbCrLf & "*** Расчет на поперечную силу и момент от действия Tb и Mb ***" & vbCrLf
        ' Side B swaps the sizes: the depth comes from f(ind, 20) and the width qbx from f(ind,
        ' 19). The shear is f(ind, 9), the moment f(ind, 7), and the added loads are f(ind, 52)
        ' and f(ind, 54).
        _effectiveDepth = Module1.f(ind, 20) / 1000 - Val(ZsavoMenuItem.Text) / 1000
        _sectionHeight = Module1.f(ind, 20) / 10
        qbx = Module1.f(ind, 19) / 10
        diamStr = ""
        diamCode = ""
        errCode = ""
        _shearQ = Module1.f(ind, 9)
        If _loadTable(ind, 1) > 0 Then
            _shearQ = Module1.f(ind, 9) / _loadTable(ind, 1)
        End If
        Moment = Module1.f(ind, 7)
        If _loadTable(ind, 2) > 0 Then
            Moment = 0
        End If
        _capHeight = Module1.f(ind, 3) - _layerHeight1 - _layerHeight2 - _layerHeight3
        If _capHeight <= 0 Then
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Высота плитной части превысила высоту фундамента !" & vbCrLf
            errCode = "h<0"
            GoTo 2375
        End If
        forceSuffix = ""
        momentSuffix = ""
        shearSuffix = ""
        ' Side B's long-term factors come from f(ind, 25) and f(ind, 28) and are reweighted as on
        ' side A.
        MomentLongTermFactor = Module1.f(ind, 25)
        If Module1.f(ind, 52) <> 0 And Module1.f(ind, 49) = 1 Then
            If Moment + Module1.f(ind, 52) <> 0 Then
                MomentLongTermFactor = Math.Abs((Moment * MomentLongTermFactor + Module1.f(ind, 52)) / (Moment + Module1.f(ind, 52)))
            Else
                MomentLongTermFactor = 1
            End If
            Moment += Module1.f(ind, 52)
            momentSuffix = "+Mb(д)"
        End If
        ShearLongTermFactor = Module1.f(ind, 28)
        If Module1.f(ind, 54) <> 0 And Module1.f(ind, 49) = 1 Then
            If _shearQ + Module1.f(ind, 54) <> 0 Then
                ShearLongTermFactor = Math.Abs((_shearQ * ShearLongTermFactor + Module1.f(ind, 54)) / (_shearQ + Module1.f(ind, 54)))
            Else
                ShearLongTermFactor = 1
            End If
            _shearQ += Module1.f(ind, 54)
            shearSuffix = "+Tb(д)"
        End If
        ' The first test reads f(ind, 49), (50), (52) and (54) to print the heading.
        ' Module1.fndop_g, fmbdop_g and fqbdop_g then decide which added-load lines appear.
        If iris = 4 Then
            If Module1.f(ind, 49) = 1 And (Module1.f(ind, 50) <> 0 Or Module1.f(ind, 52) <> 0 Or Module1.f(ind, 54) <> 0) Then
                _reportText &= "Дополнительные заданные расчетные нагрузки на подколонник:" & vbCrLf
            End If
            If Module1.fndop_g <> 0 Then
                _reportText &= "Вертикальная сила N(д) = " & Format(Module1.f(ind, 50), "0.000") & "т" & vbCrLf
            End If
            If Module1.fmbdop_g <> 0 Then
                _reportText &= "Момент Мb(д) = " & Format(Module1.f(ind, 52), "0.000") & "тм" & vbCrLf
                _reportText &= "Коэффициент длительной части (с учетом Mb) Kmb = " & Format(MomentLongTermFactor, "0.00") & vbCrLf
            End If
            If Module1.fqbdop_g <> 0 Then
                _reportText &= "Сила Tb(д) = " & Format(Module1.f(ind, 54), "0.000") & "т" & vbCrLf
                _reportText &= "Коэффициент длительной части (с учетом Tb) Kqb = " & Format(ShearLongTermFactor, "0.00") & vbCrLf & vbCrLf
            End If
        End If
        ' tabog2 or rasclad_b runs at the same point as tabog1 or rasclad_a on side A, before the
        ' arm term is added.
        If i_start <> 0 Then
            tabog2()
        Else
            rasclad_b()
        End If
        ' nm1, fkk and the base moment are formed as on side A, with f(ind, 127) and f(ind, 128)
        ' in place of f(ind, 86) and f(ind, 87).
        nm1 = Math.Abs(Moment * MomentLongTermFactor + (_shearQ - Module1.f(ind, 54)) * _capHeight * ShearLongTermFactor)
        fkDenom = Math.Abs(Moment / Module1.f(ind, 127) + (_shearQ - Module1.f(ind, 54)) / Module1.f(ind, 128) * _capHeight)
        Moment = Math.Abs(Moment + (_shearQ - Module1.f(ind, 54)) * _capHeight)
        If fkDenom <> 0 Then
            fkk = Moment / fkDenom
        Else
            fkk = Module1.f(ind, 127)
        End If
        If Moment <> 0 Then
            nm1 /= Moment
        Else
            nm1 = 1
        End If
        momentShort = momentKgCm - momentKgCm * nm1
        ' Side B's Am divides by the width f(ind, 19). Er and Ar start again unreduced, and the
        ' seismic factors are applied afresh below.
        AreaOfSteel = Math.Abs(Moment) / Module1.f(ind, 130) / _effectiveDepth / _effectiveDepth / Module1.f(ind, 19) * 1000
        ReductionFactor = 0.8 / (1 + Val(IeuMenuItem.Text) / 2038735.9 / 0.0035)
        ReinforcementRatio = ReductionFactor * (1 - 0.5 * ReductionFactor)
        serr = ""
        _verticalForceDn = 0
        ' Restoring qpSaved removes side A's nmax_r and N(д) changes before N(-) is rebuilt and
        ' those changes are applied again.
        _verticalForce = qpSaved
        If _loadTable(ind, 5) > 0 Or _loadTable(ind, 3) > 0 Then
            divisor = CShort(_loadTable(ind, 1))
            If divisor = 0 Then divisor = 1
            If Module1.f(ind, 5) = 0 Then
                _verticalForceDn = -_verticalForce / divisor + Module1.f(ind, 50)
            Else
                _verticalForceDn = Module1.f(ind, 5) / divisor - (_verticalForce - Module1.f(ind, 5) / divisor) + Module1.f(ind, 50)
            End If
        End If
        rasclad_a1()
        If Module1.f(PedestalIndex, 75) <> 0 Then
            _verticalForce = nmax_r
        End If
        If Module1.f(ind, 50) <> 0 And Module1.f(ind, 49) = 1 Then
            forceSuffix = "+N(д)"
            _verticalForce += Module1.f(ind, 50)
        End If
        If i_start <> 0 Then
            tabog3()
        End If
        If iris = 4 Then
            _reportText &= "Высота подколонника hoг = H-h1-h2-h3 = " & Format(_capHeight, "0.000") & "м" & vbCrLf
            If Module1.f(ind, 75) = 0 Then
                _reportText &= "Расчетная поперечная сила Qр = Tb" & shearSuffix & " = " & Format(_shearQ, "0.000") & "т" & vbCrLf
                _reportText &= "Расчетный момент Мр = Mb" & momentSuffix & "+Tb*hoг = " & Format(Moment, "0.000") & "тм" & vbCrLf
            Else
                _reportText &= "Расчетная поперечная сила Qр = " & Format(_shearQ, "0.000") & "т" & vbCrLf
                _reportText &= "Расчетный момент Мр = " & Format(Moment, "0.000") & "тм" & vbCrLf
            End If
            If _verticalForceDn = 0 Or _verticalForceDn = _verticalForce Then
                _reportText &= "Расчетная вертикальная сила N" & forceSuffix & " = " & Format(_verticalForce, "0.000") & "т" & vbCrLf
            Else
                If _verticalForceDn < 0 Then
                    _reportText &= "Расчетная вертикальная сила N" & forceSuffix & " = " & Format(_verticalForce, "0.000") & "т" & vbCrLf
                    _reportText &= "Расчетная вертикальная сила N(-)(отрыв)" & forceSuffix & " = " & Format(_verticalForceDn, "0.000") & "т" & vbCrLf
                End If
                If _verticalForceDn > 0 Then
                    _reportText &= "Расчетная вертикальная сила Nmax" & forceSuffix & " = " & Format(_verticalForce, "0.000") & "т" & vbCrLf
                    _reportText &= "Расчетная вертикальная сила N" & forceSuffix & " = " & Format(_verticalForceDn, "0.000") & "т" & vbCrLf
                End If
            End If
            _reportText &= "Рабочая высота сечения h0 = " & Format(_effectiveDepth, "0.000") & "м" & vbCrLf
            _reportText &= "Ширина сечения Aог = " & Format(Module1.f(ind, 19) / 1000, "0.000") & "м" & vbCrLf
            _reportText &= "Высота сечения h = " & Format(_sectionHeight / 100, "0.000") & "м" & vbCrLf
        End If
        ' momentB and shearB are side B's counterparts of momentA and shearA for the NDM request.
        momentB = Moment
        shearB = Math.Abs(_shearQ)
        If Moment = 0 And _verticalForce > 0 And _verticalForceDn = 0 Then
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Расчетное усилие (Mр) отсутствует" & vbCrLf
            If Not ererw.Checked And Module1.b_arm Then
                errCode = "-"
                GoTo 2375
            End If
        End If
        If iris = 4 Then
            If Moment <> 0 Then
                If _verticalForce < 0 And Val(IeuMenuItem.Text) <> 0 Or _verticalForceDn < 0 Then GoTo 55111
                _reportText &= "Определяем значение Ам :" & vbCrLf
                _reportText &= "Ам = Мр/(Rb*h0*h0*Aог)= " & Format(AreaOfSteel, "0.000") & vbCrLf
55111:
                _reportText &= "Значение граничной относительной высоты сжатой зоны Er (СП63.13330.2018 формула 8.1):" & vbCrLf
                _reportText &= "Er = 0.8/(1+Rs/Es/0.0035) = " & Format(ReductionFactor, "0.000") & vbCrLf
            End If
        End If
        If Module1.f(ind, 35) = 1 And Not seys6(6).Checked Then
            If seys6(7).Checked Then
                ReductionFactor = ReductionFactor * 0.85
                serr = "0.85"
            End If
            If seys6(8).Checked Then
                ReductionFactor = ReductionFactor * 0.7
                serr = "0.7"
            End If
            If seys6(9).Checked Then
                ReductionFactor = ReductionFactor * 0.5
                serr = "0.5"
            End If
            ReinforcementRatio = ReductionFactor * (1 - 0.5 * ReductionFactor)
        End If
        If iris = 4 Then
            If serr <> "" Then
                _reportText &= "Согласно требований СП 14.13330.2014 п.6.7.2 с учетом поправочного коэффициента " & serr & " Er=" & Format(ReductionFactor, "0.000") & vbCrLf
            End If
            _reportText &= "Определяем значение Аr :" & vbCrLf
            _reportText &= "Аr = Er*(1-0.5*Er)= " & Format(ReinforcementRatio, "0.000") & vbCrLf
            If _verticalForce < 0 And Val(IeuMenuItem.Text) <> 0 Or _verticalForceDn < 0 Then GoTo 55122
            If _verticalForce = 0 Or MenuItem03.Checked And _verticalForce > 0 Then
                If Moment <> 0 Then _reportText &= "Выполняем проверку условия Am < Ar :" & vbCrLf
                If AreaOfSteel >= ReinforcementRatio And Moment <> 0 And MenuItem09.Checked Then _reportText &= "Условие не выполняется - требуется сжатая арматура" & vbCrLf
                If AreaOfSteel < ReinforcementRatio And Moment <> 0 And MenuItem09.Checked Then _reportText &= "Условие выполняется - сжатая арматура не требуется " & vbCrLf
            End If
        End If
        If _verticalForce < 0 And Val(IeuMenuItem.Text) <> 0 Or _verticalForceDn < 0 Then GoTo 55122
        If _verticalForce = 0 Or MenuItem03.Checked And _verticalForce > 0 Then
            ' The pure-bending limit is the same as on side A, but here nkion is only raised to
            ' Am/Ar.
            If AreaOfSteel >= ReinforcementRatio * Val(KstMenuItem.Text) Then
                If nkion < AreaOfSteel / ReinforcementRatio Then nkion = AreaOfSteel / ReinforcementRatio
                errCode = "A0"
                GoTo 2375
            End If
        End If
55122:
        ' Side B's shear checks use the width f(ind, 19). Both ratios are combined with the stored
        ' one by maximum, so side A's result is kept.
        If Moment = 0 Then GoTo 88111
        If iris = 4 And MenuItem09.Checked Then _reportText &= "Выполняем проверку на поперечное армирование по расчету" & vbCrLf
        If iris = 4 Then
            _reportText &= "Проверяем по формуле 8.57 условие: Qр < 2.5*Rbt*Aог*h0" & sfn2 & " = " & Format(Module1.f(ind, 131) * 2.5 * Module1.f(ind, 19) / 1000 * _effectiveDepth * qfn22, "0.000") & "т" & vbCrLf
        End If
        If Math.Abs(_shearQ) >= Module1.f(ind, 131) * 2.5 * Module1.f(ind, 19) / 1000 * _effectiveDepth * qfn22 Then errCode = "500"
        shearRatio = Math.Abs(_shearQ) / (Module1.f(ind, 131) * 2.5 * Module1.f(ind, 19) / 1000 * _effectiveDepth * qfn22)
        If shearRatio > _pedestalShearRatio Then _pedestalShearRatio = shearRatio
        If Math.Abs(_shearQ) >= Module1.f(ind, 131) * 2.5 * Module1.f(ind, 19) / 1000 * _effectiveDepth * qfn22 Then
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Условие не выполняется (поперечное армирование по расчету)" & vbCrLf
        Else
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Условие выполняется" & vbCrLf
        End If
        projLen = _capHeight
        If projLen > 3 * _effectiveDepth Then projLen = 3 * _effectiveDepth
        If iris = 4 And MenuItem09.Checked Then _reportText &= "Принимаем длину проекции наклонного сечения С= " & Format(projLen, "0.000") & "м" & vbCrLf
        If iris = 4 Then
            _reportText &= "Проверяем по формуле 8.57 условие: Qр < 1.5*Rbt*Aог*h0*h0" & sfn2 & "/C = " & Format(Module1.f(ind, 131) * 1.5 * Module1.f(ind, 19) / 1000 * _effectiveDepth * _effectiveDepth * qfn22 / projLen, "0.000") & "т" & vbCrLf
        End If
        If Math.Abs(_shearQ) >= Module1.f(ind, 131) * 1.5 * Module1.f(ind, 19) / 1000 * _effectiveDepth * _effectiveDepth * qfn22 / projLen Then errCode = "500"
        shearRatio = Math.Abs(_shearQ) / (Module1.f(ind, 131) * 1.5 * Module1.f(ind, 19) / 1000 * _effectiveDepth * _effectiveDepth * qfn22 / projLen)
        If shearRatio > _pedestalShearRatio Then _pedestalShearRatio = shearRatio
        If Math.Abs(_shearQ) >= Module1.f(ind, 131) * 1.5 * Module1.f(ind, 19) / 1000 * _effectiveDepth * _effectiveDepth * qfn22 / projLen Then
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Условие не выполняется (поперечное армирование по расчету)" & vbCrLf
        Else
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Условие выполняется" & vbCrLf
        End If
88111:
        If 1 - 2 * AreaOfSteel < 0 Then
            asReq = 3.0E+30F
        Else
            asReq = Module1.f(ind, 130) * _effectiveDepth * (1 - Math.Sqrt(1 - 2 * AreaOfSteel)) / Val(IeuMenuItem.Text) / 10 * Module1.f(ind, 19) / 1000
        End If
45341:
        asBend = asReq
        If _verticalForce < 0 And Val(IeuMenuItem.Text) <> 0 Or _verticalForceDn < 0 Then
            If _verticalForce <= _verticalForceDn Then
                nTension = _verticalForce
            Else
                nTension = _verticalForceDn
            End If
            ' With no moment, side B's area comes from jjjfff: it is given nTension in qpdn1_trans
            ' and the result is read back from nfs1_. Side A's face-share formula is not used
            ' here.
            If Moment = 0 Then
                qpdn1_trans = nTension
                jjjfff()
                asReq = nfs1_
                ' As on side A, plain-concrete mode pushes nkion above 1, but only while it is
                ' non-negative.
                If Not ererw.Checked And Module1.b_arm Then
                    If iris = 4 And MenuItem09.Checked Then _reportText &= "Прочность бетонного сечения не обеспечена." & vbCrLf
                    ratio = asReq * 10000 + 1
                    If nkion >= 0 And nkion < ratio Then nkion = ratio
                End If
            Else
                If iris = 4 And MenuItem09.Checked Then _reportText &= vbCrLf & "Подбираем арматуру как для внецентренно растянутого элемента:" & vbCrLf
                eccTens = Math.Abs(Moment) / Math.Abs(nTension)
                If iris = 4 And MenuItem09.Checked Then _reportText &= "Эксцентриситет e0 = Mp/N = " & Format(eccTens, "0.00#") & "м" & vbCrLf
                eccPrime = _sectionHeight / 100 / 2 - Val(ZsavoMenuItem.Text) / 1000 + eccTens
                If iris = 4 And MenuItem09.Checked Then _reportText &= "Значение e' = h/2-a1+e0 = " & Format(eccPrime, "0.00#") & "м" & vbCrLf
                asReq = Math.Abs(nTension) * eccPrime / Val(IeuMenuItem.Text) / 10 / (_effectiveDepth - Val(ZsavoMenuItem.Text) / 1000)
                If iris = 4 And MenuItem09.Checked Then _reportText &= "При симметричном армировании вычисляем значение As,треб из формулы 8.23:" & vbCrLf
                If iris = 4 And MenuItem09.Checked Then _reportText &= "As,треб = N*e'/Rs/(h0-a1) = " & Format(asReq * 10000, "0.00#") & "см2" & vbCrLf
                If Not ererw.Checked And Module1.b_arm And asReq > 0 Then
                    If iris = 4 And MenuItem09.Checked Then _reportText &= "Прочность бетонного сечения не обеспечена." & vbCrLf
                    ratio = asReq * 10000 + 1
                    If nkion >= 0 And nkion < ratio Then nkion = ratio
                End If
                If Not ererw.Checked And Module1.b_arm Then GoTo 55
                If eccPrime > _effectiveDepth - Val(ZsavoMenuItem.Text) / 1000 Then
                    eccE = -_sectionHeight / 100 / 2 + Val(ZsavoMenuItem.Text) / 1000 + eccTens
                    If iris = 4 And MenuItem09.Checked Then _reportText &= "Значение e = -h/2+a1+e0 = " & Format(eccE, "0.00#") & "м" & vbCrLf
                    amTension = (Math.Abs(nTension) * eccE - Val(IeuMenuItemOne.Text) * 10 * asReq * (_effectiveDepth - Val(ZsavoMenuItem.Text) / 1000)) / Module1.f(ind, 130) / qbx * 100 / _effectiveDepth / _effectiveDepth
                    If iris = 4 And MenuItem09.Checked Then _reportText &= "Вычисляем значение Ам :" & vbCrLf
                    If iris = 4 And MenuItem09.Checked Then _reportText &= "Am = (N*e-Rsc*As,треб*(h0-a1))/Rb/Bог/h0/h0 = " & Format(amTension, "0.00#") & vbCrLf
                    If iris = 4 And MenuItem09.Checked Then _reportText &= "При e'>h0-a1 выполняем проверку условия Am <= Ar:" & vbCrLf
                    If amTension > ReinforcementRatio And MenuItem09.Checked And iris = 4 Then _reportText &= "Условие не выполняется - требуется увеличение класса бетона или размеров сечения" & vbCrLf
                    If amTension <= ReinforcementRatio And MenuItem09.Checked And iris = 4 Then _reportText &= "Условие выполняется" & vbCrLf
                    ' The same "A0" limit as on side A applies; here nkion is only raised.
                    If amTension > ReinforcementRatio * Val(KstMenuItem.Text) Then
                        If amTension >= 0 Then
                            If nkion >= 0 And nkion < amTension / ReinforcementRatio Then nkion = amTension / ReinforcementRatio
                            errCode = "A0"
                            GoTo 2375
                        End If
                        If amTension < 0 Then
                            If nkion >= 0 And nkion < 1 + Math.Abs(amTension) Then nkion = 1 + Math.Abs(amTension)
                            errCode = "A0"
                            GoTo 2375
                        End If
                    End If
                End If
            End If
        End If
55:
        If _verticalForce < 0 And Val(IeuMenuItem.Text) <> 0 Or _verticalForceDn < 0 Then GoTo 55133
        If Moment <> 0 Then
            If _verticalForce = 0 Or MenuItem03.Checked And _verticalForce > 0 Then
                If iris = 4 And MenuItem09.Checked Then _reportText &= "Определяем требуемую площадь As,треб сечения арматуры :" & vbCrLf
                If iris = 4 And MenuItem09.Checked Then _reportText &= "As,треб = Rb*Аог*h0*(1-корень(1-2*Am))/Rs = " & Format(asReq * 10000, "0.000") & "см2" & vbCrLf
            End If
            If asBend > asReq And _verticalForceDn < 0 Then
                asReq = asBend
                If iris = 4 And MenuItem09.Checked Then _reportText &= "Окончательно принимаем As,треб = " & Format(asReq * 10000, "0.000") & "см2" & vbCrLf
            End If
        End If
55133:
        If iris = 4 And MenuItem09.Checked Then _reportText &= scon16 & Format(nsh12, "0") & "мм" & vbCrLf
        If iris = 4 And MenuItem09.Checked Then _reportText &= scon17 & Format(ikob, "0") & "шт." & vbCrLf
        ' Side B's pass uses passMode 2 and qrkn = ikob, and label 5004 returns it to label 3022.
        If Not MenuItem03.Checked And _verticalForce > 0 Then
            as1Req = 0
            passMode = 2
            qrkn = ikob
            qrdn = 0.01
            GoTo 567
        End If
        GoTo TakeAreaB
3022:
        passMode = 0
        If _verticalForceDn < 0 And asReq > as1Req / 10000 Then
            areaSel = asReq
            GoTo 333221
        End If
        If as1Req > 0 Then asReq = as1Req / 10000
        If as1Req < 0 Then asReq = 0
        areaSel /= 10000
        GoTo 333221
TakeAreaB:
        areaSel = asReq
333221:
        areaExcess = 0
        ' nfsmaxogol_a keeps side B's largest area over calls, with areaExcess as on side A.
        If iris <> 4 And Not MenuItem09.Checked Then
            If nfsmaxogol_a > asReq Then
                areaExcess = nfsmaxogol_a - asReq
                asReq = nfsmaxogol_a
            End If
            If asReq > nfsmaxogol_a Then nfsmaxogol_a = asReq
        End If
        qrkn = ikob
        qrkv = ikob
        kpaptr = 0
        srastre = ""
        crackFlag = ""
87566:
        qrkn = ikob
        qrkv = ikob
        nfsob = areaSel * 10000
        diamReq = asReq / Val(KstMenuItem.Text) / ikob
        diamReq = Math.Sqrt(4 * diamReq / 3.141592654)
        If diamReq < 0.012 Then diamReq = 0.012
        If diamReq * 1000 < Module1.f(ind, 91) Then diamReq = Module1.f(ind, 91) / 1000
        diamStr = ""
        percentMark = ""
        fixedDiamFail = False
        minPercent = Module1.f(ind, 62)
        If Module1.b_arm_sp63 Then
            If _verticalForce < 0 And Val(IeuMenuItem.Text) <> 0 Or _verticalForceDn < 0 Then
                minPercent = 0.1
            Else
                If slenderness <= 5 Then
                    minPercent = 0.1
                ElseIf slenderness >= 25 Then
                    minPercent = 0.25
                Else
                    minPercent = 0.1 + 0.15 * (slenderness - 5) / 20
                End If
            End If
        End If
466:
        For diamIdx = 1 To 14
            If diamStr <> "" And Module1.b_arm Then GoTo 5682
            sep = Module1.sname(PedestalIndex)
            If CSng(Module1.kda(diamIdx) / 1000) >= diamReq And (Module1.sortd(diamIdx - 1) And Not Module1.b_arm Or Module1.b_arm) Then
                diamStr = Str(Module1.kda(diamIdx))
                If Module1.b_arm Then GoTo 5682
                If (Val(diamStr) / 1000) ^ 2 * 3.141592654 / 4 * ikob / (Module1.f(ind, 20) - Val(ZsavoMenuItem.Text)) / Module1.f(ind, 19) * 1000000.0 < minPercent / 100 And minPercent <> 0 Then
                    diamStr = ""
                    percentMark = "%"
                Else
                    diamIdx = 14
                End If
            End If
5682:
            If Module1.kda(diamIdx) = CShort(Module1.f(ind, 91)) And Module1.b_arm Then
                If diamStr = "" Then fixedDiamFail = True
                diamStr = Str(Module1.kda(diamIdx))
                diamIdx = 15
                Exit For
            End If
        Next diamIdx
56812:
        If diamStr = "" Then
            qrdn = 0
            qrdv = 0
            qrdna = 0
            diamText = ">40" & percentMark
            diamStr = " "
            diamCode = "45"
            overDiam = 1
            nkion = -1
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Требуемый диаметр стержня превышает 40мм !!! " & vbCrLf
            If iris = 4 And percentMark = "%" And MenuItem09.Checked Then _reportText &= "(Подобран по требованию минимального процента армирования - " & Format(minPercent, "0.0##") & "% )" & vbCrLf
            If iris = 4 And kpaptr <> 0 And srastre <> "" And MenuItem09.Checked Then _reportText &= "(Неудовлетворительный расчет на трещинообразование)" & vbCrLf
            If iris = 4 And kpaptr <> 0 And srastre <> "" And MenuItem09.Checked Then _reportText &= srastre & vbCrLf
        Else
            qrdn = Val(diamStr) / 10
            qrdv = Val(diamStr) / 10
            qrdna = Val(diamStr)
            If crackFlag <> "!" Then ankerpodk_b()
            If Moment = 0 And _verticalForce > 0 And _verticalForceDn >= 0 Then GoTo 5545
            If fixedDiamFail Or Not ererw.Checked And Module1.b_arm Or plainConcrete Then GoTo 5545
            rastre()
            If kpaptr <> 0 And idlks <> 0 Then
                asReq = asReq * 1.1
                crackFlag = "!"
                GoTo 87566
            End If
5545:
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Диаметр стержней d = " & Format(Val(diamStr), "0") & "мм" & vbCrLf
            If iris = 4 And MenuItem09.Checked And (_verticalForce <= 0 Or _verticalForceDn < 0) And Module1.b_arm And fixedDiamFail Then _reportText &= "При заданном диаметре арматуры прочность не обеспечена!" & vbCrLf
            If iris = 4 And MenuItem09.Checked And MenuItem03.Checked And _verticalForce > 0 And Module1.b_arm And fixedDiamFail Then _reportText &= "При заданном диаметре арматуры прочность на чистый изгиб не обеспечена!" & vbCrLf
            If Not Module1.b_arm And iris = 4 And percentMark = "%" And MenuItem09.Checked Then _reportText &= "(Подобран по требованию минимального процента армирования - " & Format(minPercent, "0.0##") & "% )" & vbCrLf
            If Not Module1.b_arm And iris = 4 And crackFlag = "!" And srastre <> "" And MenuItem09.Checked Then _reportText &= "(Подобран по результам расчета на трещинообразование)" & vbCrLf
            If iris = 4 And srastre <> "" And MenuItem09.Checked Then _reportText &= srastre & vbCrLf
            diamText = diamStr & percentMark
            ' nkiom is only raised here, so it ends as the larger ratio of the two sides.
            If nkiom < (asReq - areaExcess) / (Val(diamStr) ^ 2 * 3.141592654 / 4 / 1000000.0 * ikob) Then
                nkiom = (asReq - areaExcess) / (Val(diamStr) ^ 2 * 3.141592654 / 4 / 1000000.0 * ikob)
                ratio = nkiom
                If ratio > nkion And nkion >= 0 Then nkion = ratio
            End If
        End If
        If qkitr > qkitro And qkitro <> -1 Then qkitro = qkitr
        If qkitr1 > qkitro1 And qkitro1 <> -1 Then qkitro1 = qkitr1
        If qkitr = -1 Then qkitro = qkitr
        If qkitr1 = -1 Then qkitro1 = qkitr1
        kpaptr = 0
        ' After a reselection requested by the compression block, concreteDone is 1 and control
        ' goes straight back to label 567. The concrete-only check and the result text are then
        ' not redone.
        If concreteDone = 1 Then GoTo 567
        ' Side B's W is f(ind, 20)²·f(ind, 19)/6.
        sectionModulus = (Module1.f(ind, 20) / 1000) ^ 2 * Module1.f(ind, 19) / 1000 / 6
        If ererw.Checked Or Not Module1.b_arm Or Moment = 0 Or _verticalForce <> 0 Then GoTo 9596
        If iris = 4 And MenuItem09.Checked Then _reportText &= "Выполняем проверку на способность бетона воспринять момент" & vbCrLf
        If iris = 4 And MenuItem09.Checked Then _reportText &= "без продольной арматуры (СП63.13330.2018 формула 7.8)" & vbCrLf
        If iris = 4 And MenuItem09.Checked Then _reportText &= "Mр <= Rbt*Aог*Bог*Bог/6 = " & Format(Module1.f(ind, 131) * sectionModulus, "0.000") & "тм" & vbCrLf
        If Math.Abs(Moment) <= Module1.f(ind, 131) * sectionModulus * Val(KstMenuItem.Text) Then
            diamText = "н"
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Условие выполняется" & vbCrLf
        Else
            If iris = 4 And MenuItem09.Checked Then _reportText &= "Неравенство не выполняется. Прочность бетонного сечения не обеспечена." & vbCrLf
        End If
        ratio = Math.Abs(Moment) / Module1.f(ind, 131) / sectionModulus
        If ratio > nkion And nkion >= 0 Then nkion = ratio
9596:
        ' Side B's text is appended after side A's slash, with "п" for shear. srez2 takes "500"
        ' only if it is empty or "-".
        If errCode <> "500" Then Text3(13).Text = Text3(13).Text & diamText
        If errCode = "500" Then
            Text3(13).Text = Text3(13).Text & diamText & "п"
            s44b = "п"
            If srez2 = "" Or srez2 = "-" Then srez2 = errCode
        End If
        ' sspl4 keeps the largest side B result in the same way as sspl3, without a slash. Outside
        ' report mode qrdna follows it, and ">40" sets qrdna to 50.
        If sspl4 = "" Or sspl4 = "н" Or Val(sspl4) <> 0 And Val(sspl4) < Val(diamText) Then
            sspl4 = diamText & s44b
            If iris <> 4 And Not MenuItem09.Checked Then qrdna = Val(sspl4)
        End If
        If InStr(1, diamText, ">40") > 0 Then
            sspl4 = diamText & s44b
            qrdna = 50
        End If
        If sspl4 <> "" And Val(sspl4) > qrdna And iris <> 4 And Not MenuItem09.Checked Then qrdna = Val(sspl4)
2375:
        ' A failed cap height or a ">40" on either side skips side B's compression check and the
        ' NDM step.
        If errCode = "h<0" Or overDiam = 1 Then GoTo 678
567:
        ' showReport is true only for the final pass in report mode, so the passMode 1 and 2 runs
        ' never print.
        If iris = 4 And MenuItem09.Checked And passMode = 0 Then
            showReport = True
        Else
            showReport = False
        End If
        If passMode = 0 Then concreteDone = 1
        ' Dividing by 10 turns the т/м2 values (the unit the report prints for f(ind, 130) times
        ' φb) into kg/cm². The moment goes from t·m to kg·cm (×100000), and the heights from
        ' metres to centimetres.
        rbKg = Module1.f(ind, 130) / 10
        rbtKg = Module1.f(ind, 131) / 10
        momentUsed = 0
        momentKgCm = Math.Abs(Moment) * 100000
        capHeightCm = _capHeight * 100
        h0Cm = _effectiveDepth * 100
        ' forceKg is in kg, so N = 100 t gives 100000.
        forceKg = CompressionKg()
        ' With no compression, side A goes to record its result and side B goes to record its
        ' result before the stress-strain module.
        If forceKg <= 0 And direction = 1 Then GoTo 578
        If forceKg <= 0 And direction = 2 Then GoTo 4
        If direction = 1 And showReport Then _reportText &= vbCrLf & "*** Расчет подколонника на действие N, Tа и Mа (как внецентренно сжатого элемента) ***" & vbCrLf & vbCrLf
        If direction = 2 And showReport Then _reportText &= vbCrLf & "*** Расчет подколонника на действие N, Tb и Mb (как внецентренно сжатого элемента) ***" & vbCrLf & vbCrLf
        ' A reinforced section (ererw checked, or Module1.b_arm not set) starts with As = qrkn
        ' bars of qrdn cm, so four 2.0 cm bars give about 12.57 cm². In plain-concrete mode As is
        ' 0.
        If ererw.Checked Or Not ererw.Checked And Not Module1.b_arm Then
            asArea = qrkn * qrdn ^ 2 / 4 * 3.1415
            plainConcrete = False
        Else
            asArea = 0
            plainConcrete = True
        End If
        If showReport Then
            If Not plainConcrete Then _reportText &= "[Расчет железобетонного сечения согласно требований СП63.13330.2018 п.8.1.14...8.1.17]" & vbCrLf & vbCrLf
            If plainConcrete Then _reportText &= "[Расчет бетонного сечения согласно требований СП63.13330.2018 п.7.1.7...7.1.11]" & vbCrLf & vbCrLf
        End If
        If showReport Then _reportText &= "Заданный эксцентриситет e0 = Mp/N = " & Format(momentKgCm / forceKg, "0.0##") & "см" & vbCrLf
        ' e0 = M/N in cm. It is kept per side because a compressed NDM case is added only when
        ' both e0 exceed their ea, unless f(ind, 89) = 1.
        eccE0 = momentKgCm / forceKg
        If direction = 1 Then eccA = eccE0
        If direction = 2 Then eccB = eccE0
        eccTotal = 0
        ' ea is the largest of hcap/600, h/30 and 1 cm. A 200 cm pedestal with h = 60 gives 0.33,
        ' 2 and 1, so ea = 2 cm, and with e0 = 20 the total is 22 cm.
        eaCandidate = capHeightCm / 600
        If eaCandidate > eccTotal Then eccTotal = eaCandidate
        If showReport Then _reportText &= "Cлучайный эксцентриситет ea1 = hог/600 = " & Format(eaCandidate, "0.0#") & "см" & vbCrLf
        eaCandidate = _sectionHeight / 30
        If eaCandidate > eccTotal Then eccTotal = eaCandidate
        If showReport Then _reportText &= "Cлучайный эксцентриситет ea2 = h/30 = " & Format(eaCandidate, "0.0#") & "см" & vbCrLf
        If 1 > eccTotal Then eccTotal = 1
        If showReport Then _reportText &= "Cлучайный эксцентриситет ea3 = 1см" & vbCrLf
        If showReport Then _reportText &= "Принимаем большее значение eа =" & Format(eccTotal, "0.0#") & "см" & vbCrLf
        If direction = 1 Then randomEccA = eccTotal
        If direction = 2 Then randomEccB = eccTotal
        eccTotal += eccE0
        If showReport Then _reportText &= "Суммарный эксцентриситет ea+e0 = " & Format(eccTotal, "0.0#") & "см" & vbCrLf
        If direction = 1 Then
            totalEccA = eccTotal
            heightACm = _sectionHeight
            widthACm = Module1.f(ind, 20) / 10
        End If
        If direction = 2 Then totalEccB = eccTotal
        momentUsed = momentKgCm
        ' ea is at least 1 cm and forceKg is positive here, so N·(e0+ea) always exceeds N·e0. This
        ' correction therefore always applies: 100 t at 22 cm gives 2,200,000 kg·cm.
        If momentKgCm < eccTotal * forceKg Then
            If showReport Then _reportText &= "Корректируем значение расчетного момента с учетом случайного эксцентриситета" & vbCrLf
            momentKgCm = eccTotal * forceKg
            momentUsed = momentKgCm
            If showReport Then _reportText &= "Мр = N*e =" & Format(momentKgCm, "0.0#") & "кг*см" & vbCrLf
        End If
        ' L0 = 1.2·hcap and the slenderness is L0/h, so 240/60 = 4. The limits 90 (plain) and 200
        ' (reinforced) only show a warning, and the calculation continues.
        calcLength = capHeightCm * 1.2
        If showReport Then _reportText &= "Принимаем расчетную длину L0 = hог*1.2 = " & Format(calcLength, "0.0#") & "см" & vbCrLf
        slenderness = calcLength / _sectionHeight
        If showReport Then _reportText &= "Гибкость элемента L0/h = " & Format(slenderness, "0.0#") & vbCrLf
        If slenderness > 90 And plainConcrete Then
            MsgBox("Нарушено требование СП63.13330.2018 п.10.2.2. Гибкость бетонного элемента превышает значение 90.", MsgBoxStyle.Exclamation, "Требование СП63.13330.2018")
        End If
        If slenderness > 200 And Not plainConcrete Then
            MsgBox("Нарушено требование СП63.13330.2018 п.10.2.2. Гибкость элемента превышает значение 200.", MsgBoxStyle.Exclamation, "Требование СП63.13330.2018")
        End If
        ' In plain-concrete mode the Else branch below also runs for a slenderness under 4, so the
        ' η = 1 set here is replaced by the Ncr-based value. Only reinforced sections under 4 keep
        ' η = 1 and go straight to label 235.
        If slenderness < 4 And plainConcrete Then
            If showReport Then _reportText &= "Гибкость элемента L0/h<4, принимаем коэффициенты n=1" & vbCrLf
            etaCoef = 1
            momentR = momentKgCm
        End If
        If slenderness < 4 And Not plainConcrete Then
            If showReport Then _reportText &= "Гибкость элемента L0/h<4, принимаем коэффициенты nv=1 и nh=1" & vbCrLf
            etaCoef = 1
            momentR = momentKgCm * etaCoef
            If showReport Then _reportText &= "Значение расчетного момента с учетом коэффициентов nv и nh:" & vbCrLf
            If showReport Then _reportText &= "Mr = Mр*nv = " & Format(momentR, "0") & "кг*см" & vbCrLf
        Else
            ' Reinforced sections with a slenderness of 4 or more continue at label 569, and the
            ' plain-concrete check follows for the rest.
            If Not plainConcrete Then GoTo 569
            asArea = 0.001
            as1Req = 0.001
            areaSel = 0.0000001
            extraMoment = 0
            momentShort = momentKgCm - momentKgCm * nm1
            ' δe = e/h is held within 0.15…1.5, so 22/60 ≈ 0.367 is kept as it is.
            deltaE = eccTotal / _sectionHeight
            If showReport Then _reportText &= "Коэффициент бе = e/h = " & Format(eccTotal / _sectionHeight, "0.0##") & vbCrLf
            If deltaE < 0.15 Then
                deltaE = 0.15
                If showReport Then _reportText &= "Полученное значение бе < 0.15, принимаем бе = 0.15" & vbCrLf
            End If
            If deltaE > 1.5 Then
                deltaE = 1.5
                If showReport Then _reportText &= "Полученное значение бе > 1.5, принимаем бе = 1.5" & vbCrLf
            End If
            If showReport Then
                _reportText &= "Расчетный момент от действия расчетных продолжительных и постоянных нагрузок Ml = " & Format(momentKgCm - momentShort, "0.0##") & "кг*см" & vbCrLf
                _reportText &= "Расчетный момент от действия расчетных кратковременных нагрузок Msh = " & Format(momentShort, "0.0##") & "кг*см" & vbCrLf
                _reportText &= "Расчетный момент от действия всех расчетных нагрузок M = " & Format(momentKgCm, "0.0##") & "кг*см" & vbCrLf
            End If
            ' Since momentShort = M − M·nm1, φl = 1 + Ml/M comes to 1 + nm1, capped at 2, so nm1 =
            ' 0.583 gives 1.583. momentKgCm cannot be 0 here because of the eccentricity
            ' correction above.
            phiL = 1 + (momentKgCm - momentShort) / momentKgCm
            If showReport Then
                _reportText &= "Коэффициент fl (учитывает влияние длительного действия нагрузки на прогиб элемента :" & vbCrLf
                _reportText &= "fl = 1+Ml/M = " & Format(phiL, "0.0##") & vbCrLf
            End If
            If phiL > 2 Then
                phiL = 2
                If showReport Then _reportText &= "Полученное значение fl>2, принимаем fl = 2" & vbCrLf
            End If
            If showReport Then _reportText &= "Жесткость бетонного элемента в предельной стадии :" & vbCrLf
            ' D = Eb·b·h³·0.0125/φl/(0.3+δe), with Eb = f(ind, 134)/10. With b = h = 60 and the
            ' numbers above this is Eb·12,960,000·0.0125/1.583/0.667 ≈ Eb·153,400.
            stiffness = Module1.f(ind, 134) / 10 * qbx * _sectionHeight ^ 3 * 0.0125 / phiL / (0.3 + deltaE)
            If showReport Then
                _reportText &= "D = Eb*b*(h^3)*0.0125/fl/(0.3+бе)" & vbCrLf
                _reportText &= "D = " & Format(Module1.f(ind, 134) / 10, "0.0##") & "*" & Format(qbx, "0.0##") & "*(" & Format(_sectionHeight, "0.0##") & "^3)*0.0125/" & Format(phiL, "0.0##") & "/(0.3+" & Format(deltaE, "0.0##") & ") = " & Format(stiffness, "0") & "кг*см2" & vbCrLf
            End If
            ' Ncr = π²D/L0². On the final pass N/Ncr raises nkion, and an Ncr below N ends the
            ' check with "N!" at label 4, before the strength checks.
            ncr = 3.141592653 ^ 2 * stiffness / calcLength ^ 2
            If showReport Then
                _reportText &= "Условная критическая сила (формула 7.7):" & vbCrLf
                _reportText &= "Ncr = (Pi^2)*D/(L0^2) = (" & Format(Math.PI, "0.00000") & "^2)*" & Format(stiffness, "0") & "/(" & Format(calcLength, "0.0##") & "^2) = " & Format(ncr, "0") & "кг" & vbCrLf
            End If
            If ncr > 0 And passMode = 0 Then
                ratio = forceKg / ncr
                If nkion < ratio And passMode = 0 Then nkion = ratio
            End If
            If ncr < 0 And passMode = 0 Then nkion = forceKg / ncr
            If ncr < forceKg And passMode = 0 Then
                If errCode = "" Or errCode = "500" Then errCode = "N!"
                If showReport And (_verticalForceDn = 0 Or _verticalForceDn = _verticalForce) Then _reportText &= "N > Ncr - необходимо увеличить размеры сечения !" & vbCrLf
                If showReport And _verticalForceDn > 0 And _verticalForceDn <> _verticalForce Then _reportText &= "Nmax > Ncr - необходимо увеличить размеры сечения !" & vbCrLf
                GoTo 4
            End If
            If showReport Then _reportText &= "Коэффициент n вычисляем по формуле 7.6" & vbCrLf
            ' η = 1/(1 − N/Ncr), so N/Ncr = 0.2 gives 1.25. The plain check applies η to the
            ' eccentricity rather than to the moment.
            etaCoef = 1 / (1 - forceKg / ncr)
            If showReport Then _reportText &= "n = 1/(1-N/Ncr) = 1/(1-" & Format(forceKg, "0") & "/" & Format(ncr, "0") & ") = " & Format(etaCoef, "0.0####") & vbCrLf
            momentR = momentKgCm
            ' Within 0.45·h the compressed area is Ab = b·h·(1 − 2eη/h): b = h = 60, e = 22 and η
            ' = 1.25 give 3600·(1 − 0.917) ≈ 300 cm². The check is N ≤ Rb·Ab, and N/(Rb·Ab) raises
            ' nkion.
            If eccTotal <= _sectionHeight / 2 * 0.9 Then
                areaB = qbx * _sectionHeight * (1 - 2 * eccTotal * etaCoef / _sectionHeight)
                If showReport Then
                    _reportText &= "Продольная сжимающая сила в пределах поперечного сечения элемента (e <= 0.9*h/2, требование п.5.2.4)" & vbCrLf
                    _reportText &= "Площадь сжатой зоны бетона (формула 7.2):" & vbCrLf
                    _reportText &= "Ab = b*h(1-2*e*n/h)" & vbCrLf
                    _reportText &= "Ab = " & Format(qbx, "0.0##") & "*" & Format(_sectionHeight, "0.0##") & "(1-2*" & Format(eccTotal, "0.0#") & "*" & Format(etaCoef, "0.0####") & "/" & Format(_sectionHeight, "0.0##") & ") = " & Format(areaB, "0.0####") & "см2" & vbCrLf
                End If
                If showReport Then
                    _reportText &= "Выполняем проверку несущей способности сечения (формула 7.1):" & vbCrLf
                    _reportText &= "N <= Rb*Ab" & vbCrLf
                    _reportText &= Format(forceKg, "0") & " <= " & Format(rbKg, "0.00#") & "*" & Format(areaB, "0.0####") & vbCrLf
                    _reportText &= Format(forceKg, "0") & " <= " & Format(rbKg * areaB, "0.0#") & vbCrLf
                End If
                If forceKg <= rbKg * areaB Then
                    If showReport Then _reportText &= "Условие выполняется - прочность сечения обеспечена" & vbCrLf
                Else
                    If showReport Then _reportText &= "Условие не выполняется - прочность нормального сечения не обеспечена!" & vbCrLf
                End If
                ratio = forceKg / rbKg / areaB
                If nkion < ratio Then nkion = ratio
            Else
                ' Beyond 0.45·h the limit is Rbt·b·h/(6eη/h − 1), and e = 30, η = 1.25 and h = 60
                ' give a denominator of 2.75. A failure goes straight to label 5004 and skips the
                ' principal-stress check.
                ratio = rbtKg * qbx * _sectionHeight / (6 * eccTotal * etaCoef / _sectionHeight - 1)
                If showReport Then
                    _reportText &= "Продольная сжимающая сила за пределами поперечного сечения элемента  (e > 0.9*h/2, требование п.5.2.4)" & vbCrLf
                    _reportText &= "Выполняем проверку несущей способности сечения (формула 7.5):" & vbCrLf
                    _reportText &= "N <= Rbt*b*h/(6*e*n/h-1)" & vbCrLf
                    _reportText &= Format(forceKg, "0") & " <= " & Format(rbtKg, "0.00#") & "*" & Format(qbx, "0.0##") & "*" & Format(_sectionHeight, "0.0##") & "/(6*" & Format(eccTotal, "0.0#") & "*" & Format(etaCoef, "0.0####") & "/" & Format(_sectionHeight, "0.0##") & "-1)" & vbCrLf
                    _reportText &= Format(forceKg, "0") & " <= " & Format(ratio, "0.0#") & vbCrLf
                End If
                If forceKg <= ratio Then
                    ratio = forceKg / ratio
                    If nkion < ratio Then nkion = ratio
                    If showReport Then _reportText &= "Условие выполняется - прочность сечения обеспечена" & vbCrLf & vbCrLf
                Else
                    ratio = forceKg / ratio
                    If nkion < ratio Then nkion = ratio
                    If showReport Then _reportText &= "Неравенство не выполняется. Прочность бетонного сечения не обеспечена." & vbCrLf
                    If errCode = "" Or errCode = "500" Then errCode = "N!"
                    GoTo 5004
                End If
            End If
            ' The principal-stress check runs only for e beyond 0.45·h and only after the strength
            ' check has passed.
            If eccTotal <= _sectionHeight / 2 * 0.9 Then
                If showReport Then _reportText &= "При e <= 0.9*h/2 проверка по главным напряжениям не требуется" & vbCrLf
                GoTo 5004
            End If
            ' σx = N/(b·h) + M·(h/2)·12/(b·h³), which is N/A + 6M/(b·h²). τ = 1.5·|Q|/(b·h), and
            ' the principal stresses are ±σx/2 + √((σx/2)² + τ²).
            sigmaX = forceKg / qbx / _sectionHeight + momentR * _sectionHeight / 2 * 12 / qbx / _sectionHeight ^ 3
            tau = 3 * Math.Abs(_shearQ) / 2 / qbx / _sectionHeight
            sigmaMc = sigmaX / 2 + Math.Sqrt((sigmaX / 2) ^ 2 + tau ^ 2)
            sigmaMt = -sigmaX / 2 + Math.Sqrt((sigmaX / 2) ^ 2 + tau ^ 2)
            If showReport Then
                _reportText &= "Проверка по главным напряжениям" & vbCrLf
                _reportText &= "Максимальное нормальное напряжение:" & vbCrLf
                _reportText &= "Gx = N/b/h+M*0.5*h*12/b/(h^3)" & vbCrLf
                _reportText &= "Gx = " & Format(forceKg, "0") & "/" & Format(qbx, "0.0##") & "/" & Format(_sectionHeight, "0.0##") & " + " & Format(momentR, "0.0##") & "*0.5*" & Format(_sectionHeight, "0.0##") & "*12/" & Format(qbx, "0.0##") & "/(" & Format(_sectionHeight, "0.0##") & "^3)" & vbCrLf
                _reportText &= "Gx = " & Format(sigmaX, "0.0#") & "кг/см2" & vbCrLf
                _reportText &= "Максимальное касательное напряжение:" & vbCrLf
                _reportText &= "T = 3*Qр/2/b/h = 3*" & _Text1_16.Text & "/" & Format(qbx, "0.0##") & "/" & Format(_sectionHeight, "0.0##") & " = " & Format(tau, "0.0#") & "кг/см2" & vbCrLf
                _reportText &= "Главное сжимающее напряжение:" & vbCrLf
                _reportText &= "Gmc = Gx/2+корень((Gx/2)^2+T^2)" & vbCrLf
                _reportText &= "Gmc = " & Format(sigmaX, "0.0#") & "/2+корень((" & Format(sigmaX, "0.0#") & "/2)^2+" & Format(tau, "0.0#") & "^2) = " & Format(sigmaMc, "0.0#") & "кг/см2" & vbCrLf
                _reportText &= "Главное растягивающее напряжение:" & vbCrLf
                _reportText &= "Gmt = -Gx/2+корень((Gx/2)^2+T^2)" & vbCrLf
                _reportText &= "Gmt = " & Format(-sigmaX, "0.0#") & "/2+корень((" & Format(sigmaX, "0.0#") & "/2)^2+" & Format(tau, "0.0#") & "^2) = " & Format(sigmaMt, "0.0#") & "кг/см2" & vbCrLf
                _reportText &= "Проверяем выполнение требований п.7.1.4:" & vbCrLf
                _reportText &= "Gmc/Rb+Gmt/Rbt <= 1" & vbCrLf
                _reportText &= Format(sigmaMc, "0.0#") & "/" & Format(rbKg, "0.0#") & "+" & Format(sigmaMt, "0.0#") & "/" & Format(rbtKg, "0.0#") & " <= 1" & vbCrLf
            End If
            ' sigmaX is reused for the interaction sum σmc/Rb + σmt/Rbt. It must not exceed 1 and
            ' it raises nkion.
            sigmaX = sigmaMc / rbKg + sigmaMt / rbtKg
            If sigmaX <= 1 Then
                If showReport Then
                    _reportText &= Format(sigmaX, "0.0#") & " <= 1" & vbCrLf
                    _reportText &= "Условие выполняется - прочность сечения обеспечена" & vbCrLf & vbCrLf
                End If
            Else
                If showReport Then
                    _reportText &= Format(sigmaX, "0.0#") & " <= 1" & vbCrLf
                    _reportText &= "Неравенство не выполняется. Прочность бетонного сечения не обеспечена." & vbCrLf
                End If
                If errCode = "" Or errCode = "500" Then errCode = "N!"
            End If
            If sigmaX > nkion Then nkion = sigmaX
            GoTo 5004
569:
            ' modRatio, printed as Es/Eb, is 2038735.98369 over f(ind, 134)/10. The ratio αs =
            ' As/(b·h)·modRatio enters the stiffness.
            modRatio = 2038735.98369 / Module1.f(ind, 134) * 10
            extraMoment = 0
            If showReport Then _reportText &= "Площадь растянутой арматуры Аs = " & Format(asArea, "0.0##") & "см2" & vbCrLf
            If showReport Then _reportText &= "Сжатую арматуру не учитываем" & vbCrLf
            alphaRatio = asArea / qbx / _sectionHeight * modRatio
            If showReport Then _reportText &= "Значение ma = As/b/h*Es/Eb = " & Format(alphaRatio, "0.0##") & vbCrLf
            momentShort = momentKgCm - momentKgCm * nm1
            deltaE = eccTotal / _sectionHeight
            If showReport Then _reportText &= "Коэффициент бе = e/h = " & Format(eccTotal / _sectionHeight, "0.0##") & vbCrLf
            If deltaE < 0.15 Then
                deltaE = 0.15
                If showReport Then _reportText &= "Полученное значение бе < 0.15, принимаем бе = 0.15" & vbCrLf
            End If
            If deltaE > 1.5 Then
                deltaE = 1.5
                If showReport Then _reportText &= "Полученное значение бе > 1.5, принимаем бе = 1.5" & vbCrLf
            End If
            If showReport Then
                _reportText &= "Расчетный момент от действия расчетных продолжительных и постоянных нагрузок Ml = " & Format(momentKgCm - momentShort, "0.0##") & "кг*см" & vbCrLf
                _reportText &= "Расчетный момент от действия расчетных кратковременных нагрузок Msh = " & Format(momentShort, "0.0##") & "кг*см" & vbCrLf
                _reportText &= "Расчетный момент от действия всех расчетных нагрузок M = " & Format(momentKgCm, "0.0##") & "кг*см" & vbCrLf
            End If
            phiL = 1 + (momentKgCm - momentShort) / momentKgCm
            If showReport Then
                _reportText &= "Коэффициент fl (учитывает влияние длительного действия нагрузки на прогиб элемента :" & vbCrLf
                _reportText &= "fl = 1+Ml/M = " & Format(phiL, "0.0##") & vbCrLf
            End If
            If phiL > 2 Then
                phiL = 2
                If showReport Then _reportText &= "Полученное значение fl>2, принимаем fl = 2" & vbCrLf
            End If
            If showReport Then _reportText &= "Жесткость железобетонного элемента в предельной стадии :" & vbCrLf
            ' D for a reinforced section adds 0.175·αs·((h0 − a')/h)² to the plain term, with a' =
            ' Val(ZsavoMenuItem.Text)/10 in cm.
            stiffness = Module1.f(ind, 134) / 10 * qbx * _sectionHeight ^ 3 * (0.0125 / phiL / (0.3 + deltaE) + 0.175 * alphaRatio * ((h0Cm - Val(ZsavoMenuItem.Text) / 10) / _sectionHeight) ^ 2)
            If showReport Then _reportText &= "D = Eb*b*h*h*h*(0.0125/fl/(0.3+бе)+0.175*ma*(h0-a')/h*(h0-a')/h) = " & Format(stiffness, "0") & "кг*см2" & vbCrLf
            ncr = 3.141592653 ^ 2 * stiffness / calcLength ^ 2
            If showReport Then
                _reportText &= "Условная критическая сила (формула 8.15):" & vbCrLf
                _reportText &= "Ncr = Pi*Pi*D/L0/L0 = " & Format(ncr, "0") & "кг" & vbCrLf
            End If
            If ncr > 0 And passMode = 0 Then
                ratio = forceKg / ncr
                If nkion < ratio And passMode = 0 Then nkion = ratio
            End If
            If ncr < 0 And passMode = 0 Then nkion = forceKg / ncr
            ' As in the plain check, an Ncr below N on the final pass ends with "N!" at label 4.
            ' The passMode runs go on regardless.
            If ncr < forceKg And passMode = 0 Then
                If errCode = "" Or errCode = "500" Then errCode = "N!"
                If showReport And (_verticalForceDn = 0 Or _verticalForceDn = _verticalForce) Then _reportText &= "N > Ncr - необходимо увеличить размеры сечения !" & vbCrLf
                If showReport And _verticalForceDn > 0 And _verticalForceDn <> _verticalForce Then _reportText &= "Nmax > Ncr - необходимо увеличить размеры сечения !" & vbCrLf
                GoTo 4
            End If
            If showReport Then _reportText &= "Коэффициенты nv и nh вычисляем по формуле 8.14" & vbCrLf
            etaCoef = 1 / (1 - forceKg / ncr)
            If showReport Then _reportText &= "nv = nh = 1/(1-N/Ncr) = " & Format(etaCoef, "0.0####") & vbCrLf
            ' Here η multiplies the moment: Mr = M·η, so 2,200,000·1.25 = 2,750,000 kg·cm.
            momentR = momentKgCm * etaCoef
            If showReport Then _reportText &= "Значение расчетного момента с учетом коэффициентов nv и nh :" & vbCrLf
            If showReport Then _reportText &= "Mr = M*nv = " & Format(momentR, "0") & "кг*см" & vbCrLf
        End If
235:
        ' Am = Mr/(Rb·b·h0²): Rb = 100, b = 60 and h0 = 55 give 2,750,000/18,150,000 ≈ 0.152.
        amValue = momentR / rbKg / qbx / h0Cm ^ 2
        If showReport Then _reportText &= "Определяем значение Ам" & vbCrLf
        If showReport Then _reportText &= "Ам = Мr/Rb/b/h0/h0 = " & Format(amValue, "0.0####") & vbCrLf
        ' Er is rebuilt with the same seismic factors. The report divides by Val(serr) to print Er
        ' before reduction, and serr starts at "1" for the unreduced case.
        erLimit = 0.8 / (1 + Val(IeuMenuItem.Text) / 2038735.9 / 0.0035)
        serr = "1"
        If Module1.f(ind, 35) = 1 And Not seys6(6).Checked Then
            If seys6(7).Checked Then
                erLimit = erLimit * 0.85
                serr = "0.85"
            End If
            If seys6(8).Checked Then
                erLimit = erLimit * 0.7
                serr = "0.7"
            End If
            If seys6(9).Checked Then
                erLimit = erLimit * 0.5
                serr = "0.5"
            End If
        End If
        If showReport Then _reportText &= "Граничная относительная высота сжатой зоны (СП63.13330.2018 формула 8.1)" & vbCrLf
        If showReport Then
            _reportText &= "Er = 0.8/(1+Rs/Es/0.0035) = " & Format(erLimit / Val(serr), "0.0####") & vbCrLf
            If serr <> "1" Then
                _reportText &= "Согласно требований СП 14.13330.2014 п.6.7.2 с учетом поправочного коэффициента " & serr & " Er = " & Format(erLimit, "0.000") & vbCrLf
            End If
        End If
        arLimit = erLimit * (1 - 0.5 * erLimit)
        If showReport Then _reportText &= "Значение Аr = Er*(1-0.5*Er) = " & Format(arLimit, "0.0####") & vbCrLf
        If passMode = 0 Then
            ratio = amValue / arLimit
            If nkion < ratio Then nkion = ratio
        End If
        ' At Am ≥ Ar the final pass ends with "A0" at label 4. In a passMode run, as1Req becomes
        ' 3.0E+30 instead, so the caller's size search finds nothing unless b_arm forces the fixed
        ' size.
        If amValue >= arLimit Then
            If showReport Then _reportText &= "Предельная работа сечения - Aм >= Ar, необходимо увеличение размеров сечения или класса бетона !" & vbCrLf
            If (errCode = "" Or errCode = "500") And passMode = 0 Then errCode = "A0"
            If passMode <> 0 Then
                ratio = amValue / arLimit
                If nkion < ratio Then nkion = ratio
                as1Req = 3.0E+30F
                GoTo 4563
            End If
            GoTo 4
        End If
        ' As1 = ((1 − √(1 − 2Am))·Rb·b·h0 − N)/Rs, in cm². With Am = 0.152, Rb = 100, b = 60, h0 =
        ' 55, N = 100000 and Rs = 3550 it is (0.166·330000 − 100000)/3550 ≈ −12.8, and a negative
        ' result is later treated as no bars.
        as1Req = ((1 - Math.Sqrt(1 - 2 * amValue)) * rbKg * qbx * h0Cm - forceKg) / Val(IeuMenuItem.Text)
4563:
        If showReport Then _reportText &= "Определяем требуемую площадь Аs1,треб :" & vbCrLf
        If showReport Then _reportText &= "Аs1,треб = ((1-корень(1-2*Ам))*Rb*b*h0-N)/Rs = " & Format(as1Req, "0.0#") & "см2" & vbCrLf
        ' In plain-concrete mode a positive As1 makes the report state that the concrete section
        ' fails, and on the final pass nkion rises to As1 + 1.
        If Module1.b_arm And Not ererw.Checked And as1Req > 0 Then
            If showReport Then _reportText &= "Прочность бетонного сечения не обеспечена." & vbCrLf
            If passMode = 0 Then
                ratio = as1Req + 1
                If nkion < ratio Then nkion = ratio
            End If
        End If
35748:
        ' On the final pass of a reinforced section outside b_arm mode, an As1 above the area of
        ' the chosen bars sends control back to the current side's size selection with As1 as the
        ' need. Side A then repeats its whole chain up to this block; side B comes back here
        ' directly through concreteDone.
        If as1Req > asArea And passMode = 0 And Not Module1.b_arm Then
            asReq = as1Req / 10000
            If direction = 1 Then GoTo 87564
            GoTo 87566
        End If
        ' In the passMode runs asArea follows As1, and a negative As1 is replaced by 0.001 cm²,
        ' with areaSel set to 1e-7.
        If passMode <> 0 And as1Req > 0 Then
            asArea = as1Req
            areaSel = as1Req
        End If
        If passMode <> 0 And as1Req < 0 Then
            asArea = 0.001
            as1Req = 0.001
            areaSel = 0.0000001
        End If
        If asArea > 0 And Math.Abs(Moment) > 0 And passMode = 0 And MenuItem09.Checked And iris = 4 And MenuItem03.Checked Then
            _reportText &= "As1,треб не превышает As,треб" & vbCrLf
        End If
        ' The loop finds the compressed-zone height x and the capacity Mcap. On the final pass it
        ' runs once. In the passMode runs As grows by 5 % until Mcap reaches Mr; if it never does,
        ' the 3.0E+30 bound stops it after about 1,580 steps from 0.001 cm².
        Do
3893:
            If showReport Then _reportText &= "Высота сжатой зоны (формула 8.12):" & vbCrLf
            zoneX = (forceKg + Val(IeuMenuItem.Text) * asArea) / rbKg / qbx
            If showReport Then _reportText &= "х = (N+Rs*As)/Rb/b = " & Format(zoneX, "0.0#") & "см" & vbCrLf
            If showReport Then _reportText &= "Проверяем условие Er < x/h0 = " & Format(zoneX / h0Cm, "0.0#") & vbCrLf
            ' x = (N + Rs·As)/(Rb·b): N = 100000, As = 12.57, Rs = 3550, Rb = 100 and b = 60 give
            ' about 24.1 cm. x/h0 is then 0.44 with h0 = 55, below Er 0.534, so x keeps that
            ' value.
            If erLimit < zoneX / h0Cm Then
                If showReport Then _reportText &= "Условие выполняется - корректируем значение х (формула 8.13)" & vbCrLf
                zoneX = (forceKg + Val(IeuMenuItem.Text) * asArea * (1 + erLimit) / (1 - erLimit)) / (rbKg * qbx + 2 * Val(IeuMenuItem.Text) * asArea / h0Cm / (1 - erLimit))
                If showReport Then _reportText &= "х = (N+Rs*As*(1+Er)/(1-Er))/(Rb*b+2*Rs*As/h0/(1-Er)) = " & Format(zoneX, "0.0#") & "см" & vbCrLf
            Else
                If showReport Then _reportText &= "Неравенство не выполняется - значение х не корректируем" & vbCrLf
            End If
            If showReport Then _reportText &= "Вычисляем проверку несущей способности сечения (формула 8.10):" & vbCrLf
            ' With those values Mcap = 100·60·24.1·(55 − 12.05) − 50000·(55 − 5) ≈ 6,210,570 −
            ' 2,500,000 ≈ 3,710,000 kg·cm, above the Mr of 2,750,000.
            momentCapacity = rbKg * qbx * zoneX * (h0Cm - 0.5 * zoneX) - forceKg / 2 * (h0Cm - Val(ZsavoMenuItem.Text) / 10)
            If showReport Then _reportText &= "Mr <= Rb*b*x*(h0-0.5*x)-N/2*(h0-a') = " & Format(momentCapacity, "0.0#") & "кг*см" & vbCrLf
            If momentR > momentCapacity And passMode <> 0 Then
                If as1Req * 1.05 > 3.0E+30 Then Exit Do
                as1Req = as1Req * 1.05
                asArea = as1Req
            Else
                Exit Do
            End If
        Loop
5004:
        ' passMode 1 and 2 return to label 3021 or 3022 on the side being sized. Only the final
        ' pass goes on to the Mr/Mcap ratio and the verdict.
        If passMode = 1 Then GoTo 3021
        If passMode = 2 Then GoTo 3022
        If Not plainConcrete Then
            If momentCapacity > 0 Then
                ratio = momentR / momentCapacity
                If nkion < ratio Then nkion = ratio
            End If
            If momentCapacity < 0 Then nkion = momentR / momentCapacity
            If momentR <= momentCapacity Then
                If showReport Then _reportText &= "Условие выполняется - прочность сечения обеспечена" & vbCrLf
                okFlag = 0
            Else
                If showReport Then _reportText &= "Неравенство не выполняется - прочность нормального сечения не обеспечена!" & vbCrLf
                If showReport Then _reportText &= "Требуется увеличение класса бетона или размеров сечения подколонника" & vbCrLf
                If errCode = "" Or errCode = "500" Then errCode = "N!"
            End If
        End If
4:
        ' Label 4 sends side A to label 578. Side B records its code here, appending it to
        ' Text3(13) and replacing sspl4, and srez2 then follows the same priority as srez1.
        If direction = 1 Then GoTo 578
        If errCode = "N!" Then
            Text3(13).Text = Text3(13).Text & errCode
            sspl4 = errCode
            srez2 = errCode
        End If
        If errCode = "A0" Then
            Text3(13).Text = Text3(13).Text & errCode
            sspl4 = errCode
            srez2 = errCode
        End If
        If errCode = "Rb" Then
            Text3(13).Text = Text3(13).Text & errCode
            sspl4 = errCode
            srez2 = errCode
        End If
        If errCode = "-" Then
            Text3(13).Text = Text3(13).Text & errCode
            sspl4 = errCode
            If srez2 = "" Then srez2 = errCode
        End If
        If errCode = "h<0" Then
            Text3(13).Text = Text3(13).Text & errCode
            sspl4 = errCode
            srez2 = errCode
        End If
        If InStr(1, sspl4, "A0") > 0 Then srez2 = "A0"
        If InStr(1, sspl4, "Rb") > 0 Then srez2 = "Rb"
        If InStr(1, sspl4, "h<0") > 0 Then srez2 = "h<0"
        If InStr(1, sspl4, "N!") > 0 Then srez2 = "N!"
        If InStr(1, sspl4, ">40") > 0 Then srez2 = ">40"
        sep = Text3(13).Text
7832:
        ' For the selected pedestal in report mode, both Form33 items are disabled here. Each is
        ' enabled again below when a case of its kind is written while i_ndm_otch equals i_start.
        If iris = 4 And MenuItem09.Checked And _selectedIndex = ind And i_startx = 1 Then
            My.Forms.Form33.erert.Enabled = False
            My.Forms.Form33.PileMinCalcItem.Enabled = False
        End If
        ' There are up to two NDM cases: one for tension when nTens < 0, and one for nComp when it
        ' is 0, or when it is positive with both e0 above their ea. All need both moments positive
        ' unless f(ind, 89) = 1. nComp cannot be both 0 and positive, so ndmCases never exceeds 2.
        ndmCases = 0
        If nTens < 0 And (momentA > 0 And momentB > 0 Or Module1.f(ind, 89) = 1) Then ndmCases = 1
        If nComp = 0 And (momentA > 0 And momentB > 0 Or Module1.f(ind, 89) = 1) Then ndmCases += 1
        If nComp > 0 And (momentA > 0 And momentB > 0 And eccA > randomEccA And eccB > randomEccB Or Module1.f(ind, 89) = 1) Then ndmCases += 1
        ' With Module1.b_ndm and any moment there is at least one case, and none of the gate
        ' conditions in the Else branch apply. _zenmetroFdEnabled is then tested only after
        ' pr_hwd1.
        If Module1.b_ndm And (momentA <> 0 Or momentB <> 0) Then
            If ndmCases = 0 Then ndmCases = 1
        Else
            ' The module is skipped when _zenmetroFdEnabled is 0, or there are no cases. It is also
            ' skipped when a side has no diameter (unless its result holds "н"), a diameter
            ' exceeds 40 mm, a side has no bars, or either side has an error code while
            ' b_crash_ndm is not set.
            If _zenmetroFdEnabled = 0 Or ndmCases = 0 Or qrdna = 0 And InStr(1, sspl4, "н") = 0 Or qrdnb = 0 And InStr(1, sspl3, "н") = 0 Or qrdna > 40 Or qrdnb > 40 Or ikoa <= 0 Or ikob <= 0 Or srez1 <> "" And Not b_crash_ndm Or srez2 <> "" And Not b_crash_ndm Then
                GoTo 678
            End If
        End If
34:
        ' barsB is side B's bar count, paired with qrdna, and barsA is side A's, paired with
        ' qrdnb. f(ind, 89) = 1 makes them equal, and a side with no diameter contributes no bars.
        barsB = ikob
        barsA = ikoa
        If Module1.f(ind, 89) = 1 Then barsB = barsA
        If qrdna = 0 Then barsB = 0
        If qrdnb = 0 Then barsA = 0
        sep = "|"
        caseCount = ndmCases
        If iris = 4 And MenuItem09.Checked And _selectedIndex = ind Then
            ' i_ndm_otch is kept only for the selected pedestal in report mode; otherwise −1 goes
            ' into the first field.
            i_ndm_otch = i_ndm_otch
        Else
            i_ndm_otch = -1
        End If
        ' Each case rebuilds Text8.Text as one "|"-separated record. It holds i_ndm_otch, the
        ' larger diameter, the a1 text, f(ind, 89), 1, the two sizes (fcor19 twice when f(ind, 89)
        ' = 1), the force, momentA, momentB, Rb and Rbt over 10, and the concrete index.
        For caseIdx = 1 To ndmCases
            sep = "|"
            Text8.Text = Format(i_ndm_otch, "0") & sep
            If qrdnb >= qrdna Then Text8.Text = Text8.Text & Format(qrdnb, "0") & sep
            If qrdnb < qrdna Then Text8.Text = Text8.Text & Format(qrdna, "0") & sep
            Text8.Text = Text8.Text & ZsavoMenuItem.Text & sep
            Text8.Text = Text8.Text & Format(Module1.f(PedestalIndex, 89), "0") & sep
            Text8.Text = Text8.Text & Format(1, "0") & sep
            If Module1.f(PedestalIndex, 89) = 0 Then
                Text8.Text = Text8.Text & Format(Module1.f(PedestalIndex, 20), "0") & sep
                Text8.Text = Text8.Text & Format(Module1.f(PedestalIndex, 19), "0") & sep
            Else
                Text8.Text = Text8.Text & Format(fcor19, "0") & sep
                Text8.Text = Text8.Text & Format(fcor19, "0") & sep
            End If
            ' Case 1 carries nTens when there is tension. Otherwise case 1 carries nComp, and case
            ' 2 always does, so a tension-plus-compression pair goes out as two records.
            If caseIdx = 1 And nTens < 0 Then
                Text8.Text = Text8.Text & Format(nTens, "0.0####") & sep
                If iris = 4 And MenuItem09.Checked And _selectedIndex = ind And i_ndm_otch = i_start Then
                    My.Forms.Form33.PileMinCalcItem.Enabled = True
                End If
            End If
            If caseIdx = 1 And nTens >= 0 Or caseIdx = 2 Then
                Text8.Text = Text8.Text & Format(nComp, "0.0####") & sep
                If iris = 4 And MenuItem09.Checked And _selectedIndex = ind And i_ndm_otch = i_start Then
                    My.Forms.Form33.erert.Enabled = True
                End If
            End If
            Text8.Text = Text8.Text & Format(momentA, "0.0####") & sep
            Text8.Text = Text8.Text & Format(momentB, "0.0####") & sep
            Text8.Text = Text8.Text & Format(Module1.f(PedestalIndex, 130) / 10, "0.0####") & sep
            Text8.Text = Text8.Text & Format(Module1.f(PedestalIndex, 131) / 10, "0.0####") & sep
            ' The index written is CShort(f(PedestalIndex, 129)) when it lies between 5 and 16,
            ' otherwise 0.
            For concreteIdx = 5 To 16
                If CShort(Module1.f(PedestalIndex, 129)) = concreteIdx Then
                    Text8.Text = Text8.Text & Format(concreteIdx, "0") & sep
                    GoTo 754
                End If
            Next concreteIdx
            Text8.Text = Text8.Text & "0" & sep
754:
            ' Next comes 1 for plain concrete, followed by shearA and shearB, or 0 for a
            ' reinforced section, followed by the bar count and one record per bar.
            If Not plainConcrete Then Text8.Text = Text8.Text & "0" & sep
            If plainConcrete Then
                Text8.Text = Text8.Text & "1" & sep
                Text8.Text = Text8.Text & Format(shearA, "0.0####") & sep
                Text8.Text = Text8.Text & Format(shearB, "0.0####") & sep
            Else
                ' Corner bars belong to two faces, so the count is 2·barsB + 2·barsA − 4. With one
                ' side empty, no corner bars are shared.
                If barsB <> 0 And barsA <> 0 Then
                    Text8.Text = Text8.Text & Format(2 * barsB + 2 * barsA - 4, "0.0####") & sep
                Else
                    Text8.Text = Text8.Text & Format(2 * barsB + 2 * barsA, "0.0####") & sep
                End If
                ' stepA spaces barsB bars along f(ind, 19) and stepB spaces barsA bars along
                ' f(ind, 20), each between points a1 in from the edges. With f(ind, 19) = 600, a1
                ' = 50 and barsB = 4, stepA ≈ 166.7. coord is a Short, so each step is rounded and
                ' the positions come out as −250, −83, 84 and 251.
                stepB = (Module1.f(ind, 20) - Val(ZsavoMenuItem.Text) * 2) / (barsA - 1)
                stepA = (Module1.f(ind, 19) - Val(ZsavoMenuItem.Text) * 2) / (barsB - 1)
                coord = -Module1.f(ind, 19) / 2 + Val(ZsavoMenuItem.Text)
                For barIdx = 1 To barsB
                    ' Each corner is written once, with the larger diameter. The first loop skips
                    ' its end bars when qrdna < qrdnb, and the second skips its end bars when
                    ' qrdnb ≤ qrdna, so ties go to the first loop. A bar record holds two
                    ' coordinates, the diameter, Val(IeuMenuItem.Text) and
                    ' Val(IeuMenuItemOne.Text).
                    If qrdna < qrdnb And (barIdx = 1 Or barIdx = barsB) Then GoTo 432
                    For side = 1 To 2
                        Text8.Text = Text8.Text & Format(coord, "0") & sep
                        If side = 1 Then Text8.Text = Text8.Text & Format(-Module1.f(ind, 20) / 2 + Val(ZsavoMenuItem.Text), "0") & sep
                        If side = 2 Then Text8.Text = Text8.Text & Format(Module1.f(ind, 20) / 2 - Val(ZsavoMenuItem.Text), "0") & sep
                        Text8.Text = Text8.Text & Format(qrdna, "0") & sep
                        Text8.Text = Text8.Text & Format(Val(IeuMenuItem.Text), "0") & sep
                        Text8.Text = Text8.Text & Format(Val(IeuMenuItemOne.Text), "0") & sep
                    Next side
432:
                    coord = coord + stepA
                Next barIdx
                coord = -Module1.f(ind, 20) / 2 + Val(ZsavoMenuItem.Text)
                For barIdx = 1 To barsA
                    If qrdnb <= qrdna And (barIdx = 1 Or barIdx = barsA) Then GoTo 433
                    For side = 1 To 2
                        If side = 1 Then Text8.Text = Text8.Text & Format(-Module1.f(ind, 19) / 2 + Val(ZsavoMenuItem.Text), "0") & sep
                        If side = 2 Then Text8.Text = Text8.Text & Format(Module1.f(ind, 19) / 2 - Val(ZsavoMenuItem.Text), "0") & sep
                        Text8.Text = Text8.Text & Format(coord, "0") & sep
                        Text8.Text = Text8.Text & Format(qrdnb, "0") & sep
                        Text8.Text = Text8.Text & Format(Val(IeuMenuItem.Text), "0") & sep
                        Text8.Text = Text8.Text & Format(Val(IeuMenuItemOne.Text), "0") & sep
                    Next side
433:
                    coord = coord + stepB
                Next barIdx
            End If
935:
            sep = Text8.Text
            On Error GoTo 8383
            ' The result file is deleted before each case so that the poll below cannot read an
            ' earlier answer. Errors here go to label 8383.
            Kill(Module1.stempdir_ & "ndm_tr_xxx")
            On Error GoTo 202
            pr_hwd1()
            ' pr_hwd1 runs even when _zenmetroFdEnabled is 0, which can only happen on the b_ndm
            ' path. The case loop then ends with no wait.
            If _zenmetroFdEnabled = 0 Then Exit For
            panelHidden = 0
            If DrawPanel.Visible Then
                panelHidden = 1
                DrawPanel.Visible = False
                ProgressBar1.Visible = True
                Label7.Visible = True
                Label7.Text = "Расчет по НДМ..."
            End If
            ttime1 = TimeOfDay
            ' The wait is 15 s per case and at most 60 s, so two cases give 30000 ms.
            timerMs = caseCount * 15000
            If timerMs > 60000 Then timerMs = 60000
            My.Forms.os.Timer1.Interval = timerMs
            waitFlag = 0
            Do
4034:
                On Error GoTo 8384
                My.Forms.os.Timer1.Enabled = True
85855:
                ' The file is polled while Timer1 stays enabled. While it is missing or
                ' unreadable, FileLen or FileOpen fails; label 8384 then closes file 1 and resumes
                ' at label 85855, so the poll repeats. The first field read by Input replaces
                ' Text8.Text, and control goes to label 888.
                Do While My.Forms.os.Timer1.Enabled
                    Application.DoEvents()
                    timerMs = FileLen(Module1.stempdir_ & "ndm_tr_xxx")
                    FileOpen(1, Module1.stempdir_ & "ndm_tr_xxx", OpenMode.Input)
                    Input(1, sep)
                    Text8.Text = sep
                    FileClose(1)
                    GoTo 888
                Loop
                GoTo 888
8384:
                FileClose(1)
                Resume 85855
888:
                On Error GoTo 9999
                ' If Timer1 is still enabled at label 888, a result was read in time; otherwise
                ' the wait counts as timed out.
                If My.Forms.os.Timer1.Enabled Then
                    If panelHidden = 1 Then
                        panelHidden = 0
                        DrawPanel.Visible = True
                        ProgressBar1.Visible = False
                        Label7.Visible = False
                    End If
                    My.Forms.os.Timer1.Enabled = False
                    ' Commas become dots because Val always reads "." as the decimal point.
                    Text8.Text = Replace(Text8.Text, ",", ".")
                    ' Any "-" in the answer marks a failure: both sides get "N!", nkion and nkiom
                    ' become −1 and b_crash_ndm is set. That flag later lets the NDM gate pass
                    ' even though srez1 and srez2 hold codes. A "-1" with MenuItem09 checked is
                    ' reported as complete failure and ends at label 678.
                    If InStr(1, Text8.Text, "-") > 0 Then
                        Text3(13).Text = "N!/N!"
                        sspl4 = "N!"
                        srez1 = "N!"
                        srez2 = "N!"
                        sspl3 = "N!/N!"
                        nkion = -1
                        nkiom = -1
                        b_crash_ndm = True
                        If InStr(Text8.Text, "-1") > 0 And MenuItem09.Checked Then
                            MsgBox("Полное разрушение сечения подколонника !", MsgBoxStyle.Critical, "НДМ")
                            GoTo 678
                        End If
                    End If
                    ' A positive nkion is raised to the first number of the answer and to the
                    ' number after its first "|", so "0.87|1.12" raises 0.95 to 1.12.
                    If nkion > 0 Then
                        If Val(Text8.Text) > nkion Then nkion = Val(Text8.Text)
                        answer = InStr(Text8.Text, "|")
                        If answer > 0 Then
                            If Val(VB.Right(Text8.Text, Len(Text8.Text) - answer)) > nkion Then
                                nkion = Val(VB.Right(Text8.Text, Len(Text8.Text) - answer))
                            End If
                        End If
                    End If
                    ' Continue For moves on to the next case without the timeout dialog.
                    Continue For
                End If
                If panelHidden = 1 Then
                    panelHidden = 0
                    DrawPanel.Visible = True
                    ProgressBar1.Visible = False
                    Label7.Visible = False
                End If
                ' After a timeout, Yes (6) waits again with the timer re-enabled at label 4034. No
                ' ends the wait, warns that the biaxial check is skipped for this pedestal, and
                ' leaves the case loop.
                answer = MsgBox("Не получен ответ от расчетного модуля (косое внецентренне сжатие(растяжение)! Продолжить ожидание ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Расчет")
                If answer = 6 Then
                    waitFlag = 1
                Else
                    Exit Do
                End If
            Loop
            MsgBox("Расчет текущего подколонника будет выполнен без проверки на косое внецентренне сжатие(растяжение)!", MsgBoxStyle.Exclamation, "Расчет")
            Exit For
        Next caseIdx
678:
        ' A failed cap height ends the method here. Otherwise the drawing and the local bearing
        ' check follow, with errors going to label 56.
        If errCode = "h<0" Then GoTo 44
        nkios = 0
        ' Command12 gets its starting colour here; the checks below change it only when isCurrent
        ' is 1.
        Command12.BackColor = ColorTranslator.FromOle(12648384)
        On Error GoTo 56
        ' The drawing is made only when neither srez1 nor srez2 holds a code other than "500" or
        ' "-", the section is reinforced, and MenuItem09 is checked. risog runs for the selected
        ' pedestal in report mode when isotx is 0, or when the kolpod grid shows "+" in column 5
        ' of row i_start; irisog is 1 only around these calls.
        If (srez1 = "" Or srez1 = "500" Or srez1 = "-") And (srez2 = "" Or srez2 = "500" Or srez2 = "-") And (ererw.Checked Or Not ererw.Checked And Not Module1.b_arm) And MenuItem09.Checked Then
            irisog = 1
            If PedestalIndex = _selectedIndex And iris = 4 Then
                If isotx = 0 Then
                    risog()
                    My.Forms.fact_m.P1.Image = Module1.imgf.Clone()
                End If
                If i_start > 0 Then
                    My.Forms.kolpod.MS3.Col = 5
                    My.Forms.kolpod.MS3.Row = i_start
                    If My.Forms.kolpod.MS3.Text = "+" Then
                        risog()
                        My.Forms.fact_m.P1.Image = Module1.imgf.Clone()
                    End If
                End If
            End If
            irisog = 0
            _reportText &= vbCrLf & "Рисунок. Принятое армирование подколонника" & vbCrLf & vbCrLf
        End If
        ' forceKg is still 0 when the compression block was skipped, for example after ">40", so
        ' it is computed here. No compression, or f(ind, 89) = 1, ends the method before the local
        ' check.
        If forceKg = 0 Then forceKg = CompressionKg()
        If forceKg <= 0 Or Module1.f(ind, 89) = 1 Then GoTo 44
        If Module1.wr_p = 3 Then _reportText &= "$m_mes1$"
        If iris = 4 Then _reportText &= vbCrLf & "*** Расчет подколонника на местное сжатие согласно" & vbCrLf
        If iris = 4 Then
            _reportText &= "требований СП63.13330.2018 п.8.1.43...8.1.45 ***" & vbCrLf & vbCrLf
            _reportText &= "Рисунок. К расчету подколонника на местное сжатие" & vbCrLf & vbCrLf
        End If
        ' Label40 shows N in tonnes and is read back with Val below, so the check uses N as
        ' rounded to three decimals.
        Label40.Text = Format(forceKg / 1000, "0.0##")
        My.Forms.setka_.Label13.Text = Format(forceKg / 1000, "0.0")
        isCurrent = 0
        ' isCurrent is set only for a pedestal that has the selected pedestal's name and the
        ' largest N so far (qpmaxcos). Command12 therefore shows the result of the most heavily
        ' loaded pedestal of that name.
        If Module1.sname(ind) = Module1.sname(_selectedIndex) And qpmaxcos < forceKg Then
            qpmaxcos = forceKg
            isCurrent = 1
        End If
        pedWidthA = Module1.f(ind, 19)
        pedWidthB = Module1.f(ind, 20)
        plateX = Module1.f(ind, 23)
        plateY = Module1.f(ind, 24)
        meshStep = Val(Text17(1).Text)
        If iris = 4 Then
            i_trans = ind
            pr_sot()
        End If
        ' Input checks end the local check with a message for a plate larger in area than the
        ' pedestal, a zero plate size, a pedestal side under 150 mm, or a mesh step from Text17(1)
        ' outside 60…150 mm.
        If pedWidthA * pedWidthB < plateX * plateY Then
            If iris = 4 Then _reportText &= "Пластина больше подколонника !" & vbCrLf & vbCrLf
            If isCurrent = 1 Then Command12.BackColor = ColorTranslator.FromOle(255)
            If isCurrent = 1 Then Command12.Text = "Пластина больше подколонника !"
            GoTo 44
        End If
        If plateX * plateY = 0 Then
            If iris = 4 Then _reportText &= "Задайте размеры пластины !" & vbCrLf & vbCrLf
            If isCurrent = 1 Then Command12.BackColor = ColorTranslator.FromOle(255)
            If isCurrent = 1 Then Command12.Text = "Задайте размеры пластины !"
            GoTo 44
        End If
        If pedWidthA < 150 Or pedWidthB < 150 Then
            If iris = 4 Then _reportText &= "Увеличьте подколонник !" & vbCrLf & vbCrLf
            If isCurrent = 1 Then Command12.BackColor = ColorTranslator.FromOle(255)
            If isCurrent = 1 Then Command12.Text = "Увеличьте подколонник !"
            GoTo 44
        End If
        If meshStep < 60 Then
            If iris = 4 Then _reportText &= "Шаг сетки не менее 60мм !" & vbCrLf & vbCrLf
            If isCurrent = 1 Then Command12.BackColor = ColorTranslator.FromOle(255)
            If isCurrent = 1 Then Command12.Text = "Шаг сетки не менее 60мм !"
            GoTo 44
        End If
        If meshStep > 150 Then
            If iris = 4 Then _reportText &= "Шаг сетки не более 150мм !" & vbCrLf & vbCrLf
            If isCurrent = 1 Then Command12.BackColor = ColorTranslator.FromOle(255)
            If isCurrent = 1 Then Command12.Text = "Шаг сетки не более 150мм !"
            GoTo 44
        End If
        edgeX = (pedWidthA - plateX) / 2
        edgeY = (pedWidthB - plateY) / 2
        ' The largest bearing area extends the plate by twice the other plate size in each
        ' direction, limited by the pedestal. A 300 × 200 plate on a 600 × 600 pedestal gives
        ' min(700, 600) × min(800, 600) = 360000 mm².
        maxSizeX = plateX + plateY * 2
        If maxSizeX > pedWidthA Then maxSizeX = pedWidthA
        maxSizeY = plateY + plateX * 2
        If maxSizeY > pedWidthB Then maxSizeY = pedWidthB
        areaMax = maxSizeX * maxSizeY
        If iris = 4 Then
            _reportText &= "Максимальная расчетная площадь:" & vbCrLf
            _reportText &= "Аb,max = " & Format(maxSizeX, "0") & " x " & Format(maxSizeY, "0") & " = " & Format(areaMax, "0") & " мм2" & vbCrLf
        End If
        areaLoc = plateX * plateY
        ' φb = 0.8·√(Ab,max/Ab,loc), held within 1…2.5, so 360000/60000 gives 0.8·√6 ≈ 1.96.
        phiB = 0.8 * Math.Sqrt(areaMax / areaLoc)
        If iris = 4 Then
            _reportText &= "Площадь смятия:" & vbCrLf
            _reportText &= "Аb,loc = " & Format(plateX, "0") & " x " & Format(plateY, "0") & " = " & Format(areaLoc, "0") & " мм2" & vbCrLf
            _reportText &= "Коэффициент Фb (формула 8.82):" & vbCrLf
            _reportText &= "Фb = 0.8*корень(Аb,max/Аb,loc) = " & Format(phiB, "0.0####") & vbCrLf
        End If
        If phiB < 1 Then
            phiB = 1
            If iris = 4 Then _reportText &= "При Фb < 1 принимаем Фb = 1" & vbCrLf
        End If
        If phiB > 2.5 Then
            phiB = 2.5
            If iris = 4 Then _reportText &= "При Фb > 2.5 принимаем Фb = 2.5" & vbCrLf
        End If
        ' Rb,loc is computed before the test for Rb = 0 below, and that test only stops the check
        ' with a message.
        rbLoc = Module1.f(ind, 130) * phiB
        If iris = 4 Then
            _reportText &= "Расчетное сопротивление бетона Rb,loc (формула 8.81):" & vbCrLf
            _reportText &= "Rb,loc = Фb*Rb = " & Format(rbLoc, "0") & "т/м2" & vbCrLf
        End If
        If Module1.f(ind, 130) = 0 Then
            If iris = 4 Then _reportText &= "Задайте класс бетона !" & vbCrLf & vbCrLf
            MsgBox("Задайте класс бетона !", MsgBoxStyle.Exclamation, "Исходные данные")
            GoTo 44
        End If
        ' N1 = Rb,loc·Ab,loc/10^6, with mm² turned into m²: Rb = 1000 and the example give
        ' 1960·0.06 ≈ 117.6 t. If N does not exceed N1, nkios = N/N1 and no mesh is needed.
        allowedLoad1 = rbLoc * areaLoc / 1000000.0F
        If iris = 4 Then
            _reportText &= "Допустимая нагрузка (без сетки) (формула 8.80):" & vbCrLf
            _reportText &= "N1 = Rb,loc*Аb,loc = " & Format(allowedLoad1, "0.0##") & " т" & vbCrLf
        End If
        Label40.Text = Replace(Label40.Text, ",", ".")
        loadN = Val(Label40.Text)
        If loadN <= allowedLoad1 Then
            If iris = 4 Then _reportText &= "Сетка не требуется" & vbCrLf
            If isCurrent = 1 Then Command12.Text = "Сетка не требуется"
            nkios = loadN / allowedLoad1
            GoTo 44
        End If
        If iris = 4 Then _reportText &= "Требуется сетка" & vbCrLf & vbCrLf
        If isCurrent = 1 Then Command12.BackColor = ColorTranslator.FromOle(8421631)
        If isCurrent = 1 Then Command12.Text = "Требуется сетка"
        ' Val(Text17(0).Text) selects the mesh: 0, 1, 2 and 3 give 3, 4, 5 and 8 mm bars, and −1
        ' stops the check with a message.
        If Val(Text17(0).Text) = -1 Then
            If iris = 4 Then _reportText &= "Задайте сетку косвенного армирования Шаг сетки не менее 60мм  !!" & vbCrLf & vbCrLf
            MsgBox("Задайте сетку косвенного армирования Шаг сетки не менее 60мм  !!", MsgBoxStyle.Exclamation, "Исходные данные")
            GoTo 44
        End If
        ' The mesh spans Ab,max when the pedestal is at least 50 mm wider than it; otherwise the
        ' width is 2·pedestal − Ab,max − 50. So 600 against 600 gives 550, and 600 against 580
        ' gives 570.
        If pedWidthA - maxSizeX >= 50 Then
            widthX = maxSizeX
        Else
            widthX = pedWidthA - (50 - (pedWidthA - maxSizeX))
        End If
        If pedWidthB - maxSizeY >= 50 Then
            widthY = maxSizeY
        Else
            widthY = pedWidthB - (50 - (pedWidthB - maxSizeY))
        End If
        ' Bars are set at 100 mm, so a width of 550 gives Fix(550/100)+1 = 6 bars and an outline
        ' of 100·(n − 1) = 500 mm.
        barCountX = Fix(widthX / 100) + 1
        barCountY = Fix(widthY / 100) + 1
        If iris = 4 Then
            _reportText &= "Число сержней сетки nx = " & Format(barCountX, "0") & " шт" & vbCrLf
            _reportText &= "Число сержней сетки ny = " & Format(barCountY, "0") & " шт" & vbCrLf
        End If
        ' Ab,loc stays the plate size unless the plate covers a full pedestal side; in that
        ' direction the mesh outline is used instead.
        meshSizeX = plateX
        meshSizeY = plateY
        If pedWidthA = plateX Then meshSizeX = 100 * (barCountX - 1)
        If pedWidthB = plateY Then meshSizeY = 100 * (barCountY - 1)
        areaLoc = meshSizeX * meshSizeY
        If (meshSizeX <> plateX Or meshSizeY <> plateY) And iris = 4 Then
            _reportText &= "Корректируем значение Ab,loc" & vbCrLf
            _reportText &= "Аb,loc = " & Format(meshSizeX, "0") & " x " & Format(meshSizeY, "0") & " = " & Format(areaLoc, "0") & " мм2" & vbCrLf
        End If
        ' Bars in one direction are as long as the mesh outline in the other, so lx = 100·(ny −
        ' 1).
        barLenX = 100 * (barCountY - 1)
        barLenY = 100 * (barCountX - 1)
        If iris = 4 Then
            _reportText &= "Длина сержней сетки lx = " & Format(barLenX, "0") & " мм" & vbCrLf
            _reportText &= "Длина сержней сетки ly = " & Format(barLenY, "0") & " мм" & vbCrLf
        End If
        If Val(Text17(0).Text) = 0 Then
            meshDiam = 3
            meshName = "3Вр-I 100x100мм"
        End If
        If Val(Text17(0).Text) = 1 Then
            meshDiam = 4
            meshName = "4Вр-I 100x100мм"
        End If
        If Val(Text17(0).Text) = 2 Then
            meshDiam = 5
            meshName = "5Вр-I 100x100мм"
        End If
        If Val(Text17(0).Text) = 3 Then
            meshDiam = 8
            meshName = "8-A240 100x100мм"
        End If
        ' The bar area is in mm², so 4 mm gives 12.57.
        barArea = 3.1415 * meshDiam ^ 2 / 4
        If iris = 4 Then
            _reportText &= "Армируем сеткой " & meshName & vbCrLf
            _reportText &= "Шаг сети s =" & Str(meshStep) & "мм" & vbCrLf
            _reportText &= "Площадь стержня Asx = " & Format(barArea, "0.0###") & " мм2" & vbCrLf
            If meshDiam < 8 Then _reportText &= "Расчетное сопротивление растяжению Rs,xy = 4200кг/см2" & vbCrLf
            If meshDiam = 8 Then _reportText &= "Расчетное сопротивление растяжению Rs,xy = 2141кг/см2" & vbCrLf
        End If
        meshSizeX = 100 * (barCountX - 1)
        meshSizeY = 100 * (barCountY - 1)
        areaLocEf = meshSizeX * meshSizeY
        ' μ = (nx·Asx·lx + ny·Asy·ly)/Ab,loc,ef/s. Six 4 mm bars of 500 mm each way, a 500 × 500
        ' outline and s = 100 give 75398/250000/100 ≈ 0.00302, and φs = √(250000/60000) ≈ 2.04.
        muSxy = (barCountX * barArea * barLenX + barCountY * barArea * barLenY) / areaLocEf / meshStep
        phiSxy = Math.Sqrt(areaLocEf / areaLoc)
        ' Rbs,loc adds 2·φs·μ times 42000 for 3–5 mm bars or 21414 for 8 mm bars: 1960 +
        ' 2·2.04·42000·0.00302 ≈ 2477, so N2 ≈ 2477·0.06 ≈ 148.6 t, capped at 2·N1.
        If meshDiam < 8 Then rbsLoc = rbLoc + 2 * phiSxy * 42000 * muSxy
        If meshDiam = 8 Then rbsLoc = rbLoc + 2 * phiSxy * 21414 * muSxy
        allowedLoad2 = rbsLoc * areaLoc / 1000000.0F
        If iris = 4 Then
            _reportText &= "Площадь внутри контура сеток Ab,loc,ef" & vbCrLf
            _reportText &= "Аb,loc,ef = " & Format(meshSizeX, "0") & " x " & Format(meshSizeY, "0") & " = " & Format(areaLocEf, "0") & " мм2" & vbCrLf
            _reportText &= "Коэффициент армирования Ms,xy (формула 8.86)" & vbCrLf
            _reportText &= "Ms,xy = (nx*Asx*lx+ny*Asy*ly)/Аb,loc,ef/s = " & Format(muSxy, "0.0######") & vbCrLf
            _reportText &= "Коэффициент Фs,xy (формула 8.85)" & vbCrLf
            _reportText &= "Фs,xy = корень(Аb,loc,ef/Аb,loc) = " & Format(phiSxy, "0") & vbCrLf
            _reportText &= "Расчетное сопротивление бетона Rbs,loc (формула 8.84):" & vbCrLf
            _reportText &= "Rbs,loc = Rbs,loc+2*Фs,xy*Rs,xy*Ms,xy = " & Format(rbsLoc, "0") & "т/м2" & vbCrLf
            _reportText &= "Допустимая нагрузка (формула 8.83):" & vbCrLf
            _reportText &= "N2 = Rbs,loc*Аb,loc = " & Format(allowedLoad2, "0.0##") & " т" & vbCrLf
        End If
        If allowedLoad2 > allowedLoad1 * 2 Then
            allowedLoad2 = allowedLoad1 * 2
            If iris = 4 Then _reportText &= "N2 > N1*2, принимаем N2 = N1*2" & vbCrLf
        End If
        loadN = Val(Label40.Text)
        ' nkios = N/N2. When N exceeds N2, both sides get "N!" in Text3(13), sspl3 and sspl4,
        ' while srez1 and srez2 keep their values.
        nkios = loadN / allowedLoad2
        If loadN > allowedLoad2 Then
            If iris = 4 Then _reportText &= "Прочность не обеспечена !" & vbCrLf
            If isCurrent = 1 Then Command12.BackColor = ColorTranslator.FromOle(255)
            If isCurrent = 1 Then Command12.Text = "Прочность не обеспечена !"
            Text3(13).Text = "N!/N!"
            sspl3 = "N!/"
            sspl4 = "N!"
            GoTo 44
        End If
        ' When the pedestal height exceeds twice both plate sizes, the meshes cover twice the
        ' larger plate size minus 20 mm at step s; otherwise they cover the pedestal height minus
        ' 20 mm. A 300 × 200 plate, s = 100 and a 2000 mm pedestal give Fix(580/100)+1 = 6 meshes.
        If _capHeight * 1000 > 2 * plateX And _capHeight * 1000 > 2 * plateY Then
            If Not (plateX < plateY) Then meshCount = Fix((2 * plateX - 20) / meshStep) + 1
            If plateX < plateY Then meshCount = Fix((2 * plateY - 20) / meshStep) + 1
        Else
            meshCount = Fix((_capHeight * 1000 - 20) / meshStep) + 1
        End If
        If iris = 4 Then
            _reportText &= "Принимаем сетку " & Format(meshSizeX, "0") & " x " & Format(meshSizeY, "0") & "мм - " & Format(meshCount, "0") & "шт"
        End If
        If isCurrent = 1 Then
            Command12.Text = "Сетка в плане " & Format(meshSizeX, "0") & " x " & Format(meshSizeY, "0") & "мм - " & Format(meshCount, "0") & "шт"
        End If
        GoTo 44
56:
        ' Errors raised during the drawing or the local bearing check end the method here after a
        ' message.
        If iris = 4 Then _reportText &= "Проверьте исходные данные по косвенному армированию!" & vbCrLf
        MsgBox("Проверьте исходные данные по косвенному армированию!", MsgBoxStyle.Exclamation, "Исходные данные")
44:
        Exit Sub
9999:
        ' Errors raised while an NDM answer is handled end the method here after a message naming
        ' the pedestal.
        MsgBox("Ошибка вычислений фундамента марки " & Module1.sname(ind) & ". Проверьте правильность введенных исходных данных.", MsgBoxStyle.Critical, "Расчет фундамента")
        Exit Sub
202:
        ' Reached from errors while the request is prepared or sent. Setting _zenmetroFdEnabled to 0
        ' makes the module gate skip it, and the calculation continues at the local bearing check.
        MsgBox("Ошибка вычислений. Потеряна связь с модулем расчета на косое внецентренное сжатие (растяжение)", MsgBoxStyle.Critical, "Расчет")
        _zenmetroFdEnabled = 0
        Resume 678
8383:
        ' A missing file is not an error here. Otherwise, outside admin mode, the user may start
        ' Kill_file.exe elevated, and Resume retries the Kill; declining skips it, as in admin
        ' mode, where the error is shown and skipped.
        If Not IO.File.Exists(Module1.stempdir_ & "ndm_tr_xxx") Then Resume Next
        MsgBox("Ошибка удаления временного файла." & Err.Description, MsgBoxStyle.Critical, "Вычисление осадки")
        If Not Module1.b_admin Then
            diamIdx = MsgBox(Err.Description & " Ошибка удаления файла " & Module1.stempdir_ & "ndm_tr_xxx. Запустить удаление файла с правами администратора ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Удаление файла")
            If diamIdx = 6 Then
                ' Process.Start returns without waiting for Kill_file.exe, so the Resume that
                ' follows may retry the Kill before that process has finished.
                Process.Start(New ProcessStartInfo() With {.FileName = Module1.stempdir_ & "Kill_file.exe", .Arguments = "ndm_tr_xxx", .Verb = "runas"})
                Resume
            End If
            Resume Next
        End If
        diamIdx = MsgBox(Err.Description & " Ошибка удаления файла " & Module1.stempdir_ & "ndm_tr_xxx", MsgBoxStyle.Exclamation, "Сообщение")
        Resume Next
    End Sub

    ''' <summary>
    ''' The compression in kg that the pedestal checks take: N, or a positive N(-) in its place.
    ''' With no moment, the larger N is kept instead.
    ''' </summary>
    Private Function CompressionKg() As Single
        CompressionKg = _verticalForce * 1000
        ' N = 50 and N(-) = 30 give 30000 kg when there is a moment and 50000 kg without one. A
        ' non-positive N(-) leaves N·1000.
        If _verticalForceDn > 0 Then CompressionKg = _verticalForceDn * 1000
        If _verticalForceDn > 0 And _verticalForceDn < _verticalForce And Moment = 0 Then CompressionKg = _verticalForce * 1000
    End Function
End Class
