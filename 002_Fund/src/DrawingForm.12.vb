' Draws a cross-section of the selected form into Picture1, using a toggle in CR1: one click calls
' ris(), the next computes a scale and draws. The scale vsc is the smaller of the width and height
' ratios, so both the tallest extent and level 1 fit the picture; then setka() draws the grid. The
' outline is one walk. It climbs the stepped levels on one side, crosses each item whose span
' contains the cut position, and descends the other side. The cr flag chooses which axis arrays
' act as horizontal, and obmen1() is called before and after the drawing.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class aut
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Every exit path disposes CB3 exactly once: the cf = 0 exit, both "no sfm match" exits, the
    ''' a10 exit, and the final line shared by the ris() branch and the cr = 1 path.
    ''' </summary>
    Private Sub Picture1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Picture1.Click
        Dim k As String
        ' All locals are Short, and Option Strict is Off, so a product with vsc assigned here is
        ' rounded implicitly. A result beyond the Short range raises an overflow.
        Dim i As Short, i2 As Short, j As Short, p, q As Short, n, o, m As Short, l As Short, i1 As Short
        Dim c, d, e As Short
        ' The brush colour is changed together with the pen so the filled circles match the lines
        ' drawn around them.
        Dim CB3 As New System.Drawing.SolidBrush(Drawing.Color.AntiqueWhite)
        Dim igemp1, igemp2, igemp3 As Short
        igemp1 = 0
        igemp2 = 0
        igemp3 = 0

        n = Picture1.ClientRectangle.Height
        o = Picture1.ClientRectangle.Width
        ' CR1 alternates, so clicks take turns between ris() and a fresh section drawing.
        If CR1 = 1 Then
            CR1 = 0
            ris()
        Else
            CR1 = 1
            ' With no form selected, only the grid is drawn at scale 1. CR1 is left at 1, so the
            ' next click goes to ris().
            If cf = 0 Then vsc = 1 : setka() : CB3.Dispose() : Exit Sub
            obmen1()
            c2 = 0
            ' c2 first holds the vertical extent: the deepest item value plus 300. Item values 900
            ' and 1200 give c2 = 1500.
            For i2 = 1 To ckp
                If h(cf, i2) + 300 > c2 Then c2 = h(cf, i2) + 300
            Next
            ' c2 stays 0 only if the loop never raised it, that is ckp < 1 or every h is at most
            ' -300. The total of the level heights is then used instead.
            If c2 = 0 Then
                For i2 = 1 To ckpl : c2 = c2 + hc(cf, i2) : Next
            End If
            ' The horizontal extent is the size of level 1 along the axis selected by cr.
            If cr = 0 Then
                c22 = sx_(cf, 1)
            Else
                c22 = sy_(cf, 1)
            End If
            ' vsho is divided by the old vsc and multiplied by the new one, so it keeps the same
            ' drawing units after the rescale.
            vsho = vsho / vsc
            ' Choosing the larger units-per-pixel ratio yields the smaller scale. Width 600 px for
            ' 3000 gives 0.2, and height 400 px for 1000 gives 0.4; since 5 > 2.5, vsc = 0.2.
            If c22 / o > c2 / n Then
                vsc = o / c22
            Else
                vsc = n / c2
            End If
            vsho = vsho * vsc
            setka()
            Picture1.ForeColor = Drawing.Color.Black
            _pen1.Color = Drawing.Color.Black
            _pen1.Width = 3
            CB3.Color = Drawing.Color.Yellow
            ' The cr = 1 branch at m1 repeats this drawing with the x and y arrays swapped.
            If cr = 1 Then GoTo m1
            c2 = 0
            ' Ascending walk: c2 is now a running height from 0. Each level adds a vertical edge
            ' at its left bound k_1.
            For i2 = 1 To ckpl
                p = vsc * k_1(cf, i2)
                q = n - vsc * (hc(cf, i2) + c2)
                Graf111.DrawLine(_pen1, vsc * k_1(cf, i2), n - vsc * c2, p, q)
                c2 = c2 + hc(cf, i2)
                ' The step continues only while the next level's span k_3..k_4 contains the cut
                ' position sy_/2 + cr2. Otherwise l records the level and i2 = ckpl ends the loop.
                ' At the top level the i2 < ckpl test fails, so l is always set.
                If i2 < ckpl And k_3(cf, i2 + 1) <= (sy_(cf, 1) / 2 + cr2) And k_4(cf, i2 + 1) >= (sy_(cf, 1) / 2 + cr2) Then
                    Graf111.DrawLine(_pen1, p, q, vsc * k_1(cf, i2 + 1), n - vsc * c2)
                    p = vsc * k_1(cf, i2 + 1)
                    q = n - vsc * c2
                Else
                    l = i2 : i2 = ckpl
                End If
            Next
            ' If the climb stopped below the top level, no items are drawn and the outline goes
            ' straight down from level l.
            If l <> ckpl Then GoTo m2
