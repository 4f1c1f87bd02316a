' Builds, as Lisp text appended to the shared string ul, the CAD commands that draw a stepped
' concrete section. It draws the step outline, then each opening the section line cuts through,
' with its rebar, dimensions, leaders and mark labels, then the base markers and the preparation
' layer. Points are written as (list (+ x1 X) (+ y1 Y)): model values are divided by vsc,
' annotation sizes are scaled by vsc1/vsc, and everything is shifted right by vsh4. Each drawing
' batch is an open "(command" form, closed by cutting the last two characters and appending " )",
' with color, linetype and lineweight settings emitted between batches from the acad form's
' controls. When cr is 1, obmen2/obmen exchange the data at the start and obmen/obmen2 exchange it
' back at the end, so the whole body works on exchanged data with MirrorFlag set.
Partial Friend Class aut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Output order matters: steps are drawn up to the top, openings left to right along the top,
    ''' then the steps back down, then the base and markers. Several line commands start from the
    ''' CAD "lastpoint", so each batch depends on where the batch before it ended.
    ''' </summary>
    Private Sub BuildSectionScript()
        Dim podgt As Short
        Dim tmp2 As String
        Dim i0 As Short
        Dim sfname As String
        Dim oblz, ob1, ob2, m As Short
        Dim ysh As Single
        Dim mmm As Integer
        Dim ieee As Short
        Dim m3res As Integer
        Dim k, j As Short
        Dim s3, s2, s1, tmp3, tmp4, s As String
        Dim iv, sb, ii, kvo As Short
        Dim emm, smm As Single
        Dim fig3, mk50, kvv7, pm, mk0, ae1, i As Short
        Dim ired As Short = 0
        Dim kol As Short
        ' Every drawing batch follows this pattern: open a (command form here, append items ending
        ' in uk, then cut the last two characters and close it with " )".
        ul = ul & "(command" & uk
        ' vsh4 is the section's horizontal origin, placed to the right of the plan width. Example:
        ' sx_=3000, vsc=10, vsc1=1 gives 300+15=315.
        vsh4 = sx_(cf, 1) / vsc + 150 * vsc1 / vsc
        ul = ul & """_zoom"" ""_w""" 'измен
        ul = ul & " (list (+ x1 " & Format(vsh4 - 50 * vsc1 / vsc, "0") & ") (+ y1 " & Format(-50 * vsc1 / vsc, "0") & "))"
        ' The zoom corner is chosen from sx_ or sy_ by cr here, before any exchange, so it matches
        ' the orientation the caller left.
        If cr = 0 Then
            ul = ul & " (list (+ x1 " & Format(sx_(cf, 1) / vsc * 1.5, "0") & ") (+ y1 " & Format(5250 / vsc, "0") & "))" & uk 'здесь
        Else
            ul = ul & " (list (+ x1 " & Format(sy_(cf, 1) / vsc * 1.5, "0") & ") (+ y1 " & Format(5250 / vsc, "0") & "))" & uk 'здесь
        End If
        MirrorFlag = 0 'измен
        ' obmen2 then obmen with iobm=1 exchange the data. cr is cleared for the body and
        ' MirrorFlag remembers the exchange so it can be undone in reverse order at the end.
        If cr = 1 Then iobm = 1 : Call obmen2() : Call obmen() : cr = 0 : MirrorFlag = 1 'измен
        c2 = 0
        ' c2 accumulates hc as the running top level of step i. Example: hc 300 and 400 give tops
        ' of 300 and 700.
        For i = 1 To ckpl
            ul = ul & """_-lweight"" """ & acad.Text2(8).Text & """" & uk 'измен
            ul = ul & """_dimlinear"""
            ii = i
            c2 = c2 + hc(cf, i)
            ' The first step's height dimension is measured from the left edge (vsh4 less
            ' 100/vsc). Later steps measure between the previous and the current k_1. All texts
            ' sit at mid-height, 20 units left of the section.
            If i = 1 Then
                ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(c2 / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format(vsh4 - 100 / vsc, "0") & ") (+ y1 " & Format((c2 - hc(cf, ii)) / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format(vsh4 - 20 * vsc1 / vsc, "0") & ") (+ y1 " & Format((c2 - hc(cf, ii) / 2) / vsc, "0") & "))" & uk 'здесь
            Else
                ul = ul & " (list (+ x1 " & Format((k_1(cf, ii - 1) / vsc + vsh4), "0") & ") (+ y1 " & Format((c2 - hc(cf, ii)) / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format((k_1(cf, ii) / vsc + vsh4), "0") & ") (+ y1 " & Format(c2 / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format(vsh4 - 20 * vsc1 / vsc, "0") & ") (+ y1 " & Format((c2 - hc(cf, ii) / 2) / vsc, "0") & "))"
            End If
            ' c2 is lowered by the step height only while the vertical edge at k_1 is written, so
            ' the edge spans the step from bottom to top; it is restored two lines below.
            c2 = c2 - hc(cf, i)
            ul = ul & """_-lweight"" """ & acad.Text2(1).Text & """" & uk 'измен
            ul = ul & """_line"""
            ul = ul & " (list (+ x1 " & Format(k_1(cf, i) / vsc + vsh4, "0") & ") (+ y1 " & Format(c2 / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(k_1(cf, i) / vsc + vsh4, "0") & ") (+ y1 " & Format((hc(cf, i) + c2) / vsc, "0") & "))"
            c2 = c2 + hc(cf, i)
            ' The outline climbs to step i+1 only when that step's k_3..k_4 range contains the
            ' section line sy_/2+cr2. It then gets a horizontal segment to the next step's k_1 at
            ' the current top.
            If i < ckpl And k_3(cf, i + 1) <= sy_(cf, 1) / 2 + cr2 And k_4(cf, i + 1) >= sy_(cf, 1) / 2 + cr2 Then
                'выход сэндвич
                ul = ul & " (list (+ x1 " & Format(k_1(cf, i + 1) / vsc + vsh4, "0") & ") (+ y1 " & Format(c2 / vsc, "0") & ")) _c" & uk
                ii = i
            Else
                'выход массив или ячейка масса сэндвич
                ii = i
                ul = ul & " _c" & uk 'здесь
                i0 = i
                i = ckpl
            End If
        Next i
        ' c22 keeps the total top level reached by the climb for use outside this method.
        c22 = c2

        ' If the section leaves through the side of a lower step, openings are skipped entirely
        ' and drawing jumps to the descent from step i0.
        If i0 <> ckpl Then GoTo metka
        ' ae1 is the x from which the next opening is searched. It starts at the end of the top
        ' step and moves to each drawn opening's right edge.
        ae1 = k_1(cf, ckpl)
        mk0 = 0
        pm = 0
        kvv7 = 0
        mk50 = 0
        fig3 = 0
        ' There is one pass per opening index. The opening actually drawn in a pass is the nearest
        ' one to the right of ae1, found by the inner search.
        For i = 1 To ckp
            ' smm and emm are label offsets, restarted at 5 units for each opening and pushed out
            ' by 10 units per labelled bar pair or extra item.
            smm = 5 * vsc1 / vsc
            emm = 5 * vsc1 / vsc
            ' 30000 marks "nothing found yet" for both the smallest k5 seen (kvo) and the chosen
            ' index (ii).
            kvo = 30000
            ii = 30000
            sb = 0
            For k = 1 To ckp
                ' The search keeps the leftmost opening whose y range k7..k8 contains the section
                ' line and whose left edge k5 is not below ae1, with 0.1 of tolerance. Example: k5
                ' of 1200 then 800 with ae1=700 selects the 800 opening. Equal k5 values pick the
                ' later index.
                If k7(cf, k) <= sy_(cf, 1) / 2 + cr2 And k8(cf, k) >= sy_(cf, 1) / 2 + cr2 And k5(cf, k) <= kvo And k5(cf, k) + 0.1 >= ae1 Then
                    ii = k
                    kvo = k5(cf, k)
                End If
            Next k
            ' When the nearest opening has a higher index than i, opening i itself is only
            ' numbered at metka8 (sb=1). Its drawing is skipped at metka9 and ae1 stays put.
            If ii <> 30000 And ii > i Then sb = 1 : ii = i : GoTo metka8
            ' px = 33000 is the end marker of the opening list. If nothing is found, the top run
            ' is finished and the outline descends from the top step.
            If ii = 30000 And px(cf, i) = 33000 Then i0 = ckpl : GoTo metka
            ' If no opening is found but the list continues, opening i is still numbered (sb=1)
            ' without being drawn.
            If ii = 30000 Then sb = 1 : ii = i : GoTo metka8
            ' pm goes 0→1 on the first drawn opening and then stays 2. It decides where the
            ' outline segment starts and whether the distance dimension is written.
            If pm = 1 Then pm = 2
            If pm = 0 Then pm = 1
            ired = ii
            ' Only the first drawn opening gets a horizontal dimension from its left edge k5 back
            ' to the top step's end k_1(ckpl).
            If pm = 1 Then
                ul = ul & """_-lweight"" """ & acad.Text2(8).Text & """" & uk 'измен
                ul = ul & """_dimlinear"""
                ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + vsh4, "0") & ") (+ y1 " & Format((c2 - 100) / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format(k_1(cf, ckpl) / vsc + vsh4, "0") & ") (+ y1 " & Format(c2 / vsc, "0") & "))"
                ul = ul & " ""_v"" (list (+ x1 " & Format(vsh4 - 15 * vsc1 / vsc, "0") & ") (+ y1 " & Format((c2 + 100) / vsc, "0") & "))" 'здесь
            End If
            ul = ul & """_-lweight"" """ & acad.Text2(1).Text & """" & uk 'измен
            ul = ul & """_line"""
            ' The first opening's outline starts at the top step's corner. Later ones continue
            ' from "lastpoint", the end of the previous opening's last line command, so the top
            ' line runs unbroken between openings.
            If pm = 1 Then
                ul = ul & " (list (+ x1 " & Format(k_1(cf, ckpl) / vsc + vsh4, "0") & ") (+ y1 " & Format(c2 / vsc, "0") & "))"
            Else
                ul = ul & " ( getvar ""lastpoint"")"
            End If
            ' The outline goes from top level c2 to the opening bottom h, through the grout
            ' thickness vbm(…,37), across to the right edge k6 and back at h.
            ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + vsh4, "0") & ") (+ y1 " & Format(c2 / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + vsh4, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) + vbm(cf, ii, 37)) / vsc, "0") & "))"

            ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) + vbm(cf, ii, 37)) / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + vsh4, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc, "0") & ")) _c" & uk
            ' kvv7 is the previously drawn opening. poiskm fills car1 for ii (via itrp1), and any
            ' difference in fields 3 to 7 bumps mk50, so consecutive identical openings keep the
            ' same mark character.
            If kvv7 <> 0 Then
                itrp1 = ii
                Call poiskm()
                If car1(cf, ii, 3) <> car1(cf, kvv7, 3) Or car1(cf, ii, 4) <> car1(cf, kvv7, 4) Or car1(cf, ii, 5) <> car1(cf, kvv7, 5) Or car1(cf, ii, 6) <> car1(cf, kvv7, 6) Or car1(cf, ii, 7) <> car1(cf, kvv7, 7) Then
                    mk50 = mk50 + 1
                    'налипуха
                End If
            End If

            ' Short horizontal ticks 150 units below the opening bottom, left and right, carry the
            ' mark text placed just beneath them.
            ul = ul & """_line""" 'ширина п/л проема
            ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + vsh4 - 5 * vsc1 / vsc, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc - 150 / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + vsh4 - 15 * vsc1 / vsc, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc - 150 / vsc, "0") & ")) _c" & uk

            ul = ul & """_line""" 'ширина п/л проема правая
            ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4 + 5 * vsc1 / vsc, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc - 150 / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4 + 15 * vsc1 / vsc, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc - 150 / vsc, "0") & ")) _c" & uk

            ul = ul & """_text""" 'количество на марке
            ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + vsh4 - 15 * vsc1 / vsc, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc - 150 / vsc - 7 * vsc1 / vsc, "0") & "))"
            ' iv is a character code: 224 plus the offset of cf from ilsp1 plus mk50. Example:
            ' cf=ilsp1+2 and mk50=1 give 227. It is capped at 255 so Chr stays within one byte,
            ' and the same character is printed on both sides.
            iv = 224 + cf - ilsp1 + mk50
            If iv > 255 Then iv = 255
            ul = ul & " """ & Str(7 * vsc1 / vsc) & """ ""0"" """ & Chr(iv) & """" & uk
            ul = ul & """_text""" 'расст. на марке
            ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4 + 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc - 150 / vsc - 7 * vsc1 / vsc, "0") & "))"
            ul = ul & " """ & Str(7 * vsc1 / vsc) & """ ""0"" """ & Chr(iv) & """" & uk

            kvv7 = ii
            ' Field 8 of car1 stores the mark as a number from 1: iv 224 gives 1, iv 227 gives 4.
            car1(cf, ii, 8) = iv - 223
            ' mk0 lets only the first drawn opening get the vertical dimension from base level 0
            ' up to its bottom h, placed 30 units left of the section.
            If mk0 = 0 Then 'САМА РАЗМЕРНАЯ ЦЕПОЧКА
                mk0 = 1
                ul = ul & """_-lweight"" """ & acad.Text2(8).Text & """" & uk 'измен
                ul = ul & """_dimlinear"""
                ul = ul & " (list (+ x1 " & Format((vsh4 - 20 * vsc1 / vsc), "0") & ") (+ y1 " & Format(0, "0") & "))"
                ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + vsh4, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format((vsh4 - 30 * vsc1 / vsc), "0") & ") (+ y1 " & Format(h(cf, ii) / vsc / 2, "0") & "))" & uk 'здесь
                ' A positive vbm(…,37) is the grout layer under the opening. It gets its own
                ' thickness dimension, a leader, and two text lines naming the concrete class.
                If vbm(cf, ii, 37) > 0 Then
                    ul = ul & """_dimlinear"""
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) / vsc + vsh4), "0") & ") (+ y1 " & Format(((h(cf, ii) + vbm(cf, ii, 37)) / vsc), "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) / vsc + vsh4), "0") & ") (+ y1 " & Format((h(cf, ii) / vsc), "0") & "))"
                    ul = ul & " (list (+ x1 " & Format(vsh4 - 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format(((h(cf, ii) + vbm(cf, ii, 37) / 2) / vsc), "0") & "))" & uk 'здесь
                    ul = ul & """_-lweight"" """ & acad.Text2(9).Text & """" & uk
                    ul = ul & """_leader"""
                    ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + vsh4 + 1 * vsc1 / vsc, "0") & ") (+ y1 " & Format(((h(cf, ii) + vbm(cf, ii, 37) / 2) / vsc), "0") & "))"
                    ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + vsh4 - 9 * vsc1 / vsc, "0") & ") (+ y1 " & Format(((h(cf, ii) + vbm(cf, ii, 37) / 2) / vsc + 10 * vsc1 / vsc), "0") & "))"
                    ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + vsh4 - 60 * vsc1 / vsc, "0") & ") (+ y1 " & Format(((h(cf, ii) + vbm(cf, ii, 37) / 2) / vsc + 10 * vsc1 / vsc), "0") & "))"
                    ul = ul & " ""_f"" ""_n"" """" """" ""_n""" & uk
                    ' The form is closed here so that usselt3, a separate Lisp expression, can be
                    ' emitted between forms; a new (command is opened right after.
                    ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
                    ul = ul & "(command" & uk
                    s = ""
                    ' s takes the first three characters of a checked menu item. Later checks
                    ' overwrite earlier ones, so m_podl_40 wins if several are checked, and s
                    ' stays empty if none is.
                    For k = 1 To 3
                        If MenuItemsExtra(k).Checked Then s = Strings.Left(MenuItemsExtra(k).Text, 3)
                    Next k
                    If m_podl_30.Checked Then s = Strings.Left(m_podl_30.Text, 3)
                    If m_podl_35.Checked Then s = Strings.Left(m_podl_35.Text, 3)
                    If m_podl_40.Checked Then s = Strings.Left(m_podl_40.Text, 3)
                    ul = ul & usselt3 & uk
                    ul = ul & """_text""" 'расст. на марке
                    ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + vsh4 - 60 * vsc1 / vsc, "0") & ") (+ y1 " & Format(((h(cf, ii) + vbm(cf, ii, 37) / 2) / vsc + 11 * vsc1 / vsc), "0") & "))"
                    ul = ul & " """ & Str(Val(acad.Text1.Text) * vsc1 / vsc) & """ ""0"" ""Подливка из бетона " & s & """" & uk
                    ul = ul & """_text""" 'расст. на марке
                    ' The second text line is placed one text height plus 2 units under the first.
                    ' With a height of 2.5 the lines sit at +11 and +6.5.
                    ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + vsh4 - 60 * vsc1 / vsc, "0") & ") (+ y1 " & Format(((h(cf, ii) + vbm(cf, ii, 37) / 2) / vsc + (9 - Val(acad.Text1.Text)) * vsc1 / vsc), "0") & "))"
                    ul = ul & " """ & Str(Val(acad.Text1.Text) * vsc1 / vsc) & """ ""0"" ""на мелком заполнителе """ & uk
                End If
            End If
            ' This closes the opening's outline batch before the contour color, linetype and
            ' lineweight are switched.
            ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
            ' The swatch color in acad.Label1(3) is mapped to CAD color numbers by comparing OLE
            ' color values. If none of the seven colors matches, sselt keeps whatever it held
            ' before.
            If ColorTranslator.ToOle(acad.Label1(3).BackColor) = ColorTranslator.ToOle(Color.White) Then sselt = "(command ""_color"" ""7"")"
            If ColorTranslator.ToOle(acad.Label1(3).BackColor) = ColorTranslator.ToOle(Color.Red) Then sselt = "(command ""_color"" ""1"")"
            If ColorTranslator.ToOle(acad.Label1(3).BackColor) = ColorTranslator.ToOle(Color.Lime) Then sselt = "(command ""_color"" ""3"")"
            If ColorTranslator.ToOle(acad.Label1(3).BackColor) = ColorTranslator.ToOle(Color.Yellow) Then sselt = "(command ""_color"" ""2"")"
            If ColorTranslator.ToOle(acad.Label1(3).BackColor) = ColorTranslator.ToOle(Color.Blue) Then sselt = "(command ""_color"" ""5"")"
            If ColorTranslator.ToOle(acad.Label1(3).BackColor) = ColorTranslator.ToOle(Color.Magenta) Then sselt = "(command ""_color"" ""6"")"
            If ColorTranslator.ToOle(acad.Label1(3).BackColor) = ColorTranslator.ToOle(Color.Cyan) Then sselt = "(command ""_color"" ""4"")"
            ul = ul & sselt & uk 'здесь
            ' The chosen color command is also kept in usselt5 for other code; tmp4 holds a copy
            ' in this method.
            tmp4 = sselt
            usselt5 = sselt
            ul = ul & "(setvar ""celtype"" """ & acad.Combo1(3).Text & """)" & uk
            ul = ul & "(command ""_-lweight"" """ & acad.Text2(3).Text & """ )" & uk 'измен
            ul = ul & "(command" & uk

            ' Check2 adds a level mark at the right of the opening: a small triangle with a shelf
            ' line, then the absolute level of the opening bottom as text.
            If Check2.CheckState = CheckState.Checked Then
                ul = ul & """_line""" 'контур
                ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4 + 8 * vsc1 / vsc, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4 + 23 * vsc1 / vsc, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4 + 18 * vsc1 / vsc, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4 + 13 * vsc1 / vsc, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc - 5 * vsc1 / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4 + 18 * vsc1 / vsc, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4 + 23 * vsc1 / vsc, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc - 5 * vsc1 / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4 + 18 * vsc1 / vsc, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4 + 18 * vsc1 / vsc, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc - 15 * vsc1 / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4 + 42 * vsc1 / vsc, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc - 15 * vsc1 / vsc, "0") & ")) _c" & uk
                'конец
                ul = ul & "(command ""_-lweight"" """ & acad.Text2(7).Text & """ )" & uk
                ul = ul & """_text""" 'номер шп отм
                ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4 + 20 * vsc1 / vsc, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc - 13 * vsc1 / vsc, "0") & "))"
                tmp3 = Text1(19).Text
                ' The level is vyn plus h in metres, cut to three decimals. Example: a sum of
                ' 0.7499999 gives 749.9999+0.1, Int gives 750, then 0.75. The +0.1 keeps values
                ' just under a whole millimetre from dropping one.
                Text1(19).Text = Str(Int((vyn(cf) + h(cf, ii) / 1000) * 1000 + 0.1) / 1000)
                ' tex() works on Text1(19) in place, and the text it leaves there is what gets
                ' printed. The box's previous text is put back afterwards.
                Call tex()
                ul = ul & " """ & Str(Val(acad.Text1.Text) * vsc1 / vsc) & """ ""0"" """ & Text1(19).Text & """" & uk
                Text1(19).Text = tmp3
            End If


            ' A zoom window is written into the command stream around the section before the batch
            ' is closed.
            ul = ul & """_zoom"" ""_w""" 'измен
            ul = ul & " (list (+ x1 " & Format(vsh4 - 50 * vsc1 / vsc, "0") & ") (+ y1 " & Format(-50 * vsc1 / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / vsc * 1.5), "0") & ") (+ y1 " & Format(5250 / vsc, "0") & "))" & uk 'здесь

            ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
            ul = ul & usselt4 & uk 'здесь
            ' tmp2 keeps usselt4 so the same color can be restored after each rebar label batch
            ' below.
            tmp2 = usselt4

            ul = ul & "(command ""_-lweight"" """ & acad.Text2(10).Text & """ )" & uk

            '1отв пустота
            If pa(cf, ii) <> 1 Then GoTo metka2
            ul = ul & "(command" & uk
            ul = ul & """_line""" 'ширина п/м отверстия
            ' Two inner side lines run 50 units inside each edge, from h-50 to level 25, with
            ' cross lines between them at fixed levels.
            ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + 50) / vsc + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) - 50) / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(((k5(cf, ii) + 50) / vsc + vsh4), "0") & ") (+ y1 " & Format(25 / vsc, "0") & ")) _c" & uk
            ul = ul & """_line""" 'ширина п/м отверстия
            ul = ul & " (list (+ x1 " & Format((k6(cf, ii) - 50) / vsc + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) - 50) / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(((k6(cf, ii) - 50) / vsc + vsh4), "0") & ") (+ y1 " & Format(25 / vsc, "0") & ")) _c" & uk
            ul = ul & """_line""" 'ширина п/м отверстия
            ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + 50) / vsc + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) - 100) / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(((k6(cf, ii) - 50) / vsc + vsh4), "0") & ") (+ y1 " & Format((h(cf, ii) - 100) / vsc, "0") & ")) _c" & uk

            ' Extra cross lines appear only when enough height remains. Example: h=2000, c2=1200
            ' gives 700>300, so a line at h-400=1600. Then 500>300 gives another at c2+200=1400.
            If (h(cf, ii) - 100 - c2) > 300 Then
                ul = ul & """_line""" 'ширина п/м отверстия
                ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + 50) / vsc + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) - 400) / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format(((k6(cf, ii) - 50) / vsc + vsh4), "0") & ") (+ y1 " & Format((h(cf, ii) - 400) / vsc, "0") & ")) _c" & uk
            End If
            ul = ul & """_line""" 'ширина п/м отверстия
            ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + 50) / vsc + vsh4, "0") & ") (+ y1 " & Format((c2 - 100) / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format((k6(cf, ii) - 50) / vsc + vsh4, "0") & ") (+ y1 " & Format((c2 - 100) / vsc, "0") & ")) _c" & uk
            If (h(cf, ii) - 100 - c2 - 200) > 300 Then
                ul = ul & """_line""" 'ширина п/м отверстия
                ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + 50) / vsc + vsh4, "0") & ") (+ y1 " & Format((c2 + 200) / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format((k6(cf, ii) - 50) / vsc + vsh4, "0") & ") (+ y1 " & Format((c2 + 200) / vsc, "0") & ")) _c" & uk
            End If
            ul = ul & """_line""" 'ширина п/м отверстия
            ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + 50) / vsc + vsh4, "0") & ") (+ y1 " & Format((150) / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format((k6(cf, ii) - 50) / vsc + vsh4, "0") & ") (+ y1 " & Format((150) / vsc, "0") & ")) _c" & uk
            ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
            ul = ul & usselt1 & uk
            ul = ul & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & uk
            ul = ul & "(command" & uk
            ul = ul & """_leader""" 'номер шп отм
            ul = ul & " (list (+ x1 " & Format((k6(cf, ii) - 50) / vsc + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) - 500) / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format((k6(cf, ii) - 50) / vsc + vsh4 + 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) - 400) / vsc - 10 * vsc1 / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format((k6(cf, ii) - 50) / vsc + vsh4 + 20 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) - 400) / vsc - 10 * vsc1 / vsc, "0") & "))" 'здесь
            ul = ul & " ""_f"" ""_n"" """" """" ""_n""" & uk 'здесь
' Each opening reached here, drawn or not, gets its numbers. Field 3 of car1 becomes h minus the
' value in UtilMenuItem, and it keys the search for an existing number.
metka8:
            s1 = ""
            s2 = ""
            s3 = ""
            car1(cf, ii, 3) = h(cf, ii) - Val(UtilMenuItem.Text)
            itrp1 = ii
            Call poiskm()
            ' The search scans slots 1 to 6 of every record from ilsp1 to cf. It reuses number
            ' field 1 when level and field 4 match, and field 2 when level and field 5 match, with
            ' fields 6/7 nonzero on both sides. Exit For leaves only the slot loop, and the
            ' empty-string tests stop later records from overwriting a found number.
            For j = ilsp1 To cf
                For k = 1 To 6
                    If car1(j, k, 1) <> 0 And car1(j, k, 3) = car1(cf, ii, 3) And s2 = "" Then
                        If car1(j, k, 4) = car1(cf, ii, 4) And car1(j, k, 6) <> 0 And car1(cf, ii, 6) <> 0 Then s2 = Str(car1(j, k, 1))
                    End If
                    If car1(j, k, 2) <> 0 And car1(j, k, 3) = car1(cf, ii, 3) And s3 = "" Then
                        If car1(j, k, 5) = car1(cf, ii, 5) And car1(j, k, 7) <> 0 And car1(cf, ii, 7) <> 0 Then s3 = Str(car1(j, k, 2))
                    End If
                    If s2 <> "" And s3 <> "" Then Exit For
                Next k
            Next j
            ' Numbers not found come from the counter in Text1(16). Example: counter 5, fields 6
            ' and 7 set, fields 4 and 5 equal: both get 5 and the counter becomes 6. With fields 4
            ' and 5 different, they get 5 and 6 and the counter ends at 7.
            If s2 = "" And car1(cf, ii, 6) > 0 Then
                If s3 = "" And car1(cf, ii, 7) > 0 And car1(cf, ii, 4) = car1(cf, ii, 5) Then s3 = Text1(16).Text
                s2 = Text1(16).Text
                ' Str puts a leading space before positive numbers, which Val ignores when the
                ' counter is read back.
                Text1(16).Text = Str(1 + Val(Text1(16).Text))
            End If
            If s3 = "" And car1(cf, ii, 7) > 0 Then
                s3 = Text1(16).Text
                Text1(16).Text = Str(1 + Val(Text1(16).Text))
            End If
            ' s1 is the number printed for the opening. Without exchange, s3 (field 7) is
            ' preferred and s2 is the fallback; with exchange, s2 (field 6) is preferred.
            If MirrorFlag = 0 And car1(cf, ii, 7) > 0 Then s1 = s3
            If MirrorFlag = 0 And car1(cf, ii, 7) = 0 And car1(cf, ii, 6) > 0 Then s1 = s2

            If MirrorFlag = 1 And car1(cf, ii, 6) > 0 Then s1 = s2
            If MirrorFlag = 1 And car1(cf, ii, 6) = 0 And car1(cf, ii, 7) > 0 Then s1 = s3

            ' The numbers are stored back into car1 as values, so an empty s2 or s3 is stored as
            ' 0.
            car1(cf, ii, 1) = Val(s2)
            car1(cf, ii, 2) = Val(s3)

            ' Openings reached through sb=1 stop here: they carry numbers but get no bar drawing,
            ' and ae1 is not advanced.
            If sb = 1 Then GoTo metka9
            ul = ul & usselt3 & uk
            ul = ul & """_text""" 'расст. на марке
            ul = ul & " (list (+ x1 " & Format((k6(cf, ii) - 50) / vsc + vsh4 + 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) - 400) / vsc - 8 * vsc1 / vsc, "0") & "))"
            ul = ul & " """ & Str(Val(acad.Text1.Text) * vsc1 / vsc) & """ ""0"" """ & s1 & """" & uk
            ' risog is called once per run, for the first opening that gets this far, with
            ' irisg=0. In exchanged mode the data is swapped back before the call and swapped
            ' again after it, in the same order as at the start.
            If fig3 = 0 Then
                If MirrorFlag = 1 Then iobm = 2 : Call obmen() : Call obmen2()
                fig3 = 1 : irisg = 0 : Call risog()
                If MirrorFlag = 1 Then iobm = 1 : Call obmen2() : Call obmen()
            End If
            ul = ul & """_leader""" 'расст. на марке
            ' The leader starts a third of the opening width left of its right edge at level 150
            ' and ends beside the section, below the base.
            ul = ul & " (list (+ x1 " & Format((k6(cf, ii) - px(cf, ii) / 3) / vsc + vsh4, "0") & ") (+ y1 " & Format(150 / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format((k6(cf, ii) / vsc + 3 * vsc1 / vsc) + vsh4, "0") & ") (+ y1 " & Format(-11 * vsc1 / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format((k6(cf, ii) / vsc + 3 * vsc1 / vsc + 10 * vsc1 / vsc) + vsh4, "0") & ") (+ y1 " & Format(-11 * vsc1 / vsc, "0") & "))"
            ul = ul & " ""_f"" ""_n"" """" """" ""_n""" & uk 'здесь
            s1 = ""
            ul = ul & "(command ""_-lweight"" """ & acad.Text2(11).Text & """ )" & uk
            ul = ul & """_line""" 'ширина п/м отверстия
            ' Short slanted ticks at a quarter of the opening width mark bar positions at the same
            ' levels and under the same height conditions as the cross lines drawn earlier.
            ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + (k6(cf, ii) - k5(cf, ii)) / 4 / vsc + vsh4 + 1 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) - 100) / vsc + 1 * vsc1 / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + (k6(cf, ii) - k5(cf, ii)) / 4 / vsc + vsh4 - 1 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) - 100) / vsc - 1 * vsc1 / vsc, "0") & ")) _c" & uk
            If (h(cf, ii) - 100 - c2) > 300 Then
                ul = ul & """_line""" 'ширина п/м отверстия
                ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + (k6(cf, ii) - k5(cf, ii)) / 4 / vsc + vsh4 + 1 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) - 400) / vsc + 1 * vsc1 / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + (k6(cf, ii) - k5(cf, ii)) / 4 / vsc + vsh4 - 1 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) - 400) / vsc - 1 * vsc1 / vsc, "0") & ")) _c" & uk
            End If
            ul = ul & """_line""" 'ширина п/м отверстия
            ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + (k6(cf, ii) - k5(cf, ii)) / 4 / vsc + vsh4 + 1 * vsc1 / vsc, "0") & ") (+ y1 " & Format((c2 - 100) / vsc + 1 * vsc1 / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + (k6(cf, ii) - k5(cf, ii)) / 4 / vsc + vsh4 - 1 * vsc1 / vsc, "0") & ") (+ y1 " & Format((c2 - 100) / vsc - 1 * vsc1 / vsc, "0") & ")) _c" & uk
            If (h(cf, ii) - 100 - c2 - 200) > 300 Then
                ul = ul & """_line""" 'ширина п/м отверстия
                ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + (k6(cf, ii) - k5(cf, ii)) / 4 / vsc + vsh4 + 1 * vsc1 / vsc, "0") & ") (+ y1 " & Format((c2 + 200) / vsc + 1 * vsc1 / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + (k6(cf, ii) - k5(cf, ii)) / 4 / vsc + vsh4 - 1 * vsc1 / vsc, "0") & ") (+ y1 " & Format((c2 + 200) / vsc - 1 * vsc1 / vsc, "0") & ")) _c" & uk
            End If
            ul = ul & """_line""" 'ширина п/м отверстия
            ' A vertical line at the quarter point from h-75 to c2-125 stands for the bar itself.
            ' The line after it leads left to where the bar sizes are written.
            ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + (k6(cf, ii) - k5(cf, ii)) / 4 / vsc + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) - 75) / vsc + 1 * vsc1 / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + (k6(cf, ii) - k5(cf, ii)) / 4 / vsc + vsh4, "0") & ") (+ y1 " & Format((c2 - 125) / vsc - 1 * vsc1 / vsc, "0") & ")) _c" & uk
            ul = ul & """_line""" 'ширина п/м отверстия
            ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc - 5 * vsc1 / vsc - 15 * vsc1 / vsc + vsh4, "0") & ") (+ y1 " & Format((c2 + 100) / vsc + 15 * vsc1 / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + (k6(cf, ii) - k5(cf, ii)) / 4 / vsc + vsh4, "0") & ") (+ y1 " & Format((c2 + 100) / vsc + 15 * vsc1 / vsc, "0") & ")) _c" & uk
            ' s1 is rebuilt as a comma list of the distinct nonzero car2 values. Example:
            ' 12,12,0,10,0 gives "12,10". For k=1 the backward duplicate check has nothing to
            ' scan.
            For k = 1 To 5
                kol = k - 1
                For j = kol To 1 Step -1
                    If car2(cf, ii, k) = car2(cf, ii, j) Then GoTo metka5
                Next j
                If car2(cf, ii, k) <> 0 And s1 = "" Then
                    s1 = s1 & Format(car2(cf, ii, k), "0")
                Else
                    If car2(cf, ii, k) <> 0 And s1 <> "" Then
                        s1 = s1 & "," & Format(car2(cf, ii, k), "0")
                    End If
                End If
metka5:
            Next k
            ul = ul & """_text""" 'ширина п/м отверстия
            ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc - 5 * vsc1 / vsc - 15 * vsc1 / vsc + vsh4, "0") & ") (+ y1 " & Format((c2 + 100) / vsc + 15 * vsc1 / vsc + 2 * vsc1 / vsc, "0") & "))"
            ul = ul & " """ & Str(Val(acad.Text1.Text) * vsc1 / vsc) & """ ""0"" """ & s1 & """" & uk

            ul = ul & """_text""" 'расст. на марке
            ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + 4 * vsc1 / vsc + vsh4, "0") & ") (+ y1 " & Format(-10 * vsc1 / vsc, "0") & "))"
            ul = ul & " """ & Str(Val(acad.Text1.Text) * vsc1 / vsc) & """ ""0"" """ & s1 & """" & uk


            ' The pitch text sits 2 units plus one text height below the leader line, with the
            ' size list 2 units above it.
            ul = ul & """_text""" 'расст. на марке
            ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc - 5 * vsc1 / vsc - 15 * vsc1 / vsc + vsh4, "0") & ") (+ y1 " & Format((c2 + 100) / vsc + 15 * vsc1 / vsc - (2 + Val(acad.Text1.Text)) * vsc1 / vsc, "0") & "))"
            ul = ul & " """ & Str(Val(acad.Text1.Text) * vsc1 / vsc) & """ ""0"" ""шаг 300""" & uk
            ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
' Reached by every drawn opening, hollow or not. It restores the outline linetype, the color kept
' in tmp2 and the lineweight before the bar loop opens a new form.
metka2:
            ul = ul & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & uk 'измен
            ul = ul & tmp2 & uk
            ul = ul & "(command ""_-lweight"" """ & acad.Text2(10).Text & """ )" & uk

            ul = ul & "(command" & uk

            ' m3res holds the height of the last dimensioned bar pair, 0 for none, so equal
            ' heights are dimensioned once.
            m3res = 0

            ' Up to 48 bars are handled in pairs (1,2), (3,4) and so on. Bars 1 to 24 take their
            ' sign value from vbm and bars 25 to 48 from vbm1.
            For m = 1 To 48
                If m < 25 Then
                    ' ieee is 1 for even m, so vb_(…, m-ieee) uses the odd member's length for
                    ' both bars of a pair. Example: m=6 reads index 5.
                    If m = 2 Or m = 4 Or m = 6 Or m = 8 Or m = 10 Or m = 12 Or m = 14 Or m = 16 Or m = 18 Or m = 20 Or m = 22 Or m = 24 Then
                        ieee = 1
                    Else
                        ieee = 0
                    End If
                Else
                    If m = 26 Or m = 28 Or m = 30 Or m = 32 Or m = 34 Or m = 36 Or m = 38 Or m = 40 Or m = 42 Or m = 44 Or m = 46 Or m = 48 Then
                        ieee = 1
                    Else
                        ieee = 0
                    End If
                End If
                ' A bar x of 33000 or -33000 ends the bar list for this opening.
                If bx(cf, ii, m) = 33000 Or bx(cf, ii, m) = -33000 Then Exit For
                ' A bar lying beyond the section line (k7+py/2+by past sy_/2+cr2) is not drawn,
                ' and its label step is skipped through metka10.
                If k7(cf, ii) + py(cf, ii) / 2 + by(cf, ii, m) > sy_(cf, 1) / 2 + cr2 Then GoTo metka10
                ul = ul & """_line"""
                If m < 25 Then
                    ' Fix(m/2+0.5) maps each pair to one index: m=5 and m=6 both give 3. For m≥25,
                    ' 24 is subtracted first, so m=25 and 26 give 1.
                    _tableValue = vbm(cf, ii, Fix(m / 2 + 0.5))
                Else
                    _tableValue = vbm1(cf, ii, Fix((m - 24) / 2 + 0.5))
                End If
                ' A positive value draws the bar end as a hook turning right by 2 units. Zero or
                ' negative draws a small crossbar, 1 unit each side.
                If _tableValue > 0 Then
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + bx(cf, ii, m)) / vsc + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m)) / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + bx(cf, ii, m)) / vsc + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m) - vb_(cf, ii, m - ieee)) / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + bx(cf, ii, m)) / vsc + vsh4 + 2 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m) - vb_(cf, ii, m - ieee)) / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + bx(cf, ii, m)) / vsc + vsh4 + 2 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m) - vb_(cf, ii, m - ieee)) / vsc + 1 * vsc1 / vsc, "0") & ")) _c" & uk
                Else
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + bx(cf, ii, m)) / vsc + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m)) / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + bx(cf, ii, m)) / vsc + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m) - vb_(cf, ii, m - ieee)) / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + bx(cf, ii, m)) / vsc + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m) - vb_(cf, ii, m - ieee)) / vsc + 1 * vsc1 / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + bx(cf, ii, m)) / vsc + vsh4 - 1 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m) - vb_(cf, ii, m - ieee)) / vsc + 1 * vsc1 / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + bx(cf, ii, m)) / vsc + vsh4 + 1 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m) - vb_(cf, ii, m - ieee)) / vsc + 1 * vsc1 / vsc, "0") & ")) _c" & uk
                End If
                ' Two short slanted strokes just under the bar top, between -0.5 and -2.5 units,
                ' mark the bar end.
                ul = ul & """_line""" 'наладка проема серый
                ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + bx(cf, ii, m)) / vsc + vsh4 - (0.5) * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m)) / vsc - (1.5) * vsc1 / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + bx(cf, ii, m)) / vsc + vsh4 + (0.5) * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m)) / vsc - (0.5) * vsc1 / vsc, "0") & ")) _c" & uk

                ul = ul & """_line""" 'наладка проема серый
                ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + bx(cf, ii, m)) / vsc + vsh4 - (0.5) * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m)) / vsc - (2.5) * vsc1 / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + bx(cf, ii, m)) / vsc + vsh4 + (0.5) * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m)) / vsc - (1.5) * vsc1 / vsc, "0") & ")) _c" & uk
                ' If an odd bar's partner lies beyond the section line, m is advanced to the
                ' partner and the odd bar is labelled alone. Next then skips the partner. Example:
                ' m=7 becomes 8, then the loop continues at 9.
                If m = 1 Or m = 3 Or m = 5 Or m = 7 Or m = 9 Or m = 11 Or m = 13 Or m = 15 Or m = 17 Or m = 19 Or m = 21 Or m = 23 Or m = 25 Or m = 27 Or m = 29 Or m = 31 Or m = 33 Or m = 35 Or m = 37 Or m = 39 Or m = 41 Or m = 43 Or m = 45 Or m = 47 Then 'здесь
                    If k7(cf, ii) + py(cf, ii) / 2 + by(cf, ii, m + 1) > sy_(cf, 1) / 2 + cr2 Then
                        m = m + 1
                        GoTo metka3
                    End If
                End If
                If m = 2 Or m = 4 Or m = 6 Or m = 8 Or m = 10 Or m = 12 Or m = 14 Or m = 16 Or m = 18 Or m = 20 Or m = 22 Or m = 24 Or m = 26 Or m = 28 Or m = 30 Or m = 32 Or m = 34 Or m = 36 Or m = 38 Or m = 40 Or m = 42 Or m = 44 Or m = 46 Or m = 48 Then
metka3:
                    ' Each labelled pair pushes the dimension line (smm) and the label level (emm)
                    ' out by 10 units so labels do not overlap.
                    smm = smm + 10 * vsc1 / vsc
                    emm = emm + 10 * vsc1 / vsc

                    mmm = bx(cf, ii, m)
                    ' mmm is the larger x offset of the pair, so the shared label starts past both
                    ' bars.
                    If bx(cf, ii, m - 1) > bx(cf, ii, m) Then mmm = bx(cf, ii, m - 1)
                    ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
                    ul = ul & "(setvar ""celtype"" ""continuous"")" & uk 'измен
                    ul = ul & "(setvar ""celtscale"" 1 )" & uk 'измен
                    ul = ul & "(command ""_-lweight"" """ & acad.Text2(8).Text & """ )" & uk
                    ul = ul & usselt1 & uk
                    ul = ul & "(command" & uk
                    ' If this pair's height equals the last dimensioned one, the dimension is
                    ' skipped and only the leaders and label are written.
                    If m3res <> 0 And m3res = hb(cf, ii, m) Then GoTo metka6
                    ul = ul & """_dimlinear"""
                    ul = ul & " (list (+ x1 " & Format((k6(cf, ii) / vsc + vsh4), "0") & ") (+ y1 " & Format((h(cf, ii) / vsc), "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + mmm) / vsc + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m)) / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4 + smm - 5 * vsc1 / vsc, "0") & ") (+ y1 " & Format(((h(cf, ii) + hb(cf, ii, m) / 2) / vsc), "0") & "))" & uk 'здесь
                    m3res = hb(cf, ii, m)
metka6:
                    ul = ul & usselt3 & uk
                    ul = ul & """_leader""" 'расст. на марке
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + bx(cf, ii, m)) / vsc + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m)) / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + mmm) / vsc + vsh4 + 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m)) / vsc + emm, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + mmm) / vsc + vsh4 + 20 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m)) / vsc + emm, "0") & "))"
                    ul = ul & " ""_f"" ""_n"" """" """" ""_n""" & uk 'здесь
                    ul = ul & """_leader""" 'расст. на марке
                    ' Both bars of the pair get leaders to the same label point. The text shows
                    ' cbv for the pair index.
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + bx(cf, ii, m - 1)) / vsc + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m)) / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + mmm) / vsc + vsh4 + 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m)) / vsc + emm, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + mmm) / vsc + vsh4 + 20 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m)) / vsc + emm, "0") & "))"
                    ul = ul & " ""_f"" ""_n"" """" """" ""_n""" & uk 'здесь
                    ul = ul & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & uk
                    ul = ul & """_text""" 'номер шп отм
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + mmm) / vsc + vsh4 + 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + hb(cf, ii, m - 1)) / vsc + emm + 2 * vsc1 / vsc, "0") & "))"
                    ul = ul & " """ & Str(Val(acad.Text1.Text) * vsc1 / vsc) & """ ""0"" """ & Str(cbv(cf, ii, Fix(m / 2 + 0.5))) & """" & uk
                    ' After the label the batch is closed and the outline style is restored, so
                    ' the next bar is drawn with the bar linetype again.
                    ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
                    ul = ul & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & uk 'измен
                    ul = ul & tmp2 & uk
                    ul = ul & "(command ""_-lweight"" """ & acad.Text2(10).Text & """ )" & uk

                    ul = ul & "(command" & uk
                End If
metka10:
            Next m

            ' ysh raises each extra item's label by 10 units per item, counting skipped items too.
            ysh = 0
            ' There are at most two extra items per opening. ox=33000 marks an absent one and
            ' skips even the smm step.
            For m = 1 To 2 'дополнительные изиб
                If ox(cf, ii, m) = 33000 Then GoTo metka4
                vsho = os_(cf, ii, m) / vsc
                ' smm is advanced before the section-line checks, so an item skipped by them still
                ' pushes later dimensions outward.
                smm = smm + 10 * vsc1 / vsc
                ' oo picks the item kind. oo=0 is tested with oy alone; oo=33000 is tested with
                ' os_ less oy against the section line.
                If oo(cf, ii, m) = 0 And k7(cf, ii) + py(cf, ii) / 2 + oy(cf, ii, m) > sy_(cf, 1) / 2 + cr2 Then GoTo metka4
                If oo(cf, ii, m) = 33000 And k7(cf, ii) + py(cf, ii) / 2 - oy(cf, ii, m) + os_(cf, ii, m) > sy_(cf, 1) / 2 + cr2 Then GoTo metka4

                ul = ul & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & uk 'измен
                ul = ul & tmp2 & uk
                ul = ul & "(command ""_-lweight"" """ & acad.Text2(10).Text & """ )" & uk
                ' The sizes come from the ShowItem boxes. ob2 and ob1 are divided by vsc and held
                ' as Short, so they are rounded to whole drawing units.
                ob2 = Val(ShowItem1.Text) / vsc
                ob1 = Val(ShowItem2.Text) / vsc
                oblz = Val(ShowItem3.Text)
                ' oo=33000 draws one closed rectangle of width ob2, centred on ox, from h+oh down
                ' to h less oblz.
                If oo(cf, ii, m) = 33000 Then
                    ul = ul & """_line""" 'подпл з. п/м
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc - ob2 / 2 + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc, "0") & "))" 'здесь
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc - ob2 / 2 + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) - oblz) / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc + ob2 / 2 + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) - oblz) / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc + ob2 / 2 + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc, "0") & "))" 'здесь
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc - ob2 / 2 + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc, "0") & ")) _c" & uk
                    ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
                    ul = ul & "(setvar ""celtype"" ""continuous"")" & uk 'измен
                    ul = ul & "(setvar ""celtscale"" 1 )" & uk 'измен
                    ul = ul & "(command ""_-lweight"" """ & acad.Text2(8).Text & """ )" & uk
                    ul = ul & usselt1 & uk
                    ul = ul & "(command" & uk
                    ' The height dimension is written unless this is the second item at the same
                    ' height as the first.
                    If oh(cf, ii, 2) <> oh(cf, ii, 1) Or m <> 2 Then
                        ul = ul & """_dimlinear"""
                        ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc, "0") & "))"
                        ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc + vsh4 + 2 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc, "0") & "))"
                        ul = ul & " (list (+ x1 " & Format((k6(cf, ii) / vsc + vsh4 + smm - 5 * vsc1 / vsc), "0") & ") (+ y1 " & Format(((h(cf, ii) + oh(cf, ii, m) / 2) / vsc), "0") & "))" & uk 'здесь
                    End If
                    ul = ul & usselt3 & uk
                    ul = ul & """_leader""" 'расст. на марке
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc + vsh4 - 2 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc + vsh4 - 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc + 25 * vsc1 / vsc + ysh, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc + vsh4 - 20 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc + 25 * vsc1 / vsc + ysh, "0") & "))"
                    ul = ul & " ""_f"" ""_n"" """" """" ""_n""" & uk 'здесь
                    ul = ul & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & uk
                    ul = ul & """_text""" 'номер шп отм
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc + vsh4 - 20 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc + 27 * vsc1 / vsc + ysh, "0") & "))"
                    ul = ul & " """ & Str(Val(acad.Text1.Text) * vsc1 / vsc) & """ ""0"" """ & Str(cshv(cf, ii, m)) & """" & uk
                    ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
                    ul = ul & "(command" & uk
                Else
                    ' Otherwise two rectangles of width ob1 are drawn, one at +ox and one at -ox,
                    ' both shifted by vsho. Two leaders point to one shared label.
                    ul = ul & """_line""" 'подпл з. п/м
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc - ob1 + vsh4 + vsho, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc, "0") & "))" 'здесь
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc - ob1 + vsh4 + vsho, "0") & ") (+ y1 " & Format((h(cf, ii) - oblz) / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc + vsho + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) - oblz) / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc + vsho + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc, "0") & "))" 'здесь
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc - ob1 + vsho + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc, "0") & ")) _c" & uk 'здесь

                    ul = ul & """_line""" 'разобрать концы
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 - ox(cf, ii, m)) / vsc + ob1 + vsh4 + vsho, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc, "0") & "))" 'здесь
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 - ox(cf, ii, m)) / vsc + ob1 + vsh4 + vsho, "0") & ") (+ y1 " & Format((h(cf, ii) - oblz) / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 - ox(cf, ii, m)) / vsc + vsh4 + vsho, "0") & ") (+ y1 " & Format((h(cf, ii) - oblz) / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 - ox(cf, ii, m)) / vsc + vsh4 + vsho, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc, "0") & "))" 'здесь
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 - ox(cf, ii, m)) / vsc + ob1 + vsho + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc, "0") & ")) _c" & uk 'здесь
                    ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
                    ul = ul & "(setvar ""celtype"" ""continuous"")" & uk 'измен
                    ul = ul & "(setvar ""celtscale"" 1 )" & uk 'измен
                    ul = ul & "(command ""_-lweight"" """ & acad.Text2(8).Text & """ )" & uk
                    ul = ul & usselt1 & uk
                    ul = ul & "(command" & uk
                    If oh(cf, ii, 2) <> oh(cf, ii, 1) Or m <> 2 Then
                        ul = ul & """_dimlinear"""
                        ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4, "0") & ") (+ y1 " & Format(h(cf, ii) / vsc, "0") & "))"
                        ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 - ox(cf, ii, m)) / vsc + vsh4 + 2 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc, "0") & "))"
                        ul = ul & " (list (+ x1 " & Format((k6(cf, ii) / vsc + vsh4 + smm - 5 * vsc1 / vsc), "0") & ") (+ y1 " & Format(((h(cf, ii) + oh(cf, ii, m) / 2) / vsc), "0") & "))"
                    End If
                    ul = ul & usselt3 & uk
                    ul = ul & """_leader""" 'расст. на марке
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc + vsh4 - (1.5) * vsc1 / vsc + vsho, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc + vsh4 - 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc + 25 * vsc1 / vsc + ysh, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc + vsh4 - 20 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc + 25 * vsc1 / vsc + ysh, "0") & "))"
                    ul = ul & " ""_f"" ""_n"" """" """" ""_n""" & uk 'здесь
                    ul = ul & """_leader""" 'расст. на марке
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 - ox(cf, ii, m)) / vsc + vsh4 + (1.5) * vsc1 / vsc + vsho, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc + vsh4 - 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc + 25 * vsc1 / vsc + ysh, "0") & "))"
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc + vsh4 - 20 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc + 25 * vsc1 / vsc + ysh, "0") & "))"
                    ul = ul & " ""_f"" ""_n"" """" """" ""_n""" & uk 'здесь
                    ul = ul & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & uk
                    ul = ul & """_text""" 'номер шп отм
                    ul = ul & " (list (+ x1 " & Format((k5(cf, ii) + px(cf, ii) / 2 + ox(cf, ii, m)) / vsc + vsh4 - 20 * vsc1 / vsc, "0") & ") (+ y1 " & Format((h(cf, ii) + oh(cf, ii, m)) / vsc + 27 * vsc1 / vsc + ysh, "0") & "))"
                    ul = ul & " """ & Str(Val(acad.Text1.Text) * vsc1 / vsc) & """ ""0"" """ & Str(cshv(cf, ii, m)) & """" & uk
                    ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
                    ul = ul & "(command" & uk
                End If
metka4:
                ' ysh is raised even when an item was skipped, so label positions depend on the
                ' item slot rather than on how many were drawn.
                ysh = ysh + 10 * vsc1 / vsc
            Next m
            ' This closes the extra-item batch and switches to the outline style for the opening's
            ' right side.
            ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
            ul = ul & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & uk 'измен
            ul = ul & "(setvar ""celtscale"" 1 )" & uk 'измен
            ul = ul & usselt2 & uk
            ul = ul & "(command ""_-lweight"" """ & acad.Text2(1).Text & """ )" & uk 'измен

            ul = ul & "(command" & uk

            ' The right side of the opening, from h plus the grout thickness to top level c2,
            ' completes the opening outline.
            ul = ul & """_line""" 'ширина п/м отверстия контур
            ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4, "0") & ") (+ y1 " & Format((h(cf, ii) + vbm(cf, ii, 37)) / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4, "0") & ") (+ y1 " & Format((c2) / vsc, "0") & ")) _c" & uk

            ' If the opening starts beyond the top step's y range (k7 > k_3 of step ckpl), a line
            ' in linetype Combo1(6), scale 10, weight 0 is drawn across it at c2. The outline
            ' style is restored afterwards.
            If k7(cf, ii) > k_3(cf, ckpl) Then
                ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
                ul = ul & "(setvar ""celtype"" """ & acad.Combo1(6).Text & """)" & uk
                ul = ul & "(setvar ""celtscale"" 10 )" & uk
                ul = ul & "(command ""_-lweight"" ""0"" )" & uk

                ul = ul & "(command" & uk
                ul = ul & """_line""" 'ширина п/м отверстия контур сантехн
                ul = ul & " (list (+ x1 " & Format(k5(cf, ii) / vsc + vsh4, "0") & ") (+ y1 " & Format((c2) / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format(k6(cf, ii) / vsc + vsh4, "0") & ") (+ y1 " & Format((c2) / vsc, "0") & ")) _c" & uk
                ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
                ul = ul & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & uk
                ul = ul & "(setvar ""celtscale"" 1 )" & uk
                ul = ul & "(command ""_-lweight"" """ & acad.Text2(1).Text & """ )" & uk
                ul = ul & "(command" & uk
            End If
            ' The next search starts at this opening's right edge, so openings are drawn strictly
            ' left to right.
            ae1 = k6(cf, ii)
metka9:
        Next i
        ' After the openings, the descent covers every step from the top.
        i0 = ckpl
metka:
        ' Going down, each step adds a horizontal segment from "lastpoint" to its k_2 at level c2
        ' and a vertical drop of hc. c2 falls by the same amount.
        For i = i0 To 1 Step -1
            ul = ul & """_-lweight"" """ & acad.Text2(1).Text & """" & uk 'измен
            ul = ul & """_line"""
            ul = ul & " ( getvar ""lastpoint"")"
            ul = ul & " (list (+ x1 " & Format((k_2(cf, i) / vsc) + vsh4, "0") & ") (+ y1 " & Format(c2 / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format((k_2(cf, i) / vsc) + vsh4, "0") & ") (+ y1 " & Format((-hc(cf, i) + c2) / vsc, "0") & ")) _c" & uk
            c2 = c2 - hc(cf, i)
            If i = 1 Then Exit For
            ' Where step i starts further along y than step i-1, a special-linetype line between
            ' its k_1 and k_2 marks the hidden edge. The outline style is then restored.
            If k_3(cf, i) > k_3(cf, i - 1) Then
                ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
                ul = ul & "(setvar ""celtype"" """ & acad.Combo1(6).Text & """)" & uk
                ul = ul & "(setvar ""celtscale"" 10 )" & uk
                ul = ul & "(command ""_-lweight"" ""0"" )" & uk

                ul = ul & "(command" & uk
                ul = ul & """_line""" 'ширина п/м отверстия контур сантехн
                ul = ul & " (list (+ x1 " & Format(k_1(cf, i) / vsc + vsh4, "0") & ") (+ y1 " & Format(c2 / vsc, "0") & "))"
                ul = ul & " (list (+ x1 " & Format(k_2(cf, i) / vsc + vsh4, "0") & ") (+ y1 " & Format(c2 / vsc, "0") & ")) _c" & uk
                ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
                ul = ul & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & uk
                ul = ul & "(setvar ""celtscale"" 1 )" & uk
                ul = ul & "(command ""_-lweight"" """ & acad.Text2(1).Text & """ )" & uk
                ul = ul & "(command" & uk
            End If
        Next i
        ' The outline is finished from "lastpoint" back to the section origin (vsh4, 0).
        ul = ul & """_line""" 'калибр
        ul = ul & " ( getvar ""lastpoint"")"
        ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(0, "0") & ")) _c" & uk
        ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
        ul = ul & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & uk
        ul = ul & tmp2 & uk
        ul = ul & "(command ""_-lweight"" """ & acad.Text2(10).Text & """ )" & uk

        ul = ul & "(command" & uk
        ul = ul & """_zoom"" ""_w""" 'измен
        ul = ul & " (list (+ x1 " & Format(vsh4 - 150 / vsc, "0") & ") (+ y1 " & Format(-150 / vsc, "0") & "))"
        ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) + 100) / vsc + vsh4, "0") & ") (+ y1 " & Format(150 / vsc, "0") & "))" & uk
        ' The base line and the two circle markers swap levels 50 and 75 by orientation. A
        ' wider-than-deep section, or a square one in exchanged mode, puts the line at 75 and the
        ' circles at 50.
        If sx_(cf, 1) > sy_(cf, 1) Then
            _valueIi50 = 75
            _valueIi75 = 50
        Else
            _valueIi50 = 50
            _valueIi75 = 75
        End If
        If sx_(cf, 1) = sy_(cf, 1) And MirrorFlag = 1 Then
            _valueIi50 = 75
            _valueIi75 = 50
        End If 'измен
        ul = ul & """_line"""
        ul = ul & " (list (+ x1 " & Format(25 / vsc + vsh4, "0") & ") (+ y1 " & Format(_valueIi50 / vsc, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(((k_2(cf, 1) - 25) / vsc) + vsh4, "0") & ") (+ y1 " & Format(_valueIi50 / vsc, "0") & ")) _c" & uk 'измен
        ul = ul & """_circle"""
        ' The circles have radius 0.5·vsc1/vsc and are hatched with the pattern in acad.Text4. The
        ' pick point is offset 0.35355 (0.5·0.7071) on each axis from the centre.
        ul = ul & " (list (+ x1 " & Format(((k_2(cf, 1) - 100) / vsc) + vsh4, "0") & ") (+ y1 " & Format(_valueIi75 / vsc, "0") & ")) " & Format(0.5 * vsc1 / vsc, "0") & uk
        ul = ul & """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format(((k_2(cf, 1) - 100) / vsc + vsh4 - 0.35355 * vsc1 / vsc), "0") & ") (+ y1 " & Format((_valueIi75 / vsc + 0.35355 * vsc1 / vsc), "0") & ")) """"" & uk 'измен
        ul = ul & """_circle"""
        ul = ul & " (list (+ x1 " & Format(((k_2(cf, 1) - 300) / vsc) + vsh4, "0") & ") (+ y1 " & Format(_valueIi75 / vsc, "0") & ")) " & Format(0.5 * vsc1 / vsc, "0") & uk
        ul = ul & """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format(((k_2(cf, 1) - 300) / vsc + vsh4 - (0.5 * vsc1 * 0.7071) / vsc), "0") & ") (+ y1 " & Format((_valueIi75 / vsc + 0.35355 * vsc1 / vsc), "0") & ")) """"" & uk
        ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf

        ' BuildCuttingDrawing runs once the outline and base markers are in ul, and appends its
        ' own commands after them.
        Call BuildCuttingDrawing()

        ' Check3 adds the preparation layer. Its thickness podgt comes from m_podg_tol unless the
        ' row of sfm matching the current Combo1 entry says otherwise.
        If Check3.CheckState = CheckState.Checked Then
            For i = 1 To kk
                sfname = sfm(i, 1)

                ' A trailing "!" on the stored name is dropped before comparing it with the Combo1
                ' entry at index cf-1.
                If Strings.Right(sfname, 1) = "!" Then sfname = Strings.Left(sfname, Len(sfname) - 1)
                If sfname = Combo1.Items(cf - 1).ToString Then
                    ' On the matching row, f(i,82)=0 takes the menu thickness and stops. A value
                    ' above 0.1 sets 0 and jumps to nt, which skips this outline but not the label
                    ' written later under the same check.
                    If f(i, 82) = 0 Then
                        podgt = Val(m_podg_tol.Text)
                        Exit For
                    Else
                        If f(i, 82) > 0.1 Then
                            podgt = 0
                            GoTo nt
                        End If
                    End If
                End If
                ' Rows that do not settle the value reset podgt to the menu thickness. When kk is
                ' 0 the loop does not run and podgt stays 0.
                podgt = Val(m_podg_tol.Text)
            Next i
            ul = ul & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & uk
            ul = ul & usselt2 & uk
            ul = ul & "(command ""_-lweight"" """ & acad.Text2(1).Text & """ )" & uk

            ul = ul & "(command" & uk

            ' The layer outline runs from the origin 100 units left, down by podgt, along to 100
            ' past the section width, back up, and ends at the width.
            ul = ul & """_line""" 'ширина п/м отверстия контур
            ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(0, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(vsh4 - 100 / vsc, "0") & ") (+ y1 " & Format(0, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(vsh4 - 100 / vsc, "0") & ") (+ y1 " & Format(-podgt / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(((sx_(cf, 1) + 100) / vsc) + vsh4, "0") & ") (+ y1 " & Format((-podgt / vsc), "0") & "))"
            ul = ul & " (list (+ x1 " & Format(((sx_(cf, 1) + 100) / vsc) + vsh4, "0") & ") (+ y1 " & Format((-podgt / vsc), "0") & "))"
            ul = ul & " (list (+ x1 " & Format(((sx_(cf, 1) + 100) / vsc) + vsh4, "0") & ") (+ y1 " & Format(0, "0") & "))" & uk 'здесь

            ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / vsc) + vsh4, "0") & ") (+ y1 " & Format(0, "0") & ")) _c" & uk
            ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
        End If
nt:
        ' A wide zoom window and the overall width dimension at level -15 follow, written whether
        ' or not Check3 is set.
        ul = ul & "(command" & uk
        ul = ul & """_zoom"" ""_w""" 'измен
        ul = ul & " (list (+ x1 " & Format(vsh4 - 500 * vsc1 / vsc, "0") & ") (+ y1 " & Format(-500 * vsc1 / vsc, "0") & "))"
        ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / vsc * 3), "0") & ") (+ y1 " & Format(10500 / vsc, "0") & "))" & uk 'здесь
        ul = ul & "(setvar ""celtype"" ""continuous"")" & uk 'измен
        ul = ul & "(command ""_-lweight"" """ & acad.Text2(8).Text & """ )" & uk
        ul = ul & usselt1 & uk
        ul = ul & """_dimlinear"""
        ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(0, "0") & "))"
        ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / vsc + vsh4), "0") & ") (+ y1 " & Format(0, "0") & "))"
        ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2 / vsc) + vsh4, "0") & ") (+ y1 " & Format(-15 * vsc1 / vsc, "0") & "))"
        ul = ul & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & uk
        If Check3.CheckState = CheckState.Checked Then
            ' When Check3 is set, a leader from below the left corner and two text lines label the
            ' preparation concrete with the thickness read from m_podg_tol.
            ul = ul & """_leader""" 'расст. на марке
            ul = ul & " (list (+ x1 " & Format(-50 / vsc + vsh4, "0") & ") (+ y1 " & Format(-50 / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(vsh4 - 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format(-15 * vsc1 / vsc, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(vsh4 - 50 * vsc1 / vsc, "0") & ") (+ y1 " & Format(-15 * vsc1 / vsc, "0") & "))"
            ul = ul & " ""_f"" ""_n"" """" """" ""_n""" & uk 'здесь
            ul = ul & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & uk
            ul = ul & usselt3 & uk
            ul = ul & """_text""" 'расст. на марке
            ul = ul & " (list (+ x1 " & Format(vsh4 - 50 * vsc1 / vsc, "0") & ") (+ y1 " & Format(-13 * vsc1 / vsc, "0") & "))"
            ul = ul & " """ & Str(Val(acad.Text1.Text) * vsc1 / vsc) & """ ""0"" "" Подготовка из""" & uk
            ul = ul & """_text""" 'расст. на марке
            ul = ul & " (list (+ x1 " & Format(vsh4 - 50 * vsc1 / vsc, "0") & ") (+ y1 " & Format(-(16 + Val(acad.Text1.Text)) * vsc1 / vsc, "0") & "))"
            ul = ul & " """ & Str(Val(acad.Text1.Text) * vsc1 / vsc) & """ ""0"" ""бетона B7.5 б=" & Format(Val(m_podg_tol.Text), "0") & "мм""" & uk 'здесь
        End If
        ' BuildSectionScript2 still runs on the exchanged data. Only after it returns is the
        ' exchange undone (obmen then obmen2, iobm=2) and cr set back to 1.
        Call BuildSectionScript2()
        If MirrorFlag = 1 Then iobm = 2 : Call obmen() : Call obmen2() : cr = 1 'измен
    End Sub
End Class
