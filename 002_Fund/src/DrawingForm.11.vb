' Appends AutoLISP command text for one section drawing to the shared string ul: numbered leader
' callouts on both sides of section cf, an optional marker with a value, a section title, and an
' offset axis mark with circle and dimension. Each callout number is looked up by a position key
' among rows ilsp1 to cf of the shared car1, car3, car4, car5 and car6 tables. A matching number
' is reused; otherwise the number is taken from the running counter in Text1(16). The number is
' then written back into the row for cf so that later sections can find it. MirrorFlag swaps which
' table holds each side and the order in which the sides are emitted, using GoTo labels.
' Coordinates are model values divided by vsc, shifted by vsh4, offset from x1 and y1, and rounded
' to whole numbers by Format.
Partial Friend Class aut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both MirrorFlag values emit the k_2 side and the k_1 side once each. With 0 the flow runs
    ''' metka2, met141, metka1, met41, metka4 in order. With 1 it jumps to metka1, returns from
    ''' met41 to metka2, and goes from met141 to metka4. A new label or jump must keep each side
    ''' visited once, or callouts are duplicated and the counter advances twice.
    ''' </summary>
    Private Sub BuildSectionScript2()
        Dim m As Short
        Dim aa As Short
        Dim tx, t As String
        Dim kuu, uty_ As String
        Dim cikl As Short
        Dim pomm As String
        Dim p, n, pp As Short

        'Приведение к разрезу 2 и минимальноматериальное сечение
        Dim pvk As Short = 0
        ' pvk shifts the second k_1-side callout and pvk1 the second k_2-side callout
        ' horizontally. Both stay 0 unless f(ipoi, 95) is 11 or 10.
        Dim pvk1 As Short = 0
        ' dcz0 raises the second callout on each side and stays 0 when neither case applies.
        Dim dcz0 As Short = 0
        ' f and igemp are read at row ipoi only after this call.
        Call poiskm_2()
        ' Case 11 takes one igemp column per side. The columns swap with MirrorFlag: 1 and 10 for
        ' flag 0, 13 and 4 for flag 1.
        If f(ipoi, 95) = 11 Then
            If MirrorFlag = 0 Then pvk = igemp(ipoi, 1)
            If MirrorFlag = 0 Then pvk1 = igemp(ipoi, 10)
            If MirrorFlag = 1 Then pvk = igemp(ipoi, 13)
            If MirrorFlag = 1 Then pvk1 = igemp(ipoi, 4)
            dcz0 = hc(cf, 2)
        End If
        ' Case 10 adds the next column of each pair. For example, igemp(ipoi,1)=300 and
        ' igemp(ipoi,2)=200 with MirrorFlag 0 give pvk=500. dcz0 becomes hc(cf,2)+hc(cf,3).
        If f(ipoi, 95) = 10 Then
            If MirrorFlag = 0 Then pvk = igemp(ipoi, 1) + igemp(ipoi, 2)
            If MirrorFlag = 0 Then pvk1 = igemp(ipoi, 10) + igemp(ipoi, 11)
            If MirrorFlag = 1 Then pvk = igemp(ipoi, 13) + igemp(ipoi, 14)
            If MirrorFlag = 1 Then pvk1 = igemp(ipoi, 4) + igemp(ipoi, 5)
            dcz0 = hc(cf, 2) + hc(cf, 3)
        End If

        If MirrorFlag = 1 Then
            GoTo metka1
        End If