' m is the left bound for the next item search, starting at the left edge of the top level.
m9:         m = k_1(cf, ckpl)
            For j = 1 To ckp
                ' 30000 in i means "no item found"; i1 holds the smallest k5 seen so far.
                i1 = 30000 : i = 30000
                For i2 = 1 To ckp
                    ' Among items whose k7..k8 contains sy_/2 - cr2, the code picks the one with
                    ' the smallest k5 at or beyond m. For m = 100 and k5 values 400, 250 and 90,
                    ' it picks 250. The <= test gives ties to the later index.
                    If k7(cf, i2) <= (sy_(cf, 1) / 2 - cr2) And k8(cf, i2) >= (sy_(cf, 1) / 2 - cr2) And k5(cf, i2) <= i1 And k5(cf, i2) >= m Then i = i2 : i1 = k5(cf, i2)
                Next
                ' When no item is left, l = ckpl makes the descent cover every level.
                If i = 30000 Then l = ckpl : GoTo m2
                ' The outline runs along level c2 to the item's left edge, down to its depth h,
                ' then across its bottom to k6.
                Graf111.DrawLine(_pen1, p, q, vsc * k5(cf, i), n - vsc * c2)
                Graf111.DrawLine(_pen1, vsc * k5(cf, i), n - vsc * c2, vsc * k5(cf, i), n - vsc * h(cf, i))
                Graf111.DrawLine(_pen1, vsc * k5(cf, i), n - vsc * h(cf, i), vsc * k6(cf, i), n - vsc * h(cf, i))
                Picture1.ForeColor = Drawing.Color.Red
                _pen1.Color = Drawing.Color.Red
                _pen1.Width = 2
                CB3.Color = Drawing.Color.Red
                ' When pa is 1, an inner red outline inset by 5 px is added. Its sides run from h
                ' - 3 to 25, with cross lines near the bottom, at the top level c2, and at 50.
                If pa(cf, i) = 1 Then
                    Graf111.DrawLine(_pen1, vsc * k5(cf, i) + 5, n - vsc * (h(cf, i) - 3), vsc * k5(cf, i) + 5, n - vsc * 25)
                    Graf111.DrawLine(_pen1, vsc * k6(cf, i) - 5, n - vsc * (h(cf, i) - 3), vsc * k6(cf, i) - 5, n - vsc * 25)
                    Graf111.DrawLine(_pen1, vsc * k5(cf, i) + 5, n - vsc * h(cf, i) + 5, vsc * k6(cf, i) - 5, n - vsc * h(cf, i) + 5)
                    Graf111.DrawLine(_pen1, vsc * k5(cf, i) + 5, n - vsc * c2, vsc * k6(cf, i) - 5, n - vsc * c2)
                    Graf111.DrawLine(_pen1, vsc * k5(cf, i) + 5, n - vsc * 50, vsc * k6(cf, i) - 5, n - vsc * 50)
                End If
                Picture1.ForeColor = Drawing.Color.Blue
                _pen1.Color = Drawing.Color.Blue
                _pen1.Width = 3
                CB3.Color = Drawing.Color.Blue
                ' There are up to 48 bars per item, and a bx of 33000 ends the list early. A bar
                ' is skipped when k7 + py/2 - by lies past the cut line. Each drawn bar runs from
                ' h + hb down to h - 600 at x = k5 + px/2 + bx.
                For i2 = 1 To 48
                    If bx(cf, i, i2) = 33000 Then Exit For
                    If (k7(cf, i) + py(cf, i) / 2 - by(cf, i, i2)) > (sy_(cf, 1) / 2 - cr2) Then GoTo a8
                    Graf111.DrawLine(_pen1, vsc * (k5(cf, i) + px(cf, i) / 2 + bx(cf, i, i2)), n - vsc * (h(cf, i) + hb(cf, i, i2)), vsc * (k5(cf, i) + px(cf, i) / 2 + bx(cf, i, i2)), n - vsc * (h(cf, i) - 600))
