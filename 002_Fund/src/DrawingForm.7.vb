' Generates an AutoLISP script that draws foundation plans in AutoCAD and saves it as fm.lsp. The
' Command12 click handler first checks the form and the graphics settings on the acad form. It
' then walks the Combo1 entries by index, drawing those whose mark matches a Combo7 entry, and the
' final entry in any case. For each drawn entry it sets the shared current index cf, reads the
' module-level arrays for that index, and appends AutoLISP commands to the shared string ul:
' outlines, bolt circles, paired rectangles, dimensions, axes, labels and section marks, followed
' by text from helper routines. On the last pass ul is written to stempdir_ and copied to
' stempdir_common, and the block after the loop puts cf, Text1(16) and the progress display back.
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class aut
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Each check before the loop returns before this method has changed anything. Failures found
	''' inside the loop jump to schet6 so that the saved cf and Text1(16) are restored. Every
	''' generated point is an offset from the point the user picks in AutoCAD (x1, y1), so the
	''' numbers here never depend on where the drawing lands.
	''' </summary>
	Private Sub Command12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command12.Click
		Dim ot As Short
		Dim e As Single
		Dim kp As Short
		' cfSave keeps the caller's cf, because the loop overwrites cf with each index it draws;
		' schet6 writes it back.
		Dim cfSave, k As Short
		Dim j As Short
		Dim s As String
		Dim l As Short
		Dim bz As Short
		Dim io As Short
		Dim b As Short
		Dim s1 As Short
		Dim kpl As Short
		Dim msgResult As String = ""
		' dist first counts the filled bolt slots of a column and later holds sy_(cf, 1), the
		' height that every plan y coordinate is subtracted from.
		Dim dist As Single
		Dim dirY As Short
		Dim shift As Short
		Dim scaleText As String
		Dim ko As Short
		Dim y1, y2 As String
		Dim vraz1, vraz2 As Single
		' ktpl holds Text1(16).Text so that schet6 can put it back.
		Dim ktpl As String
		' vshoSave keeps vsho, which is divided and reassigned for each entry; err1, err2 and the
		' normal end of an entry each put it back.
		Dim vshoSave As Single
		' With cf at 0 the loop range 1 to cf would be empty, so the handler beeps and returns.
		If cf = 0 Then
			Beep()
			Exit Sub
		End If
		' Val of Text1(22) must be non-zero; any text that Val reads as 0, including an empty box,
		' stops here.
		If Val((Text1(22).Text)) = 0 Then
			MsgBox("Не заданны марки на лист.", MsgBoxStyle.Critical, "Марки")
			Exit Sub
		End If
		' Four linetype combo boxes on the acad form must each have a selection; their texts feed
		' the celtype settings written into the script.
		If acad._Combo1_0.SelectedIndex < 0 Then
			MsgBox("Настройка графики. Не заданны типы линий.", MsgBoxStyle.Critical, "Настройка графики")
			Exit Sub
		End If
		If acad._Combo1_1.SelectedIndex < 0 Then
			MsgBox("Настройка графики. Не заданны типы линий.", MsgBoxStyle.Critical, "Настройка графики")
			Exit Sub
		End If
		If acad._Combo1_6.SelectedIndex < 0 Then
			MsgBox("Настройка графики. Не заданны типы линий.", MsgBoxStyle.Critical, "Настройка графики")
			Exit Sub
		End If
		If acad._Combo1_3.SelectedIndex < 0 Then
			MsgBox("Настройка графики. Не заданны типы линий.", MsgBoxStyle.Critical, "Настройка графики")
			Exit Sub
		End If
		' Every Combo1 item must contain the letter prefix in fact_m.Text2; the first item lacking
		' it aborts with a message naming that item. An empty prefix passes, since InStr returns
		' the start position for an empty search string.
		For k = 1 To Combo1.Items.Count
			If InStr(1, VB6.GetItemString(Combo1, k - 1), fact_m.Text2.Text) = 0 Then
				MsgBox("Заданный буквенный индекс марки " + fact_m.Text2.Text + " отсутствует в марке " + VB6.GetItemString(Combo1, k - 1), MsgBoxStyle.Critical, "Марки")
				Exit Sub
			End If
		Next k
		' Unless dsys6 is 1, this starts timer 2 on the Fund form and pumps messages until
		' itimer15 leaves 1. The loop ends only when code run during DoEvents changes itimer15,
		' and the form stays responsive meanwhile.
		If dsys6 <> 1 Then
			itimer15 = 1
			Fund.Timer12(2).Enabled = True
			Do While itimer15 = 1
				System.Windows.Forms.Application.DoEvents()
			Loop 
		End If
		' If the text view is showing, the frame is switched back to the picture view before
		' drawing, with cet shown as both grid sizes in the caption.
		If Text3.Visible = True Then
			Frame5.Text = "План\Сечение - сетка" + Str(cet) + " x" + Str(cet) + " мм"
			Command21.Enabled = True
			Text3.Visible = False
			Picture1.Visible = True
		End If
		' Command24_Click always runs once, and runs a second time unless the OLE value of Text3's
		' back colour is 255 afterwards.
		Command24_Click(Command24, New System.EventArgs())
		If System.Drawing.ColorTranslator.ToOle(Text3.BackColor) <> 255 Then
			Command24_Click(Command24, New System.EventArgs())
		End If
		chistka()
		' The loop runs from 1 to the cf value found on entry, so that value sets how many Combo1
		' entries are considered; the progress bar counts over the same range.
		cfSave = cf
		ilsp1 = 1
		ilsp2 = cf
		ktpl = Text1(16).Text
		ProgressBar1.Max = cf
		For io = ilsp1 To ilsp2
			' The last index is drawn in any case. An earlier index is drawn only when its Combo1
			' text equals the prefix plus a Combo7 value formatted with no decimals; for example,
			' prefix F and Combo7 item 3 give F3.
			If io = ilsp2 Then GoTo sch2_adcih
			For k = 1 To Combo7.Items.Count
				If fact_m.Text2.Text & Format(Val(VB6.GetItemString(Combo7, k - 1)), "0") = VB6.GetItemString(Combo1, io - 1) Then GoTo sch2_adcih
			Next k
			' A skipped index calls obmen2 here and again at schet5 before the loop moves on.
			obmen2()
			GoTo schet5
sch2_adcih: 
			' From here on, the shared globals describe entry io. cf is switched, and vraz(cf, 1)
			' and vraz(cf, 2) become cr and cr2. cr2 is also shown in Text1(17) through Str, which
			' adds a leading space to a positive number.
			cf = io
			cr = vraz(cf, 1)
			cr2 = vraz(cf, 2)
			Text1(17).Text = Str(vraz(cf, 2))
			' When cr is 0 the sign of cr2 is flipped; schet6 flips it again for the entry still
			' in cf.
			If cr = 0 Then cr2 = -cr2
			' ckpl becomes the last index from 2 to 5 before the first sx_(cf, kpl) equal to
			' 33000, and stays 1 if sx_(cf, 2) is already 33000. For example, values at 2 and 3
			' with 33000 at 4 give ckpl = 3.
			ckpl = 1
			For kpl = 2 To 5
				If sx_(cf, kpl) <> 33000 Then ckpl = kpl Else Exit For
			Next kpl
			' ckp counts px(cf, kp) from 1 to 6 up to the first 33000, so it ranges from 0 to 6.
			' At 0, no column outlines, bolts or paired rectangles are drawn.
			ckp = 0
			For kp = 1 To 6
				If px(cf, kp) <> 33000 Then ckp = kp Else Exit For
			Next kp
			ProgressBar1.Value = io
			' The percentage is io over ilsp2 rounded by CShort; for example, 1 of 3 gives 33 and
			' 2 of 3 gives 67. Refresh repaints the label at once.
			Label23.Text = Str(CShort(io / ilsp2 * 100)) + "%"
			Label23.Refresh()
			' This counts the filled slots out of 48 for each column, scanning all 48 rather than
			' stopping at the first 33000. Any odd count aborts the whole run: 5 filled slots
			' stops here, while 4 or 6 continue.
			For j = 1 To ckp
				dist = 0
				For bz = 1 To 48
					If bx(cf, j, bz) <> 33000 Then dist = dist + 1
				Next bz
				If dist = 1 Or dist = 3 Or dist = 5 Or dist = 7 Or dist = 9 Or dist = 11 Or dist = 13 Or dist = 15 Or dist = 17 Or dist = 19 Or dist = 21 Or dist = 23 Then
					msgResult = MsgBox("Количество болтов на каждом подколонике должно быть четным", MsgBoxStyle.Critical, "DWG Конструктор")
					' Leaving here goes to the block after the loop, which puts back cf, Text1(16)
					' and the progress bar.
					GoTo schet6
				End If
				' Odd counts 25 to 47 are tested separately here; together with the test above,
				' this covers every odd count that 48 slots allow.
				If dist = 25 Or dist = 27 Or dist = 29 Or dist = 31 Or dist = 33 Or dist = 35 Or dist = 37 Or dist = 39 Or dist = 41 Or dist = 43 Or dist = 45 Or dist = 47 Then
					msgResult = MsgBox("Количество болтов на каждом подколонике должно быть четным", MsgBoxStyle.Critical, "DWG Конструктор")
					GoTo schet6
				End If
			Next j
			' vsho is saved and divided by the current vsc, and vsc is then set to 1. Later
			' divisions by vsc leave values unchanged unless a helper call sets vsc again.
			vshoSave = vsho
			vsho = vsho / vsc
			vsc = 1
			' Because "1/" is prefixed, this test always finds a slash, and vsc1 becomes Val of
			' the whole Text1(15) text. For "100/20", vsc1 is 100, since Val stops at the slash. A
			' zero or non-numeric first part goes to err1.
			If InStr(1, "1/" & Text1(15).Text, "/") > 0 Then
				vsc1 = Val(Strings.Right("1/" & Text1(15).Text, Len("1/" & Text1(15).Text) - InStr(1, "1/" & Text1(15).Text, "/")))
				If vsc1 = 0 Then GoTo err1
				' scaleText is reduced to Text1(15) as typed, for example "100/20", for the second
				' check.
				scaleText = "1/" & Text1(15).Text
				scaleText = Strings.Right(scaleText, Len(scaleText) - InStr(1, scaleText, "/"))
				GoTo sch11
			End If
