' Builds shapes for the plates of the current item, in one of two modes chosen by i_rev. With
' i_rev = 0 it appends Lisp-style drawing commands (circles, hatches, lines, arcs) to ScriptBuffer
' and registers each shape as a keyed entry in Combo5. With i_rev = 1 it appends comma-separated
' "arm" rows to s_to_rev, built from the f, igemp, ida and idb data. Each pass iii from 1 to ckp
' works out plate size, edge offset, bolt counts and spacings, then produces the outer outline,
' diagonal corner shapes for five-bolt layouts, and per-bolt bars along each side. Shape keys are
' matched against existing Combo5 entries so equal shapes share one number taken from Text1(16),
' which is stored in car2. Many class members are shared state (MirrorFlag, ckp, car1, car2, cf,
' vsc, uk, irisg), and row mode saves and restores MirrorFlag and ckp around the loop.
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class aut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Control moves between labelled sections with GoTo, so the placement of m80_80, k7, m120,
    ''' m130, m150 and m300 decides which sections run for a given layout. In drawing mode the
    ''' procedure leaves early when poiskm_2 reports ipoi = -1 or a computed spacing is zero; karkas
    ''' is then not called and _textUfs keeps its previous value.
    ''' </summary>
    Private Sub risog()
        Dim i, j As Short
        Dim u, v As Single
        Dim crx2, ckpp As Short
        ' tx and tz hold the two x line positions of the row-mode outline and ty and tx_ the two y
        ' positions; ifora is the start z offset and xx1 the end z offset written into every row.
        Dim tx, tz, ty, tx_, xx1, ifora As Integer
        ' itc first drives the single-pass hole loop and later holds the Combo5 search index; d
        ' and e are per-loop flags reset before each per-bolt loop.
        Dim itc, d, e As Short
        Dim tor9, oe, oe1 As String
        ' alpa and oa are the angles used to shift the diagonal corner lines off the line through
        ' the bolt centres.
        Dim oa, alpa As Single
        Dim k, l As Short
        ' kol5 is an outline length sum, compared with 11700 to decide whether the outline is
        ' drawn with extra corner joints.
        Dim kol5 As Double
        ' qpuste is the position of a comma in the formatted line weight, 0 when there is none.
        Dim qpuste As Short
        Dim s As String
        ' p alternates between skip and draw along a bolt row, nc walks bolt slots, ic1 walks
        ' bolts in the per-bolt loops, Nform walks row-mode intermediate positions with start i3
        ' and step i1, and kbik holds the Combo5 count used as the search bound.
        Dim p, nc, ic1, Nform, i1, i3, kbik As Short
        Dim TQQrc As Single
        Dim iii As Short
        Dim s_m As Integer

        ' risog1 runs once, before the pass loop, and only in drawing mode.
        If i_rev = 0 Then risog1()

        ' In row mode the pass count ckp is saved in ckpp and replaced from column 75 of f: 0
        ' gives one pass, 3 gives four, any other value two. The saved value is written back after
        ' the loop.
        If i_rev = 1 Then
            ckpp = ckp
            ckp = 2

            If f(i_trans3, 75) = 0 Then
                ckp = 1
            End If

            If f(i_trans3, 75) = 3 Then
                ckp = 4
            End If

            ' Row mode takes plate size from columns 19 and 20 of f and the widths and bolt counts
            ' from ida, idb, idak and idbk, where drawing mode uses px, py and car1.
            PlateWidth = f(i_trans3, 19)
            PlateHeight = f(i_trans3, 20)

            WidthB = idb
            WidthA = ida
            TopBoltCount = idak
            BottomBoltCount = idbk

            ' MirrorFlag is saved in crx2 and forced to 0, so row mode never swaps axes or runs
            ' the per-bolt loops in mirrored order. It is restored after the loop.
            crx2 = MirrorFlag
            MirrorFlag = 0
        End If

        ' iii also indexes the second dimension of car1 and car2, so each pass reads and writes
        ' its own slot under cf. _valueIch counts the shape numbers stored in car2 for this pass
        ' and restarts at 0 every pass.
        For iii = 1 To ckp
            ii_trans = iii
            _valueIch = 0

            If i_rev = 0 Then
                ' With MirrorFlag 1 the px/py values are exchanged, so width and height trade
                ' places for the whole pass. The same exchange is applied to the car1 widths,
                ' counts and reference spacings below.
                If MirrorFlag = 0 Then
                    PlateWidth = px(cf, 1)
                    PlateHeight = py(cf, 1)
                Else
                    PlateWidth = py(cf, 1)
                    PlateHeight = px(cf, 1)
                End If
            End If

            ' In drawing mode BuildSubcolumnCommands and vin2 run at the start of every pass,
            ' before anything else this pass appends.
            If i_rev = 0 Then BuildSubcolumnCommands()
            If i_rev = 0 Then vin2()

            ' itrp1 and irty are set for poiskm; irty is 1 only around that call and returns to 0
            ' right after it.
            itrp1 = iii
            irty = 1
            If i_rev = 0 Then poiskm()
            irty = 0

            ' BoltDiameter is the larger of WidthA and WidthB and TQQrc half their difference; for
            ' example WidthA 20 and WidthB 24 give 24 and 2.
            BoltDiameter = WidthA
            If WidthB > WidthA Then BoltDiameter = WidthB

            TQQrc = (Math.Abs(WidthA - WidthB)) / 2
            ' EdgeOffset defaults to the number in the Fund form's ZsavoMenuItem text. A non-zero
            ' HomeMenuItem value replaces it with that value plus half BoltDiameter, for example
            ' 30 with BoltDiameter 20 gives 40. Val returns 0 for text that does not start with a
            ' number, which keeps the default.
            EdgeOffset = Val(My.Forms.Fund.ZsavoMenuItem.Text)

            If Val(HomeMenuItem.Text) = 0 Then
            Else
                EdgeOffset = Val(HomeMenuItem.Text) + BoltDiameter / 2
            End If

            If i_rev = 0 Then
                If MirrorFlag = 0 Then
                    ' Widths come from car1 columns 4 and 5 of this pass, exchanged when mirrored.
                    WidthB = car1(cf, iii, 5)
                    WidthA = car1(cf, iii, 4)
                Else
                    WidthA = car1(cf, iii, 5)
                    WidthB = car1(cf, iii, 4)
                End If

                ' Bolt counts are columns 6 and 7 of car1 halved with CInt, which rounds halves to
                ' the even integer: 7 gives 4, 5 gives 2, 6 gives 3.
                If MirrorFlag = 0 Then
                    BottomBoltCount = CInt(car1(cf, iii, 6) / 2)
                    TopBoltCount = CInt(car1(cf, iii, 7) / 2)
                Else
                    TopBoltCount = CInt(car1(cf, iii, 6) / 2)
                    BottomBoltCount = CInt(car1(cf, iii, 7) / 2)
                End If

                ' A side with 0 or 1 bolts is raised by 2, and the jump to m77777 skips poiskm_2
                ' and the density check. When the top side is raised, the bottom check on the next
                ' line is not reached.
                If TopBoltCount = 0 Or TopBoltCount = 1 Then TopBoltCount = TopBoltCount + 2 : GoTo m77777

                If BottomBoltCount = 0 Or BottomBoltCount = 1 Then BottomBoltCount = BottomBoltCount + 2 : GoTo m77777

                ' ipoi is read after poiskm_2; a value of -1 ends the whole procedure at once,
                ' leaving ScriptBuffer partly built for this pass.
                poiskm_2()
                If ipoi = -1 Then Exit Sub

                If MirrorFlag = 0 Then
                    ' u and v are the bolt spacings that row ipoi of f would give: its two sizes
                    ' less twice the Zsavo edge, split into count minus 1 gaps. Columns 19 and 20
                    ' are exchanged when mirrored.
                    v = (f(ipoi, 20) - Val(My.Forms.Fund.ZsavoMenuItem.Text) * 2) / (TopBoltCount - 1)
                    u = (f(ipoi, 19) - Val(My.Forms.Fund.ZsavoMenuItem.Text) * 2) / (BottomBoltCount - 1)
                Else
                    v = (f(ipoi, 19) - Val(My.Forms.Fund.ZsavoMenuItem.Text) * 2) / (TopBoltCount - 1)
                    u = (f(ipoi, 20) - Val(My.Forms.Fund.ZsavoMenuItem.Text) * 2) / (BottomBoltCount - 1)
                End If

                If MirrorFlag = 0 Then
                    ' Two bolts are added on a side whose spacing exceeds the car1 reference
                    ' (column 9 or 10) by more than that reference divided by count plus 2. ElseIf
                    ' lets only one side grow per pass. Example: u = 150, reference 100, 4 bottom
                    ' bolts: 50 > 100/6 ≈ 16.7, so the bottom count becomes 6.
                    If u - car1(cf, iii, 9) > car1(cf, iii, 9) / (BottomBoltCount + 2) Then
                        BottomBoltCount = BottomBoltCount + 2
                    ElseIf v - car1(cf, iii, 10) > car1(cf, iii, 10) / (TopBoltCount + 2) Then
                        TopBoltCount = TopBoltCount + 2
                    End If
                Else
                    ' When mirrored the two car1 reference columns are used the other way round,
                    ' matching the exchanged sizes.
                    If u - car1(cf, iii, 10) > car1(cf, iii, 10) / (BottomBoltCount + 2) Then
                        BottomBoltCount = BottomBoltCount + 2
                    ElseIf v - car1(cf, iii, 9) > car1(cf, iii, 9) / (TopBoltCount + 2) Then
                        TopBoltCount = TopBoltCount + 2
                    End If
                End If