a8:             Next
                ' Each item has two openings. vsho is replaced here by this opening's os_ shift in
                ' pixels, so vsho / vsc below is os_ in drawing units.
                For i2 = 1 To 2
                    vsho = os_(cf, i, i2) * vsc
                    ' The opening whose index equals _hasExtraDimensions is drawn thick red; the
                    ' other is drawn thin cyan.
                    If _hasExtraDimensions <> i2 Then
                        _pen1.Width = 1
                        Picture1.ForeColor = Drawing.Color.Cyan
                        _pen1.Color = Drawing.Color.Cyan
                        CB3.Color = Drawing.Color.Cyan
                    Else
                        _pen1.Width = 3
                        Picture1.ForeColor = Drawing.Color.Red
                        _pen1.Color = Drawing.Color.Red
                        CB3.Color = Drawing.Color.Red
                    End If
                    ' An ox of 33000 means no opening. The cut-line skip tests apply only when oo
                    ' is 33000 or 0; any other oo value is drawn without that test.
                    If ox(cf, i, i2) = 33000 Then GoTo a7
                    If oo(cf, i, i2) = 33000 And (k7(cf, i) + py(cf, i) / 2 - oy(cf, i, i2) - vsho / vsc) > (sy_(cf, 1) / 2 - cr2) Then GoTo a7
                    If oo(cf, i, i2) = 0 And (k7(cf, i) + py(cf, i) / 2 - oy(cf, i, i2)) > (sy_(cf, 1) / 2 - cr2) Then GoTo a7
                    ' The sizes are reread from the text boxes on each pass. Val gives 0 for
                    ' non-numeric text, and the result is rounded into Short.
                    e = Val(ShowItem1.Text) : d = Val(ShowItem2.Text) : c = Val(ShowItem3.Text)
                    ' When oo is 33000, one rectangle of width e is drawn, centred on k5 + px/2 +
                    ' ox, from h + oh down to h - c. With e = 200 and vsc = 0.2 it extends 20 px
                    ' each side.
                    If oo(cf, i, i2) = 33000 Then
                        Graf111.DrawLine(_pen1, vsc * (k5(cf, i) + px(cf, i) / 2 + ox(cf, i, i2)) - e / 2! * vsc, n - vsc * (h(cf, i) + oh(cf, i, i2)), vsc * (k5(cf, i) + px(cf, i) / 2 + ox(cf, i, i2)) - e / 2! * vsc, n - vsc * (h(cf, i) - c))
                        Graf111.DrawLine(_pen1, vsc * (k5(cf, i) + px(cf, i) / 2 + ox(cf, i, i2)) - e / 2! * vsc, n - vsc * (h(cf, i) - c), vsc * (k5(cf, i) + px(cf, i) / 2 + ox(cf, i, i2)) + e / 2! * vsc, n - vsc * (h(cf, i) - c))
                        Graf111.DrawLine(_pen1, vsc * (k5(cf, i) + px(cf, i) / 2 + ox(cf, i, i2)) + e / 2! * vsc, n - vsc * (h(cf, i) - c), vsc * (k5(cf, i) + px(cf, i) / 2 + ox(cf, i, i2)) + e / 2! * vsc, n - vsc * (h(cf, i) + oh(cf, i, i2)))
                        Graf111.DrawLine(_pen1, vsc * (k5(cf, i) + px(cf, i) / 2 + ox(cf, i, i2)) + e / 2! * vsc, n - vsc * (h(cf, i) + oh(cf, i, i2)), vsc * (k5(cf, i) + px(cf, i) / 2 + ox(cf, i, i2)) - e / 2! * vsc, n - vsc * (h(cf, i) + oh(cf, i, i2)))
                    Else
                        ' Otherwise two rectangles of width d are drawn, mirrored about the item
                        ' centre at +ox and -ox and both shifted by vsho. The first extends left
                        ' from its edge and the second extends right.
                        Graf111.DrawLine(_pen1, vsc * (k5(cf, i) + px(cf, i) / 2 + ox(cf, i, i2)) - d * vsc + vsho, n - vsc * (h(cf, i) + oh(cf, i, i2)), vsc * (k5(cf, i) + px(cf, i) / 2 + ox(cf, i, i2)) - d * vsc + vsho, n - vsc * (h(cf, i) - c))
                        Graf111.DrawLine(_pen1, vsc * (k5(cf, i) + px(cf, i) / 2 + ox(cf, i, i2)) - d * vsc + vsho, n - vsc * (h(cf, i) - c), vsc * (k5(cf, i) + px(cf, i) / 2 + ox(cf, i, i2)) + vsho, n - vsc * (h(cf, i) - c))
                        Graf111.DrawLine(_pen1, vsc * (k5(cf, i) + px(cf, i) / 2 + ox(cf, i, i2)) + vsho, n - vsc * (h(cf, i) - c), vsc * (k5(cf, i) + px(cf, i) / 2 + ox(cf, i, i2)) + vsho, n - vsc * (h(cf, i) + oh(cf, i, i2)))
                        Graf111.DrawLine(_pen1, vsc * (k5(cf, i) + px(cf, i) / 2 + ox(cf, i, i2)) + vsho, n - vsc * (h(cf, i) + oh(cf, i, i2)), vsc * (k5(cf, i) + px(cf, i) / 2 + ox(cf, i, i2)) - d * vsc + vsho, n - vsc * (h(cf, i) + oh(cf, i, i2)))

                        Graf111.DrawLine(_pen1, vsc * (k5(cf, i) + px(cf, i) / 2 - ox(cf, i, i2)) + d * vsc + vsho, n - vsc * (h(cf, i) + oh(cf, i, i2)), vsc * (k5(cf, i) + px(cf, i) / 2 - ox(cf, i, i2)) + d * vsc + vsho, n - vsc * (h(cf, i) - c))
                        Graf111.DrawLine(_pen1, vsc * (k5(cf, i) + px(cf, i) / 2 - ox(cf, i, i2)) + d * vsc + vsho, n - vsc * (h(cf, i) - c), vsc * (k5(cf, i) + px(cf, i) / 2 - ox(cf, i, i2)) + vsho, n - vsc * (h(cf, i) - c))
                        Graf111.DrawLine(_pen1, vsc * (k5(cf, i) + px(cf, i) / 2 - ox(cf, i, i2)) + vsho, n - vsc * (h(cf, i) - c), vsc * (k5(cf, i) + px(cf, i) / 2 - ox(cf, i, i2)) + vsho, n - vsc * (h(cf, i) + oh(cf, i, i2)))
                        Graf111.DrawLine(_pen1, vsc * (k5(cf, i) + px(cf, i) / 2 - ox(cf, i, i2)) + vsho, n - vsc * (h(cf, i) + oh(cf, i, i2)), vsc * (k5(cf, i) + px(cf, i) / 2 - ox(cf, i, i2)) + d * vsc + vsho, n - vsc * (h(cf, i) + oh(cf, i, i2)))
                    End If
