' Works out the sizes of one element selected by cf and ipoi, stores them in car7(cf, 1..9), and
' appends AutoCAD command text (zoom, line, circle, hatch, leader, text, lweight) to the shared
' string ul. Lengths come from k_2 or k_4 less end offsets from igemp, and the height comes from
' hc; the side and the mirror flag decide which values apply. A mark number is found or reserved
' in Combo8 through the counter in Text1(16). Then one of two layouts is drawn: evenly spaced
' verticals at a 300 pitch, or verticals with crossed end panels and rows of dots.
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Class aut
    Inherits System.Windows.Forms.Form

    Private Sub BuildCuttingDrawing()

        ' Several of these Short locals receive Double results, so each assignment rounds to a
        ' whole number.
        Dim m6, m10 As Short
        Dim l1, l2 As Short
        Dim ss, ss1 As String
        Dim m5, m4, m3, m1 As Short
        Dim ls1 As Integer
        Dim i3 As Short
        Dim m2 As String
        Dim i As Short
        Dim m12, m13, m14, m15, m17, m18 As Short

        m12 = 0
        m13 = 0
        m14 = 0
        m15 = 0
        m17 = 0
        m18 = 0

        ' Nothing is computed or drawn unless car5(cf, 4) and ipoi are both positive after this
        ' call.
        Call poiskm_1()
        If car5(cf, 4) > 0 Then
            If ipoi > 0 Then
                m12 = 0
                m13 = 0
                m14 = 0


                ' This side test recurs in two later places. When sx_ <= sy_, k_2 and the
                ' unmirrored igemp columns give the length. When sx_ > sy_, k_4 is used and the
                ' columns swap. Mirrored equal sides jump to the swapped case.
                If sx_(cf, 1) <= sy_(cf, 1) Then
                    If (sx_(cf, 1) = sy_(cf, 1)) And (MirrorFlag = 1) Then GoTo dd5
                    car7(cf, 2) = k_2(cf, 1) - Val(UtilMenuItem.Text)

                    ' For f(ipoi, 95) of 11 the offsets take one igemp column per end. For 10 they
                    ' add a second column per end. Any other value leaves m17 and m18 at 0.
                    If f(ipoi, 95) = 11 Then
                        If MirrorFlag = 0 Then m17 = igemp(ipoi, 1)
                        If MirrorFlag = 0 Then m18 = igemp(ipoi, 10)
                        If MirrorFlag = 1 Then m17 = igemp(ipoi, 13)
                        If MirrorFlag = 1 Then m18 = igemp(ipoi, 4)

                    End If


                    If f(ipoi, 95) = 10 Then
                        If MirrorFlag = 0 Then m17 = igemp(ipoi, 1) + igemp(ipoi, 2)
                        If MirrorFlag = 0 Then m18 = igemp(ipoi, 10) + igemp(ipoi, 11)
                        If MirrorFlag = 1 Then m17 = igemp(ipoi, 13) + igemp(ipoi, 14)
                        If MirrorFlag = 1 Then m18 = igemp(ipoi, 4) + igemp(ipoi, 5)
                    End If

                Else