' err1 and err2 each restore vsho and then leave the loop through schet6.
err1: 
			msgResult = MsgBox("Не задан масштаб видового окна в пространстве модели для фундамента.", MsgBoxStyle.Exclamation, "DWG Конструктор")
			vsho = vshoSave
			GoTo schet6
sch11: 
			' The part after the first slash becomes TextScale, for example 20 from "100/20". Text
			' without a slash, or whose second part Val reads as 0, goes to err2.
			If InStr(1, scaleText, "/") > 0 Then
				TextScale = Val(Strings.Right(scaleText, Len(scaleText) - InStr(1, scaleText, "/")))
				If TextScale = 0 Then GoTo err2
				GoTo sch12
			End If
err2: 
			msgResult = MsgBox("Не задан масштаб видового окна в пространстве модели для подколонника.", MsgBoxStyle.Exclamation, "DWG Конструктор")
			vsho = vshoSave
			GoTo schet6
sch12: 
			' obmen2 and SetCommandFromSwatch5 run first, and vsho is then divided by whatever
			' value vsc holds after those two calls.
			obmen2()
			SetCommandFromSwatch5()
			vsho = vsho / vsc
			' The script text restarts empty for each drawn entry. uk is the CR LF pair that ends
			' each emitted line, and the later trims of two characters rely on that length.
			ul = ""
			uk = Chr(13) & Chr(10)
			' dist now holds the footing height sy_(cf, 1). Each plan y is written as dist minus
			' an array value, so an array y of 0 lands at the top edge and an array y equal to
			' dist lands at y1.
			dist = sy_(cf, 1)
			' Whatever rere1 leaves in sselt is emitted and also kept in s and usselt2; both are
			' emitted again later to return to this setting after the colour and linetype changes.
			rere1()
			ul = ul & sselt & uk
			s = sselt
			usselt2 = sselt
			' This is the AutoLISP prelude. It sets linetype and lineweight from the acad
			' settings, asks for the lower-left insertion point, splits it into x1 and y1, and
			' turns object snap off. It also saves pickbox in x2 and sets it to 1. Every later
			' point is written as (+ x1 dx) (+ y1 dy).
			ul = ul & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(1).Text & Chr(34) & ")" & uk
			ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(1).Text & Chr(34) & " )" & uk
			ul = ul & "( setq xy1 ( getpoint " & Chr(34) & "Укажите точку вставки левого нижнего угла фундамента:" & Chr(34) & " ))" & uk
			ul = ul & "( setq x1  ( car xy1))" & uk
			ul = ul & "( setq y1  ( cadr xy1))" & uk
			ul = ul & "(command " & Chr(34) & "_osnap" & Chr(34) & " " & Chr(34) & "_non" & Chr(34) & ")" & uk
			ul = ul & "( setq x2 ( getvar " & Chr(34) & "pickbox" & Chr(34) & " ))" & uk
			ul = ul & "(setvar " & Chr(34) & "pickbox" & Chr(34) & " 1 )" & uk
			' One closed rectangle is drawn per step j from 1 to ckpl, spanning k_1 to k_2 in x
			' and dist - k_3 to dist - k_4 in y; Format "0" rounds each coordinate to a whole
			' unit. For example, k_1 = 0, k_2 = 2400, k_3 = 0, k_4 = 1800 and dist = 1800 give
			' corners (0, 1800) and (2400, 0) from x1, y1.
			For j = 1 To ckpl
				ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
				ul = ul & " (list (+ x1 " & Format(k_1(cf, j) / vsc, "0") & ") (+ y1 " & Format((dist - k_3(cf, j)) / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(k_1(cf, j) / vsc, "0") & ") (+ y1 " & Format((dist - k_4(cf, j)) / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(k_2(cf, j) / vsc, "0") & ") (+ y1 " & Format((dist - k_4(cf, j)) / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(k_2(cf, j) / vsc, "0") & ") (+ y1 " & Format((dist - k_3(cf, j)) / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(k_1(cf, j) / vsc, "0") & ") (+ y1 " & Format((dist - k_3(cf, j)) / vsc, "0") & ")) _c)" & uk
			Next j
			' Column outlines are drawn the same way, using k5 to k6 in x and k7 to k8 in y.
			For j = 1 To ckp
				ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
				ul = ul & " (list (+ x1 " & Format(k5(cf, j) / vsc, "0") & ") (+ y1 " & Format((dist - k7(cf, j)) / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(k5(cf, j) / vsc, "0") & ") (+ y1 " & Format((dist - k8(cf, j)) / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(k6(cf, j) / vsc, "0") & ") (+ y1 " & Format((dist - k8(cf, j)) / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(k6(cf, j) / vsc, "0") & ") (+ y1 " & Format((dist - k7(cf, j)) / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(k5(cf, j) / vsc, "0") & ") (+ y1 " & Format((dist - k7(cf, j)) / vsc, "0") & ")) _c)" & uk
			Next j
			' After usss1 runs, usselt4 is emitted and the lineweight is set to 0 for the bolt
			' circles.
			usss1()
			ul = ul & usselt4 & uk
			ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " )" & uk
			' Bolt positions bx and by are offsets from the column centre (k5 + px / 2, k7 + py /
			' 2), read in slot order up to the first 33000. Each bolt emits one command that holds
			' a circle of radius CShort(vsc1 / vsc / 2), for example 50 for vsc1 = 100 and vsc =
			' 1, and a window zoom to the column outline.
			For j = 1 To ckp
				For bz = 1 To 48
					If bx(cf, j, bz) = 33000 Then Exit For
					ul = ul & "(command " & Chr(34) & "_circle" & Chr(34) & ""
					ul = ul & " (list (+ x1 " & Format((k5(cf, j) + px(cf, j) / 2 + bx(cf, j, bz)) / vsc, "0") & ") (+ y1 " & Format((dist - (k7(cf, j) + py(cf, j) / 2 + by(cf, j, bz))) / vsc, "0") & ")) " & Format(CShort(vsc1 / vsc / 2), "0") & uk
					ul = ul & Chr(34) & "_zoom" & Chr(34) & " " & Chr(34) & "_w" & Chr(34) & ""
					ul = ul & " (list (+ x1 " & Format(k5(cf, j), "0") & ") (+ y1 " & Format(dist - k7(cf, j), "0") & "))"
					ul = ul & " (list (+ x1 " & Format(k6(cf, j), "0") & ") (+ y1 " & Format(dist - k8(cf, j), "0") & ")))" & uk
					' The hatch uses the pattern in acad.Text4 with scale 0.1 and angle 0. Its
					' pick point is the circle centre moved left by the radius, and the trailing
					' empty string ends the point selection.
					ul = ul & "(command " & Chr(34) & "_hatch" & Chr(34) & " " & Chr(34) & acad.Text4.Text & Chr(34) & " " & Chr(34) & "0.1" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " (list (+ x1 " & Format((k5(cf, j) + px(cf, j) / 2 + bx(cf, j, bz)) / vsc - CShort(vsc1 / vsc / 2), "0") & ") (+ y1 " & Format((dist - (k7(cf, j) + py(cf, j) / 2 + by(cf, j, bz))) / vsc, "0") & ")) " & Chr(34) & Chr(34) & ")" & uk
				Next bz
			Next j
			' Lineweight 0.4 applies to the paired rectangles that follow.
			ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & "0.4" & Chr(34) & " )" & uk
			' Each column has up to two entries bz, and an entry whose absolute ox is 33000 is
			' skipped. vsho becomes os_ / vsc and shifts the pair, while b and s1 are read from
			' ShowItem1 and ShowItem2 as the rectangle sizes.
			For j = 1 To ckp
				For bz = 1 To 2
					If Math.Abs(ox(cf, j, bz)) = 33000 Then
					Else
						vsho = os_(cf, j, bz) / vsc
						b = Val(ShowItem1.Text)
						s1 = Val(ShowItem2.Text)
						' With oo = 33000, both rectangles are b wide in x and s1 tall in y,
						' centred on x = column centre + ox. One sits on each side of the column's
						' mid-height at distance oy, and both are moved down by vsho. For example,
						' b = 200 and ox = 0 give an x span of -100 to 100 around the column
						' centre.
						If oo(cf, j, bz) = 33000 Then
							ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz)) / vsc) - b / 2 / vsc, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz))) / vsc) - (s1 / vsc) - vsho, "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz)) / vsc) - b / 2 / vsc, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz))) / vsc) - vsho, "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz)) / vsc) + b / 2 / vsc, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz))) / vsc) - vsho, "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz)) / vsc) + b / 2 / vsc, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz))) / vsc) - (s1 / vsc) - vsho, "0") & ")) _c)" & uk
							ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz)) / vsc) - b / 2 / vsc, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 - oy(cf, j, bz))) / vsc) + (s1 / vsc) - vsho, "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz)) / vsc) - b / 2 / vsc, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 - oy(cf, j, bz))) / vsc) - vsho, "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz)) / vsc) + b / 2 / vsc, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 - oy(cf, j, bz))) / vsc) - vsho, "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz)) / vsc) + b / 2 / vsc, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 - oy(cf, j, bz))) / vsc) + (s1 / vsc) - vsho, "0") & ")) _c)" & uk
						Else
							ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz)) / vsc) - (s1 / vsc) + vsho, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz))) / vsc) + (b / 2 / vsc), "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz)) / vsc) + vsho, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz))) / vsc) + (b / 2 / vsc), "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz)) / vsc) + vsho, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz))) / vsc) - (b / 2 / vsc), "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz)) / vsc) - (s1 / vsc) + vsho, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz))) / vsc) - (b / 2 / vsc), "0") & ")) _c)" & uk
							ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 - ox(cf, j, bz)) / vsc) + (s1 / vsc) + vsho, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz))) / vsc) + (b / 2 / vsc), "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 - ox(cf, j, bz)) / vsc) + vsho, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz))) / vsc) + (b / 2 / vsc), "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 - ox(cf, j, bz)) / vsc) + vsho, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz))) / vsc) - (b / 2 / vsc), "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 - ox(cf, j, bz)) / vsc) + (s1 / vsc) + vsho, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz))) / vsc) - (b / 2 / vsc), "0") & ")) _c)" & uk
						End If
					End If
				Next bz
			Next j
			' And binds before Or here, so the jump is taken when dsys4 is not 4, or when dsys7 is
			' not 4 and the minute of ttime differs from the current minute by more than 2. The
			' jump skips all dimensions, axes, labels, section marks and the later helper calls,
			' and goes straight to the closing text at chat_na.
			If dsys4 <> 4 Or dsys7 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 2 Then GoTo chat_na
			' vraz1 becomes 1 if any column centre differs from the footing centre sx_ / 2; that
			' adds a dimension row and per-column axes.
			vraz1 = 0
			ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(8).Text & Chr(34) & " )" & uk
			For j = 1 To ckp
				' The bottom row vsh sits 20 scale units below y1, for example -2000 with vsc1 =
				' 100 and vsc = 1. Each column gets two dimensions, from its centre to its left
				' edge and to its right edge, all placed on this row.
				vsh = (-20 * vsc1) / vsc
				ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
				ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2) / vsc), "0") & ") (+ y1 " & Format(vsh, "0") & "))"
				ul = ul & " (list (+ x1 " & Format((k5(cf, j) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k8(cf, j)) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2) / vsc), "0") & ") (+ y1 " & Format(vsh, "0") & ")))" & uk
				ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
				ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2) / vsc), "0") & ") (+ y1 " & Format(vsh, "0") & "))"
				ul = ul & " (list (+ x1 " & Format((k6(cf, j) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k8(cf, j)) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2) / vsc), "0") & ") (+ y1 " & Format(vsh, "0") & ")))" & uk
				If k5(cf, j) + px(cf, j) / 2 <> sx_(cf, 1) / 2 Then vraz1 = 1
			Next j
			' Each off-centre column gets a dimension 10 units lower, from the footing centre to
			' the column's own centre.
			If vraz1 = 1 Then
				For j = 1 To ckp
					ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
					ul = ul & " (list (+ x1 " & Format(((sx_(cf, 1) / 2) / vsc), "0") & ") (+ y1 " & Format(vsh - 10 * vsc1 / vsc, "0") & "))"
					ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2) / vsc), "0") & ") (+ y1 " & Format(vsh - 10 * vsc1 / vsc, "0") & "))"
					ul = ul & " (list (+ x1 " & Format(((sx_(cf, 1) / 2 + (k5(cf, j) + px(cf, j) / 2 - sx_(cf, 1) / 2) / 2) / vsc), "0") & ") (+ y1 " & Format(vsh - 10 * vsc1 / vsc, "0") & ")))" & uk
				Next j
			End If
			' vsh moves down past the rows already used, by 20 units with the extra row and 10
			' without, so the next row does not overlap them.
			If vraz1 = 1 Then
				vsh = vsh - ((20 * vsc1) / vsc)
			Else
				vsh = vsh - ((10 * vsc1) / vsc)
			End If
			' The same scheme repeats on the left side. vsh2 is the column of vertical dimensions
			' 20 units left of x1, giving each column's half-heights and, when vraz2 is 1, the
			' offsets of column centres from the footing's mid-height.
			vraz2 = 0
			For j = 1 To ckp
				vsh2 = (-20 * vsc1) / vsc
				ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
				ul = ul & " (list (+ x1 " & Format(vsh2, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2)) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format((k5(cf, j) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k7(cf, j)) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format(vsh2, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 4)) / vsc), "0") & ")))" & uk
				ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
				ul = ul & " (list (+ x1 " & Format(vsh2, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2)) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format((k5(cf, j) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k8(cf, j)) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format(vsh2, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k8(cf, j) - py(cf, j) / 4)) / vsc), "0") & ")))" & uk
				If k7(cf, j) + py(cf, j) / 2 <> sy_(cf, 1) / 2 Then vraz2 = 1
			Next j
			If vraz2 = 1 Then
				For j = 1 To ckp
					ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
					ul = ul & " (list (+ x1 " & Format(vsh2 - 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format(((sy_(cf, 1) / 2) / vsc), "0") & "))"
					ul = ul & " (list (+ x1 " & Format(vsh2 - 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2)) / vsc), "0") & "))"
					ul = ul & " (list (+ x1 " & Format(vsh2 - 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (sy_(cf, 1) / 2 + (k7(cf, j) + py(cf, j) / 2 - sy_(cf, 1) / 2) / 2)) / vsc), "0") & ")))" & uk
				Next j
			End If
			If vraz2 = 1 Then
				vsh2 = vsh2 - ((20 * vsc1) / vsc)
			Else
				vsh2 = vsh2 - ((10 * vsc1) / vsc)
			End If
			' These are the half-widths of the last step ckpl, measured from its centre on row
			' vsh.
			ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
			ul = ul & " (list (+ x1 " & Format(((k_1(cf, ckpl) + sx_(cf, ckpl) / 2) / vsc), "0") & ") (+ y1 " & Format(vsh, "0") & "))"
			ul = ul & " (list (+ x1 " & Format((k_1(cf, ckpl) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k_4(cf, ckpl)) / vsc), "0") & "))"
			ul = ul & " (list (+ x1 " & Format(((k_1(cf, ckpl) + sx_(cf, ckpl) / 2) / vsc), "0") & ") (+ y1 " & Format(vsh, "0") & ")))" & uk
			ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
			ul = ul & " (list (+ x1 " & Format(((k_1(cf, ckpl) + sx_(cf, ckpl) / 2) / vsc), "0") & ") (+ y1 " & Format(vsh, "0") & "))"
			ul = ul & " (list (+ x1 " & Format((k_2(cf, ckpl) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k_4(cf, ckpl)) / vsc), "0") & "))"
			ul = ul & " (list (+ x1 " & Format(((k_1(cf, ckpl) + sx_(cf, ckpl) / 2) / vsc), "0") & ") (+ y1 " & Format(vsh, "0") & ")))" & uk
			' For each pair of consecutive steps, this dimensions the distance between their left
			' edges k_1 and between their right edges k_2, with the text placed midway.
			For j = 1 To ckpl - 1
				ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
				ul = ul & " (list (+ x1 " & Format(k_1(cf, j + 1) / vsc, "0") & ") (+ y1 " & Format(vsh, "0") & "))"
				ul = ul & " (list (+ x1 " & Format((k_1(cf, j) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k_4(cf, j)) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format(((k_1(cf, j) + (k_1(cf, j + 1) - k_1(cf, j)) / 2) / vsc), "0") & ") (+ y1 " & Format(vsh, "0") & ")))" & uk
				ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
				ul = ul & " (list (+ x1 " & Format(k_2(cf, j + 1) / vsc, "0") & ") (+ y1 " & Format(vsh, "0") & "))"
				ul = ul & " (list (+ x1 " & Format((k_2(cf, j) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k_4(cf, j)) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format(((k_2(cf, j + 1) + (k_2(cf, j) - k_2(cf, j + 1)) / 2) / vsc), "0") & ") (+ y1 " & Format(vsh, "0") & ")))" & uk
			Next j
			' One row lower comes the full width of step 1, from k_1 to k_2.
			vsh = vsh - ((10 * vsc1) / vsc)
			ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
			ul = ul & " (list (+ x1 " & Format((k_1(cf, 1) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k_4(cf, 1)) / vsc), "0") & "))"
			ul = ul & " (list (+ x1 " & Format((k_2(cf, 1) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k_4(cf, 1)) / vsc), "0") & "))"
			ul = ul & " (list (+ x1 " & Format(((k_1(cf, 1) + sx_(cf, 1) / 2) / vsc), "0") & ") (+ y1 " & Format(vsh, "0") & ")))" & uk
			' When either footing size, sx_ or sy_, exceeds 2100 and dsyss is not within 1 of
			' Val(sys99), the rest of the drawing is skipped in the same way as by the earlier
			' jump to chat_na.
			If (Val(sx_(cf, 1)) > 2100 Or Val(sy_(cf, 1)) > 2100) And dsyss <> Val(sys99) And dsyss + 1 <> Val(sys99) And dsyss - 1 <> Val(sys99) Then GoTo chat_na
			' These are the vertical counterparts on column vsh2: the half-heights of the last
			' step, then the gaps between the k_3 edges and between the k_4 edges of consecutive
			' steps. One column further left comes the overall dimension of step 1.
			ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
			ul = ul & " (list (+ x1 " & Format(vsh2, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k_3(cf, ckpl) + sy_(cf, ckpl) / 2)) / vsc), "0") & "))"
			ul = ul & " (list (+ x1 " & Format((k_1(cf, ckpl) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k_3(cf, ckpl)) / vsc), "0") & "))"
			ul = ul & " (list (+ x1 " & Format(vsh2, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k_3(cf, ckpl) + sy_(cf, ckpl) / 4)) / vsc), "0") & ")))" & uk
			ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
			ul = ul & " (list (+ x1 " & Format(vsh2, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k_3(cf, ckpl) + sy_(cf, ckpl) / 2)) / vsc), "0") & "))"
			ul = ul & " (list (+ x1 " & Format((k_1(cf, ckpl) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k_4(cf, ckpl)) / vsc), "0") & "))"
			ul = ul & " (list (+ x1 " & Format(vsh2, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k_4(cf, ckpl) - sy_(cf, ckpl) / 4)) / vsc), "0") & ")))" & uk
			For j = 1 To ckpl - 1
				ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
				ul = ul & " (list (+ x1 " & Format(vsh2, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k_3(cf, j + 1)) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format((k_1(cf, ckpl) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k_3(cf, j)) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format(vsh2, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k_3(cf, j) + (k_3(cf, j + 1) - k_3(cf, j)) / 2)) / vsc), "0") & ")))" & uk
				ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
				ul = ul & " (list (+ x1 " & Format(vsh2, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k_4(cf, j + 1)) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format((k_1(cf, ckpl) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k_4(cf, j)) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format(vsh2, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k_4(cf, j) - (k_4(cf, j) - k_4(cf, j + 1)) / 2)) / vsc), "0") & ")))" & uk
			Next j
			vsh2 = vsh2 - ((10 * vsc1) / vsc)
			ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
			ul = ul & " (list (+ x1 " & Format((k_1(cf, 1) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k_4(cf, 1)) / vsc), "0") & "))"
			ul = ul & " (list (+ x1 " & Format((k_1(cf, ckpl) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k_3(cf, 1)) / vsc), "0") & "))"
			ul = ul & " (list (+ x1 " & Format(vsh2, "0") & ") (+ y1 " & Format(((k_3(cf, 1) + sy_(cf, 1) / 2) / vsc), "0") & ")))" & uk
			' vsh3 is the next free row above the footing, starting 10 units above its top edge,
			' for example 3400 for sy_ = 2400 and vsc1 = 100. Each new dimension row adds 10 units
			' before use.
			vsh3 = sy_(cf, 1) / vsc + (10 * vsc1) / vsc
			' Bolts are read in pairs (j, j + 1) with j = 1, 3, ..., 47, stopping at the first
			' 33000. A pair whose two bolts have identical positions is skipped.
			For bz = 1 To ckp
				j = 1
				Do While j <= 48
					If bx(cf, bz, j) = 33000 Then Exit Do
					If bx(cf, bz, j) = bx(cf, bz, j + 1) And by(cf, bz, j) = by(cf, bz, j + 1) Then
						GoTo sch4
					End If
					' A pair on one row is skipped if an earlier pair has the same x values up to
					' sign, so mirrored pairs are dimensioned once. Otherwise one row holds the
					' distances from the pair's midpoint to each bolt; for example, bx = -150 and
					' 150 give 150 on each side of a midpoint at 0.
					If by(cf, bz, j) = by(cf, bz, j + 1) Then
						For l = 1 To j - 2 Step 2
							If (bx(cf, bz, j) = bx(cf, bz, l) Or bx(cf, bz, j) = -bx(cf, bz, l)) And (bx(cf, bz, j + 1) = bx(cf, bz, l + 1) Or bx(cf, bz, j + 1) = -bx(cf, bz, l + 1)) Then
								GoTo sch4
							End If
						Next l
						vsh3 = vsh3 + (10 * vsc1) / vsc
						ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
						ul = ul & " (list (+ x1 " & Format((k5(cf, bz) + px(cf, bz) / 2 + bx(cf, bz, j + 1) / 2 + bx(cf, bz, j) / 2) / vsc, "0") & ") (+ y1 " & Format(vsh3, "0") & "))"
						ul = ul & " (list (+ x1 " & Format(((k5(cf, bz) + px(cf, bz) / 2 + bx(cf, bz, j))) / vsc, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, bz) + py(cf, bz) / 2 + by(cf, bz, j))) / vsc), "0") & "))"
						ul = ul & " (list (+ x1 " & Format(((k5(cf, bz) + px(cf, bz) / 2 + bx(cf, bz, j) + (bx(cf, bz, j + 1) - bx(cf, bz, j)) / 4) / vsc), "0") & ") (+ y1 " & Format(vsh3, "0") & ")))" & uk
						ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
						ul = ul & " (list (+ x1 " & Format(((k5(cf, bz) + px(cf, bz) / 2 + bx(cf, bz, j + 1) / 2 + bx(cf, bz, j) / 2) / vsc), "0") & ") (+ y1 " & Format(vsh3, "0") & "))"
						ul = ul & " (list (+ x1 " & Format(((k5(cf, bz) + px(cf, bz) / 2 + bx(cf, bz, j + 1))) / vsc, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, bz) + py(cf, bz) / 2 + by(cf, bz, j + 1))) / vsc), "0") & "))"
						ul = ul & " (list (+ x1 " & Format(((k5(cf, bz) + px(cf, bz) / 2 + bx(cf, bz, j + 1) + (bx(cf, bz, j) - bx(cf, bz, j + 1)) / 4) / vsc), "0") & ") (+ y1 " & Format(vsh3, "0") & ")))" & uk
						' When the pair is not symmetric about the column centre (the absolute bx
						' values differ), another row dimensions the footing centre to the pair's
						' midpoint. For example, bx = -100 and 300 put the midpoint 100 right of
						' the column centre.
						If Math.Abs(bx(cf, bz, j)) <> Math.Abs(bx(cf, bz, j + 1)) Then
							vsh3 = vsh3 + (10 * vsc1) / vsc
							ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
							ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc, "0") & ") (+ y1 " & Format(vsh3, "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, bz) + px(cf, bz) / 2 + bx(cf, bz, j + 1) / 2 + bx(cf, bz, j) / 2) / vsc), "0") & ") (+ y1 " & Format(vsh3, "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, bz) + px(cf, bz) / 2 + bx(cf, bz, j + 1) / 4 + bx(cf, bz, j) / 4) / vsc), "0") & ") (+ y1 " & Format(vsh3, "0") & ")))" & uk
						End If
					Else
						' For a pair not on one row, a bolt at bx = 0 gets no dimension. Otherwise
						' a new row is taken, unless the previous slot's by has a different sign,
						' in which case that row is shared.
						If bx(cf, bz, j) <> 0 Then
							vsh3 = vsh3 + (10 * vsc1) / vsc
							If j > 1 Then
								If Math.Sign(by(cf, bz, j - 1)) <> Math.Sign(by(cf, bz, j)) Then
									vsh3 = vsh3 - (10 * vsc1) / vsc
								End If
							End If
							' No dimension is made when the bolt's x lies within 0.001 of the
							' footing centre. Otherwise the footing centre is dimensioned to the
							' bolt x, at the smaller of the two by values, which is the higher
							' point on the sheet.
							If Math.Abs((sx_(cf, 1) / 2) / vsc - ((k5(cf, bz) + px(cf, bz) / 2 + bx(cf, bz, j)) / vsc)) >= 0.001 Then
								If by(cf, bz, j) > by(cf, bz, j + 1) Then
									ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
									ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc, "0") & ") (+ y1 " & Format(vsh3, "0") & "))"
									ul = ul & " (list (+ x1 " & Format(((k5(cf, bz) + px(cf, bz) / 2 + bx(cf, bz, j)) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, bz) + py(cf, bz) / 2 + by(cf, bz, j + 1))) / vsc), "0") & "))"
								Else
									ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
									ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc, "0") & ") (+ y1 " & Format(vsh3, "0") & "))"
									ul = ul & " (list (+ x1 " & Format(((k5(cf, bz) + px(cf, bz) / 2 + bx(cf, bz, j)) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, bz) + py(cf, bz) / 2 + by(cf, bz, j))) / vsc), "0") & "))"
								End If
								ul = ul & " (list (+ x1 " & Format(((k5(cf, bz) + px(cf, bz) / 2 + bx(cf, bz, j + 1) / 2) / vsc), "0") & ") (+ y1 " & Format(vsh3, "0") & ")))" & uk
							End If
						End If
					End If