a7:             Next
                ' The right wall is drawn from depth h back up to c2. Setting m = k6 makes the
                ' next search begin at this item's right edge.
                Picture1.ForeColor = Drawing.Color.Black
                _pen1.Color = Drawing.Color.Black
                _pen1.Width = 3
                CB3.Color = Drawing.Color.Yellow
                p = vsc * k6(cf, i)
                q = n - vsc * c2
                Graf111.DrawLine(_pen1, vsc * k6(cf, i), n - vsc * h(cf, i), p, q)
                m = k6(cf, i)
            Next
            ' After all items, the descent starts from the top level.
            l = ckpl
' The descending walk runs along the right bounds k_2 from level l down to 1. Subtracting each hc
' brings c2 back to 0, because the middle part never changes it.
m2:         For i2 = l To 1 Step -1
                Graf111.DrawLine(_pen1, p, q, vsc * k_2(cf, i2), n - vsc * c2)
                p = vsc * k_2(cf, i2)
                q = n - vsc * (-hc(cf, i2) + c2)
                Graf111.DrawLine(_pen1, vsc * k_2(cf, i2), n - vsc * c2, vsc * k_2(cf, i2), n - vsc * (-hc(cf, i2) + c2))
                c2 = c2 - hc(cf, i2)
            Next
            ' The base line runs from the right edge of level 1 to x = 0, one pixel above the
            ' bottom.
            Graf111.DrawLine(_pen1, vsc * k_2(cf, 1), n - 1, 0, n - 1)
            Picture1.ForeColor = Drawing.Color.Red
            _pen1.Color = Drawing.Color.Red
            _pen1.Width = 2
            CB3.Color = Drawing.Color.Red
            CB3.Color = Drawing.Color.Red
            Graf111.DrawLine(_pen1, vsc * 25, n - 5, vsc * (k_2(cf, 1) - 3), n - 5)
            Graf111.DrawEllipse(_pen1, (vsc * k_2(cf, 1) - 14), (n - 16), 5, 5)
            Graf111.FillEllipse(CB3, (vsc * k_2(cf, 1) - 14), (n - 16), 5, 5)
            Graf111.DrawEllipse(_pen1, (vsc * k_2(cf, 1) - 25), (n - 16), 5, 5)
            Graf111.FillEllipse(CB3, (vsc * k_2(cf, 1) - 25), (n - 16), 5, 5)
            ' The code looks for the sfm row whose name, without a trailing "!", equals Combo1
            ' item cf - 1; the first match wins.
            For m = 1 To kk
                k = sfm(m, 1)
                If Microsoft.VisualBasic.Right(k, 1) = "!" Then k = Microsoft.VisualBasic.Left(k, Len(k) - 1)
                If k = VB6.GetItemString(Combo1, cf - 1) Then ipoi = m : GoTo a10
            Next m
            ' Without a match, ipoi = -1, the extra marks are skipped and the image is published
            ' as drawn.
            ipoi = -1
            Picture1.Image = img111
            obmen1()
            CB3.Dispose()
            Exit Sub