' The final spacings come from the plate itself: SpacingB along the height for the top count and
' SpacingA along the width for the bottom count. Example: height 500, EdgeOffset 50, 5 top bolts
' gives (500 − 100)/4 = 100. u and v are overwritten, so their earlier values only fed the density
' check.
m77777:
                SpacingB = (PlateHeight - EdgeOffset * 2) / (TopBoltCount - 1)
                SpacingA = (PlateWidth - EdgeOffset * 2) / (BottomBoltCount - 1)
                v = SpacingB
                u = SpacingA

                ' A zero spacing, such as a side exactly twice EdgeOffset long, ends the
                ' procedure; later code divides SpacingB by SpacingA for the diagonal angle.
                If SpacingB = 0 Or SpacingA = 0 Then
                    Exit Sub
                End If

            End If

            If i_rev = 1 Then
            Else

                ' With MirrorFlag 1, obmen3 is called with iobm 1 here and with iobm 2 after iipp,
                ' enclosing the hole section and iipp between the two calls.
                If MirrorFlag = 1 Then
                    iobm = 1
                    obmen3()
                End If

                ' Every appended command ends with uk. usselt4 goes first, then line weight 0 is
                ' set for the holes.
                ScriptBuffer = ScriptBuffer & usselt4 & uk

                ScriptBuffer = ScriptBuffer & "(command ""_-lweight"" ""0"" )" & uk

                ' The itc loop runs exactly once, with itc equal to iii.
                For itc = iii To iii
                    ' Up to 48 bolt slots are scanned. UpdateBoltLabel fills _boltLabel for slot
                    ' i1_trans of pass ii_trans, so both must be set before the call.
                    For nc = 1 To 48
                        i1_trans = nc
                        ii_trans = iii
                        UpdateBoltLabel()

                        ' A label of 0 skips the slot without ending the scan.
                        If Val(_boltLabel) = 0 Then
                        Else
                            ' A bx value of 33000 marks the end of this pass's bolts and leaves
                            ' the nc loop only.
                            If bx(cf, itc, nc) = 33000 Then Exit For
                            ' Each hole is a circle centred at the bolt's offset from the plate
                            ' centre, divided by vsc, with radius half the label over vsc
                            ' converted by CShort; a label of 24 with vsc 1 gives radius 12. All
                            ' points are written relative to the Lisp variables x1 and y1.
                            ScriptBuffer = ScriptBuffer & "(command ""_circle"""
                            ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth / 2 + bx(cf, itc, nc)) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight / 2 + by(cf, itc, nc)) / vsc, "0") & ")) " & Format(CShort(Val(_boltLabel) / vsc / 2), "0") & uk
                            ' The zoom covers the whole plate, from (0, 0) to (PlateWidth,
                            ' PlateHeight) over vsc, and comes right before the hatch of the
                            ' circle just drawn.
                            ScriptBuffer = ScriptBuffer & """_zoom"" ""_w"""
                            ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(0, "0") & ")" & " (+ y1 " & Format(0, "0") & "))"
                            ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(PlateWidth / vsc, "0") & ")" & " (+ y1 " & Format(PlateHeight / vsc, "0") & ")))" & uk
                            ' The hatch uses the pattern named in acad.Text4 with the arguments
                            ' 0.1 and 0. Its pick point is the leftmost point of the circle,
                            ' centre x less the same CShort radius.
                            ScriptBuffer = ScriptBuffer & "(command ""_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" "
                            ScriptBuffer = ScriptBuffer & "(list (+ x1 " & Format((PlateWidth / 2 + bx(cf, itc, nc)) / vsc - CShort(Val(_boltLabel) / vsc / 2), "0") & ")" & " (+ y1 " & Format((PlateHeight / 2 + by(cf, itc, nc)) / vsc, "0") & ")) """")" & uk
                        End If
                    Next nc
                Next itc

                ' iipp runs with line weight 0.4 set, and risst after the weight is reset to 0.
                ScriptBuffer = ScriptBuffer & "(command ""_-lweight"" ""0.4"" )" & uk

                ' _valueIiTr carries the pass number into iipp.
                _valueIiTr = iii
                iipp()

                If MirrorFlag = 1 Then
                    iobm = 2
                    obmen3()
                End If

                ScriptBuffer = ScriptBuffer & "(command ""_-lweight"" ""0"" )" & uk

                risst()
            End If

            ' Thickness steps with BoltDiameter: up to 22 gives 6, up to 32 gives 8, above that
            ' 10; for example 25 gives 8. It sets the line weight and every D/2 + t/2 offset used
            ' below.
            If BoltDiameter <= 22 Then
                PlateThickness = 6
            ElseIf BoltDiameter <= 32 Then
                PlateThickness = 8
            Else
                PlateThickness = 10
            End If

            ' The line weight is PlateThickness/TextScale with one or two decimals. Under a
            ' culture whose decimal separator is a comma, the first comma is replaced by a period
            ' because Lisp numbers use periods; for example 6/10 prints as "0,6" and is written as
            ' "0.6".
            s = Format(PlateThickness / TextScale, "0.0#")
            qpuste = InStr(1, s, ",", CompareMethod.Text)
            If qpuste > 0 Then s = Microsoft.VisualBasic.Left(s, qpuste - 1) + "." + Microsoft.VisualBasic.Right(s, Len(s) - qpuste)

            ' This weight command is written in both modes, and udpop keeps the same text.
            ScriptBuffer = ScriptBuffer & "(command ""_-lweight"" """ & s & """ )" & uk

            udpop = s

            ' kol5 sums the two doubled spans plus t and adds 6D. These are the same sides as the
            ' "1_" key but with 6D in place of 12.5D. With W = H = 600, E = 50, D = 20, t = 6 it
            ' is 2·526 + 2·526 + 120 = 2224.
            kol5 = 2 * (PlateHeight - 2 * EdgeOffset + BoltDiameter + PlateThickness) + 2 * (PlateWidth - 2 * EdgeOffset + BoltDiameter + PlateThickness) + 6 * BoltDiameter
            l = 0
            k = 0

            ' l is set for a tall or square plate with more than 7 top bolts, and k for a wide
            ' plate with more than 7 bottom bolts, in both cases only when kol5 exceeds 11700.
            ' Either flag adds extra corner arcs and tails, sends the middle bolts of that side to
            ' full-length lines, and stops the "1_" outline key at m150.
            If PlateWidth <= PlateHeight And TopBoltCount > 7 Then
                If kol5 > 11700 Then
                    l = 1
                End If
            End If

            If PlateHeight < PlateWidth And BottomBoltCount > 7 Then
                If kol5 > 11700 Then
                    k = 1
                End If
            End If

            ' Row mode: v and u are recomputed from f with the armir.TextBox6 edge. Here v is
            ' paired with the bottom count and u with the top count.
            If i_rev = 1 Then

                v = (f(i_trans3, 20) - Val(armir.TextBox6.Text) * 2) / (BottomBoltCount - 1)
                u = (f(i_trans3, 19) - Val(armir.TextBox6.Text) * 2) / (TopBoltCount - 1)

                ' With both spacings at most 200, five bolts on both sides falls through the empty
                ' first branch, so the closed "arm","8" outline row is written, and then joins
                ' m80_80 at the repeated test after it. Five on one side with 6 or 7 on the other
                ' jumps to m80_80 at once and writes no outline row.
                If v <= 200 And u <= 200 And TopBoltCount = 5 And BottomBoltCount = 5 Then
                ElseIf v <= 200 And u <= 200 And ((TopBoltCount = 5 And BottomBoltCount <= 7 And BottomBoltCount >= 5 And PlateWidth <= PlateHeight) Or (BottomBoltCount = 5 And TopBoltCount <= 7 And TopBoltCount >= 5 And PlateHeight <= PlateWidth)) Then
                    GoTo m80_80
                End If

                ' tx and tz are the left and right lines: half of f column 19 on either side of
                ' the column-21 shift, moved inward by the TextBox6 edge. ty and tx_ do the same
                ' along y with column 20, with the column-22 shift subtracted.
                tx = -f(i_trans3, 19) / 2 + f(i_trans3, 21) + Val(armir.TextBox6.Text)
                tz = f(i_trans3, 19) / 2 + f(i_trans3, 21) - Val(armir.TextBox6.Text)
                ty = -f(i_trans3, 20) / 2 - f(i_trans3, 22) + Val(armir.TextBox6.Text)
                tx_ = f(i_trans3, 20) / 2 - f(i_trans3, 22) - Val(armir.TextBox6.Text)

                ' From here BoltDiameter and TQQrc are reused. BoltDiameter holds how far ida
                ' exceeds idb and TQQrc how far idb exceeds ida, so at most one is non-zero; ida
                ' 30 and idb 24 give 6 and 0. The first widens the x extent of the row corners and
                ' the second the y extent.
                BoltDiameter = 0
                TQQrc = 0

                If ida > idb Then
                    BoltDiameter = ida - idb
                End If

                If idb > ida Then
                    TQQrc = idb - ida
                End If

                ' s_m is the UtilMenuItem number, with 40 as the lowest value used.
                s_m = Val(UtilMenuItem.Text)
                If s_m < 40 Then s_m = 40

                ' xx1 is f column 3 times 1000 less s_m and 50; for example 2.5 with s_m 40 gives
                ' 2410. ifora is igemp columns 7 to 9 plus 50.
                xx1 = f(i_trans3, 3) * 1000 - s_m - 50
                ifora = igemp(i_trans3, 7) + igemp(i_trans3, 8) + igemp(i_trans3, 9) + 50

                ' An "arm","8" row holds thickness, the m_shhom value, start z, four x,y corner
                ' pairs and end z, then CRLF. The corners run top-left, bottom-left, bottom-right,
                ' top-right, each pushed outward by idb/2 or ida/2, half the thickness and the
                ' reused excess.
                s_to_rev = s_to_rev & """arm"",""8"""
                s_to_rev = s_to_rev & "," & Format(PlateThickness, "0")
                s_to_rev = s_to_rev & "," & Format(Val(m_shhom.Text), "0")
                s_to_rev = s_to_rev & "," & Format(iz + ifora, "0")
                s_to_rev = s_to_rev & "," & Format(ix + tx - idb / 2 - PlateThickness / 2 - BoltDiameter, "0")
                s_to_rev = s_to_rev & "," & Format(iy + tx_ + ida / 2 + PlateThickness / 2 + TQQrc, "0")
                s_to_rev = s_to_rev & "," & Format(ix + tx - idb / 2 - PlateThickness / 2 - BoltDiameter, "0")
                s_to_rev = s_to_rev & "," & Format(iy + ty - ida / 2 - PlateThickness / 2 - TQQrc, "0")
                s_to_rev = s_to_rev & "," & Format(ix + tz + idb / 2 + PlateThickness / 2 + BoltDiameter, "0")
                s_to_rev = s_to_rev & "," & Format(iy + ty - ida / 2 - PlateThickness / 2 - TQQrc, "0")
                s_to_rev = s_to_rev & "," & Format(ix + tz + idb / 2 + PlateThickness / 2 + BoltDiameter, "0")
                s_to_rev = s_to_rev & "," & Format(iy + tx_ + ida / 2 + PlateThickness / 2 + TQQrc, "0")

                s_to_rev = s_to_rev & "," & Format(iz + xx1, "0")
                s_to_rev = s_to_rev & vbCrLf

                ' The same test as the jump above, repeated after the row, so that the
                ' five-and-five case also continues to m80_80.
                If v <= 200 And u <= 200 And ((TopBoltCount = 5 And BottomBoltCount <= 7 And BottomBoltCount >= 5 And PlateWidth <= PlateHeight) Or (BottomBoltCount = 5 And TopBoltCount <= 7 And TopBoltCount >= 5 And PlateHeight <= PlateWidth)) Then GoTo m80_80

            Else
                ' Drawing-mode outline: four straight sides placed r = D/2 + t/2 outside the bolt
                ' rectangle EdgeOffset..Width − EdgeOffset by EdgeOffset..Height − EdgeOffset,
                ' divided by vsc and rounded by Format "0". For D = 20 and t = 6, r is 13.
                ScriptBuffer = ScriptBuffer + "(command ""_line"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format(EdgeOffset / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & ")) _c)" & uk

                ScriptBuffer = ScriptBuffer + "(command ""_line"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format(EdgeOffset / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & ")) _c)" & uk

                ScriptBuffer = ScriptBuffer + "(command ""_line"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset / vsc - BoltDiameter / 2 / vsc - PlateThickness / 2 / vsc), "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset / vsc - BoltDiameter / 2 / vsc - PlateThickness / 2 / vsc), "0") & ")) _c)" & uk

                ScriptBuffer = ScriptBuffer + "(command ""_line"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")) _c)" & uk

                ' Arcs use the centre option "_c" and list centre, start, then end point. This
                ' one, centred on the top-left bolt with radius r, turns from the top side round
                ' to the left side.
                ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                ScriptBuffer = ScriptBuffer & " ""_c"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & ")))" & uk

                ' The next two arcs at the top-left bolt, each followed by a 2D tail, form the two
                ' free ends of the closed outline. One curls over the right of the bolt and runs
                ' downward; the other curls under the bolt and runs to the right.
                ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                ScriptBuffer = ScriptBuffer & " ""_c"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")))" & uk

                ScriptBuffer = ScriptBuffer + "(command ""_line"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - BoltDiameter * 2) / vsc, "0") & ")) _c)" & uk

                ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                ScriptBuffer = ScriptBuffer & " ""_c"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")))" & uk

                ScriptBuffer = ScriptBuffer + "(command ""_line"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + BoltDiameter * 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")) _c)" & uk

                ' With k set, the top-right bolt gets the same two curled ends with 2D tails. The
                ' regular top-right arc further down is still drawn.
                If k = 1 Then
                    ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                    ScriptBuffer = ScriptBuffer & " ""_c"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & ")))" & uk

                    ScriptBuffer = ScriptBuffer + "(command ""_line"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - BoltDiameter * 2) / vsc, "0") & ")) _c)" & uk

                    ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                    ScriptBuffer = ScriptBuffer & " ""_c"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & ")))" & uk

                    ScriptBuffer = ScriptBuffer + "(command ""_line"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset - BoltDiameter * 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")) _c)" & uk
                End If

                ' With l set, the bottom-left bolt at (EdgeOffset, EdgeOffset) gets the same pair
                ' of curled ends and tails.
                If l = 1 Then
                    ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                    ScriptBuffer = ScriptBuffer & " ""_c"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format(EdgeOffset / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format(EdgeOffset / vsc, "0") & ")))" & uk

                    ScriptBuffer = ScriptBuffer + "(command ""_line"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format(EdgeOffset / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + BoltDiameter * 2) / vsc, "0") & ")) _c)" & uk

                    ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                    ScriptBuffer = ScriptBuffer & " ""_c"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format(EdgeOffset / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format(EdgeOffset / vsc, "0") & ")))" & uk

                    ScriptBuffer = ScriptBuffer + "(command ""_line"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + BoltDiameter * 2) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")) _c)" & uk
                End If

                ' The top-right, bottom-left and bottom-right corner arcs are drawn whatever the
                ' values of k and l.
                ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                ScriptBuffer = ScriptBuffer & " ""_c"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")))" & uk

                ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                ScriptBuffer = ScriptBuffer & " ""_c"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format(EdgeOffset / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format(EdgeOffset / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")))" & uk

                ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                ScriptBuffer = ScriptBuffer & " ""_c"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format(EdgeOffset / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format(EdgeOffset / vsc, "0") & ")))" & uk

            End If

            ' Small layouts go straight to m150 and get no intermediate bars: at most 3 bolts on
            ' each side, or at most 4 on each side of a plate no larger than 400 both ways. In
            ' both cases both spacings must be at most 200.
            If v <= 200 And u <= 200 And BottomBoltCount <= 3 And TopBoltCount <= 3 Then GoTo m150
            If v <= 200 And u <= 200 And BottomBoltCount <= 4 And TopBoltCount <= 4 And PlateWidth <= 400 And PlateHeight <= 400 Then GoTo m150

            ' Row-mode intermediate bars: one "arm","13" row per chosen position. Each row runs
            ' from the bottom line, right of the position, to the top line, left of it, at x
            ' offset SpacingA·(Nform − 1) from the left line.
            If i_rev = 1 Then
                SpacingB = (f(i_trans3, 20) - Val(armir.TextBox6.Text) * 2) / (BottomBoltCount - 1)
                SpacingA = (f(i_trans3, 19) - Val(armir.TextBox6.Text) * 2) / (TopBoltCount - 1)

                ' A spacing of at most 200 takes every second position from 3, otherwise every
                ' position from 2. For example 7 top bolts at spacing 150 give positions 3 and 5,
                ' and 4 bolts at 250 give 2 and 3. Position 1 and the last position are never
                ' used.
                If SpacingA <= 200 Then
                    i1 = 2 : i3 = 3
                Else
                    i1 = 1 : i3 = 2
                End If

                For Nform = i3 To TopBoltCount - 1 Step i1

                    s_to_rev = s_to_rev & """arm"",""13"""
                    s_to_rev = s_to_rev & "," & Format(PlateThickness, "0")
                    s_to_rev = s_to_rev & "," & Format(Val(m_shhom.Text), "0")
                    s_to_rev = s_to_rev & "," & Format(iz + ifora, "0")
                    s_to_rev = s_to_rev & "," & Format(ix + tx + idb / 2 + PlateThickness / 2 + BoltDiameter + SpacingA * (Nform - 1), "0")
                    s_to_rev = s_to_rev & "," & Format(iy + ty - ida / 2 - PlateThickness / 2 - TQQrc, "0")
                    s_to_rev = s_to_rev & "," & Format(ix + tx - idb / 2 - PlateThickness / 2 - BoltDiameter + SpacingA * (Nform - 1), "0")
                    s_to_rev = s_to_rev & "," & Format(iy + tx_ + ida / 2 + PlateThickness / 2 + TQQrc, "0")
                    s_to_rev = s_to_rev & "," & Format(iz + xx1, "0")
                    s_to_rev = s_to_rev & vbCrLf

                Next Nform

                ' The bottom count is walked the same way with SpacingB. These rows run from the
                ' right line to the left line at y offset SpacingB·(Nform − 1).
                If SpacingB <= 200 Then
                    i1 = 2 : i3 = 3
                Else
                    i1 = 1 : i3 = 2
                End If

                For Nform = i3 To BottomBoltCount - 1 Step i1

                    s_to_rev = s_to_rev & """arm"",""13"""
                    s_to_rev = s_to_rev & "," & Format(PlateThickness, "0")
                    s_to_rev = s_to_rev & "," & Format(Val(m_shhom.Text), "0")
                    s_to_rev = s_to_rev & "," & Format(iz + ifora, "0")
                    s_to_rev = s_to_rev & "," & Format(ix + tz + idb / 2 + PlateThickness / 2 + BoltDiameter, "0")
                    s_to_rev = s_to_rev & "," & Format(iy + ty + ida / 2 + PlateThickness / 2 + TQQrc + SpacingB * (Nform - 1), "0")
                    s_to_rev = s_to_rev & "," & Format(ix + tx - idb / 2 - PlateThickness / 2 - BoltDiameter, "0")
                    s_to_rev = s_to_rev & "," & Format(iy + ty - ida / 2 - PlateThickness / 2 - TQQrc + SpacingB * (Nform - 1), "0")
                    s_to_rev = s_to_rev & "," & Format(iz + xx1, "0")
                    s_to_rev = s_to_rev & vbCrLf

                Next Nform

                ' Row mode leaves the iii loop after the first pass on this path, so one set of
                ' rows is written whatever ckp is.
                Exit For

            End If

            ' j and i start as the bottom and top counts. The diagonal section cuts them so the
            ' per-bolt loops skip more bolts at each end.
            j = BottomBoltCount
            i = TopBoltCount

            ' Diagonal corner shapes need both spacings at most 200 and exactly 5 bolts on one
            ' side with 5 to 7 on the other, the five-bolt side being the shorter or equal one.
            ' Row mode reaches the inner block only through the m80_80 jumps; drawing mode skips
            ' that block and continues below it.
            If v <= 200 And u <= 200 And ((BottomBoltCount = 5 And TopBoltCount <= 7 And TopBoltCount >= 5 And PlateWidth <= PlateHeight) Or (TopBoltCount = 5 And BottomBoltCount <= 7 And BottomBoltCount >= 5 And PlateHeight <= PlateWidth)) Then
                If i_rev = 1 Then
m80_80:
                    ' Row mode recomputes the line positions and spacings here because the jump
                    ' from the first m80_80 test arrives before they were set. SpacingB again
                    ' pairs with the bottom count and SpacingA with the top count.
                    tx = -f(i_trans3, 19) / 2 + f(i_trans3, 21) + Val(armir.TextBox6.Text)
                    tz = f(i_trans3, 19) / 2 + f(i_trans3, 21) - Val(armir.TextBox6.Text)
                    ty = -f(i_trans3, 20) / 2 - f(i_trans3, 22) + Val(armir.TextBox6.Text)
                    tx_ = f(i_trans3, 20) / 2 - f(i_trans3, 22) - Val(armir.TextBox6.Text)

                    SpacingB = (f(i_trans3, 20) - Val(armir.TextBox6.Text) * 2) / (BottomBoltCount - 1)
                    SpacingA = (f(i_trans3, 19) - Val(armir.TextBox6.Text) * 2) / (TopBoltCount - 1)

                    ' alpa is the angle whose tangent is SpacingB/SpacingA, and oa subtracts it
                    ' from the constant 1.57075. _floatQdx and _floatQdy are the cosine and sine
                    ' parts of a shift of length r = D/2 + t/2 at angle oa; equal spacings give
                    ' two equal parts of about 0.707r.
                    alpa = Math.Atan(SpacingB / SpacingA)
                    oa = 1.57075 - alpa

                    _floatQdx = Math.Cos(oa) * ((BoltDiameter / 2) + (PlateThickness / 2))
                    _floatQdy = Math.Sin(oa) * ((BoltDiameter / 2) + (PlateThickness / 2))

                    ' BoltDiameter and TQQrc become the ida/idb excess again, only after the shift
                    ' above has used the diameter.
                    BoltDiameter = 0
                    TQQrc = 0

                    If ida > idb Then
                        BoltDiameter = ida - idb
                    End If

                    If idb > ida Then
                        TQQrc = idb - ida
                    End If

                    ' Same s_m floor, end offset xx1 and start offset ifora as for the outline
                    ' row.
                    s_m = Val(UtilMenuItem.Text)
                    If s_m < 40 Then s_m = 40

                    xx1 = f(i_trans3, 3) * 1000 - s_m - 50
                    ifora = igemp(i_trans3, 7) + igemp(i_trans3, 8) + igemp(i_trans3, 9) + 50

                    ' Five top bolts: an "arm","9" row and an "arm","10" row, one for each end of
                    ' the plate in y. Each is a three-point V that starts at one side line two
                    ' SpacingB steps in from that end, passes through the column-21 centre just
                    ' beyond the end, and finishes on the other side line.
                    If TopBoltCount = 5 Then

                        s_to_rev = s_to_rev & """arm"",""9"""
                        s_to_rev = s_to_rev & "," & Format(PlateThickness, "0")
                        s_to_rev = s_to_rev & "," & Format(Val(m_shhom.Text), "0")
                        s_to_rev = s_to_rev & "," & Format(iz + ifora, "0")
                        s_to_rev = s_to_rev & "," & Format(ix + tx - idb / 2 - PlateThickness * 1.5 - BoltDiameter, "0")
                        s_to_rev = s_to_rev & "," & Format(iy + ty + SpacingB * 2, "0")
                        s_to_rev = s_to_rev & "," & Format(ix + f(i_trans3, 21), "0")
                        s_to_rev = s_to_rev & "," & Format(iy + ty - ida / 2 - PlateThickness - TQQrc, "0")
                        s_to_rev = s_to_rev & "," & Format(ix + tz + idb / 2 + PlateThickness * 1.5 + BoltDiameter, "0")
                        s_to_rev = s_to_rev & "," & Format(iy + ty + SpacingB * 2, "0")
                        s_to_rev = s_to_rev & "," & Format(iz + xx1, "0")
                        s_to_rev = s_to_rev & vbCrLf

                        s_to_rev = s_to_rev & """arm"",""10"""
                        s_to_rev = s_to_rev & "," & Format(PlateThickness, "0")
                        s_to_rev = s_to_rev & "," & Format(Val(m_shhom.Text), "0")
                        s_to_rev = s_to_rev & "," & Format(iz + ifora, "0")
                        s_to_rev = s_to_rev & "," & Format(ix + tz + idb / 2 + PlateThickness * 1.5 + BoltDiameter, "0")
                        s_to_rev = s_to_rev & "," & Format(iy + tx_ - SpacingB * 2, "0")
                        s_to_rev = s_to_rev & "," & Format(ix + f(i_trans3, 21), "0")
                        s_to_rev = s_to_rev & "," & Format(iy + tx_ + ida / 2 + PlateThickness + TQQrc, "0")
                        s_to_rev = s_to_rev & "," & Format(ix + tx - idb / 2 - PlateThickness * 1.5 - BoltDiameter, "0")
                        s_to_rev = s_to_rev & "," & Format(iy + tx_ - SpacingB * 2, "0")
                        s_to_rev = s_to_rev & "," & Format(iz + xx1, "0")
                        s_to_rev = s_to_rev & vbCrLf

                        ' With 6 or 7 bottom bolts, two "arm","8" loops are added. One covers from
                        ' the top line down to two SpacingB steps above the bottom, the other from
                        ' the bottom line up to two steps below the top, so they overlap across
                        ' the middle.
                        If BottomBoltCount > 5 Then
                            s_to_rev = s_to_rev & """arm"",""8"""
                            s_to_rev = s_to_rev & "," & Format(PlateThickness, "0")
                            s_to_rev = s_to_rev & "," & Format(Val(m_shhom.Text), "0")
                            s_to_rev = s_to_rev & "," & Format(iz + ifora, "0")
                            s_to_rev = s_to_rev & "," & Format(ix + tx - idb / 2 - PlateThickness / 2 - BoltDiameter, "0")
                            s_to_rev = s_to_rev & "," & Format(iy + tx_ + ida / 2 + PlateThickness / 2 + TQQrc, "0")
                            s_to_rev = s_to_rev & "," & Format(ix + tx - idb / 2 - PlateThickness / 2 - BoltDiameter, "0")
                            s_to_rev = s_to_rev & "," & Format(iy + ty - ida / 2 - PlateThickness / 2 - TQQrc + SpacingB * 2, "0")
                            s_to_rev = s_to_rev & "," & Format(ix + tz + idb / 2 + PlateThickness / 2 + BoltDiameter, "0")
                            s_to_rev = s_to_rev & "," & Format(iy + ty - ida / 2 - PlateThickness / 2 - TQQrc + SpacingB * 2, "0")
                            s_to_rev = s_to_rev & "," & Format(ix + tz + idb / 2 + PlateThickness / 2 + BoltDiameter, "0")
                            s_to_rev = s_to_rev & "," & Format(iy + tx_ + ida / 2 + PlateThickness / 2 + TQQrc, "0")
                            s_to_rev = s_to_rev & "," & Format(iz + xx1, "0")
                            s_to_rev = s_to_rev & vbCrLf

                            s_to_rev = s_to_rev & """arm"",""8"""
                            s_to_rev = s_to_rev & "," & Format(PlateThickness, "0")
                            s_to_rev = s_to_rev & "," & Format(Val(m_shhom.Text), "0")
                            s_to_rev = s_to_rev & "," & Format(iz + ifora, "0")
                            s_to_rev = s_to_rev & "," & Format(ix + tz + idb / 2 + PlateThickness / 2 + BoltDiameter, "0")
                            s_to_rev = s_to_rev & "," & Format(iy + ty - ida / 2 - PlateThickness / 2 - TQQrc, "0")
                            s_to_rev = s_to_rev & "," & Format(ix + tz + idb / 2 + PlateThickness / 2 + BoltDiameter, "0")
                            s_to_rev = s_to_rev & "," & Format(iy + tx_ + ida / 2 + PlateThickness / 2 + TQQrc - SpacingB * 2, "0")
                            s_to_rev = s_to_rev & "," & Format(ix + tx - idb / 2 - PlateThickness / 2 - BoltDiameter, "0")
                            s_to_rev = s_to_rev & "," & Format(iy + tx_ + ida / 2 + PlateThickness / 2 + TQQrc - SpacingB * 2, "0")
                            s_to_rev = s_to_rev & "," & Format(ix + tx - idb / 2 - PlateThickness / 2 - BoltDiameter, "0")
                            s_to_rev = s_to_rev & "," & Format(iy + ty - ida / 2 - PlateThickness / 2 - TQQrc, "0")
                            s_to_rev = s_to_rev & "," & Format(iz + xx1, "0")
                            s_to_rev = s_to_rev & vbCrLf
                        End If

                        ' Row mode is finished for this plate and leaves the iii loop.
                        Exit For

                    End If

                    ' Five bottom bolts with more on the top side: the same pattern turned a
                    ' quarter turn. It uses "arm","11" and "arm","12" V rows through the column-22
                    ' line and two "arm","8" loops shortened by two SpacingA steps when there are
                    ' more than 5 top bolts.
                    If BottomBoltCount = 5 And TopBoltCount <> 5 Then
                        s_to_rev = s_to_rev & """arm"",""11"""
                        s_to_rev = s_to_rev & "," & Format(PlateThickness, "0")
                        s_to_rev = s_to_rev & "," & Format(Val(m_shhom.Text), "0")
                        s_to_rev = s_to_rev & "," & Format(iz + ifora, "0")
                        s_to_rev = s_to_rev & "," & Format(ix + tx + SpacingA * 2, "0")
                        s_to_rev = s_to_rev & "," & Format(iy + tx_ + ida / 2 + PlateThickness * 1.5 + TQQrc, "0")
                        s_to_rev = s_to_rev & "," & Format(ix + tx - idb / 2 - PlateThickness - BoltDiameter, "0")
                        s_to_rev = s_to_rev & "," & Format(iy - f(i_trans3, 22), "0")
                        s_to_rev = s_to_rev & "," & Format(ix + tx + SpacingA * 2, "0")
                        s_to_rev = s_to_rev & "," & Format(iy + ty - ida / 2 - PlateThickness * 1.5 - TQQrc, "0")
                        s_to_rev = s_to_rev & "," & Format(iz + xx1, "0")
                        s_to_rev = s_to_rev & vbCrLf

                        s_to_rev = s_to_rev & """arm"",""12"""
                        s_to_rev = s_to_rev & "," & Format(PlateThickness, "0")
                        s_to_rev = s_to_rev & "," & Format(Val(m_shhom.Text), "0")
                        s_to_rev = s_to_rev & "," & Format(iz + ifora, "0")
                        s_to_rev = s_to_rev & "," & Format(ix + tz - SpacingA * 2, "0")
                        s_to_rev = s_to_rev & "," & Format(iy + ty - ida / 2 - PlateThickness * 1.5 - TQQrc, "0")
                        s_to_rev = s_to_rev & "," & Format(ix + tz + idb / 2 + PlateThickness + BoltDiameter, "0")
                        s_to_rev = s_to_rev & "," & Format(iy - f(i_trans3, 22), "0")
                        s_to_rev = s_to_rev & "," & Format(ix + tz - SpacingA * 2, "0")
                        s_to_rev = s_to_rev & "," & Format(iy + tx_ + ida / 2 + PlateThickness * 1.5 + TQQrc, "0")
                        s_to_rev = s_to_rev & "," & Format(iz + xx1, "0")
                        s_to_rev = s_to_rev & vbCrLf

                        If TopBoltCount > 5 Then

                            s_to_rev = s_to_rev & """arm"",""8"""
                            s_to_rev = s_to_rev & "," & Format(PlateThickness, "0")
                            s_to_rev = s_to_rev & "," & Format(Val(m_shhom.Text), "0")
                            s_to_rev = s_to_rev & "," & Format(iz + ifora, "0")
                            s_to_rev = s_to_rev & "," & Format(ix + tx - idb / 2 - PlateThickness / 2 - BoltDiameter, "0")
                            s_to_rev = s_to_rev & "," & Format(iy + tx_ + ida / 2 + PlateThickness / 2 + TQQrc, "0")
                            s_to_rev = s_to_rev & "," & Format(ix + tx - idb / 2 - PlateThickness / 2 - BoltDiameter, "0")
                            s_to_rev = s_to_rev & "," & Format(iy + ty - ida / 2 - PlateThickness / 2 - TQQrc, "0")
                            s_to_rev = s_to_rev & "," & Format(ix + tz + idb / 2 + PlateThickness / 2 + BoltDiameter - SpacingA * 2, "0")
                            s_to_rev = s_to_rev & "," & Format(iy + ty - ida / 2 - PlateThickness / 2 - TQQrc, "0")
                            s_to_rev = s_to_rev & "," & Format(ix + tz + idb / 2 + PlateThickness / 2 + BoltDiameter - SpacingA * 2, "0")
                            s_to_rev = s_to_rev & "," & Format(iy + tx_ + ida / 2 + PlateThickness / 2 + TQQrc, "0")
                            s_to_rev = s_to_rev & "," & Format(iz + xx1, "0")
                            s_to_rev = s_to_rev & vbCrLf

                            s_to_rev = s_to_rev & """arm"",""8"""
                            s_to_rev = s_to_rev & "," & Format(PlateThickness, "0")
                            s_to_rev = s_to_rev & "," & Format(Val(m_shhom.Text), "0")
                            s_to_rev = s_to_rev & "," & Format(iz + ifora, "0")
                            s_to_rev = s_to_rev & "," & Format(ix + tz + idb / 2 + PlateThickness / 2 + BoltDiameter, "0")
                            s_to_rev = s_to_rev & "," & Format(iy + tx_ + ida / 2 + PlateThickness / 2 + TQQrc, "0")
                            s_to_rev = s_to_rev & "," & Format(ix + tx - idb / 2 - PlateThickness / 2 - BoltDiameter + SpacingA * 2, "0")
                            s_to_rev = s_to_rev & "," & Format(iy + tx_ + ida / 2 + PlateThickness / 2 + TQQrc, "0")
                            s_to_rev = s_to_rev & "," & Format(ix + tx - idb / 2 - PlateThickness / 2 - BoltDiameter + SpacingA * 2, "0")
                            s_to_rev = s_to_rev & "," & Format(iy + ty - ida / 2 - PlateThickness / 2 - TQQrc, "0")
                            s_to_rev = s_to_rev & "," & Format(ix + tz + idb / 2 + PlateThickness / 2 + BoltDiameter, "0")
                            s_to_rev = s_to_rev & "," & Format(iy + ty - ida / 2 - PlateThickness / 2 - TQQrc, "0")
                            s_to_rev = s_to_rev & "," & Format(iz + xx1, "0")
                            s_to_rev = s_to_rev & vbCrLf
                        End If

                        ' Row mode leaves the iii loop here as well.
                        Exit For

                    End If

                End If

                ' Drawing-mode diagonals use the same angle and shift. Each one joins the bolt two
                ' spacings in along the bottom or top edge to the bolt two spacings in along the
                ' side, moved by (_floatQdx, _floatQdy) off the line through the bolt centres.
                alpa = Math.Atan(SpacingB / SpacingA)
                oa = 1.57075 - alpa

                _floatQdx = Math.Cos(oa) * ((BoltDiameter / 2) + (PlateThickness / 2))
                _floatQdy = Math.Sin(oa) * ((BoltDiameter / 2) + (PlateThickness / 2))

                ScriptBuffer = ScriptBuffer + "(command ""_line"""
                ' Bottom-left diagonal, from (E + 2·SpacingA, E) to (E, E + 2·SpacingB), both ends
                ' shifted down-left by the two parts.
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + SpacingA * 2 - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset - _floatQdy) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + SpacingB * 2 - _floatQdy) / vsc, "0") & ")) _c)" & uk

                ScriptBuffer = ScriptBuffer + "(command ""_line"""
                ' Top-left diagonal, the mirror of the bottom-left one in y.
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + SpacingA * 2 - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset + _floatQdy) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - SpacingB * 2 + _floatQdy) / vsc, "0") & ")) _c)" & uk

                ' With irisg 1, vin1 runs between the two left diagonals and the two right ones.
                If irisg = 1 Then
                    vin1()
                End If

                ' The two right-hand diagonals mirror the left ones in x.
                ScriptBuffer = ScriptBuffer + "(command ""_line"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset - SpacingA * 2 + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset - _floatQdy) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + SpacingB * 2 - _floatQdy) / vsc, "0") & ")) _c)" & uk

                ScriptBuffer = ScriptBuffer + "(command ""_line"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset - SpacingA * 2 + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset + _floatQdy) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - SpacingB * 2 + _floatQdy) / vsc, "0") & ")) _c)" & uk

                ' j or i is cut by 4 so the per-bolt loops below skip two more bolts at each end:
                ' the bottom side on tall or square plates, the top side on wide ones, and both
                ' sides when both have 5.
                If PlateWidth <= PlateHeight Then
                    j = j - 4
                    If BottomBoltCount = 5 And TopBoltCount = 5 Then i = i - 4
                End If

                If PlateHeight < PlateWidth Then
                    i = i - 4
                    If BottomBoltCount = 5 And TopBoltCount = 5 Then j = j - 4
                End If

                ' On tall or square plates with five bottom bolts, one arc joins the two bottom
                ' diagonals round bottom bolt 3. With 5 bolts W − 2E equals 4·SpacingA, so W − E −
                ' 2·SpacingA and E + 2·SpacingA are the same bolt.
                If PlateWidth <= PlateHeight And BottomBoltCount = 5 Then

                    ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                    ScriptBuffer = ScriptBuffer & " ""_c"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + SpacingA * 2) / vsc, "0") & ")" & " (+ y1 " & Format(EdgeOffset / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset + SpacingA * 2 - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset - _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset - SpacingA * 2 + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset - _floatQdy) / vsc, "0") & ")))" & uk
                End If

                ' On wide plates each bottom diagonal end gets its own arc and a tail. The tail
                ' runs from the arc end along (−2·_floatQdy, 2·_floatQdx), which is perpendicular
                ' to the shift and 2r long.
                If PlateWidth > PlateHeight Then

                    ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                    ScriptBuffer = ScriptBuffer & " ""_c"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + SpacingA * 2) / vsc, "0") & ")" & " (+ y1 " & Format(EdgeOffset / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset + SpacingA * 2 - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset - _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset + SpacingA * 2 + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + _floatQdy) / vsc, "0") & ")))" & uk

                    ScriptBuffer = ScriptBuffer + "(command ""_line"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + SpacingA * 2 + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + SpacingA * 2 + _floatQdx - _floatQdy * 2) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + _floatQdy + _floatQdx * 2) / vsc, "0") & "))_c)" & uk
                End If

                ' Bottom-right diagonal end on wide plates, mirrored in x with the tail direction
                ' mirrored to match.
                If PlateWidth > PlateHeight Then

                    ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                    ScriptBuffer = ScriptBuffer & " ""_c"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset - SpacingA * 2) / vsc, "0") & ")" & " (+ y1 " & Format(EdgeOffset / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset - SpacingA * 2 - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset - SpacingA * 2 + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset - _floatQdy) / vsc, "0") & ")))" & uk

                    ScriptBuffer = ScriptBuffer + "(command ""_line"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset - SpacingA * 2 - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset - SpacingA * 2 - _floatQdx + _floatQdy * 2) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + _floatQdy + _floatQdx * 2) / vsc, "0") & "))_c)" & uk
                End If

                ' Top counterpart of the single bottom arc for tall or square plates with five
                ' bottom bolts.
                If PlateWidth <= PlateHeight And BottomBoltCount = 5 Then

                    ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                    ScriptBuffer = ScriptBuffer & " ""_c"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + SpacingA * 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset - SpacingA * 2 + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset + _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset + SpacingA * 2 - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset + _floatQdy) / vsc, "0") & ")))" & uk
                End If

                ' On wide plates the top-left diagonal end gets an arc and then a perpendicular
                ' tail pointing down and in.
                If PlateWidth > PlateHeight Then

                    ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                    ScriptBuffer = ScriptBuffer & " ""_c"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + SpacingA * 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset + SpacingA * 2 + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset + SpacingA * 2 - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset + _floatQdy) / vsc, "0") & ")))" & uk
                End If

                If PlateWidth > PlateHeight Then

                    ScriptBuffer = ScriptBuffer + "(command ""_line"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + SpacingA * 2 + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + SpacingA * 2 + _floatQdx - _floatQdy * 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - _floatQdy - _floatQdx * 2) / vsc, "0") & "))_c)" & uk
                End If

                ' Top-right diagonal end on wide plates, arc and tail mirrored from the top-left
                ' one.
                If PlateWidth > PlateHeight Then

                    ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                    ScriptBuffer = ScriptBuffer & " ""_c"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset - SpacingA * 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset - SpacingA * 2 + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset + _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset - SpacingA * 2 - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - _floatQdy) / vsc, "0") & ")))" & uk

                    ScriptBuffer = ScriptBuffer + "(command ""_line"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset - SpacingA * 2 - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset - SpacingA * 2 - _floatQdx + _floatQdy * 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - _floatQdy - _floatQdx * 2) / vsc, "0") & "))_c)" & uk
                End If

                ' Side diagonals on wide or square plates with five top bolts get single arcs
                ' round bolt 3 of the left and right columns. A square plate with five bolts on
                ' both sides jumps to k2 instead and takes the arc-and-tail form used for tall
                ' plates.
                If PlateHeight <= PlateWidth And TopBoltCount = 5 Then

                    If PlateWidth = PlateHeight And BottomBoltCount = 5 Then GoTo k2

                    ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                    ScriptBuffer = ScriptBuffer & " ""_c"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + SpacingB * 2) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + SpacingB * 2 + _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + SpacingB * 2 - _floatQdy) / vsc, "0") & ")))" & uk
                End If

                ' Tall plates always draw the side diagonal ends as arc plus 2r tail; k2 enters
                ' this block for the square five-and-five case.
                If PlateHeight > PlateWidth Then