sch4: 
					j = j + 2
					If j > 48 Then Exit Do
				Loop 
			Next bz
			' This mirrors the loop above for the right side. vsh4 is the column of vertical bolt
			' dimensions, starting 10 units right of the footing, and pairs that share an x value
			' are dimensioned along y.
			vsh4 = sx_(cf, 1) / vsc + (10 * vsc1) / vsc
			For bz = 1 To ckp
				j = 1
				Do While j <= 48
					If bx(cf, bz, j) = 33000 Then Exit Do
					If bx(cf, bz, j) = bx(cf, bz, j + 1) And by(cf, bz, j) = by(cf, bz, j + 1) Then
						GoTo sch5
					End If
					' The duplicate test uses by here, so a pair whose y values match an earlier
					' pair up to sign is skipped.
					If bx(cf, bz, j) = bx(cf, bz, j + 1) Then
						For l = 1 To j - 2 Step 2
							If (by(cf, bz, j) = by(cf, bz, l) Or by(cf, bz, j) = -by(cf, bz, l)) And (by(cf, bz, j + 1) = by(cf, bz, l + 1) Or by(cf, bz, j + 1) = -by(cf, bz, l + 1)) Then
								GoTo sch5
							End If
						Next l
						vsh4 = vsh4 + (10 * vsc1) / vsc
						ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
						ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, bz) + py(cf, bz) / 2 + by(cf, bz, j + 1) / 2 + by(cf, bz, j) / 2)) / vsc), "0") & "))"
						ul = ul & " (list (+ x1 " & Format(((k5(cf, bz) + px(cf, bz) / 2 + bx(cf, bz, j)) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, bz) + py(cf, bz) / 2 + by(cf, bz, j))) / vsc), "0") & "))"
						ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, bz) + py(cf, bz) / 2 + by(cf, bz, j) + (by(cf, bz, j + 1) - by(cf, bz, j)) / 4)) / vsc), "0") & ")))" & uk
						ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
						ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, bz) + py(cf, bz) / 2 + by(cf, bz, j + 1) / 2 + by(cf, bz, j) / 2)) / vsc), "0") & "))"
						ul = ul & " (list (+ x1 " & Format(((k5(cf, bz) + px(cf, bz) / 2 + bx(cf, bz, j)) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, bz) + py(cf, bz) / 2 + by(cf, bz, j + 1))) / vsc), "0") & "))"
						ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - ((k7(cf, bz) + py(cf, bz) / 2 + by(cf, bz, j + 1) + (by(cf, bz, j) - by(cf, bz, j + 1)) / 4))) / vsc), "0") & ")))" & uk
						If Math.Abs(by(cf, bz, j)) <> Math.Abs(by(cf, bz, j + 1)) Then
							vsh4 = vsh4 + (10 * vsc1) / vsc
							ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
							ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc, "0") & "))"
							ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, bz) + py(cf, bz) / 2 + by(cf, bz, j + 1) / 2 + by(cf, bz, j) / 2)) / vsc), "0") & "))"
							ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, bz) + py(cf, bz) / 2 + by(cf, bz, j + 1) / 4 + by(cf, bz, j) / 4)) / vsc), "0") & ")))" & uk
						End If
					Else
						' A bolt with by = 0 gets no dimension. The dimension is also skipped when
						' the chosen point lies within 0.001 of the footing's mid-height.
						If by(cf, bz, j) <> 0 Then
							vsh4 = vsh4 + (10 * vsc1) / vsc
							If j > 1 Then
								If Math.Sign(by(cf, bz, j - 1)) <> Math.Sign(by(cf, bz, j)) Then
									vsh4 = vsh4 - (10 * vsc1) / vsc
								End If
							End If
							' When bx(j) exceeds bx(j + 1), the point takes bolt j's x with bolt j
							' + 1's y; otherwise it takes bolt j + 1's x with bolt j's y.
							If bx(cf, bz, j) > bx(cf, bz, j + 1) Then
								If Math.Abs((sy_(cf, 1) / 2) / vsc - ((sy_(cf, 1) - (k7(cf, bz) + py(cf, bz) / 2 + by(cf, bz, j + 1))) / vsc)) < 0.001 Then GoTo sch5
								ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
								ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc, "0") & "))"
								ul = ul & " (list (+ x1 " & Format(((k5(cf, bz) + px(cf, bz) / 2 + bx(cf, bz, j)) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, bz) + py(cf, bz) / 2 + by(cf, bz, j + 1))) / vsc), "0") & "))"
							Else
								If Math.Abs((sy_(cf, 1) / 2) / vsc - ((sy_(cf, 1) - (k7(cf, bz) + py(cf, bz) / 2 + by(cf, bz, j))) / vsc)) < 0.001 Then GoTo sch5
								ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
								ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc, "0") & "))"
								ul = ul & " (list (+ x1 " & Format(((k5(cf, bz) + px(cf, bz) / 2 + bx(cf, bz, j + 1)) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, bz) + py(cf, bz) / 2 + by(cf, bz, j))) / vsc), "0") & "))"
							End If
							ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(((sy_(cf, 1) / 2 - (k7(cf, bz) + py(cf, bz) / 2 + by(cf, bz, j) - sy_(cf, 1) / 2) / 2) / vsc), "0") & ")))" & uk
						End If
					End If