a10:
            ' Resetting to zero means any f code of 10 or more other than 10 and 11 draws the
            ' second mark at height hc(cf, 1) with no insets.
            igemp1 = 0 : igemp2 = 0 : igemp3 = 0


            ' Code 11 uses one igemp pair and level 2. Code 10 adds a second pair and level 3:
            ' igemp1 = igemp(ipoi, 1) + igemp(ipoi, 2) and igemp3 = hc(cf, 2) + hc(cf, 3).
            If f(ipoi, 95) = 11 Then
                igemp1 = igemp(ipoi, 1)
                igemp2 = igemp(ipoi, 10)
                igemp3 = hc(cf, 2)
            End If
            If f(ipoi, 95) = 10 Then
                igemp1 = igemp(ipoi, 1) + igemp(ipoi, 2)
                igemp2 = igemp(ipoi, 10) + igemp(ipoi, 11)
                igemp3 = hc(cf, 2) + hc(cf, 3)
            End If
            If f(ipoi, 95) >= 10 Then
                ' The second mark is raised by hc(cf, 1) + igemp3, inset by igemp1 on the left and
                ' igemp2 on the right, with its circles placed after the left inset.
                Graf111.DrawLine(_pen1, vsc * (25 + igemp1), n - (hc(cf, 1) + igemp3) * vsc + 5, vsc * (k_2(cf, 1) - igemp2 - 3), n - (hc(cf, 1) + igemp3) * vsc + 5)
                Graf111.DrawEllipse(_pen1, 14 + vsc * igemp1, n - (hc(cf, 1) + igemp3) * vsc + 11, 5, 5) : Graf111.FillEllipse(CB3, 14 + vsc * igemp1, n - (hc(cf, 1) + igemp3) * vsc + 11, 5, 5)
                Graf111.DrawEllipse(_pen1, 25 + vsc * igemp1, n - (hc(cf, 1) + igemp3) * vsc + 11, 5, 5) : Graf111.FillEllipse(CB3, 25 + vsc * igemp1, n - (hc(cf, 1) + igemp3) * vsc + 11, 5, 5)
            End If

            ' The finished bitmap is assigned to Picture1 before the closing obmen1() call.
            Picture1.Image = img111
            obmen1()
            CB3.Dispose()
            Exit Sub
m1:
            ' Same ascending walk with k_3 as x. A step continues while the next level's k_1..k_2
            ' contains sx_/2 + cr2.
            c2 = 0
            For i2 = 1 To ckpl
                p = vsc * k_3(cf, i2)
                q = n - vsc * (hc(cf, i2) + c2)
                Graf111.DrawLine(_pen1, vsc * k_3(cf, i2), n - vsc * c2, p, q)
                c2 = c2 + hc(cf, i2)
                If i2 < ckpl And k_1(cf, i2 + 1) <= (sx_(cf, 1) / 2 + cr2) And k_2(cf, i2 + 1) >= (sx_(cf, 1) / 2 + cr2) Then
                    Graf111.DrawLine(_pen1, p, q, vsc * k_3(cf, i2 + 1), n - vsc * c2)
                    p = vsc * k_3(cf, i2 + 1)
                    q = n - vsc * c2
                Else
                    l = i2 : i2 = ckpl
                End If
            Next
            If l <> ckpl Then GoTo m3
