' Builds AutoLISP command text for a drawing script. risvd appends to ul a parts table whose rows
' come from matching Combo6 position numbers against Combo5 entries. risog1 and
' BuildSubcolumnCommands write linetype, lineweight and point-prompt setup into ScriptBuffer.
' Every emitted form is followed by uk, and lineweights and linetype are read from controls on the
' acad form. Coordinates live in AutoLISP variables x1, y1, x2, y2, xy1 and xy2 inside the script,
' so the order of appended commands matters: each position is computed from whatever x1 and y1
' hold at that point.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class aut
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Each item's leading number is a position number, and risvd draws one table row per item, in
	''' list order.
	''' </summary>
	Public WithEvents Combo6 As System.Windows.Forms.ComboBox
	''' <summary>
	''' Each item encodes a part: a leading shape-type number, then dimensions separated by
	''' underscores, with the last four characters giving the position number that risvd matches
	''' against Combo6.
	''' </summary>
	Public WithEvents Combo5 As System.Windows.Forms.ComboBox
	Public WithEvents Text2 As VB6.TextBoxArray
	''' <summary>
	''' Appends to ul the script for the parts table: a header, then one row per Combo6 item that is
	''' 32 units tall and 90 wide, holding the position number and a dimensioned sketch whose shape
	''' depends on the type.
	''' </summary>
	Private Sub risvd()
		ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(5).Text & Chr(34) & " )" & uk
		' The upper-right corner picked here anchors all later geometry through x1 and y1.
		ul = ul & "( setq xy1 ( getpoint " & Chr(34) & "Укажите правый верхний угол таблицы ведомости деталей :" & Chr(34) & " ))" & uk
		ul = ul & "( setq x1  ( car xy1))" & uk
		ul = ul & "( setq y1  ( cadr xy1))" & uk
		ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list (- x1 90) (+ y1 15)) " & Chr(34) & "7" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & "Ведомость деталей" & Chr(34) & ")" & uk
		ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(14).Text & Chr(34) & " )" & uk
		ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list (- x1 85) (- y1 9)) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & "Поз." & Chr(34) & ")" & uk
		ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list (- x1 43) (- y1 9)) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & "Эскиз" & Chr(34) & ")" & uk
		ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(12).Text & Chr(34) & " )" & uk
		' Header box is 90 wide and 15 tall, with a divider 20 units from its left edge separating
		' the position column from the sketch column.
		ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & " xy1 " & Chr(34) & "@-90,0" & Chr(34) & " " & Chr(34) & "@0,-15" & Chr(34) & " " & Chr(34) & "@20,0" & Chr(34) & " " & Chr(34) & "@0,15" & Chr(34) & " " & Chr(34) & "@0,-15" & Chr(34) & " " & Chr(34) & "@70,0" & Chr(34) & " " & Chr(34) & _
		"@0,15" & Chr(34) & " " & Chr(34) & "@0,-15" & Chr(34) & " _c)" & uk
		' Moves y1 to the header's bottom edge so the first row starts there.
		ul = ul & "( setq y1  (- y1 15))" & uk
		ul = ul & "( setq x2  (- x1 0))" & uk
		ul = ul & "( setq y2  (- y1 0))" & uk
		
		Dim hom As String
		Dim d1 As Integer
		Dim lenght, width, d_ As String
		
		Dim h_pl_, w_pl_, pos, d_pl_ As Short
		Dim usl_ As String
		Dim tip_num, usl, t, kolvo As Short
		
		For kolvo = 1 To Combo6.Items.Count
			t = Val(VB6.GetItemString(Combo6, kolvo - 1))
			For usl = 0 To Combo5.Items.Count - 1
				' The first Combo5 item whose last four characters equal t wins and ends the
				' search. If none matches, tip_num and the dimensions keep the previous row's
				' values, or zero on the first row.
				If Val(VB.Right(VB6.GetItemString(Combo5, usl), 4)) = t Then
					tip_num = Val(VB6.GetItemString(Combo5, usl))
					' Dropping two characters puts usl_ at the first dimension, and Val reads only
					' leading digits: for "100_200_1000" it gives d=100, then after cutting past
					' each underscore w=200 and h=1000.
					usl_ = VB.Right(VB6.GetItemString(Combo5, usl), Len(VB6.GetItemString(Combo5, usl)) - 2)
					
					d_pl_ = Val(usl_)
					
					pos = InStr(1, usl_, "_")
					usl_ = VB.Right(usl_, Len(usl_) - pos)
					
					w_pl_ = Val(usl_)
					
					' Types 3 and 5 carry only two dimensions, so h_pl_ keeps its earlier value.
					If tip_num = 3 Or tip_num = 5 Then Exit For
					
					pos = InStr(1, usl_, "_")
					usl_ = VB.Right(usl_, Len(usl_) - pos)
					
					h_pl_ = Val(usl_)
					
					If RoundToStepMenuItem.Checked = False Then
						' Runs only when the menu item is unchecked and always adds a full step,
						' e.g. h=1234 with step 10 gives 123*10+10 = 1240.
						h_pl_ = Int(h_pl_ / RoundingStep) * RoundingStep + RoundingStep
					End If
					Exit For
				End If
			Next 
			
			
			' Position number sits 86 left of and 18 below the row's top-right corner.
			ul = ul & "( setq x2  (- x1 86))" & uk
			ul = ul & "( setq y2  (- y1 18))" & uk
			ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(14).Text & Chr(34) & " )" & uk
			ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list x2 y2) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & " " & Str(t) & " " & Chr(34) & " )" & uk
			ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(12).Text & Chr(34) & " )" & uk
			
			ul = ul & "(setq xy1 (list  x1 y1))" & uk
			' Column dividers at x1, x1-70 and x1-90, each 32 tall, while x1 walks left.
			ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & " xy1 " & Chr(34) & "@0,-32" & Chr(34) & " _c)" & uk
			ul = ul & "( setq x1  (- x1 70))" & uk
			ul = ul & "(setq xy1 (list x1 y1))" & uk
			ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & " xy1 " & Chr(34) & "@0,-32" & Chr(34) & " _c)" & uk
			ul = ul & "( setq x1  (- x1 20))" & uk
			ul = ul & "(setq xy1 (list x1 y1))" & uk
			ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & " xy1 " & Chr(34) & "@0,-32" & Chr(34) & " _c)" & uk
			ul = ul & "( setq y1  (- y1 32))" & uk
			ul = ul & "(setq xy1 (list x1 y1))" & uk
			
			
			' Засветляем линии перегородок
			
			ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(13).Text & Chr(34) & " )" & uk
			
			' The bottom edge runs rightward from the row's lower-left corner, after which x1 and
			' y1 return to the row's top-right corner so the sketch offsets below are measured
			' from it.
			ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & " xy1 " & Chr(34) & "@90,0" & Chr(34) & " _c)" & uk
			ul = ul & "( setq x1  (+ x1 90))" & uk
			ul = ul & "( setq y1  (+ y1 32))" & uk
			ul = ul & "(setq xy1 (list x1 y1))" & uk
			
			'возвращаем лвейт
			ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(14).Text & Chr(34) & " )" & uk
			
			
			d_ = Str(d_pl_)
			width = Str(w_pl_)
			lenght = Str(h_pl_)
			
			If tip_num = 1 Or tip_num = 4 Then
				
				' For types 1 and 4, e.g. h=1000, d=100, w=200 gives (1000-200-400)/2 = 200, so
				' the labels read 200, 400, 100 and 300.
				lenght = Str(Int((h_pl_ - d_pl_ * 2 - w_pl_ * 2) / 2))
				
				ul = ul & "( setq x2  (- x1 44))" & uk
				ul = ul & "( setq y2  (- y1 7))" & uk
				
				ul = ul & ("(setq xy2 (list  x2 y2))")
				ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & " xy2 " & Chr(34) & "@0,-20" & Chr(34) & " " & Chr(34) & "@20,0" & Chr(34) & " " & Chr(34) & "@0,20" & Chr(34) & " " & Chr(34) & "@-23,0" & Chr(34) & "  " & Chr(34) & "@3,0" & Chr(34) & " " & Chr(34) & "@0,3" & Chr(34) & " _c)" & uk
				
				ul = ul & "( setq x2  (- x1 43))" & uk
				ul = ul & "( setq y2  (- y1 23))" & uk
				ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list x2 y2) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & " " & width & " " & Chr(34) & " )" & uk
				ul = ul & "( setq x2  (- x1 43))" & uk
				ul = ul & "( setq y2  (- y1 5))" & uk
				ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list x2 y2) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & " " & Str(Val(width) + Val(lenght)) & " " & Chr(34) & " )" & uk
				
				ul = ul & "( setq x2  (- x1 21))" & uk
				ul = ul & "( setq y2  (- y1 20))" & uk
				ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list x2 y2) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & " " & d_ & " " & Chr(34) & " )" & uk
				ul = ul & "( setq x2  (- x1 60))" & uk
				ul = ul & "( setq y2  (- y1 18))" & uk
				ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list x2 y2) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & " " & Str(Val(d_) + Val(lenght)) & " " & Chr(34) & " )" & uk
				
			End If 
			
			If tip_num = 3 Or tip_num = 5 Then
				ul = ul & "( setq x2  (- x1 41))" & uk
				ul = ul & "( setq y2  (- y1 18))" & uk
				ul = ul & "(setq xy2 (list  x2 y2))" & uk
				ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & " xy2 " & Chr(34) & "@-3,0" & Chr(34) & " " & Chr(34) & "@0,3" & Chr(34) & " " & Chr(34) & "@20,0" & Chr(34) & " " & Chr(34) & "@0,3" & Chr(34) & " " & Chr(34) & "@-3,0" & Chr(34) & " _c)" & uk
				
				'Отмечаем хомуты
				ul = ul & "( setq x2  (- x1 43))" & uk
				ul = ul & "( setq y2  (- y1 13))" & uk
				ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list x2 y2) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & " " & d_ & " " & Chr(34) & " )" & uk
				
				'отмечаем длинну боковины
				ul = ul & "( setq x2  (- x1 21))" & uk
				ul = ul & "( setq y2  (- y1 15))" & uk
				' Half of w minus d, formatted to whole units, e.g. w=500 and d=100 print 200 on
				' both sides of the sketch.
				ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list x2 y2) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & " " & Format((Val(width) - Val(d_)) / 2, "0") & " " & Chr(34) & " )" & uk
				
				ul = ul & "( setq x2  (- x1 55))" & uk
				ul = ul & "( setq y2  (- y1 18))" & uk
				ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list x2 y2) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & " " & Format((Val(width) - Val(d_)) / 2, "0") & " " & Chr(34) & " )" & uk
				
			End If 
			
			If tip_num = 2 Then
				' Diagonal length from half of d and from w, rounded on assignment to Integer,
				' e.g. d=300 and w=200 give sqrt(22500+40000) = 250.
				d1 = Math.Sqrt((d_pl_ / 2) ^ 2 + w_pl_ ^ 2)
				' Unlike the height rounding, this runs when the menu item is checked, and is
				' skipped when the last digit is already zero, e.g. 251 with step 10 becomes 260.
				If RoundToStepMenuItem.Checked And Not CDbl(VB.Right(Str(d1), 1)) = 0 Then d1 = Int(d1 / RoundingStep) * RoundingStep + RoundingStep
				width = Format(d1, "0")
				' Half of what is left of h after two diagonals, e.g. h=1000 and d1=250 give 250.
				d1 = (h_pl_ - (d1 * 2)) / 2
				hom = Format(d1, "0")
				ul = ul & "( setq x2  (- x1 51))" & uk
				ul = ul & "( setq y2  (- y1 23))" & uk
				
				ul = ul & "(setq xy2 (list  x2 y2))" & uk
				ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & " xy2 " & Chr(34) & "@-3,-3" & Chr(34) & " " & Chr(34) & "@-3,3" & Chr(34) & " " & Chr(34) & "@20,20" & Chr(34) & " " & Chr(34) & "@20,-20" & Chr(34) & " " & Chr(34) & "@-3,-3" & Chr(34) & " " & Chr(34) & _
				"@-3,3" & Chr(34) & " _c)" & uk
				
				'отмечаем длинну боковины
				ul = ul & "( setq x2  (- x1 25))" & uk
				ul = ul & "( setq y2  (- y1 13))" & uk
				ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list x2 y2) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & " " & width & " " & Chr(34) & " )" & uk
				ul = ul & "( setq x2  (- x1 60))" & uk
				ul = ul & "( setq y2  (- y1 13))" & uk
				ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list x2 y2) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & " " & width & " " & Chr(34) & " )" & uk
				
				'Отмечаем хомуты
				ul = ul & "( setq x2  (- x1 33))" & uk
				ul = ul & "( setq y2  (- y1 26))" & uk
				ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list x2 y2) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & " " & hom & " " & Chr(34) & " )" & uk
				
				ul = ul & "( setq x2  (- x1 49))" & uk
				ul = ul & "( setq y2  (- y1 26))" & uk
				ul = ul & "(command " & Chr(34) & "_text" & Chr(34) & " (list x2 y2) " & Chr(34) & "3.5" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & " " & hom & " " & Chr(34) & " )" & uk
				
			End If 
			
			' Moves y1 down one row height so the next row is drawn below.
			ul = ul & "( setq y1  (- y1 32))" & uk
			
			
		Next 
		
		ul = ul & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(12).Text & Chr(34) & " )" & uk
		' xy1 was last set before y1 moved down, so this outline starts at the last row's
		' top-right corner, or at the picked corner when Combo6 is empty.
		ul = ul & "(command " & Chr(34) & "_line" & Chr(34) & " xy1 " & Chr(34) & "@0,-32" & Chr(34) & " " & Chr(34) & "@-90,0" & Chr(34) & " _c)" & uk
	End Sub
	''' <summary>
	''' Appends the linetype and lineweight settings, turns object snap off for the following point
	''' input, and prompts for the subcolumn's lower-left corner, leaving its coordinates in x1 and
	''' y1 for commands appended afterwards.
	''' </summary>
	Private Sub BuildSubcolumnCommands()
		ScriptBuffer = ScriptBuffer & usselt2 & uk
		ScriptBuffer = ScriptBuffer & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(1).Text & Chr(34) & ")" & uk
		ScriptBuffer = ScriptBuffer & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(1).Text & Chr(34) & " )" & uk
		ScriptBuffer = ScriptBuffer & "(command " & Chr(34) & "_osnap" & Chr(34) & " " & Chr(34) & "_non" & Chr(34) & ")" & uk
		ScriptBuffer = ScriptBuffer & "( setq xy1 ( getpoint " & Chr(34) & "Укажите левый нижний угол подколонника:" & Chr(34) & " ))" & uk
		ScriptBuffer = ScriptBuffer & "( setq x1  ( car xy1))" & uk
		ScriptBuffer = ScriptBuffer & "( setq y1  ( cadr xy1))" & uk
	End Sub
	''' <summary>
	''' Starts ScriptBuffer afresh, discarding earlier content, with the same linetype and
	''' lineweight setup as BuildSubcolumnCommands but without the osnap change or point prompt.
	''' </summary>
	Private Sub risog1()
		ScriptBuffer = usselt2 & uk
		ScriptBuffer = ScriptBuffer & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(1).Text & Chr(34) & ")" & uk
		ScriptBuffer = ScriptBuffer & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(1).Text & Chr(34) & " )" & uk
	End Sub
End Class