dd5:
                    car7(cf, 2) = k_4(cf, 1) - Val(UtilMenuItem.Text)

                    If f(ipoi, 95) = 11 Then
                        If MirrorFlag = 1 Then m17 = igemp(ipoi, 1)
                        If MirrorFlag = 1 Then m18 = igemp(ipoi, 10)
                        If MirrorFlag = 0 Then m17 = igemp(ipoi, 13)
                        If MirrorFlag = 0 Then m18 = igemp(ipoi, 4)

                    End If


                    If f(ipoi, 95) = 10 Then
                        If MirrorFlag = 1 Then m17 = igemp(ipoi, 1) + igemp(ipoi, 2)
                        If MirrorFlag = 1 Then m18 = igemp(ipoi, 10) + igemp(ipoi, 11)
                        If MirrorFlag = 0 Then m17 = igemp(ipoi, 13) + igemp(ipoi, 14)
                        If MirrorFlag = 0 Then m18 = igemp(ipoi, 4) + igemp(ipoi, 5)
                    End If

                End If

                ' Example: k_2 = 6000, UtilMenuItem 50, type 11 unmirrored, igemp(…,1) = 200,
                ' igemp(…,10) = 150, so car7(cf, 2) = 6000 - 50 - 350 = 5600.
                car7(cf, 2) = car7(cf, 2) - m17 - m18


                m12 = 0
                m13 = 0
                m14 = 0
                ' Unlike m17/m18, these offsets depend only on MirrorFlag and not on the side
                ' test. m14 adds the extra height hc(cf, 2), or hc(cf, 2) + hc(cf, 3), to hc(cf,
                ' 1) throughout the drawing.
                If f(ipoi, 95) = 11 Then
                    If MirrorFlag = 0 Then m12 = igemp(ipoi, 1)
                    If MirrorFlag = 0 Then m13 = igemp(ipoi, 10)
                    If MirrorFlag = 1 Then m12 = igemp(ipoi, 13)
                    If MirrorFlag = 1 Then m13 = igemp(ipoi, 4)
                    m14 = hc(cf, 2)
                ElseIf f(ipoi, 95) = 10 Then

                    If MirrorFlag = 0 Then m12 = igemp(ipoi, 1) + igemp(ipoi, 2)
                    If MirrorFlag = 0 Then m13 = igemp(ipoi, 10) + igemp(ipoi, 11)
                    If MirrorFlag = 1 Then m12 = igemp(ipoi, 13) + igemp(ipoi, 14)
                    If MirrorFlag = 1 Then m13 = igemp(ipoi, 4) + igemp(ipoi, 5)
                    m14 = hc(cf, 2) + hc(cf, 3)

                End If

                ' Number of 300-pitch lines for the first layout. For 5600 it is Int(18.67) + 1 =
                ' 19.
                m1 = Int(car7(cf, 2) / 300) + 1
                car7(cf, 5) = m1

                m2 = Format(car7(cf, 2), "0")
                m3 = Val(My.Forms.Fund.DepthMenuItem.Text)
                ls1 = Val(s_zsvs)
                ' The depth used below is never less than Val(s_zsvs).
                If m3 < ls1 Then m3 = ls1

                ' The larger of car5(cf, 3) and car6(cf, 3) is subtracted in full and the smaller
                ' halved. Ties take the first branch. Example: hc 600, m3 40, ls1 30, car3 10,
                ' car5 20, car6 12 gives 600 - 40 - 30 - 15 - 20 - 6 - 8 = 481.
                If (car5(cf, 3) >= car6(cf, 3)) Then
                    m10 = hc(cf, 1) - m3 - ls1 - car3(cf, 3) * 1.5 - car5(cf, 3) - car6(cf, 3) / 2 - 8
                End If
                If (car6(cf, 3) > car5(cf, 3)) Then
                    m10 = hc(cf, 1) - m3 - ls1 - car3(cf, 3) * 1.5 - car5(cf, 3) / 2 - car6(cf, 3) - 8
                End If

                car7(cf, 4) = m10 + m14
                ' The key is length and m10 joined by "_", e.g. "5600_481".
                m2 = m2 & "_" & Format(m10, "0")

                m4 = Combo8.Items.Count
                For m1 = 1 To m4
                    ' Each item is the key plus "_" and a four-digit number, so dropping the last
                    ' five characters leaves the key to compare.
                    If VB.Left(VB6.GetItemString(Combo8, m1 - 1), Len(VB6.GetItemString(Combo8, m1 - 1)) - 5) = m2 Then Exit For
                Next m1

                ' m1 reaches Count + 1 only when no item matched, which includes an empty list.
                If m1 = Combo8.Items.Count + 1 Then
                    Combo8.Items.Add((m2 & Format(Val(Text1(16).Text), "_0000")))
                    car7(cf, 1) = Val(Text1(16).Text)
                    ' Each new key takes the counter value as its mark and advances the counter by
                    ' 4. The second layout labels car7(cf, 1) and car7(cf, 1) + 1.
                    Text1(16).Text = Str(Val(Text1(16).Text) + 4)
                Else
                    ' For an existing key, the mark is read back from the last four characters of
                    ' the item.
                    car7(cf, 1) = Val(Microsoft.VisualBasic.Right(VB6.GetItemString(Combo8, m1 - 1), 4))
                End If

                ' Unmirrored, the short side picks car5 and the long side car6. Mirrored, the
                ' choice is reversed, and equal sides pick car5.
                If (MirrorFlag = 0 And sx_(cf, 1) <= sy_(cf, 1)) Then i3 = car5(cf, 3)
                If (MirrorFlag = 0 And sy_(cf, 1) < sx_(cf, 1)) Then i3 = car6(cf, 3)
                If (MirrorFlag = 1 And sx_(cf, 1) = sy_(cf, 1)) Then i3 = car5(cf, 3)
                If (MirrorFlag = 1 And sx_(cf, 1) < sy_(cf, 1)) Then i3 = car6(cf, 3)
                If (MirrorFlag = 1 And sy_(cf, 1) < sx_(cf, 1)) Then i3 = car5(cf, 3)

                ' Spacing used to count the verticals: 1000 below 16, 3000 from 28 up, else 2000.
                m3 = 2000
                If i3 < 16 Then m3 = 1000
                If i3 >= 28 Then m3 = 3000


                ' Bands of the total height hc + m14 set m5 and car7(cf, 6). For example, 1500
                ' gives m5 = 2 and car7(cf, 6) = 16, so car7(cf, 3) = 4.
                If (hc(cf, 1) + m14 < 900) Then
                    m5 = 0
                    car7(cf, 6) = 12
                End If

                If (hc(cf, 1) + m14 >= 900 And hc(cf, 1) + m14 < 1200) Then
                    m5 = 1
                    car7(cf, 6) = 12
                End If

                If (hc(cf, 1) + m14 >= 1200 And hc(cf, 1) + m14 < 2000) Then
                    m5 = 2
                    car7(cf, 6) = 16
                End If
                If (hc(cf, 1) + m14 >= 2000) Then
                    m5 = 3
                    car7(cf, 6) = 16
                End If


                car7(cf, 3) = 2 + m5

                If MirrorFlag = 0 Then m1 = Int((k_4(cf, 1) - 100 - m17 - m18) / m3) + 1
                If MirrorFlag = 1 Then m1 = Int((k_2(cf, 1) - 100 - m17 - m18) / m3) + 1

                ' Same side rule as above. Example: length 5000, no offsets, spacing 2000 gives
                ' Int(4900 / 2000) + 1 = 3.
                If sx_(cf, 1) <= sy_(cf, 1) Then
                    If (sx_(cf, 1) = sy_(cf, 1)) And (MirrorFlag = 1) Then GoTo dd7
                    m1 = Int((k_4(cf, 1) - 100 - m17 - m18) / m3) + 1
                Else