k2:

                    ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                    ScriptBuffer = ScriptBuffer & " ""_c"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + SpacingB * 2) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + SpacingB * 2 + _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + SpacingB * 2 - _floatQdy) / vsc, "0") & ")))" & uk

                    ScriptBuffer = ScriptBuffer + "(command ""_line"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + SpacingB * 2 + _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + _floatQdx + _floatQdy * 2) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + SpacingB * 2 + _floatQdy - _floatQdx * 2) / vsc, "0") & "))_c)" & uk
                End If

                If PlateHeight <= PlateWidth And TopBoltCount = 5 Then

                    If PlateWidth = PlateHeight And BottomBoltCount = 5 Then GoTo k3

                    ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                    ScriptBuffer = ScriptBuffer & " ""_c"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + SpacingB * 2) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + SpacingB * 2 - _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + SpacingB * 2 + _floatQdy) / vsc, "0") & ")))" & uk
                End If

                ' k3: right column, lower diagonal end, arc and tail pointing inward.
                If PlateHeight > PlateWidth Then

k3:
                    ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                    ScriptBuffer = ScriptBuffer & " ""_c"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + SpacingB * 2) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + SpacingB * 2 - _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + SpacingB * 2 + _floatQdy) / vsc, "0") & ")))" & uk

                    ScriptBuffer = ScriptBuffer + "(command ""_line"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + SpacingB * 2 + _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset - _floatQdx - _floatQdy * 2) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + SpacingB * 2 + _floatQdy - _floatQdx * 2) / vsc, "0") & "))_c)" & uk
                End If

                ' Upper side diagonal ends, with the same single-arc and arc-and-tail choice as
                ' the lower ones.
                If PlateHeight <= PlateWidth And TopBoltCount = 5 Then
                    If PlateWidth = PlateHeight And BottomBoltCount = 5 Then GoTo k4

                    ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                    ScriptBuffer = ScriptBuffer & " ""_c"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - SpacingB * 2) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - SpacingB * 2 + _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - SpacingB * 2 - _floatQdy) / vsc, "0") & ")))" & uk
                End If

                If PlateHeight > PlateWidth Then