' The item search starts at the left bound k_3 of the top level.
m4:         m = k_3(cf, ckpl)
            For j = 1 To ckp
                i1 = 30000 : i = 30000
                For i2 = 1 To ckp
                    ' Items whose k5..k6 contains sx_/2 + cr2 qualify, and the one with the
                    ' smallest k7 at or beyond m is chosen.
                    If k5(cf, i2) <= (sx_(cf, 1) / 2 + cr2) And k6(cf, i2) >= (sx_(cf, 1) / 2 + cr2) And k7(cf, i2) <= i1 And k7(cf, i2) >= m Then i = i2 : i1 = k7(cf, i2)
                Next
                If i = 30000 Then l = ckpl : GoTo m3
                Graf111.DrawLine(_pen1, p, q, vsc * k7(cf, i), n - vsc * c2)
                Graf111.DrawLine(_pen1, vsc * k7(cf, i), n - vsc * c2, vsc * k7(cf, i), n - vsc * h(cf, i))
                Graf111.DrawLine(_pen1, vsc * k7(cf, i), n - vsc * h(cf, i), vsc * k8(cf, i), n - vsc * h(cf, i))
                Picture1.ForeColor = Drawing.Color.Red
                _pen1.Color = Drawing.Color.Red
                _pen1.Width = 2
                CB3.Color = Drawing.Color.Red
                ' This is the same inset outline as the other axis, using the k7..k8 span.
                If pa(cf, i) = 1 Then
                    Graf111.DrawLine(_pen1, vsc * k7(cf, i) + 5, n - vsc * (h(cf, i) - 3), vsc * k7(cf, i) + 5, n - vsc * 25)
                    Graf111.DrawLine(_pen1, vsc * k8(cf, i) - 5, n - vsc * (h(cf, i) - 3), vsc * k8(cf, i) - 5, n - vsc * 25)
                    Graf111.DrawLine(_pen1, vsc * k7(cf, i) + 5, n - vsc * h(cf, i) + 5, vsc * k8(cf, i) - 5, n - vsc * h(cf, i) + 5)
                    Graf111.DrawLine(_pen1, vsc * k7(cf, i) + 5, n - vsc * c2, vsc * k8(cf, i) - 5, n - vsc * c2)
                    Graf111.DrawLine(_pen1, vsc * k7(cf, i) + 5, n - vsc * 50, vsc * k8(cf, i) - 5, n - vsc * 50)
                End If
                Picture1.ForeColor = Drawing.Color.Blue
                _pen1.Width = 3
                _pen1.Color = Drawing.Color.Blue
                CB3.Color = Drawing.Color.Blue
                ' A bar is skipped when k5 + px/2 + bx lies past the cut line; a drawn bar sits at
                ' k7 + py/2 + by.
                For i2 = 1 To 48
                    If bx(cf, i, i2) = 33000 Then Exit For
                    If (k5(cf, i) + px(cf, i) / 2 + bx(cf, i, i2)) > (sx_(cf, 1) / 2 + cr2) Then GoTo a9
                    Graf111.DrawLine(_pen1, vsc * (k7(cf, i) + py(cf, i) / 2 + by(cf, i, i2)), n - vsc * (h(cf, i) + hb(cf, i, i2)), vsc * (k7(cf, i) + py(cf, i) / 2 + by(cf, i, i2)), n - vsc * (h(cf, i) - 600))