sch5: 
					j = j + 2
					If j > 48 Then Exit Do
				Loop 
			Next bz
			' Dimensions for the paired rectangles continue with vsh3 and vsh4, so they land
			' beyond the bolt dimensions; each one advances its row or column by 10 units first.
			For j = 1 To ckp
				For bz = 1 To 2
					If Math.Abs(ox(cf, j, bz)) = 33000 Then
					Else
						vsho = os_(cf, j, bz) / vsc
						' For oo = 33000, a top row measures from the footing centre to the column
						' centre plus ox when ox is not 0. Two dimensions on the right then
						' measure from the shifted centre to +oy and -oy. If vsho is not 0, a
						' further one measures from the footing's mid-height to the shifted
						' centre, and schet1 skips the other layout.
						If oo(cf, j, bz) = 33000 Then
							If ox(cf, j, bz) = 0 Then GoTo sch42
							vsh3 = vsh3 + (10 * vsc1) / vsc
							ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
							ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc, "0") & ") (+ y1 " & Format(vsh3, "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz)) / vsc), "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 - oy(cf, j, bz))) / vsc) - vsho, "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz) / 2) / vsc), "0") & ") (+ y1 " & Format(vsh3, "0") & ")))" & uk
sch42: 
							vsh4 = vsh4 + (10 * vsc1) / vsc
							ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
							ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2)) / vsc) - vsho, "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz)) / vsc) + 2 * vsc1 / vsc * 0.8, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz))) / vsc) - vsho, "0") & "))"
							ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz) / 2)) / vsc) - vsho, "0") & ")))" & uk
							ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
							ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2)) / vsc) - vsho, "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz)) / vsc) + 2 * vsc1 / vsc * 0.8, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 - oy(cf, j, bz))) / vsc) - vsho, "0") & "))"
							ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 - oy(cf, j, bz) / 2)) / vsc) - vsho, "0") & ")))" & uk
							If vsho = 0 Then GoTo schet1
							vsh4 = vsh4 + (10 * vsc1) / vsc
							ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
							ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc, "0") & "))"
							ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2)) / vsc) - vsho, "0") & "))"
							ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2)) / vsc) - vsho / 2, "0") & ")))" & uk
							GoTo schet1
						Else
							' In the other layout, a right-side dimension from the footing
							' mid-height is added when oy is not 0. At sch421, two top-row
							' dimensions run from the shifted centre to +ox and -ox. A dimension
							' from the footing centre to the shifted centre follows unless the
							' centres coincide or vsho is 0.
							If oy(cf, j, bz) = 0 Then GoTo sch421
							vsh4 = vsh4 + (10 * vsc1) / vsc
							ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
							ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc, "0") & "))"
							ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 - ox(cf, j, bz)) / vsc) + vsho, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz))) / vsc), "0") & "))"
							ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(((sy_(cf, 1) / 2 - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz) - sy_(cf, 1) / 2) / 2) / vsc), "0") & ")))" & uk
						End If