k4:
                    ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                    ScriptBuffer = ScriptBuffer & " ""_c"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - SpacingB * 2) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - SpacingB * 2 + _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((EdgeOffset + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - SpacingB * 2 - _floatQdy) / vsc, "0") & ")))" & uk

                    ScriptBuffer = ScriptBuffer + "(command ""_line"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - SpacingB * 2 - _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + _floatQdx + _floatQdy * 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - SpacingB * 2 - _floatQdy + _floatQdx * 2) / vsc, "0") & "))_c)" & uk
                End If

                ' Right column, upper diagonal end; the square five-and-five case jumps to k5 for
                ' the tail form.
                If PlateHeight <= PlateWidth And TopBoltCount = 5 Then
                    If PlateWidth = PlateHeight And BottomBoltCount = 5 Then GoTo k5
                    ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                    ScriptBuffer = ScriptBuffer & " ""_c"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - SpacingB * 2) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - SpacingB * 2 - _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - SpacingB * 2 + _floatQdy) / vsc, "0") & ")))" & uk
                End If

                If PlateHeight > PlateWidth Then
k5:
                    ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                    ScriptBuffer = ScriptBuffer & " ""_c"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - SpacingB * 2) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - SpacingB * 2 - _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset + _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - SpacingB * 2 + _floatQdy) / vsc, "0") & ")))" & uk

                    ScriptBuffer = ScriptBuffer + "(command ""_line"""
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset - _floatQdx) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - SpacingB * 2 - _floatQdy) / vsc, "0") & "))"
                    ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset - _floatQdx - _floatQdy * 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - SpacingB * 2 - _floatQdy + _floatQdx * 2) / vsc, "0") & "))_c)" & uk
                End If

                ' With irisg 0, on tall or square plates with five bottom bolts, the diagonal
                ' shape is registered once per pass as a "2_" key. For W = 600, E = 50, D = 20, t
                ' = 6, SpacingB = 100 it reads 2_520_220_806: width span, two spacings plus D,
                ' then 2·√(263² + 220²) + 6D ≈ 805.8 rounded.
                If PlateWidth <= PlateHeight And BottomBoltCount = 5 And irisg = 0 Then

                    tor9 = "2_" & Format(PlateWidth - 2 * EdgeOffset + BoltDiameter, "0") & "_" & Format(SpacingB * 2 + BoltDiameter, "0") & "_" & Format((2 * Math.Sqrt(((PlateWidth - 2 * EdgeOffset + BoltDiameter + PlateThickness) / 2) ^ 2 + ((SpacingB * 2 + BoltDiameter) ^ 2)) + 6 * BoltDiameter), "0")
                    ' A temporary entry with the current Text1(16) number as a "_0000" suffix is
                    ' added, RoundGradeValues runs, and the entry's text is read back and removed.
                    ' The key compared below is that text after RoundGradeValues, without its
                    ' five-character suffix.
                    Combo5.Items.Add(tor9 + Format(Val(Text1(16).Text), "_0000"))
                    RoundGradeValues()

                    tor9 = Compatibility.VB6.Support.GetItemString(Combo5, Combo5.Items.Count - 1)
                    Combo5.Items.RemoveAt(Combo5.Items.Count - 1)

                    tor9 = Microsoft.VisualBasic.Left(tor9, Len(tor9) - 5)

                    ' Linear search by key without suffix over all entries. When nothing matches,
                    ' the For loop ends with itc at Count + 1.
                    kbik = Combo5.Items.Count

                    For itc = 1 To kbik
                        If Microsoft.VisualBasic.Left(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), Len(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1)) - 5) = tor9 Then Exit For
                    Next

                    ' For a new shape the entry is added under the current number, the number goes
                    ' into the next car2 slot of this pass, and Text1(16) is advanced by 1; Str
                    ' adds a leading space, which Val ignores. Example: 12 lists the shape as
                    ' …_0012 and leaves 13.
                    If itc = Combo5.Items.Count + 1 Then
                        Combo5.Items.Add(tor9 + Format(Val(Text1(16).Text), "_0000"))
                        RoundGradeValues()
                        car2(cf, iii, _valueIch + 1) = Val(Text1(16).Text)
                        _valueIch = _valueIch + 1
                        Text1(16).Text = Str(Val(Text1(16).Text) + 1)
                    Else
                        ' For an existing shape its number is read from the last four characters
                        ' of the matching entry and stored in the next car2 slot instead.
                        car2(cf, iii, _valueIch + 1) = Val(Microsoft.VisualBasic.Right(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), 4))
                        _valueIch = _valueIch + 1
                    End If

                End If

                ' The same registration for the side diagonals on wide or square plates with five
                ' top bolts, keyed on the height span and SpacingA. The square five-and-five case
                ' jumps to k7 and skips it.
                If PlateHeight <= PlateWidth And TopBoltCount = 5 And irisg = 0 Then
                    If PlateWidth = PlateHeight And BottomBoltCount = 5 Then GoTo k7

                    tor9 = "2_" & Format(PlateHeight - 2 * EdgeOffset + BoltDiameter, "0") & "_" & Format(SpacingA * 2 + BoltDiameter, "0") & "_" & Format((2 * Math.Sqrt(((PlateHeight - 2 * EdgeOffset + BoltDiameter) / 2) ^ 2 + ((SpacingA * 2 + BoltDiameter) ^ 2)) + 6 * BoltDiameter), "0")
                    Combo5.Items.Add(tor9 + Format(Val(Text1(16).Text), "_0000"))
                    RoundGradeValues()

                    tor9 = Compatibility.VB6.Support.GetItemString(Combo5, Combo5.Items.Count - 1)
                    Combo5.Items.RemoveAt(Combo5.Items.Count - 1)

                    tor9 = Microsoft.VisualBasic.Left(tor9, Len(tor9) - 5)

                    kbik = Combo5.Items.Count

                    For itc = 1 To kbik
                        If Microsoft.VisualBasic.Left(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), Len(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1)) - 5) = tor9 Then Exit For
                    Next

                    If itc = Combo5.Items.Count + 1 Then
                        Combo5.Items.Add(tor9 + Format(Val(Text1(16).Text), "_0000"))
                        RoundGradeValues()

                        car2(cf, iii, _valueIch + 1) = Val(Text1(16).Text)
                        _valueIch = _valueIch + 1
                        Text1(16).Text = Str(Val(Text1(16).Text) + 1)

                    Else
                        car2(cf, iii, _valueIch + 1) = Val(Microsoft.VisualBasic.Right(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), 4))
                        _valueIch = _valueIch + 1
                    End If

                End If

            End If