a9:             Next
                For i2 = 1 To 2
                    vsho = os_(cf, i, i2) * vsc
                    If _hasExtraDimensions <> i2 Then
                        _pen1.Width = 1
                        Picture1.ForeColor = Drawing.Color.Cyan
                        _pen1.Color = Drawing.Color.Cyan
                        CB3.Color = Drawing.Color.Cyan
                    Else
                        _pen1.Width = 3
                        Picture1.ForeColor = Drawing.Color.Red
                        _pen1.Color = Drawing.Color.Red
                        CB3.Color = Drawing.Color.Red
                    End If
                    ' Math.Abs makes both +33000 and -33000 mean "no opening" here.
                    If Math.Abs(ox(cf, i, i2)) = 33000 Then GoTo a11
                    If oo(cf, i, i2) = 0 And (k5(cf, i) + px(cf, i) / 2 + ox(cf, i, i2) + vsho / vsc) > (sx_(cf, 1) / 2 + cr2) Then GoTo a11
                    If Math.Abs(oo(cf, i, i2)) = 33000 And (k5(cf, i) + px(cf, i) / 2 + ox(cf, i, i2)) > (sx_(cf, 1) / 2 + cr2) Then GoTo a11
                    e = Val(ShowItem1.Text) : d = Val(ShowItem2.Text) : c = Val(ShowItem3.Text)
                    ' On this axis, an oo of 0 selects the single centred rectangle at k7 + py/2 +
                    ' oy. Any other value draws the mirrored pair: the first rectangle at +oy
                    ' extends right and the second at -oy extends left, the reverse of the cr = 0
                    ' layout.
                    If oo(cf, i, i2) = 0 Then
                        Graf111.DrawLine(_pen1, vsc * (k7(cf, i) + py(cf, i) / 2 + oy(cf, i, i2)) - e / 2! * vsc, n - vsc * (h(cf, i) + oh(cf, i, i2)), vsc * (k7(cf, i) + py(cf, i) / 2 + oy(cf, i, i2)) - e / 2! * vsc, n - vsc * (h(cf, i) - c))
                        Graf111.DrawLine(_pen1, vsc * (k7(cf, i) + py(cf, i) / 2 + oy(cf, i, i2)) - e / 2! * vsc, n - vsc * (h(cf, i) - c), vsc * (k7(cf, i) + py(cf, i) / 2 + oy(cf, i, i2)) + e / 2! * vsc, n - vsc * (h(cf, i) - c))
                        Graf111.DrawLine(_pen1, vsc * (k7(cf, i) + py(cf, i) / 2 + oy(cf, i, i2)) + e / 2! * vsc, n - vsc * (h(cf, i) - c), vsc * (k7(cf, i) + py(cf, i) / 2 + oy(cf, i, i2)) + e / 2! * vsc, n - vsc * (h(cf, i) + oh(cf, i, i2)))
                        Graf111.DrawLine(_pen1, vsc * (k7(cf, i) + py(cf, i) / 2 + oy(cf, i, i2)) + e / 2! * vsc, n - vsc * (h(cf, i) + oh(cf, i, i2)), vsc * (k7(cf, i) + py(cf, i) / 2 + oy(cf, i, i2)) - e / 2! * vsc, n - vsc * (h(cf, i) + oh(cf, i, i2)))
                    Else
                        Graf111.DrawLine(_pen1, vsc * (k7(cf, i) + py(cf, i) / 2 + oy(cf, i, i2)) + d * vsc + vsho, n - vsc * (h(cf, i) + oh(cf, i, i2)), vsc * (k7(cf, i) + py(cf, i) / 2 + oy(cf, i, i2)) + d * vsc + vsho, n - vsc * (h(cf, i) - c))
                        Graf111.DrawLine(_pen1, vsc * (k7(cf, i) + py(cf, i) / 2 + oy(cf, i, i2)) + d * vsc + vsho, n - vsc * (h(cf, i) - c), vsc * (k7(cf, i) + py(cf, i) / 2 + oy(cf, i, i2)) + vsho, n - vsc * (h(cf, i) - c))
                        Graf111.DrawLine(_pen1, vsc * (k7(cf, i) + py(cf, i) / 2 + oy(cf, i, i2)) + vsho, n - vsc * (h(cf, i) - c), vsc * (k7(cf, i) + py(cf, i) / 2 + oy(cf, i, i2)) + vsho, n - vsc * (h(cf, i) + oh(cf, i, i2)))
                        Graf111.DrawLine(_pen1, vsc * (k7(cf, i) + py(cf, i) / 2 + oy(cf, i, i2)) + vsho, n - vsc * (h(cf, i) + oh(cf, i, i2)), vsc * (k7(cf, i) + py(cf, i) / 2 + oy(cf, i, i2)) + d * vsc + vsho, n - vsc * (h(cf, i) + oh(cf, i, i2)))

                        Graf111.DrawLine(_pen1, vsc * (k7(cf, i) + py(cf, i) / 2 - oy(cf, i, i2)) - d * vsc + vsho, n - vsc * (h(cf, i) + oh(cf, i, i2)), vsc * (k7(cf, i) + py(cf, i) / 2 - oy(cf, i, i2)) - d * vsc + vsho, n - vsc * (h(cf, i) - c))
                        Graf111.DrawLine(_pen1, vsc * (k7(cf, i) + py(cf, i) / 2 - oy(cf, i, i2)) - d * vsc + vsho, n - vsc * (h(cf, i) - c), vsc * (k7(cf, i) + py(cf, i) / 2 - oy(cf, i, i2)) + vsho, n - vsc * (h(cf, i) - c))
                        Graf111.DrawLine(_pen1, vsc * (k7(cf, i) + py(cf, i) / 2 - oy(cf, i, i2)) + vsho, n - vsc * (h(cf, i) - c), vsc * (k7(cf, i) + py(cf, i) / 2 - oy(cf, i, i2)) + vsho, n - vsc * (h(cf, i) + oh(cf, i, i2)))
                        Graf111.DrawLine(_pen1, vsc * (k7(cf, i) + py(cf, i) / 2 - oy(cf, i, i2)) + vsho, n - vsc * (h(cf, i) + oh(cf, i, i2)), vsc * (k7(cf, i) + py(cf, i) / 2 - oy(cf, i, i2)) - d * vsc + vsho, n - vsc * (h(cf, i) + oh(cf, i, i2)))
                    End If
