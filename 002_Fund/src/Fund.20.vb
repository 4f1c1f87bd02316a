' Draws a scaled cross-section of a stepped footing on DrawPanel, computes bending moments and
' shears at the face of a cantilever step from a linearly varying base pressure, and starts a
' report run after checking the list of foundation marks. otch7 and otch8 both work on the row
' selected by _rowIndex, reading its parameters from f and GemPrices, and write their results to
' form-level fields (dmas, LabelX/LabelY, moments, shears, reinforcement values) for later drawing
' and reporting. otch7 keeps the last label position in _centerX/_centerY around its
' DrawPileOutline call, and otch8 leaves its results for otch1, which it calls near its end.
' vnp3_Click sets icdrinx, istop1 and ReportStage only for the length of one vnp33_Click call.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.Drawing.Drawing2D
Imports OpenTK
Imports System.Math
Partial Friend Class Fund
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Draws up to three stacked rectangles, each narrower than the one below, plus height labels
	''' and step markers. Every shape uses one pixels-per-unit scale, dmas, which fits the drawing
	''' to the panel.
	''' </summary>
	Private Sub otch7()
        Dim xx As Double
        Dim dMASC As Double
        Dim dMASB As Double
        ' dmas is the smallest of three fits: panel width over BaseWidth, panel width over
        ' FoundationWidth, and panel height over f(_rowIndex, 3). For example, with 765 usable px,
        ' BaseWidth 2, FoundationWidth 3 and 558 usable px over 1.5, the fits are 382.5, 255 and
        ' 372, so dmas = 255.
        dMASB = (DrawPanel.ClientRectangle.Width - VB6.TwipsToPixelsX(525)) / BaseWidth
        dMASC = (DrawPanel.ClientRectangle.Width - VB6.TwipsToPixelsX(525)) / FoundationWidth
        xx = (DrawPanel.ClientRectangle.Height - VB6.TwipsToPixelsY(625)) / f(_rowIndex, 3)
		If dMASB > xx Then
            dmas = xx
        Else
            dmas = dMASB
        End If
        If dMASC < dmas Then
            dmas = dMASC
        End If
        ' Rectangles are filled only when iris is below 4. The outline is drawn in every case.
        If iris < 4 Then
            ' Screen y grows downward, so the top edge is the panel height minus the scaled layer
            ' height minus the fixed bottom margin. That margin is the same 625 twips used to
            ' derive dmas.
            Graff.FillRectangle(_fillBrush, 0, (DrawPanel.ClientRectangle.Height - _layerHeight1 * dmas - CSng(VB6.TwipsToPixelsY(625))), FoundationWidth * dmas, _layerHeight1 * dmas)
        End If
        Graff.DrawRectangle(LinePen, 0, (DrawPanel.ClientRectangle.Height - _layerHeight1 * dmas - CSng(VB6.TwipsToPixelsY(625))), FoundationWidth * dmas, _layerHeight1 * dmas)

        DrawPanel.ForeColor = System.Drawing.Color.Black
		LinePen.Color = System.Drawing.Color.Black
		LabelStyle = 1
		XStep = 10
		YBase = DrawPanel.ClientRectangle.Height - VB6.TwipsToPixelsY(975)
        ' Heights are labelled multiplied by 1000 and formatted with no decimals, to the right of
        ' the bottom layer.
        Graff.DrawString(Format(_layerHeight1 * 1000, "0"), drawFont1, Brushes.Black, CInt(FoundationWidth * dmas + VB6.TwipsToPixelsX(75)), CInt(DrawPanel.ClientRectangle.Height - _layerHeight1 * dmas - VB6.TwipsToPixelsY(675)))
		DrawPanel.ForeColor = System.Drawing.ColorTranslator.FromOle(33023)
        LinePen.Color = ColorTranslator.FromOle(33023)
        If _layerHeight2 <> 0 Then
            ' The limit is half of what is left of FoundationWidth after f(_rowIndex, 20)/1000,
            ' minus |f(_rowIndex, 22)|/1000. With width 3.0, 600 and 100, the limit is 1.1. An
            ' offset of 0.5 gives a symmetric step from 0.5 to 2.5.
            If OffsetB1 <= (FoundationWidth - f(_rowIndex, 20) / 1000) / 2 - System.Math.Abs(f(_rowIndex, 22)) / 1000 Then
                If iris < 4 Then
                    Graff.FillRectangle(_fillBrush, OffsetB1 * dmas, (DrawPanel.ClientRectangle.Height - (_layerHeight1 + _layerHeight2) * dmas - CSng(VB6.TwipsToPixelsY(625))), (FoundationWidth - 2 * OffsetB1) * dmas, _layerHeight2 * dmas)
                End If
                Graff.DrawRectangle(LinePen, OffsetB1 * dmas, (DrawPanel.ClientRectangle.Height - (_layerHeight1 + _layerHeight2) * dmas - CSng(VB6.TwipsToPixelsY(625))), (FoundationWidth - 2 * OffsetB1) * dmas, _layerHeight2 * dmas)

            End If
            ' When the offset exceeds the limit, the left edge is clamped to the limit and the
            ' right edge stays at FoundationWidth - OffsetB1. With an offset of 1.3 the step runs
            ' from 1.1 to 1.7.
            If OffsetB1 > (FoundationWidth - f(_rowIndex, 20) / 1000) / 2 - System.Math.Abs(f(_rowIndex, 22)) / 1000 Then
                If iris < 4 Then
                    Graff.FillRectangle(_fillBrush, ((FoundationWidth - f(_rowIndex, 20) / 1000) / 2 - System.Math.Abs(f(_rowIndex, 22)) / 1000) * dmas, DrawPanel.ClientRectangle.Height - (_layerHeight1 + _layerHeight2) * dmas - CSng(VB6.TwipsToPixelsY(625)), (FoundationWidth - OffsetB1) * dmas - ((FoundationWidth - f(_rowIndex, 20) / 1000) / 2 - System.Math.Abs(f(_rowIndex, 22)) / 1000) * dmas, _layerHeight2 * dmas)
                End If
                Graff.DrawRectangle(LinePen, ((FoundationWidth - f(_rowIndex, 20) / 1000) / 2 - System.Math.Abs(f(_rowIndex, 22)) / 1000) * dmas, DrawPanel.ClientRectangle.Height - (_layerHeight1 + _layerHeight2) * dmas - CSng(VB6.TwipsToPixelsY(625)), (FoundationWidth - OffsetB1) * dmas - ((FoundationWidth - f(_rowIndex, 20) / 1000) / 2 - System.Math.Abs(f(_rowIndex, 22)) / 1000) * dmas, _layerHeight2 * dmas)

            End If
            DrawPanel.ForeColor = System.Drawing.Color.Black
            LinePen.Color = System.Drawing.Color.Black
            LabelX = CInt((FoundationWidth - OffsetB1) * dmas)
            ' When ExtraWidth is positive and the offset passes this threshold, the label moves
            ' right by ExtraWidth so that it sits beyond the clamped step.
            If ExtraWidth > 0 And OffsetB1 > FoundationWidth / 2 - ExtraWidth / 2 - f(_rowIndex, 20) / 2000 + System.Math.Abs(f(_rowIndex, 22)) / 1000 Then
                LabelX = CInt((FoundationWidth - OffsetB1 + ExtraWidth) * dmas)
            End If
            LabelY = CInt(DrawPanel.ClientRectangle.Height - (_layerHeight1 + _layerHeight2) * dmas - VB6.TwipsToPixelsY(625))
            ' A short vertical tick above the step's top-right corner, with marker " 4" at its top
            ' and the step height at its foot.
            Graff.DrawLine(LinePen, CSng(LabelX + VB6.TwipsToPixelsX(50)), CSng(LabelY - VB6.TwipsToPixelsY(100)), CSng(LabelX + VB6.TwipsToPixelsX(50)), CSng(LabelY - VB6.TwipsToPixelsY(200)))
            Graff.DrawString(" 4", drawFont1, Brushes.Black, CInt(LabelX + VB6.TwipsToPixelsX(50)), CInt(LabelY - VB6.TwipsToPixelsY(200)))
            Graff.DrawString(Format(_layerHeight2 * 1000, "0"), drawFont1, Brushes.Black, CInt(LabelX + VB6.TwipsToPixelsX(50)), CInt(LabelY))

            DrawPanel.ForeColor = System.Drawing.ColorTranslator.FromOle(33023)
            LinePen.Color = ColorTranslator.FromOle(33023)
        End If
        If _layerHeight3 <> 0 Then
            ' The third step uses the combined offset OffsetB1 + OffsetB2 against the same limit,
            ' and sits on top of both lower layers.
            If OffsetB1 + OffsetB2 <= (FoundationWidth - f(_rowIndex, 20) / 1000) / 2 - System.Math.Abs(f(_rowIndex, 22)) / 1000 Then
                If iris < 4 Then
                    Graff.FillRectangle(_fillBrush, (OffsetB1 + OffsetB2) * dmas, DrawPanel.ClientRectangle.Height - (_layerHeight1 + _layerHeight2 + _layerHeight3) * dmas - CSng(VB6.TwipsToPixelsY(625)), (FoundationWidth - 2 * OffsetB1 - 2 * OffsetB2) * dmas, _layerHeight3 * dmas)
                End If
                Graff.DrawRectangle(LinePen, (OffsetB1 + OffsetB2) * dmas, DrawPanel.ClientRectangle.Height - (_layerHeight1 + _layerHeight2 + _layerHeight3) * dmas - CSng(VB6.TwipsToPixelsY(625)), (FoundationWidth - 2 * OffsetB1 - 2 * OffsetB2) * dmas, _layerHeight3 * dmas)

            End If
            If OffsetB1 + OffsetB2 > (FoundationWidth - f(_rowIndex, 20) / 1000) / 2 - System.Math.Abs(f(_rowIndex, 22)) / 1000 Then
                If iris < 4 Then
                    Graff.FillRectangle(_fillBrush, ((FoundationWidth - f(_rowIndex, 20) / 1000) / 2 - System.Math.Abs(f(_rowIndex, 22)) / 1000) * dmas, DrawPanel.ClientRectangle.Height - (_layerHeight1 + _layerHeight2 + _layerHeight3) * dmas - CSng(VB6.TwipsToPixelsY(625)), (FoundationWidth - OffsetB1 - OffsetB2) * dmas - ((FoundationWidth - f(_rowIndex, 20) / 1000) / 2 - System.Math.Abs(f(_rowIndex, 22)) / 1000) * dmas, _layerHeight3 * dmas)
                End If
                Graff.DrawRectangle(LinePen, ((FoundationWidth - f(_rowIndex, 20) / 1000) / 2 - System.Math.Abs(f(_rowIndex, 22)) / 1000) * dmas, DrawPanel.ClientRectangle.Height - (_layerHeight1 + _layerHeight2 + _layerHeight3) * dmas - CSng(VB6.TwipsToPixelsY(625)), (FoundationWidth - OffsetB1 - OffsetB2) * dmas - ((FoundationWidth - f(_rowIndex, 20) / 1000) / 2 - System.Math.Abs(f(_rowIndex, 22)) / 1000) * dmas, _layerHeight3 * dmas)

            End If
            DrawPanel.ForeColor = System.Drawing.Color.Black
            LinePen.Color = System.Drawing.Color.Black
            LabelX = (FoundationWidth - OffsetB1 - OffsetB2) * dmas
            If ExtraWidth > 0 And OffsetB1 + OffsetB2 > FoundationWidth / 2 - ExtraWidth / 2 - f(_rowIndex, 20) / 2000 + System.Math.Abs(f(_rowIndex, 22)) / 1000 Then
                LabelX = CInt((FoundationWidth - OffsetB1 - OffsetB2 + ExtraWidth) * dmas)
            End If
            LabelY = DrawPanel.ClientRectangle.Height - (_layerHeight1 + _layerHeight2 + _layerHeight3) * dmas - VB6.TwipsToPixelsY(625)
            Graff.DrawLine(LinePen, CSng(LabelX + VB6.TwipsToPixelsX(50)), CSng(LabelY - VB6.TwipsToPixelsY(100)), CSng(LabelX + VB6.TwipsToPixelsX(50)), CSng(LabelY - VB6.TwipsToPixelsY(200)))
            Graff.DrawString(" 5", drawFont1, Brushes.Black, CInt(LabelX + VB6.TwipsToPixelsX(50)), CInt(LabelY - VB6.TwipsToPixelsY(200)))
            Graff.DrawString(Format(_layerHeight3 * 1000, "0"), drawFont1, Brushes.Black, CInt(LabelX + VB6.TwipsToPixelsX(50)), CInt(LabelY))
            DrawPanel.ForeColor = System.Drawing.ColorTranslator.FromOle(33023)
            LinePen.Color = ColorTranslator.FromOle(33023)
        End If
        ' LabelX/LabelY are saved before DrawPileOutline and restored after it, so the final
        ' marker is drawn at the corner of the topmost step even if that call reuses those fields.
        SavedRow = _rowIndex
        _centerX = LabelX
        _centerY = LabelY
        DrawPileOutline()
        DrawPanel.ForeColor = System.Drawing.Color.Black
        LinePen.Color = System.Drawing.Color.Black
        LabelX = _centerX
        LabelY = _centerY
        ' LabelX / dmas turns the pixel position back into model units, so the ExtraWidth shift
        ' test matches the one applied to the steps.
        If ExtraWidth > 0 And (FoundationWidth - LabelX / dmas) > FoundationWidth / 2 - ExtraWidth / 2 - f(_rowIndex, 20) / 2000 + System.Math.Abs(f(_rowIndex, 22)) / 1000 Then
            LabelX = CInt((LabelX / dmas + ExtraWidth) * dmas)
        End If
        Graff.DrawLine(LinePen, CSng(LabelX + VB6.TwipsToPixelsX(50)), CSng(LabelY + VB6.TwipsToPixelsY(50)), CSng(LabelX + VB6.TwipsToPixelsX(50)), CSng(LabelY + VB6.TwipsToPixelsY(150)))
        ' The closing marker numbers the level above the topmost step: " 4" with one layer, " 5"
        ' with two, " 6" with three.
        If _layerHeight2 = 0 Then
            Graff.DrawString(" 4", drawFont1, Brushes.Black, CInt(LabelX) + VB6.TwipsToPixelsX(50), CInt(LabelY) + VB6.TwipsToPixelsY(50))
        End If
        If _layerHeight2 <> 0 And _layerHeight3 = 0 Then
            Graff.DrawString(" 5", drawFont1, Brushes.Black, CInt(LabelX), CInt(LabelY) + VB6.TwipsToPixelsY(50))

        End If
        If _layerHeight3 <> 0 Then
            Graff.DrawString(" 6", drawFont1, Brushes.Black, CInt(LabelX), CInt(LabelY) + VB6.TwipsToPixelsY(50))
        End If

        DrawPanel.ForeColor = System.Drawing.ColorTranslator.FromOle(33023)
        LinePen.Color = ColorTranslator.FromOle(33023)
    End Sub
	''' <summary>
	''' Computes the cantilever moment and shear over Span from a base pressure that varies linearly
	''' across FoundationWidth, then the loading, steel and effective-width values for the active
	''' design sub-mode.
	''' </summary>
	Private Sub otch8()
        ' The pressure at distance Span is interpolated linearly between the edge value
        ' GemPrices(_rowIndex, 12) and GemPrices(_rowIndex, 11). With 100, 200, Span 1 and
        ' FoundationWidth 2.5, the result is 100 + 100 * 0.4 = 140.
        ngmin111 = GemPrices(_rowIndex, 12) + (GemPrices(_rowIndex, 11) - GemPrices(_rowIndex, 12)) * (Span / FoundationWidth)
        If (ngmin111 <= 0) Then
            ' When the pressure at Span is zero or negative, the moment uses a rectangle of
            ' |ngmin111| (lever Span/2) plus the remaining triangle (lever Span²/3). It is negated
            ' and scaled by BaseWidth.
            MomentAt111 = Math.Abs(ngmin111) * Math.Pow(Span, 2) / 2
            MomentAt111 = MomentAt111 + (Math.Abs(GemPrices(_rowIndex, 12)) - Math.Abs(ngmin111)) * Math.Pow(Span, 2) / 3
            MomentAt111 = -MomentAt111 * BaseWidth
        End If
        If (ngmin111 > 0 And GemPrices(_rowIndex, 12) < 0) Then
            ' When the sign changes, DistanceAt1112 is where the pressure crosses zero. With edge
            ' -50, 150 at Span and Span 1, d = 0.25. The positive triangle gives 150 * 0.75² / 6 =
            ' 14.06, and the negative part removes 5.73, leaving 8.33.
            DistanceAt1112 = Span * Math.Abs(GemPrices(_rowIndex, 12)) / (Math.Abs(GemPrices(_rowIndex, 12)) + ngmin111)
            MomentAt111 = ngmin111 * Math.Pow((Span - DistanceAt1112), 2) / 2 / 3
            MomentAt111 = MomentAt111 - Math.Abs(GemPrices(_rowIndex, 12)) * DistanceAt1112 / 2 * (Span - DistanceAt1112 + DistanceAt1112 * 2 / 3)
            MomentAt111 = MomentAt111 * BaseWidth
        End If
        If (ngmin111 > 0 And GemPrices(_rowIndex, 12) >= 0) Then
            ' With both values non-negative, the moment is a rectangle plus a triangle. For 100
            ' and 140 over Span 1 that is 50 + 40/6 = 56.67, times BaseWidth.
            MomentAt111 = GemPrices(_rowIndex, 12) * Math.Pow(Span, 2) / 2
            MomentAt111 = MomentAt111 + (ngmin111 - GemPrices(_rowIndex, 12)) * Math.Pow(Span, 2) / 6
            MomentAt111 = MomentAt111 * BaseWidth
        End If
        ' Dividing the full-width moment by Span gives the shear; a zero Span would make that
        ' division produce infinity or NaN, so the shear is forced to 0 instead. In DesignMode 0
        ' the shear is divided by BaseWidth below together with the moment.
        If Span <> 0 Then
            ' With the 56.67 example and BaseWidth 2, the full-width moment is 113.33 and the
            ' shear is 226.67. In DesignMode 0 they are reduced back to 56.67 and 113.33 per unit
            ' width.
            ShearAt111 = 2 * MomentAt111 / Span
        Else
            ShearAt111 = 0
        End If
        If DesignMode = 0 Then
            MomentAt111 = MomentAt111 / BaseWidth
            ShearAt111 = ShearAt111 / BaseWidth
        End If

        fndop = 0
        fmadop = 0
        fmbdop = 0
        ' Additional step forces come from polez_ustup1 only when both f(_rowIndex, 49) and
        ' f(_rowIndex, 55) equal 1. Otherwise fndop and fmbdop stay 0 and add nothing below.
        If f(_rowIndex, 49) = 1 And f(_rowIndex, 55) = 1 Then
            StepBUpperLength = Span
            LeftEdgeLeft = 0
            LeftEdgeRight = 0
            If f(_rowIndex, 22) = 0 Then
                LowerEdge = Span
            Else
                ' LowerEdge is the smaller of Span and the distance from the centre, less the
                ' offset f(_rowIndex, 22) and half of f(_rowIndex, 20).
                If FoundationWidth / 2 - f(_rowIndex, 22) / 1000 - f(_rowIndex, 20) / 2000 < Span Then
                    LowerEdge = FoundationWidth / 2 - f(_rowIndex, 22) / 1000 - f(_rowIndex, 20) / 2000
                Else
                    LowerEdge = Span
                End If
            End If
            polez_ustup1()
            fndop = fndop_ud
            If DesignMode = 0 Then
                fndop = fndop / BaseWidth
            End If
            If DesignMode = 0 Then
                fmbdop = fmbdop / BaseWidth
            End If
        End If
        Dim ny As Single
        ny = qy
        StressAt100 = GemPrices(_rowIndex, 12)
        If DesignMode = 0 Then
            ' A uniform load over Span gives the moment load * Span² / 2 and the shear load *
            ' Span. The load is qh1 * qy * 1.15 plus the number parsed from LoadMenuItem, and Val
            ' yields 0 for text that has no leading number. DesignMode 1 multiplies by BaseWidth.
            MomentAt1010 = Span * (qh1 * ny * 1.15 + Val(LoadMenuItem.Text)) * Span / 2 + fmbdop
        End If
        If DesignMode = 1 Then
            MomentAt1010 = BaseWidth * Span * (qh1 * ny * 1.15 + Val(LoadMenuItem.Text)) * Span / 2 + fmbdop
        End If
        If DesignMode = 0 Then
            ShearAt1010 = Span * (qh1 * ny * 1.15 + Val(LoadMenuItem.Text)) + fndop
        End If
        If DesignMode = 1 Then
            ShearAt1010 = BaseWidth * Span * (qh1 * ny * 1.15 + Val(LoadMenuItem.Text)) + fndop
        End If
        ' The depth from DepthMenuItem is divided by 1000 and subtracted from TotalDepth.
        _effectiveDepth = TotalDepth - Val(DepthMenuItem.Text) / 1000
        If DesignMode = 1 Then
            If DesignSubMode = 1 Then
                EffectiveHeight = BaseWidth
            End If
            ' Each step offset is capped at the room left between the half-width and f(_rowIndex,
            ' 19)/2000 + f(_rowIndex, 21)/1000. With BaseWidth 2.4, 400 and 100 the cap is 0.9.
            If (BaseWidth / 2 - f(_rowIndex, 19) / 2000 - f(_rowIndex, 21) / 1000) < OffsetA1 Then
                OffsetA1Inner = BaseWidth / 2 - f(_rowIndex, 19) / 2000 - f(_rowIndex, 21) / 1000
            Else
                OffsetA1Inner = OffsetA1
            End If
            If DesignSubMode = 2 Then
                ' EffectiveHeight is the width averaged by layer height, because the BaseWidth
                ' factors cancel. With BaseWidth 2.4, a step width of 1.4 and both layers 0.3, it
                ' is (0.72 + 0.42) / 0.6 = 1.9.
                EffectiveHeight = BaseWidth * (BaseWidth * _layerHeight1 + (BaseWidth - OffsetA1 - OffsetA1Inner) * _layerHeight2) / (BaseWidth * (_layerHeight1 + _layerHeight2))
            End If
            If (DesignSubMode = 3 And ((BaseWidth / 2 - f(_rowIndex, 19) / 2000 - f(_rowIndex, 21) / 1000 - OffsetA1Inner) < OffsetA2)) Then
                OffsetA2Inner = BaseWidth / 2 - f(_rowIndex, 19) / 2000 - f(_rowIndex, 21) / 1000 - OffsetA1Inner
            Else
                If DesignSubMode = 3 Then OffsetA2Inner = OffsetA2
            End If
            If DesignSubMode = 3 Then
                EffectiveHeight = BaseWidth * (BaseWidth * _layerHeight1 + (BaseWidth - OffsetA1 - OffsetA1Inner) * _layerHeight2 + (BaseWidth - OffsetA1 - OffsetA1Inner - OffsetA2 - OffsetA2Inner) * _layerHeight3) / (BaseWidth * (_layerHeight1 + _layerHeight2 + _layerHeight3))
            End If
        End If
        If DesignMode = 1 Then
            If DesignSubMode = 1 Then
                ' Steel is the moment divided by f(_rowIndex, 130), by the effective depth
                ' squared, and by the width of the compressed face for the current sub-mode.
                AreaOfSteel = Moment / f(_rowIndex, 130) / _effectiveDepth / _effectiveDepth / BaseWidth
            End If
            If DesignSubMode = 2 Then
                AreaOfSteel = Moment / f(_rowIndex, 130) / _effectiveDepth / _effectiveDepth / (BaseWidth - OffsetA1 - OffsetA1Inner)
            End If
            If DesignSubMode = 3 Then
                AreaOfSteel = Moment / f(_rowIndex, 130) / _effectiveDepth / _effectiveDepth / (BaseWidth - OffsetA1 - OffsetA1Inner - OffsetA2 - OffsetA2Inner)
            End If
            ReductionFactor = 0.8 / (1 + Val(IeuMenuItem.Text) / 2038735.9 / 0.0035)
            ' The checked seys6 items apply independently, so their factors multiply. With items 7
            ' and 8 both checked the factor is 0.85 * 0.7 = 0.595. All of them are skipped when
            ' item 6 is checked or f(_rowIndex, 35) is not 1.
            If f(_rowIndex, 35) = 1 And seys6(6).Checked = False Then
                If seys6(7).Checked Then ReductionFactor = ReductionFactor * 0.85
                If seys6(8).Checked Then ReductionFactor = ReductionFactor * 0.7
                If seys6(9).Checked Then ReductionFactor = ReductionFactor * 0.5
            End If
            ' With ReductionFactor 0.5, ReinforcementRatio = 0.5 * 0.75 = 0.375.
            ReinforcementRatio = ReductionFactor * (1 - 0.5 * ReductionFactor)

            If DesignSubMode = 1 Then
                ReinforcementArea = BaseWidth
            End If
            If DesignSubMode = 2 Then
                ReinforcementArea = BaseWidth - OffsetA1 - OffsetA1Inner
            End If
            If DesignSubMode = 3 Then
                ReinforcementArea = BaseWidth - OffsetA1 - OffsetA1Inner - OffsetA2 - OffsetA2Inner
            End If
        End If
        ' Moment and ReinforcementArea are copied to the fields for the current sub-mode. In
        ' DesignMode 0, ReinforcementArea is not assigned in this method, so whatever value it
        ' already holds is copied.
        If DesignSubMode = 1 Then
            MeterLoad1 = Moment
        End If
        If DesignSubMode = 2 Then
            MeterLoad2 = Moment
            ReinforcementArea2 = ReinforcementArea
        End If
        If DesignSubMode = 3 Then
            MeterLoad3 = Moment
            ReinforcementArea1 = ReinforcementArea
        End If

        MomentVsB = 0
        ShearVsB = 0

        ' Only when f(_rowIndex, 75) is 2 or 3 is a simply supported span of f(_rowIndex, 77)/1000
        ' added, with moment wL²/8 and shear wL/2. For w 20 and L 3 these are 22.5 and 30.
        If f(_rowIndex, 75) = 2 Or f(_rowIndex, 75) = 3 Then
            If DesignMode = 0 Then
                MomentVsB = GemPrices(_rowIndex, 3) * Math.Pow((f(_rowIndex, 77) / 1000), 2) / 8
            End If
            If DesignMode = 1 Then
                MomentVsB = BaseWidth * GemPrices(_rowIndex, 7) * Math.Pow((f(_rowIndex, 77) / 1000), 2) / 8
            End If
        End If
        If f(_rowIndex, 75) = 2 Or f(_rowIndex, 75) = 3 Then
            If DesignMode = 0 Then
                ShearVsB = GemPrices(_rowIndex, 3) * (f(_rowIndex, 77) / 1000) / 2
            End If
            If DesignMode = 1 Then
                ShearVsB = BaseWidth * GemPrices(_rowIndex, 7) * (f(_rowIndex, 77) / 1000) / 2
            End If
        End If
        ' MomentVsB is copied into MeterLoadVs only after otch1 has run.
        otch1()
        If DesignSubMode = 1 Then
            MeterLoadVs1 = MomentVsB
        End If
        If DesignSubMode = 2 Then
            MeterLoadVs2 = MomentVsB
        End If
        If DesignSubMode = 3 Then
            MeterLoadVs3 = MomentVsB
        End If
    End Sub
	''' <summary>
	''' Starts the report stage only when marks exist and, unless i_timer14 is 6, none of them has
	''' failed the base-size check.
	''' </summary>
	Public Sub vnp3_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles VnpMenuItem3.Click
		Dim ixr As Short
		If kk <= 0 Then
            MsgBox("Нет марок фундаментов !",  MsgBoxStyle.Information , "Сообщение")
		Else
            If (i_timer14 <> 6) Then
                For ixr = 1 To kk
                    ' Any mark with f(ixr, 13) at or below -30000 cancels the whole run with a
                    ' warning. The first such mark found stops the scan.
                    If (f(ixr, 13) <= -30000) Then
                        MsgBox("В общем списке присутствуют марки, по которым получены неудовлетворительные результаты размеров подошвы !",  MsgBoxStyle.Exclamation , "Сообщение")
                        Exit Sub
                    End If
                Next ixr
            End If
			' icdrinx and istop1 are set only for the length of the vnp33_Click call and are reset
			' to 0 once it returns.
			icdrinx = 6
			istop1 = 0
			ReportStage = 3
			vnp33_Click()
			icdrinx = 0
			istop1 = 0
		End If
	End Sub
End Class