' k7 sets the per-bolt loop order. Unmirrored passes run the bottom loop (m120), fall into the top
' loop (m130), then reach m150. Mirrored passes jump to m130 first; its end jumps back to m120,
' whose end jumps to m150. Either way each loop runs once.
k7:
            If MirrorFlag = 1 Then GoTo m130

m120:
            ' p is the skip/draw toggle, e marks that this loop's key is already registered or its
            ' vin call made, and d moves counting from car2 column 6 to 7. All three are reset
            ' before each loop.
            p = 0
            e = 0
            d = 0

            ' Bottom-row bolts lie along the width at x = EdgeOffset + SpacingA·(ic1 − 1). With u
            ' above 200 every bolt but the first and last gets a bar. Otherwise bolts in the end
            ' runs set by j are skipped and the rest alternate, starting with a skip: 7 bolts with
            ' j = 7 draw 3 and 5.
            For ic1 = 1 To BottomBoltCount
                If u > 200 And ic1 = 1 Then GoTo m125
                If u > 200 And ic1 = BottomBoltCount Then GoTo m125

                ' Spacing above 200 jumps past the skip rules straight to the bar selection.
                If u > 200 Then GoTo m_130

                ' CInt is applied to the difference before halving. With j cut to 3 on 7 bolts the
                ' bounds become 3 and 5, so only bolt 4 gets past them.
                If ic1 <= CInt(BottomBoltCount - j) / 2 + 1 Then GoTo m125
                If ic1 >= CInt(BottomBoltCount + j) / 2 Then GoTo m125

                ' The toggle skips the first bolt past the bounds and draws the next one,
                ' alternating from there.
                If p = 0 Then p = 1 : GoTo m125
                If p = 1 Then p = 0

                ' With six bottom and five top bolts on a wide plate the alternation would draw 3
                ' and 5. Setting ic1 from 5 to 4 draws bolt 4, the count-minus-2 position handled
                ' below. When the loop comes back to 5 the toggle skips it, and 6 is past the
                ' bound.
                If PlateHeight < PlateWidth And TopBoltCount = 5 Then
                    If ic1 = 5 And BottomBoltCount = 6 Then
                        ic1 = 4
                    End If
                End If