sch421: 
						vsh3 = vsh3 + (10 * vsc1) / vsc
						ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
						ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2) / vsc) + vsho, "0") & ") (+ y1 " & Format(vsh3, "0") & "))"
						ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz)) / vsc) + vsho, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz))) / vsc) + 2 * vsc1 / vsc * 0.8, "0") & "))"
						ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz) / 2) / vsc) + vsho, "0") & ") (+ y1 " & Format(vsh3, "0") & ")))" & uk
						ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
						ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2) / vsc) + vsho, "0") & ") (+ y1 " & Format(vsh3, "0") & "))"
						ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 - ox(cf, j, bz)) / vsc) + vsho, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz))) / vsc) + 2 * vsc1 / vsc * 0.8, "0") & "))"
						ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 - ox(cf, j, bz) / 2) / vsc) + vsho, "0") & ") (+ y1 " & Format(vsh3, "0") & ")))" & uk
						If sx_(cf, 1) / 2 = k5(cf, j) + px(cf, j) / 2 + vsho Then GoTo schet1
						If vsho = 0 Then GoTo schet1
						vsh3 = vsh3 + (10 * vsc1) / vsc
						ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
						ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc, "0") & ") (+ y1 " & Format(vsh3, "0") & "))"
						ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2) / vsc) + vsho, "0") & ") (+ y1 " & Format(vsh3, "0") & "))"
						ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2) / vsc) + vsho / 2, "0") & ") (+ y1 " & Format(vsh3, "0") & ")))" & uk
					End If
