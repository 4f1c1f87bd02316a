' Sums the loads listed in the MS3 grid of the polez form into forces and moments on a foundation,
' once for the base (qa_dop by qb_dop, scaled by 1000 to match the grid coordinates) and once for
' a second footprint sized by f(krgru,19) and f(krgru,20). polez_na first sets up the polez form
' for the current group krgru and blocks until s_pole is cleared. It then walks the MS3 rows,
' clips each load patch to each footprint, and turns it into a vertical force, horizontal forces
' and moments split into positive and negative parts. The results land in shared fields (fndop,
' fqadop, fmadop and their _g twins). With Check6 ticked, each contributing row and a totals row
' are also listed in MS4 and MS5, and resolved "+" and "-" extents are written back into MS1.
Partial Friend Class Fund
    Inherits System.Windows.Forms.Form
    Private Sub polez_na()
        Dim resiz As Single
        Dim resuz As Single
        Dim resux_y As Single
        Dim resuz_y As Single
        Dim resi_y As Single
        Dim resu_y As Single
        Dim resi_x As Single
        Dim resu_x As Single
        Dim resi As Single
        Dim resu As Single
        Dim resiy As Single
        Dim resuy As Single
        Dim resiz_obsh, resuz_obsh, resix_obsh, resux_obsh As Single
        Dim resiz_obsh_g, resuz_obsh_g, resix_obsh_g, resux_obsh_g As Single
        Dim mxmin_g, mymin_g, mxmin_y_g, mymin_y_g As Single
        Dim mxmin As Single
        Dim mymin As Single
        Dim mymin_y As Single
        Dim mxmin_y As Single
        Dim hrxmin, hrymin, hrymin_y, hrxmin_y As Single
        Dim resis, resis1 As Single
        Dim dfiz, dfiz_y As Single
        Dim fx, fy As Single
        Dim hrdfi, hrdfi_y As Single
        Dim fis, fis_u, fis1, fis_u1 As Single
        Dim ymax, xmax, ymax_y, xmax_y As Integer
        Dim xmin, xmin_y, resix, resix_y As Integer
        Dim i, j, k As Short
        Dim iss As Short
        Dim s As String
        Dim staty As String
        Dim postvr As String

        Dim ns As String

        ' With Check6 ticked, shrinking MS4 and MS5 to one row and back to two drops the earlier
        ' detail rows and leaves row 1 as the first row to fill.
        If polez.Check6.CheckState = CheckState.Checked Then
            polez.MS4.Rows = 1
            polez.MS4.Rows = 2
            polez.MS4.Row = 1
            polez.MS5.Rows = 1
            polez.MS5.Rows = 2
            polez.MS5.Row = 1
        End If

        ' s_pole acts as a handshake: it is set to the group name here, and the wait loop below
        ' only ends when other code run from the message loop empties it.
        s_pole = sname(krgru)
        ' One of chb1 to chb4 is ticked when f(krgru, 96) is 1 to 4; any other value leaves all
        ' four clear.
        If f(krgru, 96) = 1 Then
            polez.chb1.Checked = True
        Else
            polez.chb1.Checked = False
        End If
        If f(krgru, 96) = 2 Then
            polez.chb2.Checked = True
        Else
            polez.chb2.Checked = False
        End If
        If f(krgru, 96) = 3 Then
            polez.chb3.Checked = True
        Else
            polez.chb3.Checked = False
        End If
        If f(krgru, 96) = 4 Then
            polez.chb4.Checked = True
        Else
            polez.chb4.Checked = False
        End If
        polez.Timer1.Enabled = True


        ' DoEvents keeps the form responsive while waiting, and Exit While leaves both loops at
        ' once; nothing in this method clears s_pole, so if it is never emptied the call does not
        ' return. The inner For counts i, a Short, only to 32000, below its 32767 limit, and the
        ' While restarts it.
        While s_pole <> ""
            For i = 1 To 32000
                System.Windows.Forms.Application.DoEvents()
                If s_pole = "" Then Exit While
            Next i
        End While


        i_callris = 0


        ' Rows 1 to Rows - 2 are processed, skipping header row 0 and the last row. Column 4 holds
        ' a type code; only code "0" reaches the calculation below, and the other codes at most
        ' read coordinates.
        For iss = 1 To polez.MS3.Rows - 2
            mxmin = 0
            mymin = 0
            mymin_y = 0
            mxmin_y = 0
            hrxmin = 0
            hrymin = 0
            hrymin_y = 0
            hrxmin_y = 0
            polez.MS3.Row = iss
            polez.MS3.Col = 4
            ns = polez.MS3.Text
            Select Case ns
                Case "1"
                Case "2"
                Case "3"
                Case "4"
                Case "5"
                    polez.MS3.Col = 1
                    ymax = Val(polez.MS3.Text)
                    polez.MS3.Col = 3
                    xmax = Val(polez.MS3.Text)
                Case "6"
                    polez.MS3.Col = 1
                    ymax = Val(polez.MS3.Text)
                    polez.MS3.Col = 3
                    xmax = Val(polez.MS3.Text)
                Case "7"
                    polez.MS3.Col = 1
                    ymax = Val(polez.MS3.Text)
                    polez.MS3.Col = 3
                    xmax = Val(polez.MS3.Text)
                Case "8"
                    polez.MS3.Col = 1
                    ymax = Val(polez.MS3.Text)
                    polez.MS3.Col = 3
                    xmax = Val(polez.MS3.Text)
                Case "9"
                    polez.MS3.Col = 0
                    ymax = Val(polez.MS3.Text)
                    polez.MS3.Col = 2
                    xmax = Val(polez.MS3.Text)
                Case "10"
                    polez.MS3.Col = 0
                    ymax = Val(polez.MS3.Text)
                    polez.MS3.Col = 2
                    xmax = Val(polez.MS3.Text)
                Case "11"
                    polez.MS3.Col = 0
                    ymax = Val(polez.MS3.Text)
                    polez.MS3.Col = 2
                    xmax = Val(polez.MS3.Text)
                Case "12"
                    polez.MS3.Col = 0
                    ymax = Val(polez.MS3.Text)
                    polez.MS3.Col = 2
                    xmax = Val(polez.MS3.Text)
                ' Column 0 is the patch start and column 2 its length along side a; columns 1 and
                ' 3 hold the same for side b. A "+" or "-" in the length cell, which Val reads as
                ' 0, makes the patch run to the positive or negative edge of the base.
                Case "0"
                    polez.MS3.Col = 0
                    ymax = Val(polez.MS3.Text)
                    polez.MS3.Col = 2
                    xmax = Val(polez.MS3.Text)
                    ' "+" extends the patch from its start to the +qa_dop/2 edge: with qa_dop =
                    ' 2.4 and a start of 300, half is 1200 and the length becomes 1200 - 300 =
                    ' 900. Column 14 gives the MS1 row whose column 3 receives the resolved
                    ' length.
                    If polez.MS3.Text = "+" Then
                        xmax = qa_dop / 2 * 1000 - ymax
                        polez.MS3.Col = 14
                        polez.MS1.Row = Val(polez.MS3.Text)
                        polez.MS1.Col = 3
                        polez.MS1.Text = Format(xmax, "0")
                    End If
                    ' "-" runs from the -qa_dop/2 edge up to the entered start: with half 1200 and
                    ' start 300, the length becomes 1500 and the start -1200, and both go back to
                    ' MS1 columns 3 and 1.
                    If polez.MS3.Text = "-" Then
                        xmax = qa_dop / 2 * 1000 + ymax
                        ymax = -qa_dop * 1000 / 2
                        polez.MS3.Col = 14
                        polez.MS1.Row = Val(polez.MS3.Text)
                        polez.MS1.Col = 3
                        polez.MS1.Text = Format(xmax, "0")
                        polez.MS1.Col = 1
                        polez.MS1.Text = Format(ymax, "0")
                    End If
                    ' A start beyond the far edge gives a negative length, which is floored at 0
                    ' so the patch has no area.
                    If xmax <= 0 Then xmax = 0

                    ' Side b repeats the same resolution with qb_dop and writes to MS1 columns 4
                    ' and 2.
                    polez.MS3.Col = 1
                    ymax_y = Val(polez.MS3.Text)
                    polez.MS3.Col = 3
                    xmax_y = Val(polez.MS3.Text)
                    If polez.MS3.Text = "+" Then
                        xmax_y = qb_dop / 2 * 1000 - ymax_y
                        polez.MS3.Col = 14
                        polez.MS1.Row = Val(polez.MS3.Text)
                        polez.MS1.Col = 4
                        polez.MS1.Text = Format(xmax_y, "0")
                    End If
                    If polez.MS3.Text = "-" Then
                        xmax_y = qb_dop / 2 * 1000 + ymax_y
                        ymax_y = -qb_dop * 1000 / 2
                        polez.MS3.Col = 14
                        polez.MS1.Row = Val(polez.MS3.Text)
                        polez.MS1.Col = 4
                        polez.MS1.Text = Format(xmax_y, "0")
                        polez.MS1.Col = 2
                        polez.MS1.Text = Format(ymax_y, "0")
                    End If
                    If xmax_y <= 0 Then xmax_y = 0

                    ' Column 6 marks the row kind. "т" rows keep their raw coordinates, while
                    ' every other kind is clipped here to the base and to the second footprint.
                    polez.MS3.Col = 6
                    s = polez.MS3.Text
                    If s <> "т" Then '-------------------------------------------------------------------се расчеты для расчета по методу НИИОСП (не для свай)
                        ' Trims the part hanging past the negative edge: half 1200, start -1500
                        ' and length 1000 give a length of 1000 - 300 = 700 starting at -1200.
                        If ymax < -qa_dop / 2 * 1000 And (ymax + xmax) > -qa_dop / 2 * 1000 Then
                            xmax = xmax - (Math.Abs(ymax) - qa_dop / 2 * 1000)
                            ymax = -qa_dop * 1000 / 2
                        End If
                        If ymax_y < -qb_dop / 2 * 1000 And (ymax_y + xmax_y) > -qb_dop / 2 * 1000 Then
                            xmax_y = xmax_y - (Math.Abs(ymax_y) - qb_dop / 2 * 1000)
                            ymax_y = -qb_dop * 1000 / 2
                        End If
                        ' Trims the part past the positive edge for a patch that starts inside. A
                        ' patch lying wholly outside is not trimmed; the overlap test further down
                        ' excludes it instead.
                        If Math.Abs(ymax) <= CInt(qa_dop / 2 * 1000) And ymax + xmax > qa_dop / 2 * 1000 Then xmax = qa_dop / 2 * 1000 - ymax
                        If Math.Abs(ymax_y) <= CInt(qb_dop / 2 * 1000) And ymax_y + xmax_y > qb_dop / 2 * 1000 Then xmax_y = qb_dop / 2 * 1000 - ymax_y

                        ' Coordinates move into the second footprint's frame by subtracting
                        ' f(krgru,21) on side a and adding f(krgru,22) on side b. xmin and resix
                        ' are Integers, so the shifted start and clipped length are rounded to
                        ' whole units.
                        xmin = ymax - f(krgru, 21)
                        xmin_y = ymax_y + f(krgru, 22)

                        ' resix and resix_y start as the base-clipped lengths and are then cut to
                        ' ±f(krgru,19)/2 and ±f(krgru,20)/2 in the same two steps used for the
                        ' base.
                        resix = xmax
                        resix_y = xmax_y
                        If ymax - f(krgru, 21) < -f(krgru, 19) / 2 And ymax - f(krgru, 21) + xmax > -f(krgru, 19) / 2 Then
                            resix = xmax - Math.Abs(ymax - f(krgru, 21) + f(krgru, 19) / 2)
                            xmin = -f(krgru, 19) / 2
                        End If
                        If ymax_y + f(krgru, 22) < -f(krgru, 20) / 2 And ymax_y + f(krgru, 22) + xmax_y > -f(krgru, 20) / 2 Then
                            ' Clips the y column patch the same way as the x one.
                            resix_y = xmax_y - Math.Abs(ymax_y + f(krgru, 22) + f(krgru, 20) / 2)
                            xmin_y = -f(krgru, 20) / 2
                        End If

                        ' CInt on both sides makes this inside test compare rounded values.
                        If CInt(Math.Abs(xmin)) <= CInt(f(krgru, 19) / 2) And xmin + resix > f(krgru, 19) / 2 Then resix = f(krgru, 19) / 2 - xmin
                        If CInt(Math.Abs(xmin_y)) <= CInt(f(krgru, 20) / 2) And xmin_y + resix_y > f(krgru, 20) / 2 Then resix_y = f(krgru, 20) / 2 - xmin_y
                    End If

                    ' hrdfi and hrdfi_y are the patch centres on the base divided by 1000, the
                    ' lever arms of its vertical force; start 300 and length 900 give (300 + 450)
                    ' / 1000 = 0.75.
                    hrdfi = (ymax + xmax / 2) / 1000
                    hrdfi_y = (ymax_y + xmax_y / 2) / 1000

                    ' fis and fis_u are the same lever arms for the second footprint, unclipped
                    ' for "т" rows and taken from the clipped start and length otherwise.
                    If s = "т" Then
                        fis = (ymax - f(krgru, 21) + xmax / 2) / 1000
                        fis_u = (ymax_y + f(krgru, 22) + xmax_y / 2) / 1000
                    Else
                        fis = (xmin + resix / 2) / 1000
                        fis_u = (xmin_y + resix_y / 2) / 1000
                    End If

                    ' postvr is one flag character from column 8: its first character when column
                    ' 7 contains "qп", its fourth otherwise. A value of "1" admits the row below.
                    polez.MS3.Col = 7
                    staty = polez.MS3.Text
                    polez.MS3.Col = 8
                    If InStr(1, staty, "qп") > 0 Then
                        postvr = Mid(polez.MS3.Text, 1, 1)
                    Else
                        postvr = Mid(polez.MS3.Text, 4, 1)
                    End If

                    ' Column 5 is used as is for "т" rows. Other rows multiply it by the clipped
                    ' area with lengths divided by 1000, e.g. 20 over 0.9 by 2.0 gives 36, so the
                    ' base and the second footprint can get different totals from the same row.
                    polez.MS3.Col = 5
                    If s = "т" Then
                        fis_u1 = Val(polez.MS3.Text)
                        fis1 = Val(polez.MS3.Text)
                    Else
                        fis_u1 = Val(polez.MS3.Text) * xmax / 1000 * xmax_y / 1000
                        fis1 = Val(polez.MS3.Text) * resix / 1000 * resix_y / 1000
                    End If

                    ' Columns 9 to 12 are each split into a negative and a positive part, one of
                    ' which is normally zero. Val reads a text starting with Chr(177) as 0, so the
                    ' zero case runs first, and the last test then sets the two parts to plus and
                    ' minus the number after that character, e.g. 5 and -5.
                    polez.MS3.Col = 9
                    If Val(polez.MS3.Text) < 0 Then
                        resiz = Val(polez.MS3.Text)
                        resuz = 0
                    End If
                    If Val(polez.MS3.Text) > 0 Then
                        resuz = Val(polez.MS3.Text)
                        resiz = 0
                    End If
                    If Val(polez.MS3.Text) = 0 Then
                        resuz = 0
                        resiz = 0
                    End If
                    If Strings.Left(polez.MS3.Text, 1) = Chr(177) Then
                        resuz = Val(Strings.Right(polez.MS3.Text, Len(polez.MS3.Text) - 1))
                        resiz = -Val(Strings.Right(polez.MS3.Text, Len(polez.MS3.Text) - 1))
                    End If

                    ' Column 10 splits into resux_y (negative) and resuz_y (positive).
                    polez.MS3.Col = 10
                    If Val(polez.MS3.Text) < 0 Then
                        resux_y = Val(polez.MS3.Text)
                        resuz_y = 0
                    End If
                    If Val(polez.MS3.Text) > 0 Then
                        resuz_y = Val(polez.MS3.Text)
                        resux_y = 0
                    End If
                    If Val(polez.MS3.Text) = 0 Then
                        resuz_y = 0
                        resux_y = 0
                    End If
                    If Strings.Left(polez.MS3.Text, 1) = Chr(177) Then
                        resuz_y = Val(Strings.Right(polez.MS3.Text, Len(polez.MS3.Text) - 1))
                        resux_y = -Val(Strings.Right(polez.MS3.Text, Len(polez.MS3.Text) - 1))
                    End If

                    ' Column 11 splits into resi_y and resu_y, the horizontal values that feed the
                    ' side-a shear sums.
                    polez.MS3.Col = 11
                    If Val(polez.MS3.Text) < 0 Then
                        resi_y = Val(polez.MS3.Text)
                        resu_y = 0
                    End If
                    If Val(polez.MS3.Text) > 0 Then
                        resu_y = Val(polez.MS3.Text)
                        resi_y = 0
                    End If
                    If Val(polez.MS3.Text) = 0 Then
                        resu_y = 0
                        resi_y = 0
                    End If
                    If Strings.Left(polez.MS3.Text, 1) = Chr(177) Then
                        resu_y = Val(Strings.Right(polez.MS3.Text, Len(polez.MS3.Text) - 1))
                        resi_y = -Val(Strings.Right(polez.MS3.Text, Len(polez.MS3.Text) - 1))
                    End If

                    ' Column 12 splits into resi_x and resu_x, which feed the side-b shear sums.
                    polez.MS3.Col = 12
                    If Val(polez.MS3.Text) < 0 Then
                        resi_x = Val(polez.MS3.Text)
                        resu_x = 0
                    End If
                    If Val(polez.MS3.Text) > 0 Then
                        resu_x = Val(polez.MS3.Text)
                        resi_x = 0
                    End If
                    If Val(polez.MS3.Text) = 0 Then
                        resu_x = 0
                        resi_x = 0
                    End If
                    If Strings.Left(polez.MS3.Text, 1) = Chr(177) Then
                        resu_x = Val(Strings.Right(polez.MS3.Text, Len(polez.MS3.Text) - 1))
                        resi_x = -Val(Strings.Right(polez.MS3.Text, Len(polez.MS3.Text) - 1))
                    End If

                    ' j and k record whether this row reached the base sums and the footprint
                    ' sums, which decides whether it gets a detail line in MS4 and MS5.
                    j = 0
                    k = 0
                    ' A row is taken when postvr is "1", f(krgru,34) is positive, or the kind is
                    ' "постоянная" or "грунт"; any other row only has its number recorded in
                    ' s_pol_uchet.
                    If postvr = "1" Or f(krgru, 34) > 0 Or staty = "постоянная" Or staty = "грунт" Then
                        ' Overlap test on both sides: the start lies strictly inside the
                        ' half-width, or it lies at or before the negative edge with the end past
                        ' it.
                        If (CInt(qa_dop / 2 * 1000) > Math.Abs(ymax) Or CInt(-qa_dop / 2 * 1000) >= ymax And CInt(-qa_dop / 2 * 1000) < ymax + xmax) And (CInt(qb_dop / 2 * 1000) > Math.Abs(ymax_y) Or CInt(-qb_dop / 2 * 1000) >= ymax_y And CInt(-qb_dop / 2 * 1000) < ymax_y + xmax_y) Then

                            ' fndop is a shared field that is added to here and never reset,
                            ' whereas the _obsh sums are locals that start at zero on each call.
                            ' Negative and positive parts are kept apart.
                            fndop = fndop + fis_u1
                            resiz_obsh = resiz_obsh + resu_y
                            resuz_obsh = resuz_obsh + resi_y
                            resix_obsh = resix_obsh + resu_x
                            resux_obsh = resux_obsh + resi_x

                            polez.MS3.Col = 13
                            ' resis is the height of the horizontal force above the base: column
                            ' 13 minus qh_dop. Below the base it becomes 0, so the force still
                            ' adds to the shear sums but gives no moment. ipovtpol1 is set on the
                            ' first such row whether or not a force is present, so the message
                            ' shows at most once while that flag stays 1.
                            resis = Val(polez.MS3.Text) - qh_dop
                            If resis < 0 Then
                                If (resu_y <> 0 Or resi_y <> 0 Or resu_x <> 0 Or resi_x <> 0) And ipovtpol1 = 0 Then
                                    MsgBox("Заданная относительная отметка верха приложения горизонтальной силы на уступах фундамента ниже подошвы фундамента ! Сила в расчете не учитывается. ", MsgBoxStyle.Critical, "Марка фундамента " & sname(krgru))
                                End If
                                ipovtpol1 = 1
                                resis = 0
                            End If

                            ' dfiz is the vertical force times its lever arm, e.g. 36 at 0.75
                            ' gives 27.
                            dfiz = fis_u1 * hrdfi
                            dfiz_y = fis_u1 * hrdfi_y

                            ' Moments are kept as positive and negative parts: the column 9 value
                            ' plus the horizontal moment go in, and dfiz joins the part matching
                            ' its sign. resi and resu total those parts, so loads on opposite
                            ' sides of the centre do not cancel until the final sum.
                            mxmin = resuz + resu_y * resis
                            If dfiz > 0 Then
                                mxmin = mxmin + dfiz
                            End If
                            mymin = resiz + resi_y * resis
                            If dfiz < 0 Then
                                mymin = mymin + dfiz
                            End If

                            resi = resi + mxmin
                            resu = resu + mymin

                            ' Side b repeats this with column 10, column 12 and dfiz_y, summing
                            ' into resiy for the positive part and resuy for the negative part.
                            mymin_y = resuz_y + resu_x * resis
                            If dfiz_y > 0 Then
                                mymin_y = mymin_y + dfiz_y
                            End If
                            mxmin_y = resux_y + resi_x * resis
                            If dfiz_y < 0 Then
                                mxmin_y = mxmin_y + dfiz_y
                            End If
                            resiy = resiy + mymin_y
                            resuy = resuy + mxmin_y

                            j = 1

                        End If


                        ' The same overlap test is applied to the second footprint in its shifted
                        ' frame, using the shifted start rather than the clipped one.
                        If (CInt(f(krgru, 19) / 2) > CInt(Math.Abs(ymax - f(krgru, 21))) Or -f(krgru, 19) / 2 >= ymax - f(krgru, 21) And -f(krgru, 19) / 2 < ymax - f(krgru, 21) + xmax) And (CInt(f(krgru, 20) / 2) > CInt(Math.Abs(ymax_y + f(krgru, 22))) Or -f(krgru, 20) / 2 >= ymax_y + f(krgru, 22) And -f(krgru, 20) / 2 < ymax_y + f(krgru, 22) + xmax_y) Then

                            fndop_g = fndop_g + fis1
                            fx = fis1 * fis
                            fy = fis1 * fis_u

                            resiz_obsh_g = resiz_obsh_g + resu_y
                            resuz_obsh_g = resuz_obsh_g + resi_y
                            resix_obsh_g = resix_obsh_g + resu_x
                            resux_obsh_g = resux_obsh_g + resi_x

                            polez.MS3.Col = 13
                            ' resis1 is column 13 minus a level of f(krgru,38) - f(krgru,3) + 0.3,
                            ' or, when f(krgru,30) is 2, the same level with the sum of
                            ' sgem(krgru,1), (2) and (5) divided by 1000 in place of 0.3. A
                            ' negative result becomes 0 and sets ipovtpol2, with no message.
                            If f(krgru, 30) <> 2 Then resis1 = Val(polez.MS3.Text) - (f(krgru, 38) - f(krgru, 3) + 0.3)
                            If f(krgru, 30) = 2 Then resis1 = Val(polez.MS3.Text) - (f(krgru, 38) - f(krgru, 3) + (Val(sgem(krgru, 1)) + Val(sgem(krgru, 2)) + Val(sgem(krgru, 5))) / 1000)
                            If resis1 < 0 Then
                                resis1 = 0
                                ipovtpol2 = 1
                            End If

                            ' hrxmin and hrymin follow the same positive and negative split, with
                            ' fx, the footprint force times its lever arm; mxmin_g and mymin_g
                            ' total them.
                            hrxmin = resuz + resu_y * resis1
                            hrymin = resiz + resi_y * resis1

                            If fx > 0 Then
                                hrxmin = hrxmin + fx
                            End If
                            If fx < 0 Then
                                hrymin = hrymin + fx
                            End If

                            mxmin_g = mxmin_g + hrxmin
                            mymin_g = mymin_g + hrymin

                            ' On side b, hrymin_y takes the positive part and hrxmin_y the
                            ' negative part, summed into mxmin_y_g and mymin_y_g.
                            hrymin_y = resuz_y + resu_x * resis1
                            hrxmin_y = resux_y + resi_x * resis1

                            If fy > 0 Then
                                hrymin_y = hrymin_y + fy
                            End If
                            If fy < 0 Then
                                hrxmin_y = hrxmin_y + fy
                            End If

                            mxmin_y_g = mxmin_y_g + hrymin_y
                            mymin_y_g = mymin_y_g + hrxmin_y

                            k = 1
                        End If


                        ' Detail lines go into the current MS4 row, which is always the blank last
                        ' row; adding a row and moving down keeps that true. Column 0 repeats the
                        ' MS1 row reference from MS3 column 14.
                        If polez.Check6.CheckState = CheckState.Checked And j = 1 Then
                            polez.MS4.Col = 0
                            polez.MS3.Col = 14
                            polez.MS4.Text = polez.MS3.Text
                            polez.MS4.Col = 1
                            polez.MS4.Text = Format(fis_u1, "0.0##")
                            polez.MS4.Col = 2
                            polez.MS4.Text = Format(mxmin, "0.0##")
                            polez.MS4.Col = 3
                            polez.MS4.Text = Format(mymin, "0.0##")
                            polez.MS4.Col = 4
                            polez.MS4.Text = Format(mymin_y, "0.0##")
                            polez.MS4.Col = 5
                            polez.MS4.Text = Format(mxmin_y, "0.0##")
                            polez.MS4.Col = 6
                            polez.MS4.Text = Format(resu_y, "0.0##")
                            polez.MS4.Col = 7
                            polez.MS4.Text = Format(resi_y, "0.0##")
                            polez.MS4.Col = 8
                            polez.MS4.Text = Format(resu_x, "0.0##")
                            polez.MS4.Col = 9
                            polez.MS4.Text = Format(resi_x, "0.0##")
                            polez.MS4.Rows = polez.MS4.Rows + 1
                            polez.MS4.Row = polez.MS4.Row + 1
                        End If

                        ' MS5 gets the same layout for the second footprint.
                        If polez.Check6.CheckState = CheckState.Checked And k = 1 Then
                            polez.MS5.Col = 0
                            polez.MS3.Col = 14
                            polez.MS5.Text = polez.MS3.Text
                            polez.MS5.Col = 1
                            polez.MS5.Text = Format(fis1, "0.0##")
                            polez.MS5.Col = 2
                            polez.MS5.Text = Format(hrxmin, "0.0##")
                            polez.MS5.Col = 3
                            polez.MS5.Text = Format(hrymin, "0.0##")
                            polez.MS5.Col = 4
                            polez.MS5.Text = Format(hrymin_y, "0.0##")
                            polez.MS5.Col = 5
                            polez.MS5.Text = Format(hrxmin_y, "0.0##")
                            polez.MS5.Col = 6
                            polez.MS5.Text = Format(resu_y, "0.0##")
                            polez.MS5.Col = 7
                            polez.MS5.Text = Format(resi_y, "0.0##")
                            polez.MS5.Col = 8
                            polez.MS5.Text = Format(resu_x, "0.0##")
                            polez.MS5.Col = 9
                            polez.MS5.Text = Format(resi_x, "0.0##")
                            polez.MS5.Rows = polez.MS5.Rows + 1
                            polez.MS5.Row = polez.MS5.Row + 1
                        End If


                    Else
                        ' s_pol_uchet starts with " № " and the row number only when it is empty
                        ' and the kind is "полезная"; otherwise a comma and the number are
                        ' appended, so rows 3 and 5 give " № 3,5". It is shared and not cleared
                        ' here.
                        If staty = "полезная" And s_pol_uchet = "" Then
                            s_pol_uchet = s_pol_uchet & " № " & Format(iss, "0")
                        Else
                            s_pol_uchet = s_pol_uchet & "," & Format(iss, "0")
                        End If
                    End If
            End Select
        Next iss

        ' With CheckedMenuItem checked the totals keep their sign, so opposite parts cancel;
        ' otherwise only the magnitude is kept. Positive parts of 27 and negative parts of -40
        ' give fmadop -13 when checked and 13 otherwise.
        If CheckedMenuItem.Checked = True Then
            fqadop = resuz_obsh + resiz_obsh
            fqbdop = resux_obsh + resix_obsh
            fmadop = resu + resi
            fmbdop = resuy + resiy
        Else
            fqadop = Math.Abs(resuz_obsh + resiz_obsh)
            fqbdop = Math.Abs(resux_obsh + resix_obsh)
            fmadop = Math.Abs(resu + resi)
            fmbdop = Math.Abs(resuy + resiy)
        End If

        ' Two rows are added so that a blank line separates the detail rows from the ИТОГО row,
        ' which becomes the new last row. Its fndop also includes whatever that shared field held
        ' before the call.
        If polez.Check6.CheckState = CheckState.Checked Then
            polez.MS4.Rows = polez.MS4.Rows + 1
            polez.MS4.Rows = polez.MS4.Rows + 1
            polez.MS4.Row = polez.MS4.Rows - 1
            polez.MS4.Col = 0
            polez.MS4.Text = "ИТОГО:"
            polez.MS4.Col = 1
            polez.MS4.Text = Format(fndop, "0.0##")
            polez.MS4.Col = 2
            polez.MS4.Text = Format(resi, "0.0##")
            polez.MS4.Col = 3
            polez.MS4.Text = Format(resu, "0.0##")
            polez.MS4.Col = 4
            polez.MS4.Text = Format(resiy, "0.0##")
            polez.MS4.Col = 5
            polez.MS4.Text = Format(resuy, "0.0##")
            polez.MS4.Col = 6
            polez.MS4.Text = Format(resiz_obsh, "0.0##")
            polez.MS4.Col = 7
            polez.MS4.Text = Format(resuz_obsh, "0.0##")
            polez.MS4.Col = 8
            polez.MS4.Text = Format(resix_obsh, "0.0##")
            polez.MS4.Col = 9
            polez.MS4.Text = Format(resux_obsh, "0.0##")
        End If

        ' The footprint totals follow the same sign rule.
        If CheckedMenuItem.Checked = True Then
            fqadop_g = resuz_obsh_g + resiz_obsh_g
            fqbdop_g = resux_obsh_g + resix_obsh_g
            fmadop_g = mymin_g + mxmin_g
            fmbdop_g = mymin_y_g + mxmin_y_g
        Else
            fqadop_g = Math.Abs(resuz_obsh_g + resiz_obsh_g)
            fqbdop_g = Math.Abs(resux_obsh_g + resix_obsh_g)
            fmadop_g = Math.Abs(mymin_g + mxmin_g)
            fmbdop_g = Math.Abs(mymin_y_g + mxmin_y_g)
        End If

        ' MS5 gets its totals row in the same way, listing the footprint sums.
        If polez.Check6.CheckState = CheckState.Checked Then
            polez.MS5.Rows = polez.MS5.Rows + 1
            polez.MS5.Rows = polez.MS5.Rows + 1
            polez.MS5.Row = polez.MS5.Rows - 1
            polez.MS5.Col = 0
            polez.MS5.Text = "ИТОГО:"
            polez.MS5.Col = 1
            polez.MS5.Text = Format(fndop_g, "0.0##")
            polez.MS5.Col = 2
            polez.MS5.Text = Format(mxmin_g, "0.0##")
            polez.MS5.Col = 3
            polez.MS5.Text = Format(mymin_g, "0.0##")
            polez.MS5.Col = 4
            polez.MS5.Text = Format(mxmin_y_g, "0.0##")
            polez.MS5.Col = 5
            polez.MS5.Text = Format(mymin_y_g, "0.0##")
            polez.MS5.Col = 6
            polez.MS5.Text = Format(resiz_obsh_g, "0.0##")
            polez.MS5.Col = 7
            polez.MS5.Text = Format(resuz_obsh_g, "0.0##")
            polez.MS5.Col = 8
            polez.MS5.Text = Format(resix_obsh_g, "0.0##")
            polez.MS5.Col = 9
            polez.MS5.Text = Format(resux_obsh_g, "0.0##")
        End If
    End Sub

End Class