m_130:
                ' m_130 picks bars that run the full height beside a bolt instead of the slanted
                ' bar: bolt 3 on the left and bolt count − 2 on the right for the five-top layout.
                ' And binds tighter than Or, so k = 1 alone passes this test; then the middle pair
                ' is used, such as 4 and 5 of 8 or 4 and 6 of 9.
                If v <= 200 And u <= 200 And (TopBoltCount = 5 And BottomBoltCount <= 7 And BottomBoltCount >= 5 And PlateHeight <= PlateWidth And (ic1 = 3 Or ic1 = BottomBoltCount - 2)) Or k = 1 Then
                    If ic1 = 3 And k = 0 Or (k = 1 And BottomBoltCount Mod 2 = 0 And ic1 = BottomBoltCount / 2) Or (k = 1 And BottomBoltCount Mod 2 <> 0 And BottomBoltCount / 2 - ic1 < 0.6 And BottomBoltCount / 2 - ic1 > 0) Then
                        ' Vertical line from r below the bottom edge to r above the top edge, r to
                        ' the left of the bolt column, with no end arcs.
                        ScriptBuffer = ScriptBuffer + "(command ""_line"""
                        ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((SpacingA * (ic1 - 1) + EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & "))"
                        ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((SpacingA * (ic1 - 1) + EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")) _c)" & uk

                        ' With irisg 1, vin3 gets the bolt index through ii_trans1; with irisg 0 a
                        ' "4_" key is registered instead.
                        If irisg = 1 Then
                            ii_trans1 = ic1
                            vin3()
                        End If

                        If irisg = 0 Then

                            ' A "4_" key holds the reduced width (W − 2E + D less SpacingA·(ic1 −
                            ' 1)), the height span, and both doubled spans plus t with 6D added.
                            ' oe1 swaps the two spans so a plate turned a quarter turn finds the
                            ' same entry. For W = H = 600, E = 50, D = 20, t = 6, SpacingA 100 and
                            ' bolt 3 the key is 4_320_520_1824.
                            oe = "4_" & Format(PlateWidth - 2 * EdgeOffset + BoltDiameter - SpacingA * (ic1 - 1), "0") & "_" & Format(PlateHeight - 2 * EdgeOffset + BoltDiameter, "0") & "_" & Format(2 * (PlateHeight - 2 * EdgeOffset + BoltDiameter + PlateThickness) + 2 * (PlateWidth - 2 * EdgeOffset + BoltDiameter + PlateThickness - SpacingA * (ic1 - 1)) + 6 * BoltDiameter, "0")
                            oe1 = "4_" & Format(PlateHeight - 2 * EdgeOffset + BoltDiameter, "0") & "_" & Format(PlateWidth - 2 * EdgeOffset + BoltDiameter - SpacingA * (ic1 - 1), "0") & "_" & Format(2 * (PlateHeight - 2 * EdgeOffset + BoltDiameter + PlateThickness) + 2 * (PlateWidth - 2 * EdgeOffset + BoltDiameter + PlateThickness - SpacingA * (ic1 - 1)) + 6 * BoltDiameter, "0")

                            Combo5.Items.Add(oe + Format(Val(Text1(16).Text), "_0000"))
                            RoundGradeValues()

                            oe = Compatibility.VB6.Support.GetItemString(Combo5, Combo5.Items.Count - 1)
                            Combo5.Items.RemoveAt(Combo5.Items.Count - 1)
                            oe = Microsoft.VisualBasic.Left(oe, Len(oe) - 5)

                            ' oe1 goes through the same add, read-back and remove round as oe, so
                            ' both compare in their post-RoundGradeValues form.
                            Combo5.Items.Add(oe1 + Format(Val(Text1(16).Text), "_0000"))
                            RoundGradeValues()
                            oe1 = Compatibility.VB6.Support.GetItemString(Combo5, Combo5.Items.Count - 1)
                            Combo5.Items.RemoveAt(Combo5.Items.Count - 1)
                            oe1 = Microsoft.VisualBasic.Left(oe1, Len(oe1) - 5)


                            kbik = Combo5.Items.Count

                            ' An entry matching either orientation counts as the same shape.
                            For itc = 1 To kbik
                                If Microsoft.VisualBasic.Left(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), Len(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1)) - 5) = oe Then Exit For
                                If Microsoft.VisualBasic.Left(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), Len(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1)) - 5) = oe1 Then Exit For
                            Next

                            ' A new shape is listed only under oe here, with the current number.
                            If itc = Combo5.Items.Count + 1 Then
                                Combo5.Items.Add(oe + Format(Val(Text1(16).Text), "_0000"))
                                RoundGradeValues()
                                car2(cf, iii, _valueIch + 1) = Val(Text1(16).Text)
                                _valueIch = _valueIch + 1
                                Text1(16).Text = Str(Val(Text1(16).Text) + 1)
                            Else
                                car2(cf, iii, _valueIch + 1) = Val(Microsoft.VisualBasic.Right(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), 4))
                                _valueIch = _valueIch + 1
                            End If

                        End If

                        GoTo m125

                    ElseIf (ic1 = BottomBoltCount - 2 And k = 0) Or (k = 1 And BottomBoltCount Mod 2 = 0 And ic1 = BottomBoltCount / 2 + 1) Or (k = 1 And BottomBoltCount Mod 2 <> 0 And ic1 - BottomBoltCount / 2 < 1.6 And ic1 - BottomBoltCount / 2 > 0.6) Then


                        ScriptBuffer = ScriptBuffer + "(command ""_line"""
                        ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((SpacingA * (ic1 - 1) + EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & "))"
                        ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((SpacingA * (ic1 - 1) + EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")) _c)" & uk

                        If irisg = 1 Then
                            ii_trans1 = ic1
                            vin4()
                        End If

                        If irisg = 0 Then


                            oe = "4_" & Format(PlateWidth - 2 * EdgeOffset + BoltDiameter - SpacingA * (BottomBoltCount - ic1), "0") & "_" & Format(PlateHeight - 2 * EdgeOffset + BoltDiameter, "0") & "_" & Format(2 * (PlateHeight - 2 * EdgeOffset + BoltDiameter + PlateThickness) + 2 * (PlateWidth - 2 * EdgeOffset + BoltDiameter + PlateThickness - SpacingA * (BottomBoltCount - ic1)) + 6 * BoltDiameter, "0")
                            oe1 = "4_" & Format(PlateHeight - 2 * EdgeOffset + BoltDiameter, "0") & "_" & Format(PlateWidth - 2 * EdgeOffset + BoltDiameter - SpacingA * (BottomBoltCount - ic1), "0") & "_" & Format(2 * (PlateHeight - 2 * EdgeOffset + BoltDiameter + PlateThickness) + 2 * (PlateWidth - 2 * EdgeOffset + BoltDiameter + PlateThickness - SpacingA * (BottomBoltCount - ic1)) + 6 * BoltDiameter, "0")


                            Combo5.Items.Add(oe + Format(Val(Text1(16).Text), "_0000"))
                            RoundGradeValues()

                            oe = Compatibility.VB6.Support.GetItemString(Combo5, Combo5.Items.Count - 1)

                            Combo5.Items.RemoveAt(Combo5.Items.Count - 1)

                            oe = Microsoft.VisualBasic.Left(oe, Len(oe) - 5)

                            Combo5.Items.Add(oe1 + Format(Val(Text1(16).Text), "_0000"))
                            RoundGradeValues()

                            oe1 = Compatibility.VB6.Support.GetItemString(Combo5, Combo5.Items.Count - 1)

                            Combo5.Items.RemoveAt(Combo5.Items.Count - 1)

                            oe1 = Microsoft.VisualBasic.Left(oe1, Len(oe1) - 5)

                            kbik = Combo5.Items.Count

                            For itc = 1 To kbik
                                If Microsoft.VisualBasic.Left(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), Len(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1)) - 5) = oe Then Exit For
                                If Microsoft.VisualBasic.Left(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), Len(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1)) - 5) = oe1 Then Exit For
                            Next

                            If itc = Combo5.Items.Count + 1 Then

                                Combo5.Items.Add(oe + Format(Val(Text1(16).Text), "_0000"))
                                RoundGradeValues()

                                car2(cf, iii, _valueIch + 1) = Val(Text1(16).Text)
                                _valueIch = _valueIch + 1
                                Text1(16).Text = Str(Val(Text1(16).Text) + 1)

                            Else
                                car2(cf, iii, _valueIch + 1) = Val(Microsoft.VisualBasic.Right(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), 4))
                                _valueIch = _valueIch + 1
                            End If

                        End If

                        GoTo m125

                    End If
                End If

                ' Standard bar for one bottom-row bolt: a slanted line from r right of the bolt at
                ' the bottom edge to r left of it at the top edge.
                ScriptBuffer = ScriptBuffer + "(command ""_line"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((SpacingA * (ic1 - 1) + EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format(EdgeOffset / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((SpacingA * (ic1 - 1) + EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & ")) _c)" & uk


                ' Two 2D tails: one rising from r left of the bottom bolt, one falling from r
                ' right of the top bolt.
                ScriptBuffer = ScriptBuffer + "(command ""_line"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((SpacingA * (ic1 - 1) + EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((SpacingA * (ic1 - 1) + EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((EdgeOffset + BoltDiameter * 2) / vsc, "0") & ")) _c)" & uk


                ScriptBuffer = ScriptBuffer + "(command ""_line"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((SpacingA * (ic1 - 1) + EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((SpacingA * (ic1 - 1) + EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset - BoltDiameter * 2) / vsc, "0") & ")) _c)" & uk


                ' End arcs are half circles of radius r, below the bottom bolt (left to right,
                ' counter-clockwise) and above the top bolt (right to left).
                ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                ScriptBuffer = ScriptBuffer & " ""_c"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((SpacingA * (ic1 - 1) + EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format(EdgeOffset / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((SpacingA * (ic1 - 1) + EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format(EdgeOffset / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((SpacingA * (ic1 - 1) + EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format(EdgeOffset / vsc, "0") & ")))" & uk

                ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                ScriptBuffer = ScriptBuffer & " ""_c"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((SpacingA * (ic1 - 1) + EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((SpacingA * (ic1 - 1) + EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((SpacingA * (ic1 - 1) + EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & ")))" & uk


                ' With irisg 1, vin5 runs for the first drawn bar of this loop only.
                If irisg = 1 And e = 0 Then
                    ii_trans1 = ic1
                    vin5()
                    e = 1

                End If

                If irisg = 0 Then


                    ' Every drawn standard bar adds 1 to car2 column 6, or to column 7 once d is
                    ' set. Only the first one goes on to register its key; e then sends later bars
                    ' straight to m125.
                    If d = 0 Then
                        car2(cf, iii, 6) = car2(cf, iii, 6) + 1
                    Else
                        car2(cf, iii, 7) = car2(cf, iii, 7) + 1
                    End If

                    If e = 1 Then GoTo m125
                    e = 1

                    ' The "3_" key holds the height span and that span plus t and 6D, for example
                    ' 3_520_646 for H = 600, E = 50, D = 20, t = 6.
                    oe = "3_" & Format(PlateHeight - 2 * EdgeOffset + BoltDiameter, "0") & "_" & Format(PlateHeight - 2 * EdgeOffset + BoltDiameter + PlateThickness + 6 * BoltDiameter, "0")

                    Combo5.Items.Add(oe + Format(Val(Text1(16).Text), "_0000"))
                    RoundGradeValues()
                    oe = Compatibility.VB6.Support.GetItemString(Combo5, Combo5.Items.Count - 1)

                    Combo5.Items.RemoveAt(Combo5.Items.Count - 1)

                    oe = Microsoft.VisualBasic.Left(oe, Len(oe) - 5)

                    kbik = Combo5.Items.Count

                    For itc = 1 To kbik
                        ' A match is either a "3_" entry or a "5_" entry with the same dimensions.
                        ' The top loop builds "5_" keys in the same form from the width, so on a
                        ' square plate one number serves both directions.
                        If Microsoft.VisualBasic.Left(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), Len(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1)) - 5) = oe Or Microsoft.VisualBasic.Left(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), Len(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1)) - 5) = "5_" & Microsoft.VisualBasic.Right(oe, Len(oe) - 2) Then Exit For
                    Next

                    If itc = Combo5.Items.Count + 1 Then
                        Combo5.Items.Add(oe + Format(Val(Text1(16).Text), "_0000"))
                        RoundGradeValues()
                        car2(cf, iii, _valueIch + 1) = Val(Text1(16).Text)
                        _valueIch = _valueIch + 1
                        Text1(16).Text = Str(Val(Text1(16).Text) + 1)
                    Else
                        car2(cf, iii, _valueIch + 1) = Val(Microsoft.VisualBasic.Right(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), 4))
                        _valueIch = _valueIch + 1

                        ' When the match is a "5_" entry, the bar just counted is moved from
                        ' column 6 to column 7, and d sends the rest of this loop's bars to column
                        ' 7 as well.
                        If Microsoft.VisualBasic.Left(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), 2) = "5_" Then
                            car2(cf, iii, 6) = car2(cf, iii, 6) - 1
                            car2(cf, iii, 7) = car2(cf, iii, 7) + 1
                            d = 1
                        End If

                    End If

                End If

m125:
            Next ic1

            ' Mirrored passes have already run the top loop, so they go on to m150 here.
            If MirrorFlag = 1 Then GoTo m150

' m130: the top loop follows the bottom one, with rows along the height at y = EdgeOffset +
' SpacingB·(ic1 − 1). It uses v, i and l, calls vin6, vin7 or vin8, counts into car2 column 7 (6
' after d), and registers "5_" keys from the width.
m130:
            p = 0
            e = 0
            d = 0

            For ic1 = 1 To TopBoltCount
                ' With v above 200 every bolt but the first and last gets a bar; otherwise the
                ' same end runs from i and the same alternation apply.
                If v > 200 And ic1 = 1 Then GoTo m145
                If v > 200 And ic1 = TopBoltCount Then GoTo m145

                If v > 200 Then GoTo m_140

                If ic1 <= CInt(TopBoltCount - i) / 2 + 1 Then GoTo m145
                If ic1 >= CInt(TopBoltCount + i) / 2 Then GoTo m145

                If p = 0 Then p = 1 : GoTo m145
                If p = 1 Then p = 0

                ' The same six-with-five adjustment, here for the top side of a tall plate.
                If PlateWidth < PlateHeight And BottomBoltCount = 5 Then
                    If ic1 = 5 And TopBoltCount = 6 Then
                        ic1 = 4
                    End If
                End If

m_140:
                ' Full-width horizontal lines r below bolt 3 and r above bolt count − 2 for the
                ' five-bottom layout, or at the middle pair when l is set; the precedence is the
                ' same as in the bottom loop.
                If v <= 200 And u <= 200 And (BottomBoltCount = 5 And TopBoltCount <= 7 And TopBoltCount >= 5 And PlateWidth <= PlateHeight And (ic1 = 3 Or ic1 = TopBoltCount - 2)) Or l = 1 Then
                    If ic1 = 3 And l = 0 Or (l = 1 And TopBoltCount Mod 2 = 0 And ic1 = TopBoltCount / 2) Or (l = 1 And TopBoltCount Mod 2 <> 0 And TopBoltCount / 2 - ic1 < 0.6 And TopBoltCount / 2 - ic1 > 0) Then

                        ScriptBuffer = ScriptBuffer + "(command ""_line"""
                        ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((SpacingB * (ic1 - 1) + EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & "))"
                        ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((SpacingB * (ic1 - 1) + EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")) _c)" & uk

                        If irisg = 1 Then
                            ii_trans1 = ic1
                            vin6()
                        End If

                        If irisg = 0 Then

                            ' oe and oe1 are the two orientations, with the height reduced by
                            ' SpacingB steps. For W = H = 600, E = 50, D = 20, t = 6, SpacingB 100
                            ' and bolt 3 they are 4_520_320_1824 and 4_320_520_1824; the second
                            ' equals the bottom-loop key for bolt 3 of the same plate.
                            oe = "4_" & Format(PlateWidth - 2 * EdgeOffset + BoltDiameter, "0") & "_" & Format(PlateHeight - 2 * EdgeOffset + BoltDiameter - SpacingB * (ic1 - 1), "0") & "_" & Format(2 * (PlateHeight - 2 * EdgeOffset + BoltDiameter + PlateThickness - SpacingB * (ic1 - 1)) + 2 * (PlateWidth - 2 * EdgeOffset + BoltDiameter + PlateThickness) + 6 * BoltDiameter, "0")
                            oe1 = "4_" & Format(PlateHeight - 2 * EdgeOffset + BoltDiameter - SpacingB * (ic1 - 1), "0") & "_" & Format(PlateWidth - 2 * EdgeOffset + BoltDiameter, "0") & "_" & Format(2 * (PlateHeight - 2 * EdgeOffset + BoltDiameter + PlateThickness - SpacingB * (ic1 - 1)) + 2 * (PlateWidth - 2 * EdgeOffset + BoltDiameter + PlateThickness) + 6 * BoltDiameter, "0")
                            Combo5.Items.Add(oe + Format(Val(Text1(16).Text), "_0000"))
                            RoundGradeValues()

                            oe = Compatibility.VB6.Support.GetItemString(Combo5, Combo5.Items.Count - 1)

                            Combo5.Items.RemoveAt(Combo5.Items.Count - 1)

                            oe = Microsoft.VisualBasic.Left(oe, Len(oe) - 5)

                            Combo5.Items.Add(oe1 + Format(Val(Text1(16).Text), "_0000"))
                            RoundGradeValues()

                            oe1 = Compatibility.VB6.Support.GetItemString(Combo5, Combo5.Items.Count - 1)

                            Combo5.Items.RemoveAt(Combo5.Items.Count - 1)

                            oe1 = Microsoft.VisualBasic.Left(oe1, Len(oe1) - 5)

                            kbik = Combo5.Items.Count

                            For itc = 1 To kbik
                                If Microsoft.VisualBasic.Left(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), Len(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1)) - 5) = oe Then Exit For
                                If Microsoft.VisualBasic.Left(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), Len(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1)) - 5) = oe1 Then Exit For
                            Next

                            If itc = Combo5.Items.Count + 1 Then

                                ' A new shape here is listed under oe only.
                                Combo5.Items.Add(oe + Format(Val(Text1(16).Text), "_0000"))
                                RoundGradeValues()
                                car2(cf, iii, _valueIch + 1) = Val(Text1(16).Text)
                                _valueIch = _valueIch + 1
                                Text1(16).Text = Str(Val(Text1(16).Text) + 1)

                            Else
                                car2(cf, iii, _valueIch + 1) = Val(Microsoft.VisualBasic.Right(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), 4))
                                _valueIch = _valueIch + 1
                            End If

                        End If

                        GoTo m145

                    ElseIf (ic1 = TopBoltCount - 2 And l = 0) Or (l = 1 And TopBoltCount Mod 2 = 0 And ic1 = TopBoltCount / 2 + 1) Or (l = 1 And TopBoltCount Mod 2 <> 0 And ic1 - TopBoltCount / 2 < 1.6 And ic1 - TopBoltCount / 2 > 0.6) Then


                        ScriptBuffer = ScriptBuffer + "(command ""_line"""
                        ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((SpacingB * (ic1 - 1) + EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & "))"
                        ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")" & " (+ y1 " & Format((SpacingB * (ic1 - 1) + EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")) _c)" & uk

                        If irisg = 1 Then
                            ii_trans1 = ic1
                            vin7()
                        End If

                        If irisg = 0 Then

                            ' The second full-width line reduces the height by SpacingB·(count −
                            ' ic1), measured from this bolt to the top end.
                            oe = "4_" & Format(PlateWidth - 2 * EdgeOffset + BoltDiameter, "0") & "_" & Format(PlateHeight - 2 * EdgeOffset + BoltDiameter - SpacingB * (TopBoltCount - ic1), "0") & "_" & Format(2 * (PlateHeight - 2 * EdgeOffset + BoltDiameter + PlateThickness - SpacingB * (TopBoltCount - ic1)) + 2 * (PlateWidth - 2 * EdgeOffset + BoltDiameter + PlateThickness) + 6 * BoltDiameter, "0")
                            oe1 = "4_" & Format(PlateHeight - 2 * EdgeOffset + BoltDiameter - SpacingB * (TopBoltCount - ic1), "0") & "_" & Format(PlateWidth - 2 * EdgeOffset + BoltDiameter, "0") & "_" & Format(2 * (PlateHeight - 2 * EdgeOffset + BoltDiameter + PlateThickness - SpacingB * (TopBoltCount - ic1)) + 2 * (PlateWidth - 2 * EdgeOffset + BoltDiameter + PlateThickness) + 6 * BoltDiameter, "0")
                            Combo5.Items.Add(oe + Format(Val(Text1(16).Text), "_0000"))
                            RoundGradeValues()

                            oe = Compatibility.VB6.Support.GetItemString(Combo5, Combo5.Items.Count - 1)
                            Combo5.Items.RemoveAt(Combo5.Items.Count - 1)

                            oe = Microsoft.VisualBasic.Left(oe, Len(oe) - 5)

                            Combo5.Items.Add(oe1 + Format(Val(Text1(16).Text), "_0000"))
                            RoundGradeValues()
                            oe1 = Compatibility.VB6.Support.GetItemString(Combo5, Combo5.Items.Count - 1)

                            Combo5.Items.RemoveAt(Combo5.Items.Count - 1)

                            oe1 = Microsoft.VisualBasic.Left(oe1, Len(oe1) - 5)

                            kbik = Combo5.Items.Count

                            For itc = 1 To kbik
                                If Microsoft.VisualBasic.Left(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), Len(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1)) - 5) = oe Then Exit For
                                If Microsoft.VisualBasic.Left(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), Len(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1)) - 5) = oe1 Then Exit For
                            Next

                            ' In this branch a new shape is added under both orientations, oe then
                            ' oe1, with the same number.
                            If itc = Combo5.Items.Count + 1 Then

                                Combo5.Items.Add(oe + Format(Val(Text1(16).Text), "_0000"))
                                RoundGradeValues()
                                car2(cf, iii, _valueIch + 1) = Val(Text1(16).Text)
                                _valueIch = _valueIch + 1

                                Combo5.Items.Add(oe1 + Format(Val(Text1(16).Text), "_0000"))
                                RoundGradeValues()

                                Text1(16).Text = Str(Val(Text1(16).Text) + 1)


                            Else
                                car2(cf, iii, _valueIch + 1) = Val(Microsoft.VisualBasic.Right(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), 4))
                                _valueIch = _valueIch + 1
                            End If

                        End If

                        GoTo m145

                    End If
                End If

                ' Standard bar across the width for one side-column bolt: a slanted line from the
                ' left edge r above the bolt row to the right edge r below it, 2D tails at the
                ' lower left and upper right, and half-circle arcs of radius r round both end
                ' bolts.
                ScriptBuffer = ScriptBuffer + "(command ""_line"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((SpacingB * (ic1 - 1) + EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((SpacingB * (ic1 - 1) + EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")) _c)" & uk

                ScriptBuffer = ScriptBuffer + "(command ""_line"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((SpacingB * (ic1 - 1) + EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + BoltDiameter * 2) / vsc, "0") & ")" & " (+ y1 " & Format((SpacingB * (ic1 - 1) + EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")) _c)" & uk

                ScriptBuffer = ScriptBuffer + "(command ""_line"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((SpacingB * (ic1 - 1) + EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset - BoltDiameter * 2) / vsc, "0") & ")" & " (+ y1 " & Format((SpacingB * (ic1 - 1) + EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")) _c)" & uk

                ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                ScriptBuffer = ScriptBuffer & " ""_c"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((SpacingB * (ic1 - 1) + EdgeOffset) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((SpacingB * (ic1 - 1) + EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ")" & " (+ y1 " & Format((SpacingB * (ic1 - 1) + EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & ")))" & uk

                ScriptBuffer = ScriptBuffer + "(command ""_arc"""
                ScriptBuffer = ScriptBuffer & " ""_c"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((SpacingB * (ic1 - 1) + EdgeOffset) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((SpacingB * (ic1 - 1) + EdgeOffset - BoltDiameter / 2 - PlateThickness / 2) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ")" & " (+ y1 " & Format((SpacingB * (ic1 - 1) + EdgeOffset + BoltDiameter / 2 + PlateThickness / 2) / vsc, "0") & ")))" & uk


                ' With irisg 1, vin8 runs for the first drawn bar of this loop only.
                If irisg = 1 And e = 0 Then
                    ii_trans1 = ic1
                    vin8()
                    e = 1

                End If

                If irisg = 0 Then

                    ' Counts go to column 7 here and switch to column 6 after a match on a "3_"
                    ' entry, the reverse of the bottom loop.
                    If d = 0 Then
                        car2(cf, iii, 7) = car2(cf, iii, 7) + 1
                    Else
                        car2(cf, iii, 6) = car2(cf, iii, 6) + 1
                    End If


                    If e = 1 Then GoTo m145
                    e = 1

                    ' The "5_" key holds the width span and that span plus t and 6D.
                    oe = "5_" & Format(PlateWidth - 2 * EdgeOffset + BoltDiameter, "0") & "_" & Format(PlateWidth - 2 * EdgeOffset + BoltDiameter + PlateThickness + 6 * BoltDiameter, "0")

                    Combo5.Items.Add(oe + Format(Val(Text1(16).Text), "_0000"))
                    RoundGradeValues()

                    oe = Compatibility.VB6.Support.GetItemString(Combo5, Combo5.Items.Count - 1)
                    Combo5.Items.RemoveAt(Combo5.Items.Count - 1)
                    oe = Microsoft.VisualBasic.Left(oe, Len(oe) - 5)

                    kbik = Combo5.Items.Count

                    For itc = 1 To kbik
                        ' A "3_" entry with the same dimensions also matches, pairing with the
                        ' bottom loop's check.
                        If Microsoft.VisualBasic.Left(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), Len(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1)) - 5) = oe Or Microsoft.VisualBasic.Left(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), Len(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1)) - 5) = "3_" & Microsoft.VisualBasic.Right(oe, Len(oe) - 2) Then Exit For
                    Next

                    If itc = Combo5.Items.Count + 1 Then
                        Combo5.Items.Add(oe + Format(Val(Text1(16).Text), "_0000"))
                        RoundGradeValues()
                        car2(cf, iii, _valueIch + 1) = Val(Text1(16).Text)
                        _valueIch = _valueIch + 1
                        Text1(16).Text = Str(Val(Text1(16).Text) + 1)
                    Else
                        car2(cf, iii, _valueIch + 1) = Val(Microsoft.VisualBasic.Right(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), 4))
                        _valueIch = _valueIch + 1

                        ' A "3_" match moves the bar just counted from column 7 to column 6 and
                        ' sets d for the rest of the loop.
                        If Microsoft.VisualBasic.Left(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), 2) = "3_" Then
                            car2(cf, iii, 7) = car2(cf, iii, 7) - 1
                            car2(cf, iii, 6) = car2(cf, iii, 6) + 1

                            d = 1
                        End If

                    End If

                End If

m145:

            Next ic1

            ' Mirrored passes run the bottom loop after the top one.
            If MirrorFlag = 1 Then GoTo m120

m150:
            ' m150: the full closed outline. irisg 1 calls vin9 and irisg 0 registers a "1_" key,
            ' both only when neither l nor k is set. The five-with-six-or-seven diagonal layouts
            ' skip to m300; five on both sides still gets the outline.
            If irisg = 1 And l = 0 And k = 0 Then

                If v <= 200 And u <= 200 And ((BottomBoltCount = 5 And TopBoltCount <= 7 And TopBoltCount > 5 And PlateWidth <= PlateHeight) Or (TopBoltCount = 5 And BottomBoltCount <= 7 And BottomBoltCount > 5 And PlateHeight <= PlateWidth)) Then GoTo m300

                vin9()

            End If

            If irisg = 0 And l = 0 And k = 0 Then

                If v <= 200 And u <= 200 And ((BottomBoltCount = 5 And TopBoltCount <= 7 And TopBoltCount > 5 And PlateWidth <= PlateHeight) Or (TopBoltCount = 5 And BottomBoltCount <= 7 And BottomBoltCount > 5 And PlateHeight <= PlateWidth)) Then GoTo m300

                ' The "1_" key holds both spans and both doubled spans plus t, with 12.5D added.
                ' For W = H = 600, E = 50, D = 20, t = 6 it reads 1_520_520_2354.
                oe = "1_" & Format(PlateWidth - 2 * EdgeOffset + BoltDiameter, "0") & "_" & Format(PlateHeight - 2 * EdgeOffset + BoltDiameter, "0") & "_" & Format(2 * (PlateHeight - 2 * EdgeOffset + BoltDiameter + PlateThickness) + 2 * (PlateWidth - 2 * EdgeOffset + BoltDiameter + PlateThickness) + 12.5 * BoltDiameter, "0")
                oe1 = "1_" & Format(PlateHeight - 2 * EdgeOffset + BoltDiameter, "0") & "_" & Format(PlateWidth - 2 * EdgeOffset + BoltDiameter, "0") & "_" & Format(2 * (PlateHeight - 2 * EdgeOffset + BoltDiameter + PlateThickness) + 2 * (PlateWidth - 2 * EdgeOffset + BoltDiameter + PlateThickness) + 12.5 * BoltDiameter, "0")

                Combo5.Items.Add(oe + Format(Val(Text1(16).Text), "_0000"))
                RoundGradeValues()
                oe = Compatibility.VB6.Support.GetItemString(Combo5, Combo5.Items.Count - 1)

                Combo5.Items.RemoveAt(Combo5.Items.Count - 1)

                oe = Microsoft.VisualBasic.Left(oe, Len(oe) - 5)

                Combo5.Items.Add(oe1 + Format(Val(Text1(16).Text), "_0000"))
                RoundGradeValues()
                oe1 = Compatibility.VB6.Support.GetItemString(Combo5, Combo5.Items.Count - 1)

                Combo5.Items.RemoveAt(Combo5.Items.Count - 1)

                oe1 = Microsoft.VisualBasic.Left(oe1, Len(oe1) - 5)

                kbik = Combo5.Items.Count

                For itc = 1 To kbik
                    If Microsoft.VisualBasic.Left(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), Len(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1)) - 5) = oe Then Exit For
                    If Microsoft.VisualBasic.Left(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), Len(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1)) - 5) = oe1 Then Exit For
                Next

                ' A new outline is listed under both orientations with one number; otherwise the
                ' matched entry's number is reused.
                If itc = Combo5.Items.Count + 1 Then
                    Combo5.Items.Add(oe + Format(Val(Text1(16).Text), "_0000"))
                    RoundGradeValues()
                    Combo5.Items.Add(oe1 + Format(Val(Text1(16).Text), "_0000"))
                    RoundGradeValues()
                    car2(cf, iii, _valueIch + 1) = Val(Text1(16).Text)
                    _valueIch = _valueIch + 1
                    Text1(16).Text = Str(Val(Text1(16).Text) + 1)
                Else
                    car2(cf, iii, _valueIch + 1) = Val(Microsoft.VisualBasic.Right(Compatibility.VB6.Support.GetItemString(Combo5, itc - 1), 4))
                    _valueIch = _valueIch + 1
                End If

            End If

m300:
            ' m300: with irisg 1, a positive car1 column 8 for this pass ends the loop after this
            ' pass.
            If irisg = 1 And car1(cf, iii, 8) > 0 Then Exit For

        Next iii

        ' Row mode restores the MirrorFlag and ckp saved at the start and sets bfrev. Drawing mode
        ' calls karkas and then publishes the finished ScriptBuffer as _textUfs.
        If i_rev = 1 Then
            MirrorFlag = crx2
            ckp = ckpp
            bfrev = True
        Else

            karkas()

            _textUfs = ScriptBuffer

        End If

    End Sub
End Class