dd7:
                    m1 = Int((k_2(cf, 1) - 100 - m17 - m18) / m3) + 1
                End If

                ' At least 2, plus 2, so car7(cf, 7) is never below 4 and the divisor m1 - 3 is at
                ' least 1.
                If m1 <= 2 Then m1 = 2
                m1 = m1 + 2
                ' Bay width between the verticals not fixed to either end, rounded into the Short
                ' m3.
                m3 = (k_2(cf, 1) - 100 - hc(cf, 1) - m12 - m13) / (m1 - 3)
                car7(cf, 7) = m1
                ' Diagonal of a half-height by car7(cf, 4) rectangle, plus 30, rounded up to the
                ' next 10. For 800 and 300 the diagonal is 500, then 530, then 540. An exact
                ' multiple of 10 still gains 10.
                car7(cf, 8) = Math.Sqrt(((hc(cf, 1) + m14) / 2) ^ 2 + car7(cf, 4) ^ 2)
                car7(cf, 8) = car7(cf, 8) + 30
                car7(cf, 8) = Int((car7(cf, 8) / 10)) * 10 + 10
                ' Half-up rounding of length / 600, plus one, times four. For 5600: Int(9.83) = 9,
                ' then 10, then 40.
                car7(cf, 9) = Int((car7(cf, 2) / 600) + 0.5) + 1
                car7(cf, 9) = car7(cf, 9) * 4
                ' Every point is an AutoLISP list relative to x1 and y1. Drawing units are divided
                ' by vsc, x is shifted by vsh4, and Format "0" rounds each coordinate to an
                ' integer.
                ul = ul & "(command" & uk
                ul = ul & """_zoom"" ""_w"""
                ul = ul & " (list (+ x1 " & Format(vsh4 - 150 / vsc, "0") & ") (+ y1 " & Format(-150 / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) + 100) / vsc + vsh4, "0") & ") (+ y1 " & Format((hc(cf, 1) + m14 + 150) / vsc, "0") & "))" & uk

                ul = ul & """_line"""
                ' Top line at hc + m14 - _valueIi50, running from 25 + m12 to k_2 - 25 - m13.
                ul = ul & " (list (+ x1 " & Format(25 / vsc + m12 / vsc + vsh4, "0") & ") (+ y1 " & Format((hc(cf, 1) + m14 - _valueIi50) / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format((k_2(cf, 1) - 25 - m13) / vsc + vsh4, "0") & ") (+ y1 " & Format((hc(cf, 1) + m14 - _valueIi50) / vsc, "0") & ")) _c" & uk
                ' Two filled dots of radius 0.5 * vsc1 / vsc, 100 and 300 in from the right end.
                ' Each hatch uses pattern acad.Text4.Text at scale 0.1 and angle 0, picked at the
                ' centre shifted left by the radius.
                ul = ul & """_circle"""
                ul = ul & " (list (+ x1 " & Format((k_2(cf, 1) - 100 - m13) / vsc + vsh4, "0") & ") (+ y1 " & Format((hc(cf, 1) + m14 - _valueIi75) / vsc, "0") & ")) " & Format(0.5 * vsc1 / vsc, "0") & uk
                ul = ul & """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format((k_2(cf, 1) - 100 - m13) / vsc + vsh4 - 0.5 * vsc1 / vsc, "0") & ") (+ y1 " & Format((hc(cf, 1) - _valueIi75 + m14) / vsc, "0") & ")) """"" & uk
                ul = ul & """_circle"""
                ul = ul & " (list (+ x1 " & Format((k_2(cf, 1) - 300 - m13) / vsc + vsh4, "0") & ") (+ y1 " & Format((hc(cf, 1) + m14 - _valueIi75) / vsc, "0") & ")) " & Format(0.5 * vsc1 / vsc, "0") & uk
                ul = ul & """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format((k_2(cf, 1) - 300 - m13) / vsc + vsh4 - 0.5 * vsc1 / vsc, "0") & ") (+ y1 " & Format((hc(cf, 1) - _valueIi75 + m14) / vsc, "0") & ")) """"" & uk
                ' Drops the last two characters, where the final uk was appended, and closes the
                ' command form with a CRLF.
                ul = VB.Left(ul, Len(ul) - 2) & " )" & vbCrLf


                If sx_(cf, 1) <= sy_(cf, 1) Then
                    If (sx_(cf, 1) = sy_(cf, 1)) And (MirrorFlag = 1) Then GoTo dd10
                    ' When Check5 is ticked, two horizontal lines are added, 100 in from the top
                    ' and bottom.
                    If Check5.CheckState = System.Windows.Forms.CheckState.Checked Then
                        ul = ul & "(command" & uk
                        ul = ul & """_line"""
                        ul = ul & " (list (+ x1 " & Format(25 / vsc + m12 / vsc + vsh4, "0") & ") (+ y1 " & Format((hc(cf, 1) - 100 + m14) / vsc, "0") & "))"
                        ul = ul & " (list (+ x1 " & Format((k_2(cf, 1) - 25 - m13) / vsc + vsh4, "0") & ") (+ y1 " & Format((hc(cf, 1) - 100 + m14) / vsc, "0") & ")) _c" & uk
                        ul = ul & """_line"""
                        ul = ul & " (list (+ x1 " & Format(25 / vsc + m12 / vsc + vsh4, "0") & ") (+ y1 " & Format(100 / vsc, "0") & "))"
                        ul = ul & " (list (+ x1 " & Format((k_2(cf, 1) - 25 - m13) / vsc + vsh4, "0") & ") (+ y1 " & Format(100 / vsc, "0") & ")) _c" & uk
                    End If

                    m1 = car7(cf, 5)
                    ' Centres the run of verticals. For 5600 and 19 lines, (5600 - 18 * 300) / 2 =
                    ' 100, so the first line sits 100 in.
                    m3 = (car7(cf, 2) - (m1 - 1) * 300) / 2
                    l1 = 1
                    ls1 = 25 / vsc + m12 / vsc + vsh4 + m3 / vsc
' This GoTo loop draws car7(cf, 5) verticals from y 75 to hc + m14 - 75. ls1 is an Integer, so
' each 300 / vsc step is rounded before it is added.
dd18:
                    ul = ul & """_line"""
                    ul = ul & " (list (+ x1 " & Format(ls1, "0") & ") (+ y1 " & Format((hc(cf, 1) + m14 - 75) / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format(ls1, "0") & ") (+ y1 " & Format(75 / vsc, "0") & ")) _c" & uk
                    ' l2 keeps the x of the latest line, so after the loop it anchors the leader
                    ' at the last vertical.
                    l2 = ls1
                    ls1 = ls1 + (300 / vsc)
                    l1 = l1 + 1
                    If l1 <= m1 Then GoTo dd18
                    ' Leaders are drawn at line weight 0 followed by usselt3, then the weight is
                    ' restored from acad.Text2(9).Text.
                    ul = ul & "(command ""_-lweight"" ""0"" )" & uk
                    ul = ul & """_leader"""
                    ul = ul & " (list (+ x1 " & Format(l2, "0") & ") (+ y1 " & Format((hc(cf, 1) + m14) * 0.333 / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format(l2 + 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format((hc(cf, 1) + m14) * 0.333 / vsc - 4 * vsc1 / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format(l2 + 20 * vsc1 / vsc, "0") & ") (+ y1 " & Format((hc(cf, 1) + m14) * 0.333 / vsc - 4 * vsc1 / vsc, "0") & "))"
                    ul = ul & " ""_f"" ""_n"" """" """" ""_n""" & uk
                    ul = ul & usselt3 & uk

                    ul = ul & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & uk

                    ul = ul & """_text"""
                    ul = ul & " (list (+ x1 " & Format(l2 + 12 * vsc1 / vsc, "0") & ") (+ y1 " & Format((hc(cf, 1) + m14) * 0.333 / vsc - 2 * vsc1 / vsc, "0") & "))"
                    ' Text height is Val(acad.Text1.Text) * vsc1 / vsc. The label is the mark
                    ' number car7(cf, 1).
                    ul = ul & " """ & Str(Val(acad.Text1.Text) * vsc1 / vsc) & """ ""0"" """ & Format(car7(cf, 1), "0") & """" & uk


                    ul = VB.Left(ul, Len(ul) - 2) & " )" & vbCrLf

                    ' Leaving here keeps the second layout out of ul.
                    Exit Sub
                End If

' Reached when sx_ > sy_, or by jump for mirrored equal sides.
dd10:
                ss = ""

                ss = ss & "(command" & uk

                ' m1 still equals car7(cf, 7) here, so this repeats the bay width from above.
                m3 = (k_2(cf, 1) - 100 - hc(cf, 1) - m12 - m13) / (m1 - 3)
                m1 = car7(cf, 7)

                ' The first two lines are placed from the left end, half the total height apart.
                ' The last two are placed from the right end. Middle lines advance from the
                ' previous x by one bay of m3 / vsc.
                For l1 = 1 To m1
                    If l1 = 1 Then ls1 = 50 / vsc + vsh4 + m12 / vsc
                    If l1 = 2 Then ls1 = 50 / vsc + vsh4 + m12 / vsc + (hc(cf, 1) + m14) / 2 / vsc

                    If l1 = m1 - 1 Then ls1 = (k_2(cf, 1) - m13 - Val(UtilMenuItem.Text) - (hc(cf, 1) + m14) / 2) / vsc + vsh4
                    If l1 = m1 Then ls1 = (k_2(cf, 1) - Val(UtilMenuItem.Text) - m13) / vsc + vsh4


                    ss = ss & """_line"""
                    ss = ss & " (list (+ x1 " & Format(ls1, "0") & ") (+ y1 " & Format((hc(cf, 1) + m14 - 75) / vsc, "0") & "))"
                    ss = ss & " (list (+ x1 " & Format(ls1, "0") & ") (+ y1 " & Format(75 / vsc, "0") & ")) _c" & uk

                    If l1 = 2 Or l1 = m1 Then
                        ss = ss & """_line"""
                        ss = ss & " (list (+ x1 " & Format(ls1, "0") & ") (+ y1 " & Format((hc(cf, 1) + m14 - 75) / vsc, "0") & "))"
                        ss = ss & " (list (+ x1 " & Format(ls1 - (hc(cf, 1) + m14) / 2 / vsc, "0") & ") (+ y1 " & Format(75 / vsc, "0") & ")) _c" & uk

                        ss = ss & """_line"""
                        ss = ss & " (list (+ x1 " & Format(ls1, "0") & ") (+ y1 " & Format(75 / vsc, "0") & "))"
                        ss = ss & " (list (+ x1 " & Format(ls1 - (hc(cf, 1) + m14) / 2 / vsc, "0") & ") (+ y1 " & Format((hc(cf, 1) + m14 - 75) / vsc, "0") & ")) _c" & uk
                    End If
                    If l1 = 2 Or l1 = m1 Then
                        i = -1
                    Else
                        i = 1
                    End If
                    ' Rows run from 90 to hc + m14 - 90. The step is the even spacing for car7(cf,
                    ' 3) rows, less 0.1. For a height of 900 and 3 rows it is 359.9, so rows fall
                    ' at about 90, 450 and 810.
                    For m6 = 90 To hc(cf, 1) + m14 - 90 Step (hc(cf, 1) + m14 - 90 - 90) / (car7(cf, 3) - 1) - 0.1
                        ' Each row first zooms to a window across the element at that height
                        ' before the dot is drawn and hatched.
                        ss = ss & """_zoom"" ""_w"""
                        ss = ss & " (list (+ x1 " & Format(vsh4 - 150 / vsc, "0") & ") (+ y1 " & Format(m6 / vsc, "0") & "))"
                        ss = ss & " (list (+ x1 " & Format((sx_(cf, 1) - m13 + 100) / vsc + vsh4, "0") & ") (+ y1 " & Format(m6 / vsc, "0") & "))" & uk

                        ss = ss & """_circle"""
                        ' Dot centre is one radius (0.25 * vsc1 / vsc) off the line. The hatch
                        ' pick point is two radii off, on the far edge of the dot.
                        ss = ss & " (list (+ x1 " & Format(ls1 - (0.25 * vsc1 / vsc) * i, "0") & ") (+ y1 " & Format(m6 / vsc, "0") & ")) " & Format(0.25 * vsc1 / vsc, "0") & uk
                        ss = ss & """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format(ls1 - (0.25 * vsc1 / vsc) * i - (0.25 * vsc1 / vsc) * i, "0") & ") (+ y1 " & Format(m6 / vsc, "0") & ")) """"" & uk

                    Next m6
                    ls1 = ls1 + m3 / vsc
                Next l1
                ' ls1 was advanced once past the last line, so one bay is taken back to get the
                ' last line's x.
                l2 = ls1 - m3 / vsc
                ss = ss & "(command ""_-lweight"" ""0"" )" & uk
                ss = ss & """_leader"""
                ss = ss & " (list (+ x1 " & Format(l2, "0") & ") (+ y1 " & Format((hc(cf, 1) + m14) * 0.333 / vsc, "0") & "))"
                ss = ss & " (list (+ x1 " & Format(l2 + 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format((hc(cf, 1) + m14) * 0.333 / vsc - 4 * vsc1 / vsc, "0") & "))"
                ss = ss & " (list (+ x1 " & Format(l2 + 20 * vsc1 / vsc, "0") & ") (+ y1 " & Format((hc(cf, 1) + m14) * 0.333 / vsc - 4 * vsc1 / vsc, "0") & "))"
                ss = ss & " ""_f"" ""_n"" """" """" ""_n""" & uk
                ss = ss & usselt3 & uk
                ss = ss & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & uk

                ss = ss & """_text"""
                ss = ss & " (list (+ x1 " & Format(l2 + 12 * vsc1 / vsc, "0") & ") (+ y1 " & Format((hc(cf, 1) + m14) * 0.333 / vsc - 2 * vsc1 / vsc, "0") & "))"
                ss = ss & " """ & Str(Val(acad.Text1.Text) * vsc1 / vsc) & """ ""0"" """ & Format(car7(cf, 1), "0") & """" & uk

                ss = ss & "(command ""_-lweight"" ""0"" )" & uk

                ' A second leader starts a quarter of the height left of the last line at
                ' mid-height and rises 200 units.
                ss = ss & """_leader"""
                ss = ss & " (list (+ x1 " & Format(l2 - (hc(cf, 1) + m14) / 4 / vsc, "0") & ") (+ y1 " & Format((hc(cf, 1) + m14) * 0.5 / vsc, "0") & "))"
                ss = ss & " (list (+ x1 " & Format(l2 - (hc(cf, 1) + m14) / 4 / vsc + 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format(((hc(cf, 1) + m14) * 0.5 + 200) / vsc, "0") & "))"
                ss = ss & " (list (+ x1 " & Format(l2 - (hc(cf, 1) + m14) / 4 / vsc + 20 * vsc1 / vsc, "0") & ") (+ y1 " & Format(((hc(cf, 1) + m14) * 0.5 + 200) / vsc, "0") & "))"
                ss = ss & " ""_f"" ""_n"" """" """" ""_n""" & uk
                ss = ss & usselt3 & uk
                ss = ss & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & uk

                ss = ss & """_text"""
                ss = ss & " (list (+ x1 " & Format(l2 - (hc(cf, 1) + m14) / 4 / vsc + 12 * vsc1 / vsc, "0") & ") (+ y1 " & Format(((hc(cf, 1) + m14) * 0.5 + 200) / vsc + 2 * vsc1 / vsc, "0") & "))"
                ' Labels the second of the numbers reserved for this mark.
                ss = ss & " """ & Str(Val(acad.Text1.Text) * vsc1 / vsc) & """ ""0"" """ & Format(car7(cf, 1) + 1, "0") & """" & uk

                ss = ss & """_text"""
                ss = ss & " (list (+ x1 " & Format(l2 - (hc(cf, 1) + m14) / 4 / vsc + 12 * vsc1 / vsc, "0") & ") (+ y1 " & Format((((hc(cf, 1) + m14) * 0.5 + 200) / vsc) - (2 + Val(acad.Text1.Text)) * vsc1 / vsc, "0") & "))"
                ' Fixed label placed below the mark, lowered by the text height plus 2, both
                ' scaled by vsc1 / vsc.
                ss = ss & " """ & Str(Val(acad.Text1.Text) * vsc1 / vsc) & """ ""0"" ""шаг 600""" & uk


                ' Closes the command form the same way as above and appends the whole second
                ' layout to ul.
                ss = VB.Left(ss, Len(ss) - 2) & " )" & vbCrLf
                ul = ul & ss
                ss = ""

            End If

        End If

    End Sub
End Class