' Under MirrorFlag 1 this label is reached from met41 after the k_1 side is finished.
metka2:
        ' Two leaders start at different x positions, 300 and 100 left of k_2(cf,1), but share the
        ' same two landing points, so both arrows meet at the one number placed after the lookup.
        ' For example, k_2(cf,1)=3000, vsc=10 and vsh4=0 give starts at 270 and 290, and both land
        ' at 290+10*vsc1/vsc.
        ul = ul & Chr(34) & "_leader" & Chr(34)
        ul = ul & " (list (+ x1 " + Format((k_2(cf, 1) - 300) / vsc + vsh4, "0") + ") (+ y1 " + Format((_valueIi75) / vsc, "0") + "))"
        ul = ul & " (list (+ x1 " + Format((k_2(cf, 1) - 100) / vsc + vsh4 + 10 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((200) / vsc, "0") + "))"
        ul = ul & " (list (+ x1 " + Format((k_2(cf, 1) - 100) / vsc + vsh4 + 20 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((200) / vsc, "0") + "))"
        ' Every leader in this method ends with this same option sequence. The number label is
        ' added separately by a _text entry.
        ul = ul & " " & Chr(34) & "_f" & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & "" & uk

        ul = ul & Chr(34) & "_leader" & Chr(34)
        ul = ul & " (list (+ x1 " + Format((k_2(cf, 1) - 100) / vsc + vsh4, "0") + ") (+ y1 " + Format((_valueIi75) / vsc, "0") + "))"
        ul = ul & " (list (+ x1 " + Format((k_2(cf, 1) - 100) / vsc + vsh4 + 10 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((200) / vsc, "0") + "))"
        ul = ul & " (list (+ x1 " + Format((k_2(cf, 1) - 100) / vsc + vsh4 + 20 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((200) / vsc, "0") + "))"
        ul = ul & " " & Chr(34) & "_f" & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & "" & uk

        pomm = ""
        Call poiskm_1()
        ' The first-callout key is sy_(cf,1) minus the numeric value of UtilMenuItem's text. It is
        ' stored in column 2 of the car3 row for cf under flag 0, or of the car4 row under flag 1.
        ' Column 3 of that row is the second half of the key and is not set here.
        If MirrorFlag = 0 Then car3(cf, 2) = sy_(cf, 1) - Val(UtilMenuItem.Text)
        If MirrorFlag = 1 Then car4(cf, 2) = sy_(cf, 1) - Val(UtilMenuItem.Text)

        ' Searches sections from ilsp1 up to and including cf for a mark with the same key, so
        ' identical positions reuse one number. The first match found wins.
        For p = ilsp1 To cf
            ' Each car1 section holds up to six entries. Each entry has candidate numbers in
            ' columns 1 and 2, the shared key in column 3, the matching second keys in columns 4
            ' and 5, and flags in columns 6 and 7 that must be nonzero for the number to count.
            For n = 1 To 6
                If MirrorFlag = 0 Then
                    ' A match also requires column 4 of the current row to be nonzero.
                    If car1(p, n, 1) <> 0 And car1(p, n, 3) = car3(cf, 2) And car1(p, n, 4) = car3(cf, 3) And car3(cf, 4) <> 0 And car1(p, n, 6) <> 0 Then
                        pomm = Str(car1(p, n, 1))
                        ' GoTo is used because Exit For would leave only the inner n loop. The
                        ' outer p loop would then keep searching and could overwrite pomm.
                        GoTo met11
                    End If
                    If car1(p, n, 2) <> 0 And car1(p, n, 3) = car3(cf, 2) And car1(p, n, 5) = car3(cf, 3) And car3(cf, 4) <> 0 And car1(p, n, 7) <> 0 Then
                        pomm = Str(car1(p, n, 2))
                        GoTo met11
                    End If
                End If
                If MirrorFlag = 1 Then
                    If car1(p, n, 1) <> 0 And car1(p, n, 3) = car4(cf, 2) And car1(p, n, 4) = car4(cf, 3) And car4(cf, 4) <> 0 And car1(p, n, 6) <> 0 Then
                        pomm = Str(car1(p, n, 1))
                        GoTo met11
                    End If
                    If car1(p, n, 2) <> 0 And car1(p, n, 3) = car4(cf, 2) And car1(p, n, 5) = car4(cf, 3) And car4(cf, 4) <> 0 And car1(p, n, 7) <> 0 Then
                        pomm = Str(car1(p, n, 2))
                        GoTo met11
                    End If
                End If
            Next n

            ' If car1 gave no match for this p, the single-row tables are tried in the order car3,
            ' car4, car5, car6.
            If MirrorFlag = 0 Then
                If car3(p, 1) <> 0 And car3(p, 2) = car3(cf, 2) And car3(p, 3) = car3(cf, 3) And car3(cf, 4) <> 0 And car3(p, 4) <> 0 Then
                    pomm = Str(car3(p, 1))
                    GoTo met11
                End If
                If car4(p, 1) <> 0 And car4(p, 2) = car3(cf, 2) And car4(p, 3) = car3(cf, 3) And car3(cf, 4) <> 0 And car4(p, 4) <> 0 Then
                    pomm = Str(car4(p, 1))
                    GoTo met11
                End If
                If car5(p, 1) <> 0 And car5(p, 2) = car3(cf, 2) And car5(p, 3) = car3(cf, 3) And car3(cf, 4) <> 0 And car5(p, 4) <> 0 Then
                    pomm = Str(car5(p, 1))
                    GoTo met11
                End If
                If car6(p, 1) <> 0 And car6(p, 2) = car3(cf, 2) And car6(p, 3) = car3(cf, 3) And car3(cf, 4) <> 0 And car6(p, 4) <> 0 Then
                    pomm = Str(car6(p, 1))
                    GoTo met11
                End If
            End If
            If MirrorFlag = 1 Then
                If car3(p, 1) <> 0 And car3(p, 2) = car4(cf, 2) And car3(p, 3) = car4(cf, 3) And car4(cf, 4) <> 0 And car3(p, 4) <> 0 Then
                    pomm = Str(car3(p, 1))
                    GoTo met11
                End If
                If car4(p, 1) <> 0 And car4(p, 2) = car4(cf, 2) And car4(p, 3) = car4(cf, 3) And car4(cf, 4) <> 0 And car4(p, 4) <> 0 Then
                    pomm = Str(car4(p, 1))
                    GoTo met11
                End If
                If car5(p, 1) <> 0 And car5(p, 2) = car4(cf, 2) And car5(p, 3) = car4(cf, 3) And car4(cf, 4) <> 0 And car5(p, 4) <> 0 Then
                    pomm = Str(car5(p, 1))
                    GoTo met11
                End If
                If car6(p, 1) <> 0 And car6(p, 2) = car4(cf, 2) And car6(p, 3) = car4(cf, 3) And car4(cf, 4) <> 0 And car6(p, 4) <> 0 Then
                    pomm = Str(car6(p, 1))
                    GoTo met11
                End If
            End If
        Next p

met11:
        ' When no section matched, the number comes from the counter field Text1(16).
        If pomm = "" Then pomm = Text1(16).Text
        ul = ul & usselt3 & uk
        ul = ul & Chr(34) & "_text" & Chr(34)
        ul = ul & " (list (+ x1 " + Format((k_2(cf, 1) - 100) / vsc + vsh4 + 10 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((200) / vsc + 2 * (vsc1) / vsc, "0") + "))"
        ' Text height is Val(acad.Text1.Text) scaled by vsc1/vsc, rotation is 0, and the content
        ' is the chosen number.
        ul = ul & " " & Chr(34) & Str(Val(acad.Text1.Text) * (vsc1) / vsc) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & pomm & Chr(34) & "" & uk
        ' Storing the number in column 1 makes this row findable by the searches of later
        ' sections.
        If MirrorFlag = 0 Then car3(cf, 1) = Val(pomm)
        If MirrorFlag = 1 Then car4(cf, 1) = Val(pomm)
        ' The counter advances only when the number was taken from it, compared as text. A reused
        ' number leaves it unchanged. Because Str adds a leading space, " 7" becomes " 8".
        If pomm = Text1(16).Text Then Text1(16).Text = Str(1 + Val(Text1(16).Text))

        ' When car5(cf, 4), or car6(cf, 4) under MirrorFlag = 1, is zero or negative, the second
        ' callout on this side is skipped entirely and takes no number.
        If (MirrorFlag = 0 And car5(cf, 4) <= 0) Or (MirrorFlag = 1 And car6(cf, 4) <= 0) Then
            GoTo met141
        End If
        ' Second pair of converging leaders on the k_2 side. It is shifted left by pvk1 and raised
        ' by hc(cf,1)+dcz0, and its starts are offset by _valueIi75.
        ul = ul & Chr(34) & "_leader" & Chr(34)
        ul = ul & " (list (+ x1 " + Format((k_2(cf, 1) - 300 - pvk1) / vsc + vsh4, "0") + ") (+ y1 " + Format((hc(cf, 1) - _valueIi75 + dcz0) / vsc, "0") + "))"
        ul = ul & " (list (+ x1 " + Format((k_2(cf, 1) - 100 - pvk1) / vsc + vsh4 + 5 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((hc(cf, 1) + 200 + dcz0) / vsc, "0") + "))"
        ul = ul & " (list (+ x1 " + Format((k_2(cf, 1) - 100 - pvk1) / vsc + vsh4 + 15 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((hc(cf, 1) + 200 + dcz0) / vsc, "0") + "))"
        ul = ul & " " & Chr(34) & "_f" & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & "" & uk

        ul = ul & Chr(34) & "_leader" & Chr(34)
        ul = ul & " (list (+ x1 " + Format((k_2(cf, 1) - 100 - pvk1) / vsc + vsh4, "0") + ") (+ y1 " + Format((hc(cf, 1) - _valueIi75 + dcz0) / vsc, "0") + "))"
        ul = ul & " (list (+ x1 " + Format((k_2(cf, 1) - 100 - pvk1) / vsc + vsh4 + 5 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((hc(cf, 1) + 200 + dcz0) / vsc, "0") + "))"
        ul = ul & " (list (+ x1 " + Format((k_2(cf, 1) - 100 - pvk1) / vsc + vsh4 + 15 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((hc(cf, 1) + 200 + dcz0) / vsc, "0") + "))"
        ul = ul & " " & Chr(34) & "_f" & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & "" & uk

        ' The second-callout key has the same base as the first, minus this side's igemp columns
        ' for case 11 or 10. When neither case applies it equals the first key, but it lives in a
        ' different table.
        pomm = ""
        If MirrorFlag = 0 Then
            ' Example: sy_(cf,1)=2000, a menu value of 50, and case 11 with igemp(ipoi,4)=100 and
            ' igemp(ipoi,13)=150 give car5(cf,2)=1700.
            car5(cf, 2) = sy_(cf, 1) - Val(UtilMenuItem.Text)
            If f(ipoi, 95) = 11 Then car5(cf, 2) = car5(cf, 2) - igemp(ipoi, 4) - igemp(ipoi, 13)
            If f(ipoi, 95) = 10 Then car5(cf, 2) = car5(cf, 2) - igemp(ipoi, 4) - igemp(ipoi, 13) - igemp(ipoi, 5) - igemp(ipoi, 14)
        End If
        If MirrorFlag = 1 Then
            car6(cf, 2) = sy_(cf, 1) - Val(UtilMenuItem.Text)
            If f(ipoi, 95) = 11 Then car6(cf, 2) = car6(cf, 2) - igemp(ipoi, 1) - igemp(ipoi, 10)
            If f(ipoi, 95) = 10 Then car6(cf, 2) = car6(cf, 2) - igemp(ipoi, 1) - igemp(ipoi, 10) - igemp(ipoi, 2) - igemp(ipoi, 11)
        End If

        ' car1 is not searched for the second callout. A single loop remains, so Exit For is
        ' enough to stop at the first match.
        For p = ilsp1 To cf
            If MirrorFlag = 0 Then
                If car3(p, 1) <> 0 And car3(p, 2) = car5(cf, 2) And car3(p, 3) = car5(cf, 3) And car5(cf, 4) <> 0 And car3(p, 4) <> 0 Then
                    pomm = Str(car3(p, 1))
                    Exit For
                End If
                If car4(p, 1) <> 0 And car4(p, 2) = car5(cf, 2) And car4(p, 3) = car5(cf, 3) And car5(cf, 4) <> 0 And car4(p, 4) <> 0 Then
                    pomm = Str(car4(p, 1))
                    Exit For
                End If
                If car5(p, 1) <> 0 And car5(p, 2) = car5(cf, 2) And car5(p, 3) = car5(cf, 3) And car5(cf, 4) <> 0 And car5(p, 4) <> 0 Then
                    pomm = Str(car5(p, 1))
                    Exit For
                End If
                If car6(p, 1) <> 0 And car6(p, 2) = car5(cf, 2) And car6(p, 3) = car5(cf, 3) And car5(cf, 4) <> 0 And car6(p, 4) <> 0 Then
                    pomm = Str(car6(p, 1))
                    Exit For
                End If
            End If
            If MirrorFlag = 1 Then
                If car3(p, 1) <> 0 And car3(p, 2) = car6(cf, 2) And car3(p, 3) = car6(cf, 3) And car6(cf, 4) <> 0 And car3(p, 4) <> 0 Then
                    pomm = Str(car3(p, 1))
                    Exit For
                End If
                If car4(p, 1) <> 0 And car4(p, 2) = car6(cf, 2) And car4(p, 3) = car6(cf, 3) And car6(cf, 4) <> 0 And car4(p, 4) <> 0 Then
                    pomm = Str(car4(p, 1))
                    Exit For
                End If
                If car5(p, 1) <> 0 And car5(p, 2) = car6(cf, 2) And car5(p, 3) = car6(cf, 3) And car6(cf, 4) <> 0 And car5(p, 4) <> 0 Then
                    pomm = Str(car5(p, 1))
                    Exit For
                End If
                If car6(p, 1) <> 0 And car6(p, 2) = car6(cf, 2) And car6(p, 3) = car6(cf, 3) And car6(cf, 4) <> 0 And car6(p, 4) <> 0 Then
                    pomm = Str(car6(p, 1))
                    Exit For
                End If
            End If
        Next p

        If pomm = "" Then pomm = Text1(16).Text
        ul = ul & usselt3 & uk
        ul = ul & Chr(34) & "_text" & Chr(34)
        ' The label sits 7 units right of the leader's base, matching the landing points at 5 and
        ' 15.
        ul = ul & " (list (+ x1 " + Format((k_2(cf, 1) - pvk1 - 100) / vsc + vsh4 + 7 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((hc(cf, 1) + dcz0 + 200) / vsc + 2 * (vsc1) / vsc, "0") + "))"
        ul = ul & " " & Chr(34) & Str(Val(acad.Text1.Text) * (vsc1) / vsc) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & pomm & Chr(34) & "" & uk
        ' Stored so that later sections can reuse this second-callout number.
        If MirrorFlag = 0 Then car5(cf, 1) = Val(pomm)
        If MirrorFlag = 1 Then car6(cf, 1) = Val(pomm)
        If pomm = Text1(16).Text Then Text1(16).Text = Str(1 + Val(Text1(16).Text))

' Under flag 0 execution falls through to the k_1 side. Under flag 1 both sides are done, so it
' skips to the shared tail.
met141:
        If MirrorFlag = 1 Then
            GoTo metka4
        End If

metka1:
        ' The k_1 side uses one leader per callout. It starts 100 to the right of k_1(cf,1) at
        ' height _valueIi50/vsc and bends left to hc(cf,1)/vsc plus 5 units, mirroring the k_2
        ' side.
        ul = ul & Chr(34) & "_leader" & Chr(34)
        ul = ul & " (list (+ x1 " + Format((k_1(cf, 1) + 100) / vsc + vsh4, "0") + ") (+ y1 " + Format((_valueIi50) / vsc, "0") + "))"
        ul = ul & " (list (+ x1 " + Format((k_1(cf, 1) + 100) / vsc + vsh4 - 5 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((hc(cf, 1) / vsc + 5 * (vsc1) / vsc), "0") + "))"
        ul = ul & " (list (+ x1 " + Format((k_1(cf, 1) + 100) / vsc + vsh4 - 15 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((hc(cf, 1) / vsc + 5 * (vsc1) / vsc), "0") + "))"
        ul = ul & " " & Chr(34) & "_f" & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & "" & uk

        pomm = ""
        ' This key uses sx_ instead of sy_, and the table roles swap: car4 holds it under flag 0
        ' and car3 under flag 1.
        If MirrorFlag = 0 Then car4(cf, 2) = sx_(cf, 1) - Val(UtilMenuItem.Text)
        If MirrorFlag = 1 Then car3(cf, 2) = sx_(cf, 1) - Val(UtilMenuItem.Text)

        ' The car1 entries are compared with whichever of car3 or car4 holds this key. Afterwards
        ' only car3 and car4 are checked, not car5 or car6.
        For p = ilsp1 To cf
            For n = 1 To 6
                If MirrorFlag = 1 Then
                    If car1(p, n, 1) <> 0 And car1(p, n, 3) = car3(cf, 2) And car1(p, n, 4) = car3(cf, 3) And car3(cf, 4) <> 0 And car1(p, n, 6) <> 0 Then
                        pomm = Str(car1(p, n, 1))
                        ' GoTo again leaves both loops at once.
                        GoTo met1
                    End If
                    If car1(p, n, 2) <> 0 And car1(p, n, 3) = car3(cf, 2) And car1(p, n, 5) = car3(cf, 3) And car3(cf, 4) <> 0 And car1(p, n, 7) <> 0 Then
                        pomm = Str(car1(p, n, 2))
                        GoTo met1
                    End If
                End If
                If MirrorFlag = 0 Then
                    If car1(p, n, 1) <> 0 And car1(p, n, 3) = car4(cf, 2) And car1(p, n, 4) = car4(cf, 3) And car4(cf, 4) <> 0 And car1(p, n, 6) <> 0 Then
                        pomm = Str(car1(p, n, 1))
                        GoTo met1
                    End If
                    If car1(p, n, 2) <> 0 And car1(p, n, 3) = car4(cf, 2) And car1(p, n, 5) = car4(cf, 3) And car4(cf, 4) <> 0 And car1(p, n, 7) <> 0 Then
                        pomm = Str(car1(p, n, 2))
                        GoTo met1
                    End If
                End If
            Next n

            If MirrorFlag = 1 Then
                If car3(p, 1) <> 0 And car3(p, 2) = car3(cf, 2) And car3(p, 3) = car3(cf, 3) And car3(cf, 4) <> 0 And car3(p, 4) <> 0 Then
                    pomm = Str(car3(p, 1))
                    Exit For
                End If
                If car4(p, 1) <> 0 And car4(p, 2) = car3(cf, 2) And car4(p, 3) = car3(cf, 3) And car3(cf, 4) <> 0 And car4(p, 4) <> 0 Then
                    pomm = Str(car4(p, 1))
                    Exit For
                End If
            End If
            If MirrorFlag = 0 Then
                If car3(p, 1) <> 0 And car3(p, 2) = car4(cf, 2) And car3(p, 3) = car4(cf, 3) And car4(cf, 4) <> 0 And car3(p, 4) <> 0 Then
                    pomm = Str(car3(p, 1))
                    Exit For
                End If
                If car4(p, 1) <> 0 And car4(p, 2) = car4(cf, 2) And car4(p, 3) = car4(cf, 3) And car4(cf, 4) <> 0 And car4(p, 4) <> 0 Then
                    pomm = Str(car4(p, 1))
                    Exit For
                End If
            End If
        Next p

met1:
        If pomm = "" Then pomm = Text1(16).Text
        ul = ul & Chr(34) & "_text" & Chr(34)
        ' The label starts 15 units left and 7 units up from the leader's base, at its landing
        ' end.
        ul = ul & " (list (+ x1 " + Format((k_1(cf, 1) + 100) / vsc + vsh4 - 15 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((hc(cf, 1) / vsc + 7 * (vsc1) / vsc), "0") + "))"
        ul = ul & " " & Chr(34) & Str(Val(acad.Text1.Text) * (vsc1) / vsc) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & pomm & Chr(34) & "" & uk
        ' The stored table swaps with the flag so that it matches where the key was written.
        If MirrorFlag = 1 Then car3(cf, 1) = Val(pomm)
        If MirrorFlag = 0 Then car4(cf, 1) = Val(pomm)
        If pomm = Text1(16).Text Then Text1(16).Text = Str(1 + Val(Text1(16).Text))

        ' Same skip rule using the other pair: car6 under flag 0 and car5 under flag 1.
        If (MirrorFlag = 0 And car6(cf, 4) <= 0) Or (MirrorFlag = 1 And car5(cf, 4) <= 0) Then
            GoTo met41
        End If
        ul = ul & Chr(34) & "_leader" & Chr(34)
        ' Shifted right by pvk and landing at hc(cf,1)+125+dcz0. The start is offset down by
        ' _valueIi50.
        ul = ul & " (list (+ x1 " + Format((k_1(cf, 1) + pvk + 100) / vsc + vsh4 + 5 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((hc(cf, 1) - _valueIi50 + dcz0) / vsc, "0") + "))"
        ul = ul & " (list (+ x1 " + Format((k_1(cf, 1) + pvk + 100) / vsc + vsh4 - 5 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((hc(cf, 1) + 125 + dcz0) / vsc, "0") + "))"
        ul = ul & " (list (+ x1 " + Format((k_1(cf, 1) + pvk + 100) / vsc + vsh4 - 15 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((hc(cf, 1) + 125 + dcz0) / vsc, "0") + "))"
        ul = ul & " " & Chr(34) & "_f" & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & "" & uk

        pomm = ""
        ' Under flag 0 this side's key goes to car6 and subtracts igemp columns 1 and 10 (plus 2
        ' and 11 for case 10). Under flag 1 it goes to car5 with columns 4 and 13 (plus 5 and 14).
        If MirrorFlag = 0 Then
            car6(cf, 2) = sx_(cf, 1) - Val(UtilMenuItem.Text)
            If f(ipoi, 95) = 11 Then car6(cf, 2) = car6(cf, 2) - igemp(ipoi, 1) - igemp(ipoi, 10)
            If f(ipoi, 95) = 10 Then car6(cf, 2) = car6(cf, 2) - igemp(ipoi, 1) - igemp(ipoi, 10) - igemp(ipoi, 2) - igemp(ipoi, 11)
        End If

        If MirrorFlag = 1 Then
            car5(cf, 2) = sx_(cf, 1) - Val(UtilMenuItem.Text)
            If f(ipoi, 95) = 11 Then car5(cf, 2) = car5(cf, 2) - igemp(ipoi, 4) - igemp(ipoi, 13)
            If f(ipoi, 95) = 10 Then car5(cf, 2) = car5(cf, 2) - igemp(ipoi, 4) - igemp(ipoi, 13) - igemp(ipoi, 5) - igemp(ipoi, 14)
        End If

        ' Same four-table search as the second k_2-side callout, matched against whichever of car5
        ' or car6 holds the key.
        For p = ilsp1 To cf
            If MirrorFlag = 1 Then
                If car3(p, 1) <> 0 And car3(p, 2) = car5(cf, 2) And car3(p, 3) = car5(cf, 3) And car5(cf, 4) <> 0 And car3(p, 4) <> 0 Then
                    pomm = Str(car3(p, 1))
                    Exit For
                End If
                If car4(p, 1) <> 0 And car4(p, 2) = car5(cf, 2) And car4(p, 3) = car5(cf, 3) And car5(cf, 4) <> 0 And car4(p, 4) <> 0 Then
                    pomm = Str(car4(p, 1))
                    Exit For
                End If
                If car5(p, 1) <> 0 And car5(p, 2) = car5(cf, 2) And car5(p, 3) = car5(cf, 3) And car5(cf, 4) <> 0 And car5(p, 4) <> 0 Then
                    pomm = Str(car5(p, 1))
                    Exit For
                End If
                If car6(p, 1) <> 0 And car6(p, 2) = car5(cf, 2) And car6(p, 3) = car5(cf, 3) And car5(cf, 4) <> 0 And car6(p, 4) <> 0 Then
                    pomm = Str(car6(p, 1))
                    Exit For
                End If
            End If
            If MirrorFlag = 0 Then
                If car3(p, 1) <> 0 And car3(p, 2) = car6(cf, 2) And car3(p, 3) = car6(cf, 3) And car6(cf, 4) <> 0 And car3(p, 4) <> 0 Then
                    pomm = Str(car3(p, 1))
                    Exit For
                End If
                If car4(p, 1) <> 0 And car4(p, 2) = car6(cf, 2) And car4(p, 3) = car6(cf, 3) And car6(cf, 4) <> 0 And car4(p, 4) <> 0 Then
                    pomm = Str(car4(p, 1))
                    Exit For
                End If
                If car5(p, 1) <> 0 And car5(p, 2) = car6(cf, 2) And car5(p, 3) = car6(cf, 3) And car6(cf, 4) <> 0 And car5(p, 4) <> 0 Then
                    pomm = Str(car5(p, 1))
                    Exit For
                End If
                If car6(p, 1) <> 0 And car6(p, 2) = car6(cf, 2) And car6(p, 3) = car6(cf, 3) And car6(cf, 4) <> 0 And car6(p, 4) <> 0 Then
                    pomm = Str(car6(p, 1))
                    Exit For
                End If
            End If
        Next p

        ' An unmatched callout takes the counter value, and only then is the counter advanced
        ' below.
        If pomm = "" Then pomm = Text1(16).Text
        ul = ul & Chr(34) & "_text" & Chr(34)
        ul = ul & " (list (+ x1 " + Format((k_1(cf, 1) + pvk + 100) / vsc + vsh4 - 13 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((hc(cf, 1) + dcz0 + 125) / vsc + 2 * (vsc1) / vsc, "0") + "))"
        ul = ul & " " & Chr(34) & Str(Val(acad.Text1.Text) * (vsc1) / vsc) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & pomm & Chr(34) & "" & uk
        If MirrorFlag = 1 Then car5(cf, 1) = Val(pomm)
        If MirrorFlag = 0 Then car6(cf, 1) = Val(pomm)
        If pomm = Text1(16).Text Then Text1(16).Text = Str(1 + Val(Text1(16).Text))

' Under flag 1 the k_2 side has not yet run, so control returns to metka2. Under flag 0 both sides
' are already done.
met41:
        If MirrorFlag = 1 Then
            GoTo metka2
        End If
metka4:
        ' From here on the output is the same for both flags, apart from which text field is
        ' parsed.
        ul = ul & usselt5 & uk
        ' Line type and weight for the marker come from Combo1(3) and Text2(3) on the acad form.
        ul = ul & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(3).Text & Chr(34) & ")" & uk
        ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(3).Text & Chr(34) & " )" & uk

        ' Optional marker to the right of sx_(cf,1): a nine-point _line path closed with _c,
        ' followed by a label holding vyn(cf).
        If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
            ul = ul & Chr(34) & "_line" & Chr(34)
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / vsc + vsh4 + 8 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((0), "0") + "))"
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / vsc + vsh4 + 23 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((0), "0") + "))"
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / vsc + vsh4 + 18 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((0), "0") + "))"
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / vsc + vsh4 + 13 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((5 * (vsc1) / vsc), "0") + "))"
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / vsc + vsh4 + 18 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((0), "0") + "))"
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / vsc + vsh4 + 23 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((5 * (vsc1) / vsc), "0") + "))"
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / vsc + vsh4 + 18 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((0), "0") + "))"
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / vsc + vsh4 + 18 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((15 * (vsc1) / vsc), "0") + "))"
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / vsc + vsh4 + 42 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((15 * (vsc1) / vsc), "0") + ")) _c" & uk
            ' The weight switch comes after the marker path, so the label and later entries use
            ' Text2(7).
            ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(7).Text & Chr(34) & " )" & uk

            ul = ul & Chr(34) & "_text" & Chr(34)
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / vsc + vsh4 + 20 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((17 * (vsc1) / vsc), "0") + "))"
            ' Text1(19) is borrowed for the label. Its text is saved, replaced with vyn(cf),
            ' passed through tex(), read back into the label, and then restored, so the field
            ' keeps its old value.
            t = Text1(19).Text
            Text1(19).Text = Str(vyn(cf))
            Call tex()
            ul = ul & " " & Chr(34) & Str(Val(acad.Text1.Text) * (vsc1) / vsc) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & Text1(19).Text & Chr(34) & "" & uk
            Text1(19).Text = t
        End If

        ' Replaces the last two characters of the previous entry's ending with " )" and a line
        ' break, closing the open command form.
        ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
        ul = ul & usselt2 & uk
        ul = ul & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(1).Text & Chr(34) & ")" & uk
        ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(1).Text & Chr(34) & " )" & uk


        ul = ul & "(command" & uk
        ul = ul & Chr(34) & "_text" & Chr(34)
        ' The title is centred on half of sx_(cf,1), 8 units to the left, and placed 70 units
        ' above h(cf,1).
        ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / 2 / vsc + vsh4 - 8 * (vsc1) / vsc, "0") + ") (+ y1 " + Format((h(cf, 1) / vsc + 70 * (vsc1) / vsc), "0") + "))"
        ' The title is the section's index within the run, shown twice as "n - n". For example,
        ' ilsp1=3 and cf=5 give " 3 - 3", since Str adds a leading space.
        ul = ul & " " & Chr(34) & Str(7 * (vsc1) / vsc) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & Str(cf - ilsp1 + 1) & " -" & Str(cf - ilsp1 + 1) & Chr(34) & "" & uk
        ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf

        ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(9).Text & Chr(34) & " )" & uk
        ul = ul & usselt3 & uk
        ul = ul & "(command" & uk

        ' aa is the parse state: 0 before the first "/", 1 between the first and second, 2 after
        ' the second.
        aa = 0
        uty_ = ""
        kuu = ""
        If MirrorFlag = 1 Then
            tx = Text1(21).Text
        Else
            tx = Text1(18).Text
        End If
        ' Splits tx on "/". Text before the first slash is skipped, text between the first and
        ' second goes to uty_, and everything after the second, including any further slashes,
        ' goes to kuu. For example, "150/A/3" gives uty_="A" and kuu="3".
        For cikl = 1 To Len(tx)
            If aa = 0 And Mid(tx, (cikl), 1) <> "/" Then GoTo met19
            If aa = 0 And Mid(tx, (cikl), 1) = "/" Then aa = 1 : GoTo met19
            If aa = 1 And Mid(tx, (cikl), 1) <> "/" Then uty_ = uty_ & Mid(tx, (cikl), 1)
            If aa = 1 And Mid(tx, (cikl), 1) = "/" Then aa = 2 : GoTo met19
            If aa = 2 Then kuu = kuu & Mid(tx, (cikl), 1)
met19:
        Next cikl

        pp = 0
        ' vsho11 is the leading number of the same field as read by Val, divided by vsc. For
        ' example, "150/A/3" with vsc 10 gives 15, and a field starting with a non-digit gives 0.
        If MirrorFlag = 0 Then
            vsho11 = Val(Text1(18).Text) / vsc
        Else
            vsho11 = Val(Text1(21).Text) / vsc
        End If

        ' pp sets the bend direction of the leader. It is -1 for a positive offset, so the bend
        ' goes right by 10*vsc1/vsc, and 1 for a zero or negative offset, so it goes left.
        If vsho11 <= 0 Then pp = 1 : p = 1 : GoTo met20
        pp = -1 : p = 0
met20:
        ' The leader carrying kuu as its annotation is emitted only when text followed the second
        ' slash.
        If kuu <> "" Then
            ul = ul & Chr(34) & "_leader" & Chr(34)
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / 2 / vsc + vsho11 + vsh4, "0") + ") (+ y1 " + Format((-22 * (vsc1) / vsc), "0") + "))"
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / 2 / vsc + vsho11 - pp * 10 * (vsc1) / vsc + vsh4, "0") + ") (+ y1 " + Format((-25 * (vsc1) / vsc), "0") + ")) " & Chr(34) & "_a" & Chr(34) & " " & Chr(34) & kuu & Chr(34) & " " & Chr(34) & Chr(34) & "" & uk
        End If

        ul = ul & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(0).Text & Chr(34) & ")" & uk
        ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(0).Text & Chr(34) & " )" & uk
        ul = ul & usselt1 & uk
        ' Centre line on half of sx_(cf,1), running from 5 units above h(cf,1) down to -30.
        ul = ul & Chr(34) & "_line" & Chr(34)
        ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / 2 / vsc + vsh4, "0") + ") (+ y1 " + Format((h(cf, 1) / vsc + 5 * (vsc1) / vsc), "0") + "))"
        ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / 2 / vsc + vsh4, "0") + ") (+ y1 " + Format((-30 * (vsc1) / vsc), "0") + ")) _c" & uk
        ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(0).Text & Chr(34) & " )" & uk
        ul = ul & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(1).Text & Chr(34) & ")" & uk
        ul = ul & usselt1 & uk
        ' A circle of radius 6*vsc1/vsc at the offset position, labelled with uty_. It is drawn
        ' only when the field had text between its two slashes.
        If uty_ <> "" Then
            ul = ul & Chr(34) & "_circle" & Chr(34)
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / 2 / vsc + vsho11 + vsh4, "0") + ") (+ y1 " + Format((-36 * (vsc1) / vsc), "0") + ")) " & Format(6 * (vsc1) / vsc, "0") & uk
            ' m moves the label left to centre it in the circle: 1, 3 or 5 units for one, two, or
            ' three or more characters.
            If Len(uty_) = 1 Then m = 1
            If Len(uty_) = 2 Then m = 3
            If Len(uty_) >= 3 Then m = 5

            ul = ul & Chr(34) & "_text" & Chr(34)
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / 2 / vsc + vsho11 - m * (vsc1) / vsc + vsh4, "0") + ") (+ y1 " + Format((-39 * (vsc1) / vsc), "0") + "))"
            ul = ul & " " & Chr(34) & Str(5 * (vsc1) / vsc) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & uty_ & Chr(34) & "" & uk
        End If

        ' A nonzero offset adds a short vertical tick at the offset position and a linear
        ' dimension from the centre line to it, with the dimension line placed at -25.
        If vsho11 <> 0 Then
            ul = ul & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(0).Text & Chr(34) & ")" & uk
            ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(0).Text & Chr(34) & " )" & uk
            ul = ul & usselt1 & uk
            ul = ul & Chr(34) & "_line" & Chr(34)
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / 2 / vsc + vsho11 + vsh4, "0") + ") (+ y1 " + Format((-20 * (vsc1) / vsc), "0") + "))"
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / 2 / vsc + vsho11 + vsh4, "0") + ") (+ y1 " + Format((-30 * (vsc1) / vsc), "0") + ")) _c" & uk
            ul = ul & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(1).Text & Chr(34) & ")" & uk
            ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(8).Text & Chr(34) & " )" & uk
            ul = ul & usselt1 & uk
            ul = ul & Chr(34) & "_dimlinear" & Chr(34)
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / 2 / vsc + vsh4, "0") + ") (+ y1 " + Format((-22 * (vsc1) / vsc), "0") + "))"
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / 2 / vsc + vsho11 + vsh4, "0") + ") (+ y1 " + Format((-22 * (vsc1) / vsc), "0") + "))"
            ul = ul & " (list (+ x1 " + Format(sx_(cf, 1) / 2 / vsc + vsho11 / 2 + vsh4, "0") + ") (+ y1 " + Format((-25 * (vsc1) / vsc), "0") + "))" & uk
        End If
    End Sub
End Class