schet1: 
				Next bz
			Next j
			' Lineweight Text2(0) applies to the axis lines.
			ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(0).Text & Chr(34) & " )" & uk
			' The axis colour follows the swatch colour of acad.Label1(0), mapped to AutoCAD index
			' colours 7, 1, 3, 2, 5, 6 and 4 for white, red, lime, yellow, blue, magenta and cyan.
			' Any other colour leaves sselt as it was, so the rere1 setting is reused; usselt1
			' keeps the choice.
			If ColorTranslator.ToOle(acad.Label1(0).BackColor) = ColorTranslator.ToOle(Color.White) Then sselt = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "7" & Chr(34) & ")"
			If ColorTranslator.ToOle(acad.Label1(0).BackColor) = ColorTranslator.ToOle(Color.Red) Then sselt = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "1" & Chr(34) & ")"
			If ColorTranslator.ToOle(acad.Label1(0).BackColor) = ColorTranslator.ToOle(Color.Lime) Then sselt = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "3" & Chr(34) & ")"
			If ColorTranslator.ToOle(acad.Label1(0).BackColor) = ColorTranslator.ToOle(Color.Yellow) Then sselt = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "2" & Chr(34) & ")"
			If ColorTranslator.ToOle(acad.Label1(0).BackColor) = ColorTranslator.ToOle(Color.Blue) Then sselt = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "5" & Chr(34) & ")"
			If ColorTranslator.ToOle(acad.Label1(0).BackColor) = ColorTranslator.ToOle(Color.Magenta) Then sselt = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "6" & Chr(34) & ")"
			If ColorTranslator.ToOle(acad.Label1(0).BackColor) = ColorTranslator.ToOle(Color.Cyan) Then sselt = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "4" & Chr(34) & ")"
			ul = ul & sselt & uk
			usselt1 = sselt
			' The axis linetype comes from acad.Combo1(0). The vertical axis through the footing
			' centre runs from one row above the top dimensions to one row below the bottom ones.
			ul = ul & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(0).Text & Chr(34) & ")" & uk
			ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
			ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc, "0") & ") (+ y1 " & Format(vsh3 + (10 * vsc1) / vsc, "0") & "))"
			ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc, "0") & ") (+ y1 " & Format(vsh - (10 * vsc1) / vsc, "0") & ")) _c)" & uk
			' When columns are off-centre, each column gets its own vertical axis, from 10 units
			' above its top edge down to 25 units below y1.
			If vraz1 = 1 Then
				For j = 1 To ckp
					ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
					ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2) / vsc) + 0, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - k7(cf, j)) / vsc) + 10 * vsc1 / vsc, "0") & "))"
					ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2) / vsc) + 0, "0") & ") (+ y1 " & Format(-25 * vsc1 / vsc, "0") & ")) _c)" & uk
				Next j
			End If
			' For each asymmetric same-row pair, a vertical line is drawn at the pair's midpoint
			' from the top row down toward the bolts. Slots equal to 33000 are passed over here
			' rather than ending the scan.
			For j = 1 To ckp
				For bz = 1 To 48 Step 2
					If bx(cf, j, bz) = 33000 Then Continue For
					If by(cf, j, bz) = by(cf, j, bz + 1) And Math.Abs(bx(cf, j, bz)) <> Math.Abs(bx(cf, j, bz + 1)) Then
						ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
						ul = ul & " (list (+ x1 " & Format((k5(cf, j) + px(cf, j) / 2 + (bx(cf, j, bz) + bx(cf, j, bz + 1)) / 2) / vsc, "0") & ") (+ y1 " & Format(vsh3, "0") & "))"
						ul = ul & " (list (+ x1 " & Format((k5(cf, j) + px(cf, j) / 2 + (bx(cf, j, bz) + bx(cf, j, bz + 1)) / 2) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 - by(cf, j, bz))) / vsc - 10 * vsc1 / vsc, "0") & ")) _c)" & uk
					End If
				Next bz
				' Vertical axes are drawn at the shifted centre for paired-rectangle entries with
				' oo = 0, provided vsho is non-zero when tested.
				For bz = 1 To 2
					If Math.Abs(ox(cf, j, bz)) <> 33000 And oo(cf, j, bz) = 0 And vsho <> 0 Then
						vsho = os_(cf, j, bz) / vsc
						ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
						ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2) / vsc) + vsho, "0") & ") (+ y1 " & Format(vsh3, "0") & "))"
						ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2) / vsc) + vsho, "0") & ") (+ y1 " & Format((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz))) / vsc - 10 * vsc1 / vsc, "0") & ")) _c)" & uk
					End If
				Next bz
			Next j
			' The horizontal axis runs through the footing's mid-height, from beyond the right
			' dimension column to 15 units left of the left one.
			ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
			ul = ul & " (list (+ x1 " & Format(vsh4 + (10 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc, "0") & "))"
			ul = ul & " (list (+ x1 " & Format(vsh2 - (15 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc, "0") & ")) _c)" & uk
			' When columns are off-centre in y, each column gets its own horizontal axis.
			If vraz2 = 1 Then
				For j = 1 To ckp
					ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
					ul = ul & " (list (+ x1 " & Format((k6(cf, j) / vsc) + 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2)) / vsc), "0") & "))"
					ul = ul & " (list (+ x1 " & Format(-25 * vsc1 / vsc + 0, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2)) / vsc), "0") & ")) _c)" & uk
				Next j
			End If
			' Horizontal extension lines are drawn for asymmetric pairs that share an x value, and
			' for paired-rectangle entries with oo = 33000.
			For j = 1 To ckp
				For bz = 1 To 48 Step 2
					If bx(cf, j, bz) = 33000 Then Continue For
					If bx(cf, j, bz) = bx(cf, j, bz + 1) And Math.Abs(by(cf, j, bz)) <> Math.Abs(by(cf, j, bz + 1)) Then
						ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
						ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + (by(cf, j, bz) + by(cf, j, bz + 1)) / 2)) / vsc), "0") & "))"
						ul = ul & " (list (+ x1 " & Format((((k5(cf, j) + px(cf, j) / 2 - bx(cf, j, bz))) / vsc) - 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + (by(cf, j, bz) + by(cf, j, bz + 1)) / 2)) / vsc, "0") & ")) _c)" & uk
					End If
				Next bz
				For bz = 1 To 2
					If Math.Abs(ox(cf, j, bz)) <> 33000 And oo(cf, j, bz) = 33000 And vsho <> 0 Then
						vsho = os_(cf, j, bz) / vsc
						ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
						ul = ul & " (list (+ x1 " & Format(vsh4, "0") & ") (+ y1 " & Format(((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2)) / vsc) - vsho, "0") & "))"
						ul = ul & " (list (+ x1 " & Format(((k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz)) / vsc) - 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2)) / vsc - vsho, "0") & ")) _c)" & uk
					End If
				Next bz
			Next j
			' The linetype goes back to CONTINUOUS before bolt_v, shpora_v and os_cifr append
			' their parts.
			ul = ul & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & "CONTINUOUS" & Chr(34) & ")" & uk
			bolt_v()
			shpora_v()
			os_cifr()
			' This splits Text1(21) on slashes. Text before the first slash is skipped, text
			' between the first and second goes to y1, and everything after the second, later
			' slashes included, goes to y2. For example, "250/1/A" gives y1 = "1" and y2 = "A";
			' text without a slash leaves both empty.
			ko = 0
			y1 = ""
			y2 = ""
			For j = 1 To Len(Text1(21).Text)
				If ko = 0 And Mid(Text1(21).Text, j, 1) <> "/" Then GoTo sch180
				If ko = 0 And Mid(Text1(21).Text, j, 1) = "/" Then
					ko = 1
					GoTo sch180
				End If
				If ko = 1 And Mid(Text1(21).Text, j, 1) <> "/" Then y1 = y1 + Mid(Text1(21).Text, j, 1)
				If ko = 1 And Mid(Text1(21).Text, j, 1) = "/" Then
					ko = 2
					GoTo sch180
				End If
				If ko = 2 Then y2 = y2 + Mid(Text1(21).Text, j, 1)
