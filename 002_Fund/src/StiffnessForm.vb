' Builds a tab-separated stiffness table for groups of adjacent rows that share a name in sname,
' writes it to жесткости.txt in stempdir_, and opens that file through the shell. Command1_Click
' does all the work. An optional Check4 pre-pass derives a common value er. One pass over rows 1
' to kk then picks one row per group and quantity, takes magnitudes, can look up the group's
' crossing axes in the grid forms, and prints a line. The check-box and option handlers keep
' Check1 and Check4 apart, and they act only once Load has set IsInitializing. Command3 fills
' Text1 from column 5 of f, and closing only hides the form unless Fund's report box reads "exit".
Imports System.Math
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class jest
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set only in Load and never cleared here, so each handler guarded by it ignores changes
    ''' raised before the form has loaded.
    ''' </summary>
    Dim IsInitializing As Boolean = False

    ''' <summary>
    ''' Keeps Check1 and Check4 from both being checked. Checking Check1 clears Check4 and greys out
    ''' Text1 and its label, because only the Check4 path reads the typed value. Unchecking
    ''' re-enables them.
    ''' </summary>
    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
        If IsInitializing Then
            If Check1.CheckState = 1 Then
                Check4.CheckState = 0
                Text1.Enabled = False
                Label1.Enabled = False
            Else
                Text1.Enabled = True
                Label1.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checking Check4 enables the Text1 entry it reads, clears Check1 and selects Option3 and
    ''' Option5. Both branches leave Text1 enabled.
    ''' </summary>
    Private Sub Check4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check4.CheckStateChanged
        If IsInitializing Then
            If Check4.CheckState = 1 Then
                Text1.Enabled = True
                Label1.Enabled = True
                Check1.CheckState = 0
                Option3.Checked = True
                Option5.Checked = True
            Else
                Text1.Enabled = True
                Label1.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Control moves by labels. 67541 and 6754 restart the Check4 pre-pass: 6754 keeps the current
    ''' vneo, while 67541 re-reads it from Text1. 83 finishes a group, 3225 resets per-group state,
    ''' 8585 closes and opens the file, and 76 restores Text1 and exits.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

        ' These and qq, qx, qy, qmx, qmy are Integer, so each stiffness is rounded to a whole
        ' number on assignment (15.54 becomes 16). A result outside the Integer range, or not a
        ' number, raises an error that is handled at label 3.
        Dim llx, etaxt, nmax, etaxpr, nmaxpr As Integer
        Dim qq, qx, qy, qmx, qmy As Integer
        Dim xmin, xmax, ymin, ymax, xos, yos As Integer
        Dim p, lx, lsx, ly, lsy, hx As Single
        Dim cx, cy, cx1, cy1 As Single
        Dim vneo, zagr, zagrpr, sk As Single
        Dim er, fv1, fv2, z2 As Single
        Dim lx0, ly0, lly, jx, fpr, pr As Single
        Dim etaxtek, nmaxtek, vneo0, vneo1 As Single

        Dim L As Short
        Dim i As Short
        Dim j As Short

        ' Holds the answer from the prompt at label 83. While it is 0 the Check4 search may keep
        ' raising vneo; once it is nonzero, zagr is clamped up to the typed value instead.
        Dim flage As Short = 0

        Dim difer As Short

        Dim str0 As String
        Dim sdi As String
        Dim savedText As String
        Dim osi1 As String
        Dim osi2 As String

        Dim zn_na_eos As String
        Dim zn_na_Puas As String
        Dim obtzuzr As String

        Dim flag As Boolean

        Dim startInfo As ProcessStartInfo

        er = 0

        ' The first comma, if any, becomes a dot so that Val reads the decimal either way; for
        ' example "12,5" gives 12.5. Label 76 writes this form back into Text1.
        savedText = Text1.Text
        difer = InStr(1, savedText, ",", CompareMethod.Text)
        If difer > 0 Then
            savedText = Strings.Left(savedText, difer - 1) & "." & Strings.Right(savedText, Len(savedText) - difer)
        End If

        ' Option6 makes every row its own group: the grouping walk below is skipped and one line
        ' is written per row.
        If Option6.Checked = True Then
            flag = True
        Else
            flag = False
        End If

67541:
        ' Check4 pre-pass: finds the group whose representative row gives the smallest z2 and
        ' derives er from it. Each group's zagr is later solved so that f(L,31)*zagr/(zagr+f(L,5))
        ' equals er.
        If Check4.CheckState = 1 Then
            sdi = Text1.Text
            difer = InStr(1, sdi, ",", CompareMethod.Text)
            If difer > 0 Then
                sdi = Strings.Left(sdi, difer - 1) & "." & Strings.Right(sdi, Len(sdi) - difer)
            End If
            ' vneo starts as the typed value. The search at label 83 raises it by 1 and jumps back
            ' to 6754, which recomputes er without re-reading Text1.
            vneo = Val(sdi)
6754:
            str0 = ""
            z2 = 0
            fv1 = 0
            ' Walks groups of adjacent rows with equal sname. Rows of one name must be
            ' consecutive, or that name forms more than one group. Within a group, the row with
            ' the largest f(L,5) supplies fv2 and z2.
            For L = 1 To kk
                If str0 = "" Then
                    z2 = f(L, 31)
                    str0 = sname(L)
                    fv2 = f(L, 5)
                End If
                ' A group of one row (kk is 1, or this is the last row) needs no walk.
                If kk = 1 Or L = kk Then
                Else
                    L = L + 1
                    ' L is moved inside the For loop and ends on the group's last row, so Next
                    ' starts the following group.
                    Do
32466:
                        If str0 = sname(L) Then
                            If f(L, 5) > fv2 Then
                                z2 = f(L, 31)
                                fv2 = f(L, 5)
                            End If
                        Else
                            ' Steps back so the exit test below sees the differing row and stops
                            ' with L on the group's last row.
                            L = L - 1
                        End If
                        If L + 1 <= kk Then
                            If str0 = sname(L + 1) Then
                                L = L + 1
                            Else
                                Exit Do
                            End If
                        Else
                            Exit Do
                        End If
                    Loop
                End If
8377:
                ' And binds tighter than Or, so this reads z2 < fv1 Or (fv1 = 0 And z2 > 0): the
                ' first positive z2 is taken, then any smaller one.
                If z2 < fv1 Or fv1 = 0 And z2 > 0 Then
                    fv1 = z2
                    ' er is z2 scaled by vneo/(vneo+fv2); vneo 10, fv2 40 and z2 5 give er =
                    ' 10/50*5 = 1. p keeps fv2 because fv2 is reused as scratch in the main pass.
                    er = vneo / (vneo + fv2) * z2
                    p = fv2
                End If
                str0 = ""
            Next L
            ' er stays 0 when no group has a positive z2 or when vneo is 0. In that case nothing
            ' is written and Text1 keeps what was typed.
            If er = 0 Then
                MsgBox("Все осадки имеют нулевое значение.", 48, "Осадки")
                Exit Sub
            End If
        End If
        ' A failing delete, such as for a missing file, resumes at the next line through label 1.
        On Error GoTo 1
        Kill(stempdir_ & "жесткости.txt")
        ' Opening failures go to label 2, which reports the failure and leaves without writing.
        On Error GoTo 2
        FileOpen(1, stempdir_ & "жесткости.txt", OpenMode.Output)

        ' From here on, any error, including the Integer overflow noted above, reports a write
        ' failure at label 3, which closes file 1.
        On Error GoTo 3
        str0 = ""
        llx = 0
        etaxt = 0
        nmax = 0
        etaxpr = 0
        nmaxpr = 0
        zagrpr = 0
        sk = 0
        lx0 = 0
        ly0 = 0
        lly = 0
        jx = 0
        fpr = 0
        pr = 0
        etaxtek = 0
        nmaxtek = 0
        vneo0 = 0

        ' Here Option3 only switches the header text from N to Nmax; it also gates the grid
        ' override in axis mode.
        If Option3.Checked Then
            zn_na_eos = "Nmax,т"
            zn_na_Puas = "Nmax/S, т/м"
            obtzuzr = "(Nmax+V)/S, т/м"
        Else
            zn_na_eos = "N,т"
            zn_na_Puas = "N/S, т/м"
            obtzuzr = "(N+V)/S, т/м"
        End If
        ' Check3 adds the Ta, Tb, Ma and Mb stiffness columns. The next test picks the layout.
        ' With neither Check1 nor Check4 checked, or with Check5 checked, the added load is folded
        ' into the N column; otherwise it gets its own V column. Option4, Option7 and Option8 put
        ' the mark, the two axes, or both at the front.
        If Check3.CheckState = 1 Then
            If (Check1.CheckState = 0 And Check4.CheckState = 0) Or Check5.CheckState = 1 Then
                If Option4.Checked Then
                    PrintLine(1, "Марка" & Chr(9) & zn_na_eos & Chr(9) & "S, мм" & Chr(9) & zn_na_Puas & Chr(9) & "Ta, т" & Chr(9) & "dа, мм" & Chr(9) & "Ta/da, т/м" & Chr(9) & "Tb, т" & Chr(9) & "db, мм" & Chr(9) & "Tb/db, т/м" & Chr(9) & "Мa, тм" & Chr(9) & "угол(рад)" & Chr(9) & "тм/рад" & Chr(9) & "Мb, тм" & Chr(9) & "угол(рад)" & Chr(9) & "тм/рад")
                End If
                If Option7.Checked Then
                    PrintLine(1, "Ось 1" & Chr(9) & "Ось 2" & Chr(9) & zn_na_eos & Chr(9) & "S, мм" & Chr(9) & zn_na_Puas & Chr(9) & "Ta, т" & Chr(9) & "dа, мм" & Chr(9) & "Ta/da, т/м" & Chr(9) & "Tb, т" & Chr(9) & "db, мм" & Chr(9) & "Tb/db, т/м" & Chr(9) & "Мa, тм" & Chr(9) & "угол(рад)" & Chr(9) & "тм/рад" & Chr(9) & "Мb, тм" & Chr(9) & "угол(рад)" & Chr(9) & "тм/рад")
                End If
                If Option8.Checked Then
                    PrintLine(1, "Марка" & Chr(9) & "Ось 1" & Chr(9) & "Ось 2" & Chr(9) & zn_na_eos & Chr(9) & "S, мм" & Chr(9) & zn_na_Puas & Chr(9) & "Ta, т" & Chr(9) & "dа, мм" & Chr(9) & "Ta/da, т/м" & Chr(9) & "Tb, т" & Chr(9) & "db, мм" & Chr(9) & "Tb/db, т/м" & Chr(9) & "Мa, тм" & Chr(9) & "угол(рад)" & Chr(9) & "тм/рад" & Chr(9) & "Мb, тм" & Chr(9) & "угол(рад)" & Chr(9) & "тм/рад")
                End If
            Else
                If Option4.Checked Then
                    PrintLine(1, "Марка" & Chr(9) & "V,т" & Chr(9) & zn_na_eos & Chr(9) & "S, мм" & Chr(9) & obtzuzr & Chr(9) & "Ta, т" & Chr(9) & "dа, мм" & Chr(9) & "Ta/da, т/м" & Chr(9) & "Tb, т" & Chr(9) & "db, мм" & Chr(9) & "Tb/db, т/м" & Chr(9) & "Мa, тм" & Chr(9) & "угол(рад)" & Chr(9) & "тм/рад" & Chr(9) & "Мb, тм" & Chr(9) & "угол(рад)" & Chr(9) & "тм/рад")
                End If
                If Option7.Checked Then
                    PrintLine(1, "Ось 1" & Chr(9) & "Ось 2" & Chr(9) & "V,т" & Chr(9) & zn_na_eos & Chr(9) & "S, мм" & Chr(9) & obtzuzr & Chr(9) & "Ta, т" & Chr(9) & "dа, мм" & Chr(9) & "Ta/da, т/м" & Chr(9) & "Tb, т" & Chr(9) & "db, мм" & Chr(9) & "Tb/db, т/м" & Chr(9) & "Мa, тм" & Chr(9) & "угол(рад)" & Chr(9) & "тм/рад" & Chr(9) & "Мb, тм" & Chr(9) & "угол(рад)" & Chr(9) & "тм/рад")
                End If
                If Option8.Checked Then
                    PrintLine(1, "Марка" & Chr(9) & "Ось 1" & Chr(9) & "Ось 2" & Chr(9) & "V,т" & Chr(9) & zn_na_eos & Chr(9) & "S, мм" & Chr(9) & obtzuzr & Chr(9) & "Ta, т" & Chr(9) & "dа, мм" & Chr(9) & "Ta/da, т/м" & Chr(9) & "Tb, т" & Chr(9) & "db, мм" & Chr(9) & "Tb/db, т/м" & Chr(9) & "Мa, тм" & Chr(9) & "угол(рад)" & Chr(9) & "тм/рад" & Chr(9) & "Мb, тм" & Chr(9) & "угол(рад)" & Chr(9) & "тм/рад")
                End If
            End If
        Else
            ' Without Check3, only the axial columns are written, in the same layouts.
            If (Check1.CheckState = 0 And Check4.CheckState = 0) Or Check5.CheckState = 1 Then
                If Option4.Checked Then
                    PrintLine(1, "Марка" & Chr(9) & zn_na_eos & Chr(9) & "S, мм" & Chr(9) & zn_na_Puas)
                End If
                If Option7.Checked Then
                    PrintLine(1, "Ось 1" & Chr(9) & "Ось 2" & Chr(9) & zn_na_eos & Chr(9) & "S, мм" & Chr(9) & zn_na_Puas)
                End If
                If Option8.Checked Then
                    PrintLine(1, "Марка" & Chr(9) & "Ось 1" & Chr(9) & "Ось 2" & Chr(9) & zn_na_eos & Chr(9) & "S, мм" & Chr(9) & zn_na_Puas)
                End If
            Else
                If Option4.Checked Then
                    PrintLine(1, "Марка" & Chr(9) & "V,т" & Chr(9) & zn_na_eos & Chr(9) & "S, мм" & Chr(9) & obtzuzr)
                End If
                If Option7.Checked Then
                    PrintLine(1, "Ось 1" & Chr(9) & "Ось 2" & Chr(9) & "V,т" & Chr(9) & zn_na_eos & Chr(9) & "S, мм" & Chr(9) & obtzuzr)
                End If
                If Option8.Checked Then
                    PrintLine(1, "Марка" & Chr(9) & "Ось 1" & Chr(9) & "Ось 2" & Chr(9) & "V,т" & Chr(9) & zn_na_eos & Chr(9) & "S, мм" & Chr(9) & obtzuzr)
                End If
            End If
        End If

        ' Main pass: the row that starts a group (str0 empty) seeds every value, and the walk
        ' below compares the group's other rows against it.
        For L = 1 To kk
            If str0 = "" Then
                str0 = sname(L)
                ' Without Check4, vneo is reset for each group; with Check4 it keeps the value
                ' found by the pre-pass search.
                If Check4.CheckState = 0 Then
                    vneo = 0
                End If
                ' Check1 takes the added load from the row itself; f(L,14) 2, f(L,13) 3 and
                ' f(L,16) 1.5 give 2*3*1.5*2 = 18.
                If Check1.CheckState = 1 Then
                    vneo = f(L, 14) * f(L, 13) * f(L, 16) * 2
                End If
                ' Axial stiffness needs positive f(L,31) and f(L,5) and a zero f(L,35); otherwise
                ' it is 0, which the selection rules treat as absent. It is (load + f(L,5)) /
                ' f(L,31) * 1000, e.g. (0 + 50) / 10 * 1000 = 5000.
                If f(L, 31) > 0 And f(L, 35) = 0 And f(L, 5) > 0 Then
                    If Check4.CheckState = 0 Then
                        llx = (vneo + f(L, 5)) / f(L, 31) * 1000
                    End If
                    If Check4.CheckState = 1 Then
                        ' zagr = f5/(f31/er − 1) makes f31*zagr/(zagr+f5) equal er. With er 1, f31
                        ' 5 and f5 40, zagr is 10, and 5*10/50 = 1.
                        zagr = f(L, 5) / (f(L, 31) / er - 1)
                        ' After the user answers the prompt at label 83 (flage nonzero), zagr is
                        ' never below the typed value.
                        If flage <> 0 And zagr < Val(sdi) Then
                            zagr = Val(sdi)
                        End If
                        llx = (zagr + f(L, 5)) / f(L, 31) * 1000
                    End If
                Else
                    llx = 0
                End If

                ' lsx/lx is the tangent of the angle whose sine is f(L,32), so Atan returns that
                ' angle; f(L,32) must stay below 1 for the square root. With f32 0.6 and f14 2:
                ' lsx is 1.2, lx is 1.6 and the angle is 0.6435 rad, so f(L,6) 10 gives 10/0.6435,
                ' stored as 16.
                If f(L, 32) > 0 And f(L, 35) = 0 Then
                    lsx = f(L, 32) * f(L, 14)
                    lx = Sqrt(f(L, 14) ^ 2 - lsx ^ 2)
                    etaxt = f(L, 6) / Atan(lsx / lx)
                Else
                    etaxt = 0
                End If
                ' Same as the block above for the other direction, using f(L,33), f(L,13) and
                ' f(L,7).
                If f(L, 33) > 0 And f(L, 35) = 0 Then
                    lsy = f(L, 33) * f(L, 13)
                    ly = Sqrt(f(L, 13) ^ 2 - lsy ^ 2)
                    nmax = f(L, 7) / Atan(lsy / ly)
                Else
                    nmax = 0
                End If
                ' Reuses lsx and lx from the block above, which are set under the same condition.
                ' Writing θ for that angle, hx*Cos(α+θ), with α the angle to the point (f14/2,
                ' f3), equals f14/2·cosθ − f3·sinθ. So cx = f14/2·(1−cosθ) + f3·sinθ. With f14 2,
                ' f3 1 and sine 0.6, cx = 0.2 + 0.6 = 0.8, printed as 800, and f(L,8) 4 gives 5.
                If f(L, 32) > 0 And f(L, 35) = 0 Then
                    hx = Sqrt((f(L, 14) / 2) ^ 2 + f(L, 3) ^ 2)
                    fv2 = Atan(f(L, 3) / f(L, 14) * 2)
                    fv2 = fv2 + Atan(lsx / lx)
                    fv2 = hx * Cos(fv2)
                    cx = -fv2 + f(L, 14) / 2
                    etaxpr = f(L, 8) / cx
                Else
                    etaxpr = 0
                    cx = 0
                End If
                ' Mirror of the block above, using f(L,13), f(L,9), lsy and ly.
                If f(L, 33) > 0 And f(L, 35) = 0 Then
                    hx = Sqrt((f(L, 13) / 2) ^ 2 + f(L, 3) ^ 2)
                    fv2 = Atan(f(L, 3) / f(L, 13) * 2)
                    fv2 = fv2 + Atan(lsy / ly)
                    fv2 = hx * Cos(fv2)
                    cy = -fv2 + f(L, 13) / 2
                    nmaxpr = f(L, 9) / cy
                Else
                    nmaxpr = 0
                    cy = 0
                End If
                ' Raw inputs of the seeding row. Each is replaced together with its stiffness
                ' whenever a later row wins, so every printed input belongs to the row that
                ' produced the value beside it.
                lx0 = f(L, 5)
                ly0 = f(L, 6)
                lly = f(L, 7)
                jx = f(L, 8)
                fpr = f(L, 9)
                pr = f(L, 31)
                etaxtek = f(L, 32)
                nmaxtek = f(L, 33)

                ' vneo0 records the load printed for the group: the added load, or zagr under
                ' Check4.
                vneo0 = vneo
                If Check4.CheckState = 1 Then
                    vneo0 = zagr
                End If
                ' Footprint sizes of the seeding row, used only by the axis search; later rows of
                ' the group do not change them.
                sk = f(L, 14)
                zagrpr = f(L, 13)
            End If

            If flag Then
            Else
                ' GoTo 83 skips the walk for a single-row group. The walk advances L the same way
                ' as in the pre-pass.
                If kk = 1 Or L = kk Then GoTo 83
                L = L + 1
                Do
324:
                    If str0 = sname(L) Then
                        ' Each later row gets its candidates qq, qx, qy, qmx and qmy from the same
                        ' formulas as the seeding row.
                        If Check4.CheckState = 0 Then
                            vneo = 0
                        End If
                        If Check1.CheckState = 1 Then
                            vneo = f(L, 14) * f(L, 13) * f(L, 16) * 2
                        End If
                        If f(L, 31) > 0 And f(L, 35) = 0 And f(L, 5) > 0 Then
                            If Check4.CheckState = 0 Then
                                qq = (vneo + f(L, 5)) / f(L, 31) * 1000
                            End If
                            If Check4.CheckState = 1 Then
                                zagr = f(L, 5) / (f(L, 31) / er - 1)
                                If flage <> 0 And zagr < Val(sdi) Then
                                    zagr = Val(sdi)
                                End If
                                qq = (zagr + f(L, 5)) / f(L, 31) * 1000
                            End If
                        Else
                            qq = 0
                        End If
                        If f(L, 32) > 0 And f(L, 35) = 0 Then
                            lsx = f(L, 32) * f(L, 14)
                            lx = Sqrt(f(L, 14) ^ 2 - lsx ^ 2)
                            qx = f(L, 6) / Atan(lsx / lx)
                        Else
                            qx = 0
                        End If
                        If f(L, 33) > 0 And f(L, 35) = 0 Then
                            lsy = f(L, 33) * f(L, 13)
                            ly = Sqrt(f(L, 13) ^ 2 - lsy ^ 2)
                            qy = f(L, 7) / Atan(lsy / ly)
                        Else
                            qy = 0
                        End If
                        If f(L, 32) > 0 And f(L, 35) = 0 Then
                            hx = Sqrt((f(L, 14) / 2) ^ 2 + f(L, 3) ^ 2)
                            fv2 = Atan(f(L, 3) / f(L, 14) * 2)
                            fv2 = fv2 + Atan(lsx / lx)
                            fv2 = hx * Cos(fv2)
                            cx1 = -fv2 + f(L, 14) / 2
                            qmx = f(L, 8) / cx1
                        Else
                            qmx = 0
                            cx1 = 0
                        End If
                        If f(L, 33) > 0 And f(L, 35) = 0 Then
                            hx = Sqrt((f(L, 13) / 2) ^ 2 + f(L, 3) ^ 2)
                            fv2 = Atan(f(L, 3) / f(L, 13) * 2)
                            fv2 = fv2 + Atan(lsy / ly)
                            fv2 = hx * Cos(fv2)
                            cy1 = -fv2 + f(L, 13) / 2
                            qmy = f(L, 9) / cy1
                        Else
                            qmy = 0
                            cy1 = 0
                        End If

                        ' Option1 keeps, for each quantity, the nonzero candidate of smallest
                        ' magnitude; signs are kept until label 83. The second set of tests lets a
                        ' nonzero candidate replace a quantity that is still 0, since no magnitude
                        ' compares below 0.
                        If Option1.Checked Then
                            If Math.Abs(qq) < Math.Abs(llx) And qq <> 0 Then
                                llx = qq
                                lx0 = f(L, 5)
                                pr = f(L, 31)
                                vneo0 = vneo
                            End If
                            If Math.Abs(qx) < Math.Abs(etaxt) And qx <> 0 Then
                                etaxt = qx
                                ly0 = f(L, 6)
                                etaxtek = f(L, 32)
                            End If
                            If Math.Abs(qy) < Math.Abs(nmax) And qy <> 0 Then
                                nmax = qy
                                lly = f(L, 7)
                                nmaxtek = f(L, 33)
                            End If
                            If Math.Abs(qmx) < Math.Abs(etaxpr) And qmx <> 0 Then
                                etaxpr = qmx
                                cx = cx1
                                jx = f(L, 8)
                            End If
                            If Math.Abs(qmy) < Math.Abs(nmaxpr) And qmy <> 0 Then
                                nmaxpr = qmy
                                cy = cy1
                                fpr = f(L, 9)
                            End If
                            If llx = 0 And qq <> 0 Then
                                llx = qq
                                lx0 = f(L, 5)
                                pr = f(L, 31)
                                vneo0 = vneo
                            End If
                            If etaxt = 0 And qx <> 0 Then
                                etaxt = qx
                                ly0 = f(L, 6)
                                etaxtek = f(L, 32)
                            End If
                            If nmax = 0 And qy <> 0 Then
                                nmax = qy
                                lly = f(L, 7)
                                nmaxtek = f(L, 33)
                            End If
                            If etaxpr = 0 And qmx <> 0 Then
                                etaxpr = qmx
                                cx = cx1
                                jx = f(L, 8)
                            End If
                            If nmaxpr = 0 And qmy <> 0 Then
                                nmaxpr = qmy
                                cy = cy1
                                fpr = f(L, 9)
                            End If
                            ' Jumps past the other rules to the end of this row's handling.
                            GoTo 23094
                        End If
23092:
                        ' Option2 keeps the candidate of largest magnitude, so a zero candidate
                        ' never wins.
                        If Option2.Checked Then
                            If Math.Abs(qq) > Math.Abs(llx) Then
                                llx = qq
                                lx0 = f(L, 5)
                                pr = f(L, 31)
                                vneo0 = vneo
                            End If
                            If Math.Abs(qx) > Math.Abs(etaxt) Then
                                etaxt = qx
                                ly0 = f(L, 6)
                                etaxtek = f(L, 32)
                            End If
                            If Math.Abs(qy) > Math.Abs(nmax) Then
                                nmax = qy
                                lly = f(L, 7)
                                nmaxtek = f(L, 33)
                            End If
                            If Math.Abs(qmx) > Math.Abs(etaxpr) Then
                                etaxpr = qmx
                                cx = cx1
                                jx = f(L, 8)
                            End If
                            If Math.Abs(qmy) > Math.Abs(nmaxpr) Then
                                nmaxpr = qmy
                                cy = cy1
                                fpr = f(L, 9)
                            End If
                            GoTo 23094
                        End If
23093:
                        ' With neither Option1 nor Option2, the row is chosen by its input: the
                        ' largest signed f(L,5) for axial, and the largest |f(L,6)| to |f(L,9)|
                        ' for the others, even if its candidate is 0. Under Check4 the recorded
                        ' load is that row's zagr.
                        If Check4.CheckState = 0 Then
                            If lx0 < f(L, 5) Then
                                llx = qq
                                lx0 = f(L, 5)
                                pr = f(L, 31)
                                vneo0 = vneo
                            End If
                        Else
                            If lx0 < f(L, 5) Then
                                llx = qq
                                lx0 = f(L, 5)
                                pr = f(L, 31)
                                vneo0 = zagr
                            End If
                        End If
                        If Math.Abs(ly0) < Math.Abs(f(L, 6)) Then
                            etaxt = qx
                            ly0 = f(L, 6)
                            etaxtek = f(L, 32)
                        End If
                        If Math.Abs(lly) < Math.Abs(f(L, 7)) Then
                            nmax = qy
                            lly = f(L, 7)
                            nmaxtek = f(L, 33)
                        End If
                        If Math.Abs(jx) < Math.Abs(f(L, 8)) Then
                            etaxpr = qmx
                            cx = cx1
                            jx = f(L, 8)
                        End If
                        If Math.Abs(fpr) < Math.Abs(f(L, 9)) Then
                            nmaxpr = qmy
                            cy = cy1
                            fpr = f(L, 9)
                        End If
23094:
                    Else
                        ' The row is not in this group: step back so that Next starts the new
                        ' group there.
                        L = L - 1
                    End If
                    If L + 1 <= kk Then
                        If str0 = sname(L + 1) Then
                            L = L + 1
                        Else
                            Exit Do
                        End If
                    Else
                        Exit Do
                    End If
                Loop
            End If
83:
            ' Only magnitudes are printed; a candidate of −16 is written as 16.
            llx = Math.Abs(llx)
            etaxt = Math.Abs(etaxt)
            nmax = Math.Abs(nmax)
            etaxpr = Math.Abs(etaxpr)
            nmaxpr = Math.Abs(nmaxpr)
            ' Check2 fills a zero from its partner: etaxt and nmax fill each other, as do etaxpr
            ' and nmaxpr. If both are 0, both stay 0.
            If Check2.CheckState = 1 Then
                If etaxt = 0 Then
                    etaxt = nmax
                End If
                If nmax = 0 Then
                    nmax = etaxt
                End If
                If etaxpr = 0 Then
                    etaxpr = nmaxpr
                End If
                If nmaxpr = 0 Then
                    nmaxpr = etaxpr
                End If
            End If

            ' Check4 search: if this group's load vneo0 is below the typed value, the whole table
            ' is abandoned and redone with vneo one larger. vneo thus climbs until every group
            ' reaches the typed value. The prompt appears once vneo passes p/(fv1/1000 − 0.001); p
            ' 40 and fv1 5 give 40/0.004 = 10000.
            If Check4.CheckState = 1 And flage = 0 Then
                If vneo0 < Val(sdi) Then
                    If p / (fv1 / 1000 - 0.001) < vneo Then
                        ' Style 36 shows Yes and No with a question icon. Yes returns 6 and
                        ' restarts at 67541, with vneo re-read and zagr clamped. No returns 7 and
                        ' leaves without opening the file or restoring Text1.
                        flage = MsgBox("Невозможно вычислить значения пригруза для обеспечения равных осадок от пригруза. Вычислить значение пригруза для обеспечения относительно равных осадок от пригруза ?", 36, "Расчет")
                        If flage = 7 Then
                            FileClose(1)
                            Exit Sub
                        End If
                        If flage = 6 Then
                            FileClose(1)
                            GoTo 67541
                        End If
                    End If
                    ' File 1 is closed first because the restart deletes and reopens it.
                    vneo = vneo + 1
                    FileClose(1)
                    GoTo 6754
                End If
            End If

            ' Axis mode: each row of sh_f.FoundationGrid whose column 0 equals the group name
            ' writes its own line, with the crossing axes found from that row's position.
            If Option7.Checked Or Option8.Checked Then
                ' Cleared once per group, so a grid row with no matching axis keeps the names
                ' found for an earlier grid row of the same name.
                osi1 = ""
                osi2 = ""
                For i = 1 To sh_f.FoundationGrid.Rows - 1
                    sh_f.FoundationGrid.Col = 0
                    sh_f.FoundationGrid.Row = i
                    If sh_f.FoundationGrid.Text = str0 Then
                        sh_f.FoundationGrid.Col = 4
                        ' In grouped mode with Option3, a nonzero column 4 replaces f(L,31) as the
                        ' divisor and is printed as S; load 50 over 10 gives 5000. A zero there
                        ' sets both to 0.
                        If Val(sh_f.FoundationGrid.Text) <> 0 And Not flag And Option3.Checked Then
                            llx = Math.Abs((vneo0 + lx0) / Val(sh_f.FoundationGrid.Text) * 1000)
                            pr = Val(sh_f.FoundationGrid.Text)
                        End If
                        If Val(sh_f.FoundationGrid.Text) = 0 And Not flag And Option3.Checked Then
                            llx = 0
                            pr = 0
                        End If
                        sh_f.FoundationGrid.Col = 1
                        ' Column 1 indexes a row of sh_bt.MS1 that holds base-point coordinates.
                        ' An index past its last row stops the table at 8585, which still closes
                        ' and opens the file written so far.
                        If Val(sh_f.FoundationGrid.Text) > sh_bt.MS1.Rows - 1 Then
                            MsgBox("Для марки ошибка задания базовой точки на схеме.", 16, "Жесткости")
                            GoTo 8585
                        End If
                        sh_bt.MS1.Row = Val(sh_f.FoundationGrid.Text)
                        sh_bt.MS1.Col = 1
                        xmin = Val(sh_bt.MS1.Text)
                        sh_bt.MS1.Col = 2
                        ymin = Val(sh_bt.MS1.Text)
                        sh_f.FoundationGrid.Col = 2
                        xmin = xmin + Val(sh_f.FoundationGrid.Text)
                        sh_f.FoundationGrid.Col = 3
                        ymin = ymin + Val(sh_f.FoundationGrid.Text)
                        ' The footprint is centred on the base point plus the grid offset, f(L,14)
                        ' wide in x and f(L,13) in y, each scaled by 1000. A centre x of 12000
                        ' with width 2 gives 11000 to 13000.
                        xmin = xmin - sk / 2 * 1000
                        xmax = xmin + sk * 1000
                        ymin = ymin - zagrpr / 2 * 1000
                        ymax = ymin + zagrpr * 1000
                        ' Rows 1 to Rows−2 of AxesForm.MS1 are checked. An axis whose coordinate
                        ' lies in the footprint, ends included, names osi1 if its column 3 reads
                        ' "Горизонтальная" and osi2 otherwise. A later match overwrites an earlier
                        ' one.
                        For j = 1 To AxesForm.MS1.Rows - 2
                            AxesForm.MS1.Col = 1
                            AxesForm.MS1.Row = j
                            If Val(AxesForm.MS1.Text) > sh_bt.MS1.Rows - 1 Then
                                MsgBox("Ошибка задания базовой точки для осей.", 16, "Жесткости")
                                GoTo 8585
                            End If
                            sh_bt.MS1.Row = Val(AxesForm.MS1.Text)
                            sh_bt.MS1.Col = 1
                            xos = Val(sh_bt.MS1.Text)
                            sh_bt.MS1.Col = 2
                            yos = Val(sh_bt.MS1.Text)
                            AxesForm.MS1.Col = 3
                            If AxesForm.MS1.Text = "Горизонтальная" Then
                                AxesForm.MS1.Col = 2
                                yos = yos + Val(AxesForm.MS1.Text)
                                If yos >= ymin And yos <= ymax Then
                                    AxesForm.MS1.Col = 0
                                    osi1 = AxesForm.MS1.Text
                                End If
                            Else
                                AxesForm.MS1.Col = 2
                                xos = xos + Val(AxesForm.MS1.Text)
                                If xos >= xmin And xos <= xmax Then
                                    AxesForm.MS1.Col = 0
                                    osi2 = AxesForm.MS1.Text
                                End If
                            End If
                        Next
                        ' The added load goes into the N column only when Check1 or Check4
                        ' supplied one.
                        vneo1 = 0
                        If Check1.CheckState = 1 Or Check4.CheckState = 1 Then
                            vneo1 = vneo0
                        End If

                        ' Values follow the header order: N, S, N/S, then Ta, da, Ta/da, Tb, db,
                        ' Tb/db, Ma, angle, stiffness, Mb, angle, stiffness, with da and db
                        ' printed as cx and cy times 1000.
                        If Check3.CheckState = 1 Then
                            If (Check1.CheckState = 0 And Check4.CheckState = 0) Or Check5.CheckState = 1 Then
                                If Option4.Checked Then
                                    PrintLine(1, str0 & Chr(9) & VB6.Format(lx0 + vneo1, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0") & Chr(9) & VB6.Format(jx, "0.0##") & Chr(9) & VB6.Format(cx * 1000, "0.0##") & Chr(9) & VB6.Format(etaxpr, "0") & Chr(9) & VB6.Format(fpr, "0.0##") & Chr(9) & VB6.Format(cy * 1000, "0.0##") & Chr(9) & VB6.Format(nmaxpr, "0") & Chr(9) & VB6.Format(ly0, "0.0##") & Chr(9) & VB6.Format(etaxtek, "0.0###") & Chr(9) & VB6.Format(etaxt, "0") & Chr(9) & VB6.Format(lly, "0.0##") & Chr(9) & VB6.Format(nmaxtek, "0.0###") & Chr(9) & VB6.Format(nmax, "0"))
                                End If
                                If Option7.Checked Then
                                    PrintLine(1, osi1 & Chr(9) & osi2 & Chr(9) & VB6.Format(lx0 + vneo1, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0") & Chr(9) & VB6.Format(jx, "0.0##") & Chr(9) & VB6.Format(cx * 1000, "0.0##") & Chr(9) & VB6.Format(etaxpr, "0") & Chr(9) & VB6.Format(fpr, "0.0##") & Chr(9) & VB6.Format(cy * 1000, "0.0##") & Chr(9) & VB6.Format(nmaxpr, "0") & Chr(9) & VB6.Format(ly0, "0.0##") & Chr(9) & VB6.Format(etaxtek, "0.0###") & Chr(9) & VB6.Format(etaxt, "0") & Chr(9) & VB6.Format(lly, "0.0##") & Chr(9) & VB6.Format(nmaxtek, "0.0###") & Chr(9) & VB6.Format(nmax, "0"))
                                End If
                                If Option8.Checked Then
                                    PrintLine(1, str0 & Chr(9) & osi1 & Chr(9) & osi2 & Chr(9) & VB6.Format(lx0 + vneo1, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0") & Chr(9) & VB6.Format(jx, "0.0##") & Chr(9) & VB6.Format(cx * 1000, "0.0##") & Chr(9) & VB6.Format(etaxpr, "0") & Chr(9) & VB6.Format(fpr, "0.0##") & Chr(9) & VB6.Format(cy * 1000, "0.0##") & Chr(9) & VB6.Format(nmaxpr, "0") & Chr(9) & VB6.Format(ly0, "0.0##") & Chr(9) & VB6.Format(etaxtek, "0.0###") & Chr(9) & VB6.Format(etaxt, "0") & Chr(9) & VB6.Format(lly, "0.0##") & Chr(9) & VB6.Format(nmaxtek, "0.0###") & Chr(9) & VB6.Format(nmax, "0"))
                                End If
                            Else
                                If Option4.Checked Then
                                    PrintLine(1, str0 & Chr(9) & VB6.Format(vneo0, "0.0##") & Chr(9) & VB6.Format(lx0, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0") & Chr(9) & VB6.Format(jx, "0.0##") & Chr(9) & VB6.Format(cx * 1000, "0.0##") & Chr(9) & VB6.Format(etaxpr, "0") & Chr(9) & VB6.Format(fpr, "0.0##") & Chr(9) & VB6.Format(cy * 1000, "0.0##") & Chr(9) & VB6.Format(nmaxpr, "0") & Chr(9) & VB6.Format(ly0, "0.0##") & Chr(9) & VB6.Format(etaxtek, "0.0###") & Chr(9) & VB6.Format(etaxt, "0") & Chr(9) & VB6.Format(lly, "0.0##") & Chr(9) & VB6.Format(nmaxtek, "0.0###") & Chr(9) & VB6.Format(nmax, "0"))
                                End If
                                If Option7.Checked Then
                                    PrintLine(1, osi1 & Chr(9) & osi2 & Chr(9) & VB6.Format(vneo0, "0.0##") & Chr(9) & VB6.Format(lx0, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0") & Chr(9) & VB6.Format(jx, "0.0##") & Chr(9) & VB6.Format(cx * 1000, "0.0##") & Chr(9) & VB6.Format(etaxpr, "0") & Chr(9) & VB6.Format(fpr, "0.0##") & Chr(9) & VB6.Format(cy * 1000, "0.0##") & Chr(9) & VB6.Format(nmaxpr, "0") & Chr(9) & VB6.Format(ly0, "0.0##") & Chr(9) & VB6.Format(etaxtek, "0.0###") & Chr(9) & VB6.Format(etaxt, "0") & Chr(9) & VB6.Format(lly, "0.0##") & Chr(9) & VB6.Format(nmaxtek, "0.0###") & Chr(9) & VB6.Format(nmax, "0"))
                                End If
                                If Option8.Checked Then
                                    PrintLine(1, str0 & Chr(9) & osi1 & Chr(9) & osi2 & Chr(9) & VB6.Format(vneo0, "0.0##") & Chr(9) & VB6.Format(lx0, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0") & Chr(9) & VB6.Format(jx, "0.0##") & Chr(9) & VB6.Format(cx * 1000, "0.0##") & Chr(9) & VB6.Format(etaxpr, "0") & Chr(9) & VB6.Format(fpr, "0.0##") & Chr(9) & VB6.Format(cy * 1000, "0.0##") & Chr(9) & VB6.Format(nmaxpr, "0") & Chr(9) & VB6.Format(ly0, "0.0##") & Chr(9) & VB6.Format(etaxtek, "0.0###") & Chr(9) & VB6.Format(etaxt, "0") & Chr(9) & VB6.Format(lly, "0.0##") & Chr(9) & VB6.Format(nmaxtek, "0.0###") & Chr(9) & VB6.Format(nmax, "0"))
                                End If
                            End If
                        Else
                            If (Check1.CheckState = 0 And Check4.CheckState = 0) Or Check5.CheckState = 1 Then
                                If Option4.Checked Then
                                    PrintLine(1, str0 & Chr(9) & VB6.Format(lx0 + vneo1, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0"))
                                End If
                                If Option7.Checked Then
                                    PrintLine(1, osi1 & Chr(9) & osi2 & Chr(9) & VB6.Format(lx0 + vneo1, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0"))
                                End If
                                If Option8.Checked Then
                                    PrintLine(1, str0 & Chr(9) & osi1 & Chr(9) & osi2 & Chr(9) & VB6.Format(lx0 + vneo1, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0"))
                                End If
                            Else
                                If Option4.Checked Then
                                    PrintLine(1, str0 & Chr(9) & VB6.Format(vneo0, "0.0##") & Chr(9) & VB6.Format(lx0, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0"))
                                End If
                                If Option7.Checked Then
                                    PrintLine(1, osi1 & Chr(9) & osi2 & Chr(9) & VB6.Format(vneo0, "0.0##") & Chr(9) & VB6.Format(lx0, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0"))
                                End If
                                If Option8.Checked Then
                                    PrintLine(1, str0 & Chr(9) & osi1 & Chr(9) & osi2 & Chr(9) & VB6.Format(vneo0, "0.0##") & Chr(9) & VB6.Format(lx0, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0"))
                                End If
                            End If
                        End If
                    End If
                Next
            End If
            ' Without an axis option, the group's single line is written here.
            If Option7.Checked Or Option8.Checked Then
            Else
                vneo1 = 0
                If Check1.CheckState = 1 Or Check4.CheckState = 1 Then
                    vneo1 = vneo0
                End If
                If Check3.CheckState = 1 Then
                    If (Check1.CheckState = 0 And Check4.CheckState = 0) Or Check5.CheckState = 1 Then
                        If Option4.Checked Then
                            PrintLine(1, str0 & Chr(9) & VB6.Format(lx0 + vneo1, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0") & Chr(9) & VB6.Format(jx, "0.0##") & Chr(9) & VB6.Format(cx * 1000, "0.0##") & Chr(9) & VB6.Format(etaxpr, "0") & Chr(9) & VB6.Format(fpr, "0.0##") & Chr(9) & VB6.Format(cy * 1000, "0.0##") & Chr(9) & VB6.Format(nmaxpr, "0") & Chr(9) & VB6.Format(ly0, "0.0##") & Chr(9) & VB6.Format(etaxtek, "0.0###") & Chr(9) & VB6.Format(etaxt, "0") & Chr(9) & VB6.Format(lly, "0.0##") & Chr(9) & VB6.Format(nmaxtek, "0.0###") & Chr(9) & VB6.Format(nmax, "0"))
                        End If
                        If Option7.Checked Then
                            PrintLine(1, osi1 & Chr(9) & osi2 & Chr(9) & VB6.Format(lx0 + vneo1, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0") & Chr(9) & VB6.Format(jx, "0.0##") & Chr(9) & VB6.Format(cx * 1000, "0.0##") & Chr(9) & VB6.Format(etaxpr, "0") & Chr(9) & VB6.Format(fpr, "0.0##") & Chr(9) & VB6.Format(cy * 1000, "0.0##") & Chr(9) & VB6.Format(nmaxpr, "0") & Chr(9) & VB6.Format(ly0, "0.0##") & Chr(9) & VB6.Format(etaxtek, "0.0###") & Chr(9) & VB6.Format(etaxt, "0") & Chr(9) & VB6.Format(lly, "0.0##") & Chr(9) & VB6.Format(nmaxtek, "0.0###") & Chr(9) & VB6.Format(nmax, "0"))
                        End If
                        If Option8.Checked Then
                            PrintLine(1, str0 & Chr(9) & osi1 & Chr(9) & osi2 & Chr(9) & VB6.Format(lx0 + vneo1, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0") & Chr(9) & VB6.Format(jx, "0.0##") & Chr(9) & VB6.Format(cx * 1000, "0.0##") & Chr(9) & VB6.Format(etaxpr, "0") & Chr(9) & VB6.Format(fpr, "0.0##") & Chr(9) & VB6.Format(cy * 1000, "0.0##") & Chr(9) & VB6.Format(nmaxpr, "0") & Chr(9) & VB6.Format(ly0, "0.0##") & Chr(9) & VB6.Format(etaxtek, "0.0###") & Chr(9) & VB6.Format(etaxt, "0") & Chr(9) & VB6.Format(lly, "0.0##") & Chr(9) & VB6.Format(nmaxtek, "0.0###") & Chr(9) & VB6.Format(nmax, "0"))
                        End If
                    Else
                        If Option4.Checked Then
                            PrintLine(1, str0 & Chr(9) & VB6.Format(vneo0, "0.0##") & Chr(9) & VB6.Format(lx0, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0") & Chr(9) & VB6.Format(jx, "0.0##") & Chr(9) & VB6.Format(cx * 1000, "0.0##") & Chr(9) & VB6.Format(etaxpr, "0") & Chr(9) & VB6.Format(fpr, "0.0##") & Chr(9) & VB6.Format(cy * 1000, "0.0##") & Chr(9) & VB6.Format(nmaxpr, "0") & Chr(9) & VB6.Format(ly0, "0.0##") & Chr(9) & VB6.Format(etaxtek, "0.0###") & Chr(9) & VB6.Format(etaxt, "0") & Chr(9) & VB6.Format(lly, "0.0##") & Chr(9) & VB6.Format(nmaxtek, "0.0###") & Chr(9) & VB6.Format(nmax, "0"))
                        End If
                        If Option7.Checked Then
                            PrintLine(1, osi1 & Chr(9) & osi2 & Chr(9) & VB6.Format(vneo0, "0.0##") & Chr(9) & VB6.Format(lx0, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0") & Chr(9) & VB6.Format(jx, "0.0##") & Chr(9) & VB6.Format(cx * 1000, "0.0##") & Chr(9) & VB6.Format(etaxpr, "0") & Chr(9) & VB6.Format(fpr, "0.0##") & Chr(9) & VB6.Format(cy * 1000, "0.0##") & Chr(9) & VB6.Format(nmaxpr, "0") & Chr(9) & VB6.Format(ly0, "0.0##") & Chr(9) & VB6.Format(etaxtek, "0.0###") & Chr(9) & VB6.Format(etaxt, "0") & Chr(9) & VB6.Format(lly, "0.0##") & Chr(9) & VB6.Format(nmaxtek, "0.0###") & Chr(9) & VB6.Format(nmax, "0"))
                        End If
                        If Option8.Checked Then
                            PrintLine(1, str0 & Chr(9) & osi1 & Chr(9) & osi2 & Chr(9) & VB6.Format(vneo0, "0.0##") & Chr(9) & VB6.Format(lx0, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0") & Chr(9) & VB6.Format(jx, "0.0##") & Chr(9) & VB6.Format(cx * 1000, "0.0##") & Chr(9) & VB6.Format(etaxpr, "0") & Chr(9) & VB6.Format(fpr, "0.0##") & Chr(9) & VB6.Format(cy * 1000, "0.0##") & Chr(9) & VB6.Format(nmaxpr, "0") & Chr(9) & VB6.Format(ly0, "0.0##") & Chr(9) & VB6.Format(etaxtek, "0.0###") & Chr(9) & VB6.Format(etaxt, "0") & Chr(9) & VB6.Format(lly, "0.0##") & Chr(9) & VB6.Format(nmaxtek, "0.0###") & Chr(9) & VB6.Format(nmax, "0"))
                        End If
                    End If

                Else
                    If (Check1.CheckState = 0 And Check4.CheckState = 0) Or Check5.CheckState = 1 Then
                        If Option4.Checked Then
                            PrintLine(1, str0 & Chr(9) & VB6.Format(lx0 + vneo1, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0"))
                        End If
                        If Option7.Checked Then
                            PrintLine(1, osi1 & Chr(9) & osi2 & Chr(9) & VB6.Format(lx0 + vneo1, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0"))
                        End If
                        If Option8.Checked Then
                            PrintLine(1, str0 & Chr(9) & osi1 & Chr(9) & osi2 & Chr(9) & VB6.Format(lx0, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0"))
                        End If
                    Else
                        If Option4.Checked Then
                            PrintLine(1, str0 & Chr(9) & VB6.Format(vneo0, "0.0##") & Chr(9) & VB6.Format(lx0, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0"))
                        End If
                        If Option7.Checked Then
                            PrintLine(1, osi1 & Chr(9) & osi2 & Chr(9) & VB6.Format(vneo0 + vneo1, "0.0##") & Chr(9) & VB6.Format(lx0, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0"))
                        End If
                        If Option8.Checked Then
                            PrintLine(1, str0 & Chr(9) & osi1 & Chr(9) & osi2 & Chr(9) & VB6.Format(vneo0, "0.0##") & Chr(9) & VB6.Format(lx0, "0.0##") & Chr(9) & VB6.Format(pr, "0.0##") & Chr(9) & VB6.Format(llx, "0"))
                        End If
                    End If
                End If
            End If
3225:
            ' Clears the per-group state so the next iteration starts a new group; vneo itself is
            ' kept for the Check4 path.
            str0 = ""
            llx = 0
            etaxt = 0
            nmax = 0
            etaxpr = 0
            nmaxpr = 0
            lx0 = 0
            ly0 = 0
            lly = 0
            jx = 0
            fpr = 0
            pr = 0
            etaxtek = 0
            nmaxtek = 0
            vneo0 = 0
        Next L

8585:
        ' Reached after the last group or after an axis-lookup error.
        FileClose(1)

        On Error GoTo 4

        ' Shell execution opens the table in whatever program is associated with .txt files; a
        ' failure goes to label 4.
        startInfo = New ProcessStartInfo(stempdir_ & "жесткости.txt")
        startInfo.WorkingDirectory = stempdir_
        startInfo.UseShellExecute = True
        Process.Start(startInfo)
76:
        ' Text1 takes the dot form made at the start.
        On Error GoTo 0
        Text1.Text = savedText
        Exit Sub

1:
        ' Used only around the delete; execution simply continues with the open.
        Resume Next

2:
        On Error GoTo 0
        MsgBox("Ошибка открытия файла жесткости.txt", 16, "Жесткости")
        GoTo 76

3:
        ' File 1 is closed here because the error may come after the open.
        On Error GoTo 0
        MsgBox("Ошибка записи файла жесткости.txt", 16, "Жесткости")
        FileClose(1)
        GoTo 76

4:
        On Error GoTo 0
        MsgBox("Ошибка обработки файла жесткости.txt", 16, "Жесткости")
        GoTo 76

    End Sub
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        MsgBox("Важную информацию о жесткостных характеристиках и их использовании смотрите в соответствующем разделе помощи по работе с программой.", 64, "Информация")
    End Sub
    ''' <summary>
    ''' Puts into Text1 the magnitude of the most negative f(i,5); p starts at 0, so positive values
    ''' never win. For 30, −12 and −5 the box gets "12.0". With no negative value, a message is
    ''' shown instead.
    ''' </summary>
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Dim i As Short
        Dim p As Single
        p = 0
        For i = 1 To kk
            If p > f(i, 5) Then
                p = f(i, 5)
            End If
        Next
        If p = 0 Then
            MsgBox("Выдергивающие нагрузки не найдены", 64, "Нагрузки")
        Else
            Text1.Text = VB6.Format(Math.Abs(p), "0.0##")
        End If
    End Sub
    Private Sub StiffnessForm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub
    ''' <summary>
    ''' Option1, Option2 and Option6 each clear Check4 when they become checked, so the Check4
    ''' search does not run alongside them.
    ''' </summary>
    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
        If IsInitializing Then
            If eventSender.Checked Then
                Check4.CheckState = 0
            End If
        End If
    End Sub
    Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
        If IsInitializing Then
            If eventSender.Checked Then
                Check4.CheckState = 0
            End If
        End If
    End Sub
    Private Sub Option6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option6.CheckedChanged
        If IsInitializing Then
            If eventSender.Checked Then
                Check4.CheckState = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unless Fund's report text box reads "exit", closing is cancelled: the form is hidden and
    ''' Fund is re-enabled and activated. This instance and its settings therefore persist for the
    ''' next time it is shown.
    ''' </summary>
    Private Sub StiffnessForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Fund.ReportTextBox.Text <> "exit" Then
            Fund.Enabled = True
            Fund.Activate()
            Me.Visible = False
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Arms the guarded handlers; changes raised before this point are ignored.
    ''' </summary>
    Private Sub StiffnessForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IsInitializing = True
    End Sub
End Class