a11:
                Next
                Picture1.ForeColor = Drawing.Color.Black
                _pen1.Width = 3
                _pen1.Color = Drawing.Color.Black
                CB3.Color = Drawing.Color.Yellow
                ' m = k8 makes the next search begin at this item's right edge.
                p = vsc * k8(cf, i)
                q = n - vsc * c2
                Graf111.DrawLine(_pen1, vsc * k8(cf, i), n - vsc * h(cf, i), p, q)
                m = k8(cf, i)
            Next
            l = ckpl
' The descent runs along the right bounds k_4 and returns c2 to 0.
m3:         For i2 = l To 1 Step -1
                Graf111.DrawLine(_pen1, p, q, vsc * k_4(cf, i2), n - vsc * c2)
                Graf111.DrawLine(_pen1, vsc * k_4(cf, i2), n - vsc * c2, vsc * k_4(cf, i2), n - vsc * (-hc(cf, i2) + c2))
                p = vsc * k_4(cf, i2)
                q = n - vsc * (-hc(cf, i2) + c2)
                c2 = c2 - hc(cf, i2)
            Next
            Graf111.DrawLine(_pen1, vsc * k_4(cf, 1), n - 1, 0, n - 1)
            Picture1.ForeColor = Drawing.Color.Red
            _pen1.Color = Drawing.Color.Red
            _pen1.Width = 2
            CB3.Color = Drawing.Color.Red
            Graf111.DrawLine(_pen1, vsc * 25, n - 5, vsc * (k_4(cf, 1) - 3), n - 5)
            Graf111.DrawEllipse(_pen1, (vsc * k_4(cf, 1) - 14), (n - 16), 5, 5)
            Graf111.FillEllipse(CB3, (vsc * k_4(cf, 1) - 14), (n - 16), 5, 5)
            Graf111.DrawEllipse(_pen1, (vsc * k_4(cf, 1) - 25), (n - 16), 5, 5)
            Graf111.FillEllipse(CB3, (vsc * k_4(cf, 1) - 25), (n - 16), 5, 5)
            ' This is the same sfm lookup as on the other axis.
            For m = 1 To kk
                k = sfm(m, 1)
                If Microsoft.VisualBasic.Right(k, 1) = "!" Then k = Microsoft.VisualBasic.Left(k, Len(k) - 1)
                If k = VB6.GetItemString(Combo1, cf - 1) Then ipoi = m : GoTo a12
            Next m
            ipoi = -1
            Picture1.Image = img111
            obmen1()
            CB3.Dispose()
            Exit Sub
a12:

            ' This axis takes its insets from igemp entries 13/14 on the left and 4/5 on the
            ' right.
            If f(ipoi, 95) = 11 Then
                igemp1 = igemp(ipoi, 13)
                igemp2 = igemp(ipoi, 4)
                igemp3 = hc(cf, 2)
            End If
            If f(ipoi, 95) = 10 Then
                igemp1 = igemp(ipoi, 13) + igemp(ipoi, 14)
                igemp2 = igemp(ipoi, 4) + igemp(ipoi, 5)
                igemp3 = hc(cf, 2) + hc(cf, 3)
            End If
            If f(ipoi, 95) >= 10 Then
                Graf111.DrawLine(_pen1, vsc * (25 + igemp1), n - (hc(cf, 1) + igemp3) * vsc + 5, vsc * (k_4(cf, 1) - igemp2 - 3), n - (hc(cf, 1) + igemp3) * vsc + 5)
                Graf111.DrawEllipse(_pen1, 14 + vsc * igemp1, n - (hc(cf, 1) + igemp3) * vsc + 11, 5, 5) : Graf111.FillEllipse(CB3, 14 + vsc * igemp1, n - (hc(cf, 1) + igemp3) * vsc + 11, 5, 5)
                Graf111.DrawEllipse(_pen1, 25 + vsc * igemp1, n - (hc(cf, 1) + igemp3) * vsc + 11, 5, 5) : Graf111.FillEllipse(CB3, 25 + vsc * igemp1, n - (hc(cf, 1) + igemp3) * vsc + 11, 5, 5)
            End If
            Picture1.Image = img111
            obmen1()


        End If
        ' This disposal covers both the ris() click and the completed cr = 1 drawing.
        CB3.Dispose()
    End Sub
End Class