sch180: 
			Next j
			shift = 0
			dirY = 0
			' Val reads the leading number, so "250/1/A" gives vsho11 = -250 / vsc. Zero or
			' negative makes dirY 1 (the leader bends up); positive makes dirY -1 and shift 5,
			' since both statements after Else belong to it.
			vsho11 = -Val(Text1(21).Text) / vsc
			If vsho11 <= 0 Then dirY = 1 Else dirY = -1 : shift = 5
			' A non-empty y2 becomes leader text. The leader starts 10 units left of column vsh2,
			' at the footing mid-height moved by -vsho11, and bends 15 units in the dirY
			' direction.
			If y2 <> "" Then
				ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(9).Text & Chr(34) & " )" & uk
				ul = ul & "(command " & Chr(34) & "_leader" & Chr(34) & ""
				ul = ul & " (list (+ x1 " & Format(vsh2 - (10 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - vsho11, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(vsh2 - (20 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - vsho11 + (15 * dirY * vsc1) / vsc, "0") & ")) " & Chr(34) & "_a" & Chr(34) & " " & Chr(34) & y2 & Chr(34) & " " & Chr(34) & Chr(34) & ")" & uk
			End If
			ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(0).Text & Chr(34) & " )" & uk
			' A non-empty y1 is written as text inside a circle of radius 6 units. The text is
			' moved left by 1, 3 or 5 units for 1, 2, or 3 or more characters, and is 5 units
			' high, for example 500 with vsc1 = 100 and vsc = 1.
			If vsho11 = 0 Then
				If y1 <> "" Then
					ul = ul & "(command " & Chr(34) & "_circle" & Chr(34) & ""
					ul = ul & " (list (+ x1 " & Format(vsh2 - (21 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - vsho11, "0") & ")) " & Format(6 * vsc1 / vsc, "0") & ")" & uk
					If Len(y1) = 1 Then ot = 1
					If Len(y1) = 2 Then ot = 3
					If Len(y1) >= 3 Then ot = 5
					ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(4).Text & Chr(34) & " )" & uk
					ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list (+ x1 " & Format(vsh2 - (21 * vsc1) / vsc - (ot * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - vsho11 - (3 * vsc1) / vsc, "0") & ")) "
					ul = ul & Chr(34) & Str(5 * vsc1 / vsc) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & y1 & Chr(34) & ")" & uk
				End If
			Else
				If y1 <> "" Then
					ul = ul & "(command " & Chr(34) & "_circle" & Chr(34) & ""
					ul = ul & " (list (+ x1 " & Format(vsh2 - (21 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - vsho11, "0") & ")) " & Format(6 * vsc1 / vsc, "0") & ")" & uk
					ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(4).Text & Chr(34) & " )" & uk
					ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & ""
					If Len(y1) = 1 Then ot = 1
					If Len(y1) = 2 Then ot = 3
					If Len(y1) >= 3 Then ot = 5
					ul = ul & " (list (+ x1 " & Format(vsh2 - (21 * vsc1) / vsc - (ot * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - vsho11 - (3 * vsc1) / vsc, "0") & "))"
					ul = ul & " " & Chr(34) & Str(5 * vsc1 / vsc) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & y1 & Chr(34) & ")" & uk
				End If
				' For a non-zero offset only, a short line is drawn at the offset height, with a
				' dimension between it and the footing's mid-height.
				ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(0).Text & Chr(34) & " )" & uk
				ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
				ul = ul & " (list (+ x1 " & Format(vsh2 - (15 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - vsho11, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(vsh2 - (5 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - vsho11, "0") & ")) _c)" & uk
				ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(8).Text & Chr(34) & " )" & uk
				ul = ul & "(command " & Chr(34) & "_dimlinear" & Chr(34) & ""
				ul = ul & " (list (+ x1 " & Format(vsh2 - (5 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(vsh2 - (5 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - vsho11, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(vsh - (8 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - vsho11 / 2, "0") & ")))" & uk
			End If
			' s restores the setting saved after rere1, then linetype Combo1(1) and lineweight
			' Text2(1) are set as at the start.
			ul = ul & s & uk
			ul = ul & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(1).Text & Chr(34) & ")" & uk
			ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(1).Text & Chr(34) & " )" & uk
			' When cr is 0, the section cut is horizontal: two arrow polylines left of vsh2 and
			' right of the footing, at mid-height minus c22. Otherwise it is vertical: drawn below
			' vsh and above the footing at x = centre + c22. Both marks are labelled with cf -
			' ilsp1 + 1, which with ilsp1 = 1 is cf itself, written through Str.
			If cr = 0 Then
				c2 = vsh2 - (30 * vsc1) / vsc
				' c22 is read back from Text1(17), which holds Str(vraz(cf, 2)), and is negated in
				' this branch; for example, 300 places the cut 300 units above mid-height.
				c22 = Val(Text1(17).Text)
				If cr = 0 Then c22 = -c22
				ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
				ul = ul & " (list (+ x1 " & Format(c2, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - c22 / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(c2 - (15 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - c22 / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(c2 - (10 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - c22 / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(c2 - (15 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - c22 / vsc - (5 * vsc1) / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(c2 - (10 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - c22 / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(c2 - (5 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - c22 / vsc - (5 * vsc1) / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(c2 - (10 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - c22 / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(c2 - (10 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - c22 / vsc - (20 * vsc1) / vsc, "0") & ")) _c)" & uk
				ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list (+ x1 " & Format(c2 - (25 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - (20 * vsc1) / vsc - c22 / vsc, "0") & "))"
				ul = ul & " " & Chr(34) & Str(7 * vsc1 / vsc) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & Str(CShort(cf - ilsp1 + 1)) & Chr(34) & ")" & uk
				c2 = sx_(cf, 1) / vsc + e + (60 * vsc1) / vsc
				ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
				ul = ul & " (list (+ x1 " & Format(c2, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - c22 / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(c2 - (15 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - c22 / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(c2 - (5 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - c22 / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(c2 - (10 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - c22 / vsc - (5 * vsc1) / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(c2 - (5 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - c22 / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(c2, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - c22 / vsc - (5 * vsc1) / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(c2 - (5 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - c22 / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(c2 - (5 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - c22 / vsc - (20 * vsc1) / vsc, "0") & ")) _c)" & uk
				ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list (+ x1 " & Format(c2 - (2 * vsc1) / vsc, "0") & ") (+ y1 " & Format((sy_(cf, 1) / 2) / vsc - (20 * vsc1) / vsc - c22 / vsc, "0") & "))"
				ul = ul & " " & Chr(34) & Str(7 * vsc1 / vsc) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & Str(CShort(cf - ilsp1 + 1)) & Chr(34) & ")" & uk
			Else
				c2 = vsh - (30 * vsc1) / vsc
				' Here c22 is used as read; for example, 300 puts the cut 300 units right of the
				' footing centre.
				c22 = Val(Text1(17).Text)
				If cr = 0 Then c22 = -c22
				ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
				ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + c22 / vsc, "0") & ") (+ y1 " & Format(c2, "0") & "))"
				ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + c22 / vsc, "0") & ") (+ y1 " & Format((c2 - (15 * vsc1) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + c22 / vsc, "0") & ") (+ y1 " & Format((c2 - (10 * vsc1) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + c22 / vsc + (5 * vsc1) / vsc, "0") & ") (+ y1 " & Format(c2 - (15 * vsc1) / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + c22 / vsc, "0") & ") (+ y1 " & Format((c2 - (10 * vsc1) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + c22 / vsc + (5 * vsc1) / vsc, "0") & ") (+ y1 " & Format(c2 - (5 * vsc1) / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + c22 / vsc, "0") & ") (+ y1 " & Format((c2 - (10 * vsc1) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + c22 / vsc + (20 * vsc1) / vsc, "0") & ") (+ y1 " & Format(c2 - (10 * vsc1) / vsc, "0") & ")) _c)" & uk
				ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + (10 * vsc1) / vsc + c22 / vsc, "0") & ") (+ y1 " & Format(c2 - (20 * vsc1) / vsc, "0") & "))"
				ul = ul & " " & Chr(34) & Str(7 * vsc1 / vsc) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & Str(CShort(cf - ilsp1 + 1)) & Chr(34) & ")" & uk
				c2 = sy_(cf, 1) / vsc + e + (50 * vsc1) / vsc
				ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & ""
				ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + c22 / vsc, "0") & ") (+ y1 " & Format(c2, "0") & "))"
				ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + c22 / vsc, "0") & ") (+ y1 " & Format((c2 - (15 * vsc1) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + c22 / vsc, "0") & ") (+ y1 " & Format((c2 - (5 * vsc1) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + c22 / vsc + (5 * vsc1) / vsc, "0") & ") (+ y1 " & Format(c2 - (10 * vsc1) / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + c22 / vsc, "0") & ") (+ y1 " & Format((c2 - (5 * vsc1) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + c22 / vsc + (5 * vsc1) / vsc, "0") & ") (+ y1 " & Format(c2, "0") & "))"
				ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + c22 / vsc, "0") & ") (+ y1 " & Format((c2 - (5 * vsc1) / vsc), "0") & "))"
				ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + c22 / vsc + (20 * vsc1) / vsc, "0") & ") (+ y1 " & Format((c2 - (5 * vsc1) / vsc), "0") & ")) _c)" & uk
				ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + (10 * vsc1) / vsc + c22 / vsc, "0") & ") (+ y1 " & Format(c2, "0") & "))"
				ul = ul & " " & Chr(34) & Str(7 * vsc1 / vsc) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & Str(CShort(cf - ilsp1 + 1)) & Chr(34) & ")" & uk
			End If
			' BuildSectionScript appends its part. The next statement drops the final two
			' characters (the last uk) and adds a closing parenthesis and a new line.
			BuildSectionScript()

			ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf

			' This returns to the colour, linetype and lineweight set at the start of the entry.
			' It then writes the Combo1 text as a title 70 units above the top dimension row and
			' 10 units left of the footing centre.
			ul = ul & usselt2 & uk
			ul = ul & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(1).Text & Chr(34) & ")" & uk
			ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(1).Text & Chr(34) & " )" & uk
			ul = ul & "(command" & uk
			ul = ul & Chr(34) & "_text" & Chr(34) & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc - (10 * vsc1) / vsc, "0") & ") (+ y1 " & Format(vsh3 + (70 * vsc1) / vsc, "0") & "))"
			ul = ul & " " & Chr(34) & Str(7 * vsc1 / vsc) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & Combo1.Text & Chr(34) & ")" & uk
			' obmen2 runs before and after risog, with irisg set to 1 first; rashod follows. When
			' Combo6 has items, ul is trimmed and closed again before risvd appends to it.
			obmen2()
			irisg = 1
			risog()

			obmen2()
			rashod()
			If Combo6.Items.Count > 0 Then
				ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
				risvd()
			End If

' Both the full path and the skips arrive here. ul is trimmed and closed once more, and pickbox is
' restored from x2.
chat_na: 
			ul = Strings.Left(ul, Len(ul) - 2) & " )" & vbCrLf
			ul = ul & "(setvar " & Chr(34) & "pickbox" & Chr(34) & " x2 )" & uk
			' With Check4 ticked, the script built above is discarded: ul becomes only a pickbox
			' save, the text in _textUfs, and the restore.
			If Check4.CheckState = CheckState.Checked Then
				ul = "( setq x2 ( getvar " & Chr(34) & "pickbox" & Chr(34) & " ))" & uk
				ul = ul & "(setvar " & Chr(34) & "pickbox" & Chr(34) & " 1 )" & uk
				ul = ul & _textUfs
				ul = ul & "(setvar " & Chr(34) & "pickbox" & Chr(34) & " x2 )" & uk
			End If
			' vsho goes back to its saved value, so the next entry divides the original value
			' again.
			vsho = vshoSave
			' Only the final index writes a file; earlier passes go to schet5. Since ul restarts
			' for each drawn entry, the file holds the text built in the last pass.
			If io <> ilsp2 Then GoTo schet5
			' Each step has its own handler. A failed open skips both writing and copying, a
			' failed write still reaches FileClose at sch10, and a failed copy shows its own
			' message. Each handler resumes at schet5 or sch10.
			On Error GoTo osh_adcih
			' File number 1 is opened for output at stempdir_ followed directly by fm.lsp, so
			' stempdir_ must end with a path separator.
			FileOpen(1, stempdir_ & "fm.lsp", OpenMode.Output)
			On Error GoTo osh_adcih1
			PrintLine(1, ul)
sch10: 
			FileClose(1)
			On Error GoTo osh_adcih2
			' The finished file is copied under the same name into stempdir_common.
			FileCopy(stempdir_ & "fm.lsp", stempdir_common & "fm.lsp")
			GoTo schet5
osh_adcih: 
			MsgBox("Ошибка записи файла. " & Err.Description, MsgBoxStyle.Critical, "Сохранение данных")
			Resume schet5
osh_adcih1: 
			MsgBox("Ошибка записи файла. " & Err.Description, MsgBoxStyle.Critical, "Сохранение данных")
			Resume sch10
osh_adcih2: 
			MsgBox("Ошибка копирования файла. " & Err.Description, MsgBoxStyle.Critical, "Сохранение данных")
			Resume schet5
schet5: 
			' obmen2 runs after each index, whether it was drawn or skipped.
			obmen2()
		Next io
schet6: 
		' This is reached after the loop ends or from any abort inside it. ilsp is cleared,
		' Text1(16) and cf are put back, the progress display is hidden, and the cr2 sign flip of
		' the last loaded entry is undone before ris is called.
		ilsp = 0
		Text1(16).Text = ktpl
		cf = cfSave
		ProgressBar1.Visible = False
		Label23.Visible = False
		If cr = 0 Then cr2 = -cr2
		ris()
	End Sub

End Class
