' Extends the aut form with three jobs: appending AutoLISP text for bolt holes to the shared
' ScriptBuffer, answering two UI clicks, and recomputing the lengths stored in the last entry of
' Combo5. risst reads plate geometry fields and acad form controls and only ever appends to
' ScriptBuffer. Every point it writes is an offset from the LISP variables x1 and y1, so those
' must be bound when the script runs. RoundGradeValues parses an underscore-separated item, may
' round its numbers up to RoundingStep, and writes the item back in place.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class aut
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Emits, for each bolt, a hatched circle plus a leader and a text label taken from car1(cf,
    ''' ii_trans, xf). The larger of WidthA and WidthB decides which row owns the four corner bolts.
    ''' Each coordinate is divided by vsc and formatted "0", so it is rounded to a whole number. For
    ''' example, with EdgeOffset 60, SpacingA 150, i = 3 and vsc 2, the centre x is (60 + 300) / 2 =
    ''' 180.
    ''' </summary>
    Private Sub risst()
        Dim i, xf As Short
        Dim hh As Single
        ' When WidthA is the larger, the bottom/top rows get every bolt, corners included, and the
        ' side columns skip their first and last bolts. The Else branch reverses this, so no
        ' corner circle is drawn twice.
        If WidthA >= WidthB Then
            ' Each pass draws the pair of bolts that share one x: one at y = EdgeOffset and its
            ' mirror at PlateHeight - EdgeOffset. The index i - 1 puts the first bolt exactly at
            ' EdgeOffset.
            For i = 1 To BottomBoltCount
                ' The circle and the hatch share one (command ...) form. The closing parenthesis
                ' comes only after the hatch's empty terminating argument.
                ScriptBuffer = ScriptBuffer + "(command ""_circle"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + SpacingA * (i - 1)) / vsc, "0") & ") (+ y1 " & Format(EdgeOffset / vsc, "0") & ")) " & Format(WidthA / 2 / vsc, "0") & uk
                ' The hatch pick point is the circle's leftmost point, centre x minus radius. With
                ' the numbers above and WidthA 24, that is 180 - 6 = 174. The pattern comes from
                ' acad.Text4.Text, at scale 0.1 and angle 0.
                ScriptBuffer = ScriptBuffer + """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format(((EdgeOffset + SpacingA * (i - 1)) / vsc) - (WidthA / 2 / vsc), "0") & ") (+ y1 " & Format(EdgeOffset / vsc, "0") & ")) """")" & uk
                ScriptBuffer = ScriptBuffer + "(command ""_circle"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + SpacingA * (i - 1)) / vsc, "0") & ") (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & ")) " & Format(WidthA / 2 / vsc, "0") & uk
                ScriptBuffer = ScriptBuffer + """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format(((EdgeOffset + SpacingA * (i - 1)) / vsc) - (WidthA / 2 / vsc), "0") & ") (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & ")) """")" & uk
                ' The leader is drawn with the lineweight from Text2 item 9. Item 1 is restored
                ' after the label is written.
                ScriptBuffer = ScriptBuffer + "(command ""_-lweight"" """ & acad.Text2.Item(9).Text & """ " & ")" & uk
                ' Every pass points a leader from the upper bolt of the pair to the same spot, 20
                ' text units above the plate's horizontal centre. All leaders in the row therefore
                ' converge on one shared label.
                ScriptBuffer = ScriptBuffer + "(command ""_leader"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + SpacingA * (i - 1)) / vsc, "0") & ") (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                ' The distance 20 * TextScale is divided by vsc like the geometry, so label
                ' offsets scale with the drawing.
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth / vsc) / 2, "0") & ") (+ y1 " & Format(((PlateHeight / vsc) + (20 * TextScale / vsc)), "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(((PlateWidth / vsc) / 2) + ((5 * TextScale) / vsc), "0") & ") (+ y1 " & Format(((PlateHeight / vsc) + (20 * TextScale / vsc)), "0") & "))"
                ScriptBuffer = ScriptBuffer + " ""_f"" ""_n"" """" """" ""_n"")" & uk
                ' usselt3 is appended between the leader and the label, and usselt4 after the
                ' lineweight reset. Their content is not built here.
                ScriptBuffer = ScriptBuffer + usselt3 & uk
                ' The text sits 2 units right of and 2 units above the leader's elbow. Its height
                ' is Val(acad.Text1.Text) * TextScale / vsc, written with Str and not rounded,
                ' unlike the coordinates.
                ScriptBuffer = ScriptBuffer + "(command ""_text"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(((PlateWidth / vsc) / 2) + ((2 * TextScale) / vsc), "0") & ") (+ y1 " & Format(((PlateHeight / vsc) + (22 * TextScale / vsc)), "0") & "))"
                ' MirrorFlag swaps which column of car1 labels the horizontal rows. The
                ' side-column loops use the opposite choice, so the two directions always take
                ' different columns.
                If MirrorFlag = 0 Then xf = 1 Else xf = 2
                ScriptBuffer = ScriptBuffer + " """ & Str(Val(acad.Text1.Text) * TextScale / vsc) & """ ""0"" """ & Format(car1(cf, ii_trans, xf), "0") & """)" & uk
                ScriptBuffer = ScriptBuffer + "(command ""_-lweight"" """ & acad.Text2.Item(1).Text & """ " & ")" & uk
                ScriptBuffer = ScriptBuffer + usselt4 & uk
            Next
            ' TopBoltCount - 2 passes because the corners were already drawn by the row loop.
            ' Index i starts at one spacing, SpacingB * 1, above EdgeOffset, and a count below 3
            ' produces no passes.
            For i = 1 To TopBoltCount - 2
                ScriptBuffer = ScriptBuffer + "(command ""_circle"""
                ' The two circles of a pass mirror each other about the plate's vertical centre
                ' line: one at x = EdgeOffset - hh, the other at PlateWidth - EdgeOffset + hh.
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset - hh) / vsc, "0") & ") (+ y1 " & Format((EdgeOffset + SpacingB * (i)) / vsc, "0") & ")) " & Format(WidthB / 2 / vsc, "0") & uk
                ScriptBuffer = ScriptBuffer + """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format((EdgeOffset - hh) / vsc - WidthB / 2 / vsc, "0") & ") (+ y1 " & Format((EdgeOffset + SpacingB * (i)) / vsc, "0") & ")) """")" & uk
                ScriptBuffer = ScriptBuffer + "(command ""_circle"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(((PlateWidth - EdgeOffset) + hh) / vsc, "0") & ") (+ y1 " & Format((EdgeOffset + SpacingB * (i)) / vsc, "0") & ")) " & Format(WidthB / 2 / vsc, "0") & uk
                ScriptBuffer = ScriptBuffer + """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format(((PlateWidth - EdgeOffset) + hh) / vsc - WidthB / 2 / vsc, "0") & ") (+ y1 " & Format((EdgeOffset + SpacingB * (i)) / vsc, "0") & ")) """")" & uk
                ScriptBuffer = ScriptBuffer + "(command ""_-lweight"" """ & acad.Text2.Item(9).Text & """ " & ")" & uk
                ' Side leaders start at the right-hand bolt and end at mid-height of the plate, 20
                ' then 25 text units to the right. The labels share that spot the same way the row
                ' labels do.
                ScriptBuffer = ScriptBuffer + "(command ""_leader"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(((PlateWidth - EdgeOffset) + hh) / vsc, "0") & ") (+ y1 " & Format((EdgeOffset + SpacingB * (i)) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((((PlateWidth - EdgeOffset) + hh) / vsc) + ((20 * TextScale) / vsc), "0") & ") (+ y1 " & Format(PlateHeight / vsc / 2, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((((PlateWidth - EdgeOffset) + hh) / vsc) + ((25 * TextScale) / vsc), "0") & ") (+ y1 " & Format(PlateHeight / vsc / 2, "0") & "))"
                ScriptBuffer = ScriptBuffer + " ""_f"" ""_n"" """" """" ""_n"")" & uk
                ScriptBuffer = ScriptBuffer + usselt3 & uk
                ScriptBuffer = ScriptBuffer + "(command ""_text"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((((PlateWidth - EdgeOffset) + hh) / vsc) + ((22 * TextScale) / vsc), "0") & ") (+ y1 " & Format((PlateHeight / vsc / 2) + ((2 * TextScale) / vsc), "0") & "))"
                If MirrorFlag = 0 Then xf = 2 Else xf = 1
                ScriptBuffer = ScriptBuffer + " """ & Str(Val(acad.Text1.Text) * TextScale / vsc) & """ ""0"" """ & Format(car1(cf, ii_trans, xf), "0") & """)" & uk
                ScriptBuffer = ScriptBuffer + "(command ""_-lweight"" """ & acad.Text2.Item(1).Text & """ " & ")" & uk
                ScriptBuffer = ScriptBuffer + usselt4 & uk
            Next
        Else
            ' In this branch the side columns own the corners, so the rows skip them with
            ' BottomBoltCount - 2 passes and index i instead of i - 1.
            For i = 1 To BottomBoltCount - 2
                ScriptBuffer = ScriptBuffer + "(command ""_circle"""
                ' The rows here are shifted outward by hh, down for the bottom row and up for the
                ' top row. This mirrors the side shift in the first branch.
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + SpacingA * (i)) / vsc, "0") & ") (+ y1 " & Format((EdgeOffset - hh) / vsc, "0") & ")) " & Format(WidthA / 2 / vsc, "0") & uk
                ScriptBuffer = ScriptBuffer + """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format(((EdgeOffset + SpacingA * (i)) / vsc) - WidthA / 2 / vsc, "0") & ") (+ y1 " & Format((EdgeOffset - hh) / vsc, "0") & ")) """")" & uk
                ScriptBuffer = ScriptBuffer + "(command ""_circle"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + SpacingA * (i)) / vsc, "0") & ") (+ y1 " & Format(((PlateHeight - EdgeOffset) + hh) / vsc, "0") & ")) " & Format(WidthA / 2 / vsc, "0") & uk
                ScriptBuffer = ScriptBuffer + """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format(((EdgeOffset + SpacingA * (i)) / vsc) - WidthA / 2 / vsc, "0") & ") (+ y1 " & Format(((PlateHeight - EdgeOffset) + hh) / vsc, "0") & ")) """")" & uk
                ScriptBuffer = ScriptBuffer + "(command ""_-lweight"" """ & acad.Text2.Item(9).Text & """ " & ")" & uk
                ScriptBuffer = ScriptBuffer + "(command ""_leader"""
                ' The leader starts at PlateHeight - EdgeOffset, without the hh shift used for the
                ' circle just drawn.
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((EdgeOffset + SpacingA * (i)) / vsc, "0") & ") (+ y1 " & Format((PlateHeight - EdgeOffset) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth / vsc) / 2, "0") & ") (+ y1 " & Format(((PlateHeight / vsc) + (20 * TextScale / vsc)), "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(((PlateWidth / vsc) / 2) + ((5 * TextScale) / vsc), "0") & ") (+ y1 " & Format(((PlateHeight / vsc) + (20 * TextScale / vsc)), "0") & "))"
                ScriptBuffer = ScriptBuffer + " ""_f"" ""_n"" """" """" ""_n"")" & uk
                ScriptBuffer = ScriptBuffer + usselt3 & uk
                ScriptBuffer = ScriptBuffer + "(command ""_text"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(((PlateWidth / vsc) / 2) + ((2 * TextScale) / vsc), "0") & ") (+ y1 " & Format(((PlateHeight / vsc) + (22 * TextScale / vsc)), "0") & "))"
                If MirrorFlag = 0 Then xf = 1 Else xf = 2
                ScriptBuffer = ScriptBuffer + " """ & Str(Val(acad.Text1.Text) * TextScale / vsc) & """ ""0"" """ & Format(car1(cf, ii_trans, xf), "0") & """)" & uk
                ScriptBuffer = ScriptBuffer + "(command ""_-lweight"" """ & acad.Text2.Item(1).Text & """ " & ")" & uk
                ScriptBuffer = ScriptBuffer + usselt4 & uk
            Next
            ' The columns take every bolt, corners included, at x = EdgeOffset and x = PlateWidth
            ' - EdgeOffset.
            For i = 1 To TopBoltCount
                ScriptBuffer = ScriptBuffer + "(command ""_circle"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ") (+ y1 " & Format((EdgeOffset + SpacingB * (i - 1)) / vsc, "0") & ")) " & Format(WidthB / 2 / vsc, "0") & uk
                ScriptBuffer = ScriptBuffer + """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format((EdgeOffset / vsc) - WidthB / 2 / vsc, "0") & ") (+ y1 " & Format((EdgeOffset + SpacingB * (i - 1)) / vsc, "0") & ")) """")" & uk
                ScriptBuffer = ScriptBuffer + "(command ""_circle"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ") (+ y1 " & Format((EdgeOffset + SpacingB * (i - 1)) / vsc, "0") & ")) " & Format(WidthB / 2 / vsc, "0") & uk
                ScriptBuffer = ScriptBuffer + """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format(((PlateWidth - EdgeOffset) / vsc) - WidthB / 2 / vsc, "0") & ") (+ y1 " & Format((EdgeOffset + SpacingB * (i - 1)) / vsc, "0") & ")) """")" & uk
                ScriptBuffer = ScriptBuffer + "(command ""_-lweight"" """ & acad.Text2.Item(9).Text & """ " & ")" & uk
                ScriptBuffer = ScriptBuffer + "(command ""_leader"""
                ' The leader start adds hh to the right column, even though this branch's column
                ' circles use no hh.
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format(((PlateWidth - EdgeOffset) + hh) / vsc, "0") & ") (+ y1 " & Format((EdgeOffset + SpacingB * (i - 1)) / vsc, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((((PlateWidth - EdgeOffset) + hh) / vsc) + ((20 * TextScale) / vsc), "0") & ") (+ y1 " & Format(PlateHeight / vsc / 2, "0") & "))"
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((((PlateWidth - EdgeOffset) + hh) / vsc) + ((25 * TextScale) / vsc), "0") & ") (+ y1 " & Format(PlateHeight / vsc / 2, "0") & "))"
                ScriptBuffer = ScriptBuffer + " ""_f"" ""_n"" """" """" ""_n"")" & uk
                ScriptBuffer = ScriptBuffer + usselt3 & uk
                ScriptBuffer = ScriptBuffer + "(command ""_text"""
                ScriptBuffer = ScriptBuffer + " (list (+ x1 " & Format((((PlateWidth - EdgeOffset) + hh) / vsc) + ((22 * TextScale) / vsc), "0") & ") (+ y1 " & Format((PlateHeight / vsc / 2) + ((2 * TextScale) / vsc), "0") & "))"
                If MirrorFlag = 0 Then xf = 2 Else xf = 1
                ScriptBuffer = ScriptBuffer + " """ & Str(Val(acad.Text1.Text) * TextScale / vsc) & """ ""0"" """ & Format(car1(cf, ii_trans, xf), "0") & """)" & uk
                ScriptBuffer = ScriptBuffer + "(command ""_-lweight"" """ & acad.Text2.Item(1).Text & """ " & ")" & uk
                ScriptBuffer = ScriptBuffer + usselt4 & uk
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows a fixed informational note on how the embedment length was computed: the Rbt value
    ''' used for the base concrete, and the type-2 bolt length measured to the top of the anchor
    ''' plate plus 50 mm.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        MsgBox("При расчете заделки значение Rbt для базового бетона В12.5 принято без учета коэффициента Yb1. Заделка для болта 2-го типа вычислена до верха анкерной плиты плюс 50мм до конца шпильки.", MsgBoxStyle.Information, "Расчет заделки")
    End Sub
    ''' <summary>
    ''' Asks for a steel category and writes it into the menu item's caption.
    ''' </summary>
    Private Sub m_kategor_Click(sender As Object, e As EventArgs) Handles m_kategor.Click
        Dim xa11 As String
        xa11 = InputBox("Укажите категорию (от 1 до 14) стали в маркировке марки стали:", "Марка стали")
        ' Val returns 0 for empty or non-numeric input, including a cancelled box. So 0 passes
        ' this check and is shown as "not set", although the prompt says 1 to 14.
        If Val(xa11) < 0 Or Val(xa11) > 14 Then
            MsgBox("Некорректное значение", MsgBoxStyle.Critical, "Категория стали")
        Else
            ' Format with "0" rounds fractional input, for example 3.7 becomes 4.
            m_kategor.Text = Format(Val(xa11), "0") & " - категория стали (С245, С255, С355), 0 - не задано"
        End If
    End Sub
    ''' <summary>
    ''' The last Combo5 item has the form type_field_field..._suffix. The type digit picks the
    ''' formula: types 1 and 4 read two numbers, hom and zal; type 2 reads the same two numbers;
    ''' types 3 and 5 read one. The item is rewritten with a recomputed total in place of the old
    ''' one. If no diameter/thickness pair below matches, sloj stays 0.
    ''' </summary>
    Private Sub RoundGradeValues()
        Dim xpr As String
        Dim xpr1 As String
        Dim xpr0 As String
        Dim xin As Short
        Dim hom, zal, zal1, hom1, sloj As Integer
        ' xpr0 keeps the untouched text because xpr1 is trimmed field by field while parsing. The
        ' prefix tests that decide how to write the item back use xpr0.
        xpr1 = VB6.GetItemString(Combo5, Combo5.Items.Count - 1)
        xpr0 = xpr1
        xpr = ""
        ' Scans from the end to the last underscore, so xpr holds the final field, for example
        ' "abc" from "1_440_300_1600_abc". That field is re-appended unchanged. If the item has no
        ' underscore, the whole text becomes the suffix.
        For xin = Len(xpr1) To 1 Step -1
            If Mid(xpr1, xin, 1) <> "_" Then
                xpr = Mid(xpr1, xin, 1) & xpr
            Else
                Exit For
            End If
        Next
        xpr = "_" & xpr
        ' Each strip removes text up to the first underscore, and Val then reads digits only up to
        ' the next underscore. So hom is the second field and zal the third.
        If Strings.Left(xpr1, 2) = "1_" Or Strings.Left(xpr1, 2) = "4_" Then
            xin = InStr(1, xpr1, "_")
            xpr1 = Strings.Right(xpr1, Len(xpr1) - xin)
            hom = Val(xpr1)
            xin = InStr(1, xpr1, "_")
            xpr1 = Strings.Right(xpr1, Len(xpr1) - xin)
            zal = Val(xpr1)
            ' The value is raised only when its last digit is not 0, and it goes to the next
            ' multiple above. For example, 432 with RoundingStep 10 gives Int(43.2) * 10 + 10 =
            ' 440.
            If RoundToStepMenuItem.Checked And Strings.Right(Str(hom), 1) <> 0 Then hom = Int(hom / RoundingStep) * RoundingStep + RoundingStep
            If RoundToStepMenuItem.Checked And Strings.Right(Str(zal), 1) <> 0 Then zal = Int(zal / RoundingStep) * RoundingStep + RoundingStep
            ' sloj comes from BoltDiameter and PlateThickness. Diameters up to 25 give 75 or 90,
            ' 28/32 give 90 or 105, and 36/40 give 105 or 120; the lower value applies for
            ' thickness up to 10, the higher for exactly 12.
            If BoltDiameter <= 25 And PlateThickness <= 10 Then sloj = 75
            If BoltDiameter <= 25 And PlateThickness = 12 Then sloj = 90
            If (BoltDiameter = 28 Or BoltDiameter = 32) And PlateThickness <= 10 Then sloj = 90
            If (BoltDiameter = 28 Or BoltDiameter = 32) And PlateThickness = 12 Then sloj = 105
            If (BoltDiameter = 36 Or BoltDiameter = 40) And PlateThickness <= 10 Then sloj = 105
            If (BoltDiameter = 36 Or BoltDiameter = 40) And PlateThickness = 12 Then sloj = 120
            ' The total is twice the sum of hom, zal and sloj. For example, hom 440, zal 300, sloj
            ' 75 gives 880 + 600 + 150 = 1630, written back as "1_440_300_1630" plus the suffix.
            zal1 = hom * 2 + zal * 2 + sloj * 2
            ' Only the type, the two numbers, the total and the last field survive. Any other
            ' fields between them are dropped.
            If Strings.Left(xpr0, 2) = "1_" Then VB6.SetItemString(Combo5, Combo5.Items.Count - 1, "1" & "_" & Format(hom, "0") & "_" & Format(zal, "0") & "_" & Format(zal1, "0") & xpr)
            If Strings.Left(xpr0, 2) = "4_" Then VB6.SetItemString(Combo5, Combo5.Items.Count - 1, "4" & "_" & Format(hom, "0") & "_" & Format(zal, "0") & "_" & Format(zal1, "0") & xpr)
        End If
        ' This test reads xpr1, which the 1/4 branch has already trimmed, not the original text.
        If Strings.Left(xpr1, 2) = "2_" Then
            xin = InStr(1, xpr1, "_")
            xpr1 = Strings.Right(xpr1, Len(xpr1) - xin)
            hom = Val(xpr1)
            xin = InStr(1, xpr1, "_")
            xpr1 = Strings.Right(xpr1, Len(xpr1) - xin)
            zal = Val(xpr1)
            If BoltDiameter <= 25 And PlateThickness <= 10 Then sloj = 75
            If BoltDiameter <= 25 And PlateThickness = 12 Then sloj = 90
            If (BoltDiameter = 28 Or BoltDiameter = 32) And PlateThickness <= 10 Then sloj = 90
            If (BoltDiameter = 28 Or BoltDiameter = 32) And PlateThickness = 12 Then sloj = 105
            If (BoltDiameter = 36 Or BoltDiameter = 40) And PlateThickness <= 10 Then sloj = 105
            If (BoltDiameter = 36 Or BoltDiameter = 40) And PlateThickness = 12 Then sloj = 120
            ' The length is the hypotenuse of half of hom and zal. For example, hom 400 and zal
            ' 150 give sqrt(200² + 150²) = 250. CInt rounds half to even.
            hom1 = CInt(Math.Sqrt(Math.Pow(hom / 2, 2) + Math.Pow(zal, 2)))
            ' hom1 and zal1 are each rounded up only here. The hom and zal written back keep their
            ' parsed values.
            If RoundToStepMenuItem.Checked And Strings.Right(Str(hom1), 1) <> 0 Then hom1 = Int(hom1 / RoundingStep) * RoundingStep + RoundingStep
            ' With hom1 250 and sloj 75, the total is 500 + 150 = 650. Its last digit is 0, so the
            ' rounding step leaves it unchanged.
            zal1 = hom1 * 2 + sloj * 2
            If RoundToStepMenuItem.Checked And Strings.Right(Str(zal1), 1) <> 0 Then zal1 = Int(zal1 / RoundingStep) * RoundingStep + RoundingStep
            VB6.SetItemString(Combo5, Combo5.Items.Count - 1, "2" & "_" & Format(hom, "0") & "_" & Format(zal, "0") & "_" & Format(zal1, "0") & xpr)
        End If
        ' Only one number is read here, so the item is written back with three fields: type, hom
        ' and total.
        If Strings.Left(xpr1, 2) = "3_" Or Strings.Left(xpr1, 2) = "5_" Then
            xin = InStr(1, xpr1, "_")
            xpr1 = Strings.Right(xpr1, Len(xpr1) - xin)
            hom = Val(xpr1)
            If RoundToStepMenuItem.Checked And Strings.Right(Str(hom), 1) <> 0 Then hom = Int(hom / RoundingStep) * RoundingStep + RoundingStep
            If BoltDiameter <= 25 And PlateThickness <= 10 Then sloj = 75
            If BoltDiameter <= 25 And PlateThickness = 12 Then sloj = 90
            If (BoltDiameter = 28 Or BoltDiameter = 32) And PlateThickness <= 10 Then sloj = 90
            If (BoltDiameter = 28 Or BoltDiameter = 32) And PlateThickness = 12 Then sloj = 105
            If (BoltDiameter = 36 Or BoltDiameter = 40) And PlateThickness <= 10 Then sloj = 105
            If (BoltDiameter = 36 Or BoltDiameter = 40) And PlateThickness = 12 Then sloj = 120
            ' The total is hom plus twice sloj. For example, hom 600 with sloj 90 gives 780.
            zal1 = hom + sloj * 2
            If Strings.Left(xpr0, 2) = "3_" Then VB6.SetItemString(Combo5, Combo5.Items.Count - 1, "3" & "_" & Format(hom, "0") & "_" & Format(zal1, "0") & xpr)
            If Strings.Left(xpr0, 2) = "5_" Then VB6.SetItemString(Combo5, Combo5.Items.Count - 1, "5" & "_" & Format(hom, "0") & "_" & Format(zal1, "0") & xpr)
        End If
    End Sub
End Class
