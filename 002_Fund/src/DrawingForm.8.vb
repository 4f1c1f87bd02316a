' Generates the AutoLISP command text that draws a foundation's specification table and its steel
' consumption summary in AutoCAD, and appends all of it to the shared string ul. rashod reads the
' form's arrays for the current mark cf in a fixed order: the mark heading, then bolts and plates,
' then reinforcement rows merged by position, then concrete, grout, preparation and bitumen
' coating, and finally the cage section held back in ul8. While those rows are written, steel
' masses are summed per diameter into _valuesQvrs. The closing steel table reads those sums, so it
' can only be laid out after every row has been processed. Each row follows one pattern: _text
' arguments go inside an open (command form, the form is closed, and the reusable uk_ snippet
' draws the row's grid lines and opens the next form.
Partial Class aut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' rashod has no parameters and returns nothing. Its results are the text appended to ul, the
    ''' per-diameter sums in _valuesQvrs, the positions added to Combo6 and the car2 slots it
    ''' clears. It appends to ul without resetting it, so any text already in ul stays ahead of the
    ''' table text.
    ''' </summary>
    Private Sub rashod()
        ' Any runtime error jumps to the handler at the end, such as a failed conversion, an array
        ' index out of range or a Short overflow. The text appended to ul up to that point is
        ' kept.
        On Error GoTo 1010

        ' Several locals have more than one job. x and y are footprint sizes in the coating part,
        ' and x later becomes the steel table width. y1 is a coating size and later the subtotal
        ' of the class diameters. pll is a combo count, then a summed height, then the number of
        ' A240 columns.
        Dim x, y, y1, y2 As Single
        Dim ii As Short
        Dim pll As Short
        Dim objem As Double
        Dim i As Short
        Dim i1, i2, j1 As Short, si As String
        Dim uh As String, uk_ As String, ut As String
        Dim kj As Short, kol As Short, tl As Short, mas_e As Single, dnom As Short
        Dim zmas_e As Single, zmas As Single
        Dim tpos1 As Short, tpos2 As Short, tpos3 As Short, tmas As Single
        Dim tl_ As String
        Dim tkol_ As Short, tk_m As Short, t50dlin As Short
        Dim podgTol As Short
        Dim q As Short, w As Short, w1 As Short
        Dim k_shag_k As Short
        Dim t_1 As String
        Dim vsego As Single

        ' Slots 1 to 14 collect kilograms per diameter of the class chosen in MenuArrayOne, from 6
        ' up to 40. Slots 15 to 18 collect A240 diameters 6, 8, 10 and 12, matching the %%c labels
        ' printed in the steel table. They are cleared here because every later row only adds to
        ' them.
        For q = 1 To 18
            _valuesQvrs(q) = 0
        Next q

        ' очищаем правый листбокс
        Combo6.Items.Clear()

        ' разделитель строк таблицы
        uk_ = uk_ & "(command ""_-lweight"" """ & acad.Text2(12).Text & """ )" & uk
        ' uk_ is the snippet appended after every row. It draws seven vertical strokes, each 8
        ' units down, moving x1 left by 20, 15, 10, 65, 60 and 15 between strokes. The strokes
        ' therefore fall at x1, x1-20, x1-35, x1-45, x1-110, x1-170 and x1-185, which are the
        ' borders of the six columns.
        uk_ = uk_ & "(command ""_line"" xy1 ""@0,-8"" _c)" & uk
        uk_ = uk_ & "( setq x1  (- x1 20))" & uk
        uk_ = uk_ & "(setq xy1 (list x1 y1))" & uk
        uk_ = uk_ & "(command ""_line"" xy1 ""@0,-8"" _c)" & uk
        uk_ = uk_ & "( setq x1  (- x1 15))" & uk
        uk_ = uk_ & "(setq xy1 (list x1 y1))" & uk
        uk_ = uk_ & "(command ""_line"" xy1 ""@0,-8"" _c)" & uk
        uk_ = uk_ & "( setq x1  (- x1 10))" & uk
        uk_ = uk_ & "(setq xy1 (list x1 y1))" & uk
        uk_ = uk_ & "(command ""_line"" xy1 ""@0,-8"" _c)" & uk
        uk_ = uk_ & "( setq x1  (- x1 65))" & uk
        uk_ = uk_ & "(setq xy1 (list x1 y1))" & uk
        uk_ = uk_ & "(command ""_line"" xy1 ""@0,-8"" _c)" & uk
        uk_ = uk_ & "( setq x1  (- x1 60))" & uk
        uk_ = uk_ & "(setq xy1 (list x1 y1))" & uk
        uk_ = uk_ & "(command ""_line"" xy1 ""@0,-8"" _c)" & uk
        uk_ = uk_ & "( setq x1  (- x1 15))" & uk
        uk_ = uk_ & "(setq xy1 (list x1 y1))" & uk
        uk_ = uk_ & "(command ""_line"" xy1 ""@0,-8"" _c)" & uk
        uk_ = uk_ & "(command ""_-lweight"" """ & acad.Text2(13).Text & """ )" & uk
        ' After the strokes, y1 drops by the row height of 8 and a 185-wide line closes the row at
        ' its bottom. x1 then moves back by 185 to the right edge, because every text offset in
        ' the table is measured from the right edge.
        uk_ = uk_ & "( setq y1  (- y1 8))" & uk
        uk_ = uk_ & "(setq xy1 (list x1 y1))" & uk
        uk_ = uk_ & "(command ""_line"" xy1 ""@185,0"" _c)" & uk
        uk_ = uk_ & "( setq x1  (+ x1 185))" & uk
        uk_ = uk_ & "(setq xy1 (list x1 y1))" & uk
        uk_ = uk_ & "(command ""_-lweight"" """ & acad.Text2(14).Text & """ )" & uk
        ' uk_ ends by opening a new (command form. That is why each row is written as bare _text
        ' arguments and finished by trimming two characters and adding a closing bracket.
        uk_ = uk_ & "(command" & uk

        ' вёрстка таблицы спецификации
        ul = ul & "(command ""_-lweight"" """ & acad.Text2(5).Text & """ )" & uk
        ul = ul & usselt3 & uk
        ' The picked point becomes x1 and y1. All later coordinates are offsets from it, so
        ' columns sit at negative x offsets: position at x1-182, designation at x1-165, name near
        ' x1-106, quantity at x1-42, unit mass at x1-35 and the last column at x1-18.
        ul = ul & "(setvar ""pickbox"" x2 )" & uk
        ul = ul & "( setq xy1 ( getpoint ""Укажите правый верхний угол таблицы спецификации :"" ))" & uk
        ul = ul & "( setq x1  ( car xy1))" & uk
        ul = ul & "( setq y1  ( cadr xy1))" & uk
        ' The title uses text height 7 and sits 15 units above the picked corner. The header texts
        ' below use height 3.5.
        ul = ul & "(command ""_text"" (list (- x1 113) (+ y1 15)) ""7"" ""0"" ""Спецификация"")" & uk
        ul = ul & "(command ""_-lweight"" """ & acad.Text2(14).Text & """ )" & uk
        ul = ul & "(command ""_text"" (list (- x1 182) (- y1 9)) ""3.5"" ""0"" ""Поз."")" & uk
        ul = ul & "(command ""_text"" (list (- x1 155) (- y1 9)) ""3.5"" ""0"" ""Обозначение"")" & uk
        ul = ul & "(command ""_text"" (list (- x1 97) (- y1 9)) ""3.5"" ""0"" ""Наименование"")" & uk
        ul = ul & "(command ""_text"" (list (- x1 44) (- y1 9)) ""3.5"" ""0"" ""Кол."")" & uk
        ul = ul & "(command ""_text"" (list (- x1 34) (- y1 6)) ""3.5"" ""0"" ""Масса"")" & uk
        ul = ul & "(command ""_text"" (list (- x1 34) (- y1 12)) ""3.5"" ""0"" ""ед.,кг"")" & uk
        ul = ul & "(command ""_text"" (list (- x1 17) (- y1 6)) ""3.5"" ""0"" ""Приме-"")" & uk
        ul = ul & "(command ""_text"" (list (- x1 17) (- y1 12)) ""3.5"" ""0"" ""чание"")" & uk

        ul = ul & "(command ""_-lweight"" """ & acad.Text2(12).Text & """ )" & uk
        ' The header outline is one _line chain. It runs along the top edge, then zigzags 15 up
        ' and 15 down at each column border. The columns are 15, 60, 65, 10, 15 and 20 wide, 185
        ' in total, which matches the stroke spacing in uk_.
        ul = ul & "(command ""_line"" xy1 ""@-185,0"" ""@0,-15"" ""@15,0"" ""@0,15"" ""@0,-15"" ""@60,0"" ""@0,15"" ""@0,-15""  ""@65,0"" ""@0,15"" ""@0,-15""  ""@10,0"" ""@0,15"" ""@0,-15""  ""@15,0"" ""@0,15"" ""@0,-15""  ""@20,0"" ""@0,15"" ""@0,-15"" _c)" & uk

        ' The header is 15 deep, so y1 moves to its bottom edge before the first body row is
        ' drawn.
        ul = ul & "( setq y1  (- y1 15))" & uk

        ul = ul & "(setq xy1 (list x1 y1))" & uk

        ' This opens the form that receives the first row's arguments.
        ul = ul & "(command" & uk

        ' ------------------------------------
        ul = ul & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & uk
        ul = ul & "(command ""_-lweight"" """ & acad.Text2(1).Text & """ )" & uk
        ' The mark name from Combo1 is printed at x1-83. A line runs under it from x1-100 to
        ' x1-55, drawn with the line type from acad.Combo1(1) and the weight from acad.Text2(1).
        ul = ul & """_line"""
        ul = ul & " (list (+ x1 " & Format(-100, "0") & ") (+ y1 " & Format(-6, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-55, "0") & ") (+ y1 " & Format(-6, "0") & ")) _c" & uk
        ul = ul & """_text"""
        ul = ul & " (list (+ x1 " & Format(-83, "0") & ") (+ y1 " & Format(-5, "0") & "))"
        ul = ul & " ""3.5"" ""0"" """ & Combo1.Text & """" & uk
        ul = ul & "(command ""_-lweight"" """ & acad.Text2(12).Text & """ )" & uk
        ' This close-and-separate step follows every row. It cuts the last two characters of the
        ' text, closes the open (command form with a bracket and CR LF, and appends uk_ to draw
        ' the row's grid and open the next form.
        ul = Microsoft.VisualBasic.Left(ul, Len(ul) - 2) & " )" & Chr(13) & Chr(10)
        ul = ul & uk_
        ul = ul & """_text"""
        ul = ul & " (list (+ x1 " & Format(-100, "0") & ") (+ y1 " & Format(-5, "0") & "))"
        ' The heading for bolts and plates sits at x1-100 in a row of its own.
        ul = ul & " ""3.5"" ""0"" ""Изделия закладные""" & uk
        ul = Microsoft.VisualBasic.Left(ul, Len(ul) - 2) & " )" & Chr(13) & Chr(10)
        ul = ul & uk_

        ' ------------------------------------
        For kj = 1 To 5
            ' uh takes the text of a checked MenuArrayOne item and serves as the bar class in
            ' every reinforcement name and in the steel table header. If several items are
            ' checked, the highest index wins. If none is checked, uh stays empty.
            If MenuArrayOne(kj).Checked Then uh = MenuArrayOne(kj).Text
        Next kj
        ' КР
        Dim ul8 As String
        ' ul8 collects the cage section separately. It is only added to ul near the end, after the
        ' materials and coating, and only when it is not empty.
        ul8 = ""
        ' Cage rows exist only when car7(cf,1) holds a position number above zero.
        If car7(cf, 1) > 0 Then
            pll = Combo8.Items.Count
            ' The loop looks for the Combo8 item whose last four characters, read with Val, equal
            ' the position. j1 becomes its 1-based index and is used as the number in the КР name.
            ' Without a match, the loop ends with j1 one past the item count.
            For j1 = 1 To pll
                If car7(cf, 1) = Val(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo8, j1 - 1), 4)) Then
                    Exit For
                End If
            Next j1
23421:
            ul8 = ul8 & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & uk
            ul8 = ul8 & "(command ""_-lweight"" """ & acad.Text2(1).Text & """ )" & uk
            ul8 = ul8 & """_line"""
            ul8 = ul8 & " (list (+ x1 " & Format(-100, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul8 = ul8 & " (list (+ x1 " & Format(-55, "0") & ") (+ y1 " & Format(-6, "0") & ")) _c" & uk
            ul8 = ul8 & """_text"""
            ul8 = ul8 & " (list (+ x1 " & Format(-83, "0") & ") (+ y1 " & Format(-5, "0") & "))"
            ' After the heading, the line weight is set to 0 for the rows that follow.
            ul8 = ul8 & " ""3.5"" ""0"" ""КР" & Format(j1, "0") & """" & uk
            ul8 = ul8 & "(command ""_-lweight"" ""0"" )" & uk

            ul8 = Microsoft.VisualBasic.Left(ul8, Len(ul8) - 2) & " )" & Chr(13) & Chr(10)
            ul8 = ul8 & uk_

            ' The first cage row uses position car7(cf,1)+2 and count car7(cf,5). Its bars have
            ' diameter car7(cf,6) and a length rounded down to whole tens plus 40: car7(cf,4)=437
            ' gives 430+40=470.
            tpos1 = car7(cf, 5)
            t50dlin = (Int(car7(cf, 4) / 10) * 10) + 40
            tpos2 = car7(cf, 1) + 2
            ul8 = ul8 & """_text"""
            ul8 = ul8 & " (list (+ x1 " & Format(-182, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul8 = ul8 & " ""3.5"" ""0"" """ & Str(tpos2) & """" & uk
            ul8 = ul8 & """_text"""
            ul8 = ul8 & " (list (+ x1 " & Format(-165, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul8 = ul8 & " ""3.5"" ""0"" ""ГОСТ 34028-2016""" & uk
            ul8 = ul8 & """_text"""
            ul8 = ul8 & " (list (+ x1 " & Format(-106, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ' The name reads diameter, hyphen, class text from uh, then the length, for example
            ' "12-<class>  l=470".
            ul8 = ul8 & " ""3.5"" ""0"" """ & Format(car7(cf, 6), "0") & "-" & uh & "  l=" & Format(t50dlin, "0") & """" & uk
            ul8 = ul8 & """_text"""
            ul8 = ul8 & " (list (+ x1 " & Format(-42, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul8 = ul8 & " ""3.5"" ""0"" """ & Format(tpos1, "0") & """" & uk
            ul8 = ul8 & """_text"""
            ul8 = ul8 & " (list (+ x1 " & Format(-35, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ' Only diameters 12 and 16 set a unit mass and a _valuesQvrs slot (4 and 6). Any other
            ' diameter leaves mas_e and dnom unchanged, and at this first use both are still zero.
            If car7(cf, 6) = 12 Then mas_e = 0.888 : dnom = 4
            If car7(cf, 6) = 16 Then mas_e = 1.578 : dnom = 6
            ' Unit mass is mas_e times the length in millimetres over 1000, shown under the "ед.,
            ' кг" header: 0.888 with length 470 gives 0.417. The last column shows that value
            ' times the count.
            ul8 = ul8 & " ""3.5"" ""0"" "" " & Format(mas_e * t50dlin / 1000, "0.00#") & """" & uk
            ul8 = ul8 & """_text"""
            ul8 = ul8 & " (list (+ x1 " & Format(-18, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul8 = ul8 & " ""3.5"" ""0"" "" " & Format(tpos1 * mas_e * t50dlin / 1000, "0.0#") & """" & uk
            ' tmas starts from this row's mass. The second row adds to it, and the total becomes
            ' the unit mass of one cage in the КР row of the main table.
            zmas = tpos1 * mas_e * t50dlin / 1000
            tmas = zmas
            ul8 = Microsoft.VisualBasic.Left(ul8, Len(ul8) - 2) & " )" & Chr(13) & Chr(10)
            ul8 = ul8 & uk_

            ' Each cage component is counted car7(cf,7) times, which is the number of cages
            ' printed as the КР row's quantity. For example, 2.5 kg per cage with 4 cages adds 10
            ' kg to the slot.
            _valuesQvrs(dnom) = _valuesQvrs(dnom) + zmas * car7(cf, 7)

            ' The second cage row uses position car7(cf,1)+3 and count car7(cf,3). Its bars are
            ' always 8-A240 with length car7(cf,2), so the mass goes to slot 16, the A240 diameter
            ' 8.
            tpos1 = car7(cf, 3)
            tpos2 = car7(cf, 1) + 3
            ul8 = ul8 & """_text"""
            ul8 = ul8 & " (list (+ x1 " & Format(-182, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul8 = ul8 & " ""3.5"" ""0"" """ & Str(tpos2) & """" & uk
            ul8 = ul8 & """_text"""
            ul8 = ul8 & " (list (+ x1 " & Format(-165, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul8 = ul8 & " ""3.5"" ""0"" ""ГОСТ 34028-2016""" & uk
            ul8 = ul8 & """_text"""
            ul8 = ul8 & " (list (+ x1 " & Format(-106, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul8 = ul8 & " ""3.5"" ""0"" ""8-A240  l=" & Format(car7(cf, 2), "0") & """" & uk
            ul8 = ul8 & """_text"""
            ul8 = ul8 & " (list (+ x1 " & Format(-42, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul8 = ul8 & " ""3.5"" ""0"" """ & Format(tpos1, "0") & """" & uk
            ul8 = ul8 & """_text"""
            ul8 = ul8 & " (list (+ x1 " & Format(-35, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            mas_e = 0.395 : dnom = 16
            ul8 = ul8 & " ""3.5"" ""0"" "" " & Format(mas_e * car7(cf, 2) / 1000, "0.00#") & """" & uk
            ul8 = ul8 & """_text"""
            ul8 = ul8 & " (list (+ x1 " & Format(-18, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul8 = ul8 & " ""3.5"" ""0"" "" " & Format(tpos1 * mas_e * car7(cf, 2) / 1000, "0.0#") & """" & uk
            zmas = tpos1 * mas_e * car7(cf, 2) / 1000
            tmas = tmas + zmas
            ul8 = Microsoft.VisualBasic.Left(ul8, Len(ul8) - 2) & " )" & Chr(13) & Chr(10)
            ul8 = ul8 & uk_

            _valuesQvrs(dnom) = _valuesQvrs(dnom) + zmas * car7(cf, 7)

        End If
        ' In the bolt loop, i holds the position of the last non-empty slot and ii counts the
        ' bolts in the current row. ScriptBuffer holds the one pending row that has not yet been
        ' moved into ul.
        ii = 0
        i = 0
        ScriptBuffer = ""

        ' Slots are walked as 6 groups of 24. j1 runs 1, 3, ..., 47, and Fix(j1/2+0.5) maps it to
        ' 1..24. j1 and j1+1 themselves index vb_ for the bolt length and unit mass.
        For i2 = 1 To 6
            For j1 = 1 To 48 Step 2
                If i2 = 1 And j1 = 1 Then
                    i = cbv(cf, i2, Fix(j1 / 2 + 0.5))
                End If
                ' A zero position skips the slot without touching i or the pending row. Equal
                ' positions separated by empty slots therefore still merge, and the comparison
                ' carries across the six groups.
                If cbv(cf, i2, Fix(j1 / 2 + 0.5)) = 0 Then GoTo 8974

                ' Consecutive slots with the same position merge into one row, at 2 bolts per
                ' slot. For positions 5, 5, 7, the pending row for 5 is discarded and rebuilt with
                ' ii=4. Then 7 moves that row into ul and starts a new row with ii=2.
                If i2 = 1 And j1 = 1 Then
                    ii = 2
                Else
                    If i = cbv(cf, i2, Fix(j1 / 2 + 0.5)) Then
                        ii = ii + 2
                        ScriptBuffer = ""
                    End If
                    If i <> cbv(cf, i2, Fix(j1 / 2 + 0.5)) Then
                        ii = 2
                        i = cbv(cf, i2, Fix(j1 / 2 + 0.5))
                        ul = ul & ScriptBuffer
                        ScriptBuffer = ""
                    End If
                End If

                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-182, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & Str(cbv(cf, i2, Fix(j1 / 2 + 0.5))) & """" & uk
                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-165, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" ""ГОСТ 24379.1-2012""" & uk
                ' The position and standard text are closed into their own (command form with no
                ' grid line after it. A fresh (command is opened for the name, quantity and masses
                ' that follow.
                ScriptBuffer = Microsoft.VisualBasic.Left(ScriptBuffer, Len(ScriptBuffer) - 2) & " )" & Chr(13) & Chr(10)

                ScriptBuffer = ScriptBuffer & "(command" & uk
                ' Slots 1 to 12 read vbm and slots 13 to 24 read vbm1 at the slot number minus 12:
                ' j1=25 gives Fix(1/2+0.5)=1. The same index plus 12 holds the steel grade code.
                If j1 < 25 Then
                    _tableValue = vbm(cf, i2, Fix(j1 / 2 + 0.5))
                Else
                    _tableValue = vbm1(cf, i2, Fix((j1 - 24) / 2 + 0.5))
                End If

                If _tableValue < 0 Then GoTo 346 ' если тип арм изделия фиксированный, то пропускаем его

                ' Codes 1 to 8 map to sizes M12 through M48. Code 0 gives "?", and then no grade
                ' suffix is built.
                Select Case _tableValue
                    Case 0
                        _boltLabel = "?"
                    Case 1
                        _boltLabel = "12"
                    Case 2
                        _boltLabel = "16"
                    Case 3
                        _boltLabel = "20"
                    Case 4
                        _boltLabel = "24"
                    Case 5
                        _boltLabel = "30"
                    Case 6
                        _boltLabel = "36"
                    Case 7
                        _boltLabel = "42"
                    Case 8
                        _boltLabel = "48"
                End Select
                si = ""
                If _boltLabel <> "?" Then
                    If j1 < 25 Then
                        _shiftedTableValue = vbm(cf, i2, Fix((j1) / 2 + 0.5) + 12)
                    Else
                        _shiftedTableValue = vbm1(cf, i2, Fix((j1 - 24) / 2 + 0.5) + 12)
                    End If
                    ' Grade codes up to 6 take the MenuItemsSpecial text before its first "(". If
                    ' there is no "(", Left receives a negative length and the error handler runs.
                    ' Codes 7, 8 and 9 give C245, C255 and C355 with a category suffix.
                    If _shiftedTableValue <= 6 Then
                        si = MenuItemsSpecial(_shiftedTableValue).Text ' название марки стали
                        si = " " & Microsoft.VisualBasic.Left(si, InStr(1, si, "(") - 1)
                    Else
                        If _shiftedTableValue = 7 Then si = " C245"
                        If _shiftedTableValue = 8 Then si = " C255"
                        If _shiftedTableValue = 9 Then si = " C355"

                        ' A category above zero in m_kategor is added after a hyphen, so code 8
                        ' with category 2 gives " C255-2 ". Otherwise only a trailing space is
                        ' added.
                        If Val(m_kategor.Text) > 0 Then si = si & "-" & Format(Val(m_kategor.Text), "0") & " " Else si = si & " "
                    End If

                End If

                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-109, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ' Code 3, length 500 and grade code 7 with no category produce "Болт 1.1.М20x500
                ' C245 ".
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" ""Болт 1.1.М" & _boltLabel & "x" & Format(vb_(cf, i2, j1), "0") & si & """" & uk
                GoTo 347
346:
                If j1 < 25 Then
                    _tableValue = vbm(cf, i2, Fix(j1 / 2 + 0.5))
                Else
                    _tableValue = vbm1(cf, i2, Fix((j1 - 24) / 2 + 0.5))
                End If

                ' For the second bolt family, absolute codes 1 to 16 map to sizes M16 through
                ' M140.
                Select Case Math.Abs(_tableValue)
                    Case 0
                        _boltLabel = "?"
                    Case 1
                        _boltLabel = "16"
                    Case 2
                        _boltLabel = "20"
                    Case 3
                        _boltLabel = "24"
                    Case 4
                        _boltLabel = "30"
                    Case 5
                        _boltLabel = "36"
                    Case 6
                        _boltLabel = "42"
                    Case 7
                        _boltLabel = "48"
                    Case 8
                        _boltLabel = "56"
                    Case 9
                        _boltLabel = "64"
                    Case 10
                        _boltLabel = "72"
                    Case 11
                        _boltLabel = "80"
                    Case 12
                        _boltLabel = "90"
                    Case 13
                        _boltLabel = "100"
                    Case 14
                        _boltLabel = "110"
                    Case 15
                        _boltLabel = "125"
                    Case 16
                        _boltLabel = "140"
                End Select

                If _boltLabel <> "?" Then
                    If j1 < 25 Then
                        _shiftedTableValue = vbm(cf, i2, Fix((j1) / 2 + 0.5) + 12)
                    Else
                        _shiftedTableValue = vbm1(cf, i2, Fix((j1 - 24) / 2 + 0.5) + 12)
                    End If
                    If _shiftedTableValue <= 6 Then
                        si = MenuItemsSpecial(_shiftedTableValue).Text ' название марки стали
                        si = " " & Microsoft.VisualBasic.Left(si, InStr(1, si, "(") - 1)
                    Else
                        If _shiftedTableValue = 7 Then si = " C245"
                        If _shiftedTableValue = 8 Then si = " C255"
                        If _shiftedTableValue = 9 Then si = " C355"
                        If Val(m_kategor.Text) > 0 Then si = si & "-" & Format(Val(m_kategor.Text), "0") & " " Else si = si & " "
                    End If
                End If

                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-109, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                If j1 < 25 Then
                    _tableValue = vbm(cf, i2, Fix(j1 / 2 + 0.5))
                Else
                    _tableValue = vbm1(cf, i2, Fix((j1 - 24) / 2 + 0.5))
                End If
                ' The absolute code also selects the variant. Up to 7 gives 2.1, 8 to 12 gives
                ' 2.2, and higher codes give 2.3, which prints the fixed grade Вст3пс2 instead of
                ' si. For example, -10 gives "Болт 2.2.М72x…".
                If Math.Abs(_tableValue) <= 7 Then
                    ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" ""Болт 2.1.М" & _boltLabel & "x" & Format(vb_(cf, i2, j1), "0") & si & """" & uk
                Else
                    If Math.Abs(_tableValue) <= 12 Then
                        ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" ""Болт 2.2.М" & _boltLabel & "x" & Format(vb_(cf, i2, j1), "0") & si & """" & uk
                    Else
                        ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" ""Болт 2.3.М" & _boltLabel & "x" & Format(vb_(cf, i2, j1), "0") & " Вст3пс2" & """" & uk
                    End If
                End If

347:
                ' Quantity is ii. Unit mass is vb_(cf,i2,j1+1), and the total is that times ii:
                ' 1.25 kg with ii=4 prints 5.0. Bolt masses are not added to _valuesQvrs, so bolts
                ' do not appear in the steel table.
                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-42, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & Format(ii, "0") & """" & uk
                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-34, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & Format(vb_(cf, i2, j1 + 1), "0.0##") & """" & uk
                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-18, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & Format(vb_(cf, i2, j1 + 1) * ii, "0.0##") & """" & uk
                ScriptBuffer = Microsoft.VisualBasic.Left(ScriptBuffer, Len(ScriptBuffer) - 2) & " )" & Chr(13) & Chr(10)
                ScriptBuffer = ScriptBuffer & uk_
8974:
            Next j1
        Next i2
        ' The last pending bolt row is only moved into ul here, after both loops end.
        ul = ul & ScriptBuffer
        ScriptBuffer = ""

        'вёрстка деталей
        For i2 = 1 To 6
            For j1 = 1 To 2
                ' Each of the six groups in cshv has up to two plate positions, and zero means
                ' none. A plate row prints "Лист" and "МН" with quantity 1 and unit mass "?".
                If cshv(cf, i2, j1) = 0 Then GoTo 8975
                ul = ul & """_text"""
                ul = ul & " (list (+ x1 " & Format(-182, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ul = ul & " ""3.5"" ""0"" """ & Str(cshv(cf, i2, j1)) & """" & uk
                ul = ul & """_text"""
                ul = ul & " (list (+ x1 " & Format(-165, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ul = ul & " ""3.5"" ""0"" ""Лист""" & uk
                ul = ul & """_text"""
                ul = ul & " (list (+ x1 " & Format(-106, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ul = ul & " ""3.5"" ""0"" ""МН""" & uk
                ul = ul & """_text"""
                ul = ul & " (list (+ x1 " & Format(-42, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ul = ul & " ""3.5"" ""0"" ""1""" & uk
                ul = ul & """_text"""
                ul = ul & " (list (+ x1 " & Format(-32, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ul = ul & " ""3.5"" ""0"" ""?""" & uk
                ul = Microsoft.VisualBasic.Left(ul, Len(ul) - 2) & " )" & Chr(13) & Chr(10)
                ul = ul & uk_
8975:
            Next j1
        Next i2
        ' The "Детали" heading follows bolts and plates, so every row after it is a reinforcement
        ' detail.
        ul = ul & """_text"""
        ul = ul & " (list (+ x1 " & Format(-88, "0") & ") (+ y1 " & Format(-5, "0") & "))"
        ul = ul & " ""3.5"" ""0"" ""Детали""" & uk
        ul = Microsoft.VisualBasic.Left(ul, Len(ul) - 2) & " )" & Chr(13) & Chr(10)
        ul = ul & uk_

        ' для хранения данных марки из 1 строки
        Dim bf As String = "" ' хранение данных
        Dim bfz As Short = 0 ' количество
        Dim bfc As Short = 0 ' позиция
        Dim bfw As Single = 0 ' масса
        Dim bg As String = ""
        Dim bgz As Short = 0
        Dim bgc As Short = 0
        Dim bgw As Single = 0
        ' для хранения данных марки из 7 строки
        Dim bx As String = ""
        Dim bxz As Short = 0
        Dim bxc As Short = 0
        Dim bxw As Single = 0
        Dim bt As String = ""
        Dim btz As Short = 0
        Dim btc As Short = 0
        Dim btw As Single = 0
        ' для хранения данных марки из 8 строки
        Dim pa As String = ""
        Dim paz As Short = 0
        Dim pac As Short = 0
        Dim paw As Single = 0
        Dim pb As String = ""
        Dim pbz As Short = 0
        Dim pbc As Short = 0
        Dim pbw As Single = 0
        zmas = 0

        ' заполнение таблицы расхода стали
        If car7(cf, 1) > 0 Then
            pll = Combo8.Items.Count
            For j1 = 1 To pll
                If car7(cf, 1) = Val(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo8, j1 - 1), 4)) Then
                    Exit For
                End If
            Next j1
2342:
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-182, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul = ul & " ""3.5"" ""0"" """ & Str(car7(cf, 1)) & """" & uk
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-106, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul = ul & " ""3.5"" ""0"" ""КР" & Format(j1, "0") & """" & uk
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-42, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul = ul & " ""3.5"" ""0"" """ & Format(car7(cf, 7), "0") & """" & uk
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-35, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul = ul & " ""3.5"" ""0"" """ & Format(tmas, "0.0##") & """" & uk
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-18, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul = ul & " ""3.5"" ""0"" """ & Format(tmas * car7(cf, 7), "0.0#") & """" & uk
            ul = Microsoft.VisualBasic.Left(ul, Len(ul) - 2) & " )" & Chr(13) & Chr(10)
            ul = ul & uk_

            ' The next row, at position car7(cf,1)+1, holds car7(cf,9) bars of diameter car7(cf,6)
            ' and length car7(cf,8). As above, only 12 and 16 are mapped, and the mass is added
            ' once without the cage multiplier.
            tpos1 = car7(cf, 9)
            tpos2 = car7(cf, 1) + 1
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-182, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul = ul & " ""3.5"" ""0"" """ & Str(tpos2) & """" & uk
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-165, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul = ul & " ""3.5"" ""0"" ""ГОСТ 34028-2016""" & uk
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-106, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul = ul & " ""3.5"" ""0"" """ & Format(car7(cf, 6), "0") & "-" & uh & "  l=" & Format(car7(cf, 8), "0") & """" & uk
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-42, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul = ul & " ""3.5"" ""0"" """ & Format(tpos1, "0") & """" & uk
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-35, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            If car7(cf, 6) = 12 Then mas_e = 0.888 : dnom = 4
            If car7(cf, 6) = 16 Then mas_e = 1.578 : dnom = 6
            ul = ul & " ""3.5"" ""0"" "" " & Format(mas_e * car7(cf, 8) / 1000, "0.00#") & """" & uk
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-18, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul = ul & " ""3.5"" ""0"" "" " & Format(tpos1 * mas_e * car7(cf, 8) / 1000, "0.0#") & """" & uk
            zmas = tpos1 * mas_e * car7(cf, 8) / 1000
            ul = Microsoft.VisualBasic.Left(ul, Len(ul) - 2) & " )" & Chr(13) & Chr(10)
            ul = ul & uk_

            _valuesQvrs(dnom) = _valuesQvrs(dnom) + zmas
        End If

        ' Column 1 of car1 is read across six groups. Each non-empty group overwrites ScriptBuffer
        ' but adds its count car1(cf,q,6) to tpos1. One row remains, showing the last group's
        ' position, diameter car1(cf,q,4) and length car1(cf,q,3) with the summed count: counts 10
        ' and 12 in groups 1 and 3 print a single row with 22.
        tpos1 = 0
        ScriptBuffer = ""
        For q = 1 To 6
            For w = 1 To 1
                If car1(cf, q, w) = 0 Then GoTo 9233

                tpos2 = car1(cf, q, w)

                ScriptBuffer = """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-182, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & Str(car1(cf, q, w)) & """" & uk
                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-165, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" ""ГОСТ 34028-2016""" & uk
                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-106, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & Format(car1(cf, q, w + 3), "0") & "-" & uh & "  l=" & Format(car1(cf, q, 3), "0") & """" & uk
                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-42, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                tpos1 = tpos1 + car1(cf, q, w + 5)
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & Format(tpos1, "0") & """" & uk
                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-35, "0") & ") (+ y1 " & Format(-6, "0") & "))"

                ' Diameters 6 to 40 map to unit masses and to slots 1 to 14, in the same order as
                ' the steel table's labels. A diameter outside the list keeps the previous mas_e
                ' and dnom.
                If car1(cf, q, w + 3) = 6 Then mas_e = 0.222 : dnom = 1
                If car1(cf, q, w + 3) = 8 Then mas_e = 0.395 : dnom = 2
                If car1(cf, q, w + 3) = 10 Then mas_e = 0.617 : dnom = 3
                If car1(cf, q, w + 3) = 12 Then mas_e = 0.888 : dnom = 4
                If car1(cf, q, w + 3) = 14 Then mas_e = 1.208 : dnom = 5
                If car1(cf, q, w + 3) = 16 Then mas_e = 1.578 : dnom = 6
                If car1(cf, q, w + 3) = 18 Then mas_e = 1.998 : dnom = 7
                If car1(cf, q, w + 3) = 20 Then mas_e = 2.466 : dnom = 8
                If car1(cf, q, w + 3) = 22 Then mas_e = 2.984 : dnom = 9
                If car1(cf, q, w + 3) = 25 Then mas_e = 3.853 : dnom = 10
                If car1(cf, q, w + 3) = 28 Then mas_e = 4.834 : dnom = 11
                If car1(cf, q, w + 3) = 32 Then mas_e = 6.313 : dnom = 12
                If car1(cf, q, w + 3) = 36 Then mas_e = 7.99 : dnom = 13
                If car1(cf, q, w + 3) = 40 Then mas_e = 9.865 : dnom = 14

                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" "" " & Format(mas_e * car1(cf, q, 3) / 1000, "0.00#") & """" & uk
                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-18, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" "" " & Format(tpos1 * mas_e * car1(cf, q, 3) / 1000, "0.0#") & """" & uk
                ' zmas holds only the final row's mass, which already uses the summed count.
                zmas = tpos1 * mas_e * car1(cf, q, 3) / 1000

                ScriptBuffer = Microsoft.VisualBasic.Left(ScriptBuffer, Len(ScriptBuffer) - 2) & " )" & Chr(13) & Chr(10)
                ScriptBuffer = ScriptBuffer & uk_
9233:
            Next w
        Next q
        bf = ScriptBuffer
        bfz = tpos1
        bfc = tpos2
        ' The mass is added once, after the loop, and only if some diameter has set dnom.
        If dnom <> 0 Then
            _valuesQvrs(dnom) = _valuesQvrs(dnom) + zmas
        End If
        bfw = zmas

        ScriptBuffer = ""
        zmas = 0
        tpos2 = 0
        For q = 1 To 6
            For w = 2 To 2
                If q = 1 Then
                    tpos1 = 0
                    zmas_e = 0
                    zmas = 0
                End If
                If car1(cf, q, w) = 0 Then GoTo 9234

                tpos2 = car1(cf, q, w)

                ' If group 1's column-2 position equals bf's position, counting starts from bf's
                ' count and bf's mass is kept in zmas_e. The bg row then shows the combined count
                ' and replaces the bf row when printed. Only group q=1 is checked.
                If bfc = car1(cf, q, w) And q = 1 Then
                    tpos1 = bfz
                    zmas_e = bfw
                End If

                ScriptBuffer = """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-182, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & Str(car1(cf, q, w)) & """" & uk
                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-165, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" ""ГОСТ 34028-2016""" & uk
                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-106, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & Format(car1(cf, q, w + 3), "0") & "-" & uh & "  l=" & Format(car1(cf, q, 3), "0") & """" & uk
                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-42, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                tpos1 = tpos1 + car1(cf, q, w + 5)
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & Format(tpos1, "0") & """" & uk
                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-35, "0") & ") (+ y1 " & Format(-6, "0") & "))"

                If car1(cf, q, w + 3) = 6 Then mas_e = 0.222 : dnom = 1
                If car1(cf, q, w + 3) = 8 Then mas_e = 0.395 : dnom = 2
                If car1(cf, q, w + 3) = 10 Then mas_e = 0.617 : dnom = 3
                If car1(cf, q, w + 3) = 12 Then mas_e = 0.888 : dnom = 4
                If car1(cf, q, w + 3) = 14 Then mas_e = 1.208 : dnom = 5
                If car1(cf, q, w + 3) = 16 Then mas_e = 1.578 : dnom = 6
                If car1(cf, q, w + 3) = 18 Then mas_e = 1.998 : dnom = 7
                If car1(cf, q, w + 3) = 20 Then mas_e = 2.466 : dnom = 8
                If car1(cf, q, w + 3) = 22 Then mas_e = 2.984 : dnom = 9
                If car1(cf, q, w + 3) = 25 Then mas_e = 3.853 : dnom = 10
                If car1(cf, q, w + 3) = 28 Then mas_e = 4.834 : dnom = 11
                If car1(cf, q, w + 3) = 32 Then mas_e = 6.313 : dnom = 12
                If car1(cf, q, w + 3) = 36 Then mas_e = 7.99 : dnom = 13
                If car1(cf, q, w + 3) = 40 Then mas_e = 9.865 : dnom = 14

                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" "" " & Format(mas_e * car1(cf, q, 3) / 1000, "0.00#") & """" & uk
                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-18, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" "" " & Format(tpos1 * mas_e * car1(cf, q, 3) / 1000, "0.0#") & """" & uk
                zmas = tpos1 * mas_e * car1(cf, q, 3) / 1000

                ScriptBuffer = Microsoft.VisualBasic.Left(ScriptBuffer, Len(ScriptBuffer) - 2) & " )" & Chr(13) & Chr(10)
                ScriptBuffer = ScriptBuffer & uk_
9234:
            Next w
        Next q
        bg = ScriptBuffer
        bgz = tpos1
        bgc = tpos2
        ' Only the growth is added. With 22 bars of diameter 12 and length 1000 in bf (19.536 kg)
        ' and 22 more in bg, bg shows 44 bars and 39.072 kg, and the slot grows by 19.536.
        _valuesQvrs(dnom) = _valuesQvrs(dnom) + zmas - zmas_e
        bgw = zmas

        ' car2 holds up to five positions per group, printed with an asterisk and made from A240
        ' bars. Each position is printed once, with a count summed over every later group that
        ' repeats it.
        For q = 1 To 6
            For w = 1 To 5
                ScriptBuffer = ""
                If car2(cf, q, w) = 0 Then GoTo 92341

                ScriptBuffer = """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-182, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & Str(car2(cf, q, w)) & "*""" & uk
                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-165, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" ""ГОСТ 34028-2016""" & uk

                ' With MenuItemsExit(0) checked, the bar follows the two car1 diameters of the
                ' same group. All three tests run and the last true one wins, so 25 and 20 give
                ' 8-A240. Items 1 to 4 force 6, 8, 10 or 12 and override the automatic choice
                ' because they come later.
                If MenuItemsExit(0).Checked And car1(cf, q, 4) <= 40 And car1(cf, q, 5) <= 40 Then t_1 = "10-A240" : mas_e = 0.617 : dnom = 17
                If MenuItemsExit(0).Checked And car1(cf, q, 4) <= 32 And car1(cf, q, 5) <= 32 Then t_1 = "8-A240" : mas_e = 0.395 : dnom = 16
                If MenuItemsExit(0).Checked And car1(cf, q, 4) <= 22 And car1(cf, q, 5) <= 22 Then t_1 = "6-A240" : mas_e = 0.222 : dnom = 15
                If MenuItemsExit(1).Checked Then t_1 = "6-A240" : mas_e = 0.222 : dnom = 15
                If MenuItemsExit(2).Checked Then t_1 = "8-A240" : mas_e = 0.395 : dnom = 16
                If MenuItemsExit(3).Checked Then t_1 = "10-A240" : mas_e = 0.617 : dnom = 17
                If MenuItemsExit(4).Checked Then t_1 = "12-A240" : mas_e = 0.888 : dnom = 18

                ' The Combo5 item whose last four characters read as this position supplies the
                ' type, read with Val from its start, and the length. After the first two
                ' characters and everything through the first underscore are removed, Val of the
                ' rest gives the length.
                tpos1 = Combo5.Items.Count - 1
                For i1 = 0 To tpos1
                    If Val(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo5, i1), 4)) = car2(cf, q, w) Then
                        tpos3 = Val(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo5, i1))
                        tl_ = Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo5, i1), Len(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo5, i1)) - 2)
                        t50dlin = InStr(1, tl_, "_")
                        tl_ = Microsoft.VisualBasic.Right(tl_, Len(tl_) - t50dlin)
                        ' Items whose first character is 3 or 5 keep the text after the first
                        ' underscore. All others also drop everything through the next underscore
                        ' before Val reads the length.
                        If Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo5, i1), 1) = "3" Or Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo5, i1), 1) = "5" Then
                        Else
                            t50dlin = InStr(1, tl_, "_")
                            tl_ = Microsoft.VisualBasic.Right(tl_, Len(tl_) - t50dlin)
                        End If
34346:
                        tl = Val(tl_)
                    End If
                Next i1

                ' When RoundToStepMenuItem is unchecked, the length is rounded down to the step
                ' and one step is added. With step 10, both 457 and 450 become 460.
                If Not RoundToStepMenuItem.Checked Then
                    tl = Int(tl / RoundingStep) * RoundingStep + RoundingStep
                End If

                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-106, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & t_1 & "  l=" & Format(tl, "0") & """" & uk

                tpos1 = 0
                ' The type sets a multiplier: 1 gives 1, and 2 and 4 give 2. Types 3 and 5 take
                ' car2(cf,q,6) or car2(cf,q,7). Other types keep the previous value.
                If tpos3 = 1 Then k_shag_k = 1
                If tpos3 = 2 Then k_shag_k = 2
                If tpos3 = 4 Then k_shag_k = 2
                If tpos3 = 3 Then k_shag_k = car2(cf, q, 6)
                If tpos3 = 5 Then k_shag_k = car2(cf, q, 7)
                ' kol sums hc over the five entries whose sx_ is not 33000. That sum is taken off
                ' the height h before the count is computed.
                kol = 0
                For i1 = 1 To 5
                    If sx_(cf, i1) <> 33000 Then kol = kol + hc(cf, i1)
                Next i1
                ' The count is the multiplier times (rounded ((h - kol + 100) / step) + 2). With
                ' h=1500, kol=600, step 200 and multiplier 2: 1000/200=5, then 5+2=7, then 14. A
                ' zero or empty step text overflows the Short and ends in the error handler.
                tpos1 = k_shag_k * (Int(((h(cf, q) - kol) + 100) / Val(m_shhom.Text) + 0.5) + 2)
                ' A later group holding the same position adds its own count from its own height.
                ' Its slot is then cleared, so it is not printed again as a separate row.
                For i1 = q + 1 To 6
                    For w1 = 1 To 5
                        If car2(cf, i1, w1) = car2(cf, q, w) Then
                            kol = 0
                            For tpos3 = 1 To 5
                                If sx_(cf, tpos3) <> 33000 Then kol = kol + hc(cf, tpos3)
                            Next tpos3

                            tpos1 = tpos1 + k_shag_k * (Int(((h(cf, i1) - kol) + 100) / Val(m_shhom.Text) + 0.5) + 2)

                            If w1 < 5 Then
                                ' If the next slot in that group repeats the same position, it is
                                ' cleared too.
                                If car2(cf, i1, w1) = car2(cf, i1, w1 + 1) Then car2(cf, i1, w1 + 1) = 0
                            End If
                            car2(cf, i1, w1) = 0
                        End If
                    Next w1
                Next i1
                ' Each printed position is listed in Combo6 as a four-digit number, for example 7
                ' becomes "0007".
                Combo6.Items.Add(Format(car2(cf, q, w), "0000"))

                If w < 5 Then
                    If car2(cf, q, w) = car2(cf, q, w + 1) Then car2(cf, q, w + 1) = 0
                End If
                ' car2 is cleared in place, so its data is used up. Later groups skip these
                ' positions, and a second call for the same mark finds them empty.
                car2(cf, q, w) = 0

                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-42, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & Format(tpos1, "0") & """" & uk
                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-35, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" "" " & Format(mas_e * tl / 1000, "0.00#") & """" & uk
                ScriptBuffer = ScriptBuffer & """_text"""
                ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-18, "0") & ") (+ y1 " & Format(-6, "0") & "))"
                ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" "" " & Format(tpos1 * mas_e * tl / 1000, "0.0#") & """" & uk
                ' The whole row's mass goes to the A240 slot chosen above, 15 to 18.
                _valuesQvrs(dnom) = _valuesQvrs(dnom) + tpos1 * mas_e * tl / 1000
                ScriptBuffer = Microsoft.VisualBasic.Left(ScriptBuffer, Len(ScriptBuffer) - 2) & " )" & Chr(13) & Chr(10)
                ScriptBuffer = ScriptBuffer & uk_
92341:
                ' ScriptBuffer is reset at the start of each slot, so an empty slot adds nothing
                ' here.
                If ScriptBuffer <> "" Then
                    ul = ul & ScriptBuffer
                    tpos1 = 0
                End If

            Next w
        Next q

        ' рисуем данные стали из 7 строки
        For q = 1 To 2
            ScriptBuffer = ""
            zmas = 0
            If q = 1 Then
                tpos2 = car3(cf, 1)
            Else
                tpos2 = car5(cf, 1)
            End If
            tpos1 = 0
            zmas_e = 0
            zmas = 0
            If tpos2 = 0 Then GoTo 92331
            If bfc = tpos2 Then
                tpos1 = bfz
                zmas_e = bfw
            End If

            If bgc = tpos2 Then
                tpos1 = bgz
                zmas_e = bgw
            End If
            If q = 2 Then
                If bxc = tpos2 Then
                    tpos1 = bxz
                    zmas_e = bxw
                End If
            End If

            ' Length comes from index 2, diameter from index 3 and count from index 4 of car3 or
            ' car5.
            If q = 1 Then
                tk_m = car3(cf, 2)
                tkol_ = car3(cf, 3)
            Else
                tk_m = car5(cf, 2)
                tkol_ = car5(cf, 3)
            End If

            ScriptBuffer = """_text"""
            ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-182, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & Str(tpos2) & """" & uk
            ScriptBuffer = ScriptBuffer & """_text"""
            ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-165, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" ""ГОСТ 34028-2016""" & uk
            ScriptBuffer = ScriptBuffer & """_text"""
            ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-106, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & Format(tkol_, "0") & "-" & uh & "  l=" & Format(tk_m, "0") & """" & uk
            ScriptBuffer = ScriptBuffer & """_text"""
            ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-42, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            If q = 1 Then
                tpos1 = tpos1 + car3(cf, 4)
            Else
                tpos1 = tpos1 + car5(cf, 4)
            End If
            ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & Format(tpos1, "0") & """" & uk
            ScriptBuffer = ScriptBuffer & """_text"""
            ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-35, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            If tkol_ = 6 Then mas_e = 0.222 : dnom = 1
            If tkol_ = 8 Then mas_e = 0.395 : dnom = 2
            If tkol_ = 10 Then mas_e = 0.617 : dnom = 3
            If tkol_ = 12 Then mas_e = 0.888 : dnom = 4
            If tkol_ = 14 Then mas_e = 1.208 : dnom = 5
            If tkol_ = 16 Then mas_e = 1.578 : dnom = 6
            If tkol_ = 18 Then mas_e = 1.998 : dnom = 7
            If tkol_ = 20 Then mas_e = 2.466 : dnom = 8
            If tkol_ = 22 Then mas_e = 2.984 : dnom = 9
            If tkol_ = 25 Then mas_e = 3.853 : dnom = 10
            If tkol_ = 28 Then mas_e = 4.834 : dnom = 11
            If tkol_ = 32 Then mas_e = 6.313 : dnom = 12
            If tkol_ = 36 Then mas_e = 7.99 : dnom = 13
            If tkol_ = 40 Then mas_e = 9.865 : dnom = 14
            ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" "" " & Format(mas_e * tk_m / 1000, "0.00#") & """" & uk
            ScriptBuffer = ScriptBuffer & """_text"""
            ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-18, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" "" " & Format(tpos1 * mas_e * tk_m / 1000, "0.0#") & """" & uk
            zmas = tpos1 * mas_e * tk_m / 1000

            ScriptBuffer = Microsoft.VisualBasic.Left(ScriptBuffer, Len(ScriptBuffer) - 2) & " )" & Chr(13) & Chr(10)
            ScriptBuffer = ScriptBuffer & uk_
92331:
            ' The buffer is stored even when the position is zero, with zero count and mass, and
            ' the slot then grows by 0. A skipped entry still needs bx or bt set, because the next
            ' loop and the output step compare against them.
            If q = 1 Then
                bx = ScriptBuffer
                bxz = tpos1
                bxc = tpos2
                _valuesQvrs(dnom) = _valuesQvrs(dnom) + zmas - zmas_e
                bxw = zmas
            Else
                bt = ScriptBuffer
                btz = tpos1
                btc = tpos2
                _valuesQvrs(dnom) = _valuesQvrs(dnom) + zmas - zmas_e
                btw = zmas
            End If
        Next q

        ' рисуем данные стали из 8 строки
        For q = 1 To 2
            ScriptBuffer = ""
            zmas = 0
            If q = 1 Then
                tpos2 = car4(cf, 1)
            Else
                tpos2 = car6(cf, 1)
            End If
            tpos1 = 0
            zmas_e = 0
            zmas = 0
            If tpos2 = 0 Then GoTo 92342
            If bfc = tpos2 Then
                tpos1 = bfz
                zmas_e = bfw
            End If

            If bgc = tpos2 Then
                tpos1 = bgz
                zmas_e = bgw
            End If
            If bxc = tpos2 Then
                tpos1 = bxz
                zmas_e = bxw
            End If
            If btc = tpos2 Then
                tpos1 = btz
                zmas_e = btw
            End If
            If q = 2 Then
                If pac = tpos2 Then
                    tpos1 = paz
                    zmas_e = paw
                End If
            End If

            If q = 1 Then
                tk_m = car4(cf, 2)
                tkol_ = car4(cf, 3)
            Else
                tk_m = car6(cf, 2)
                tkol_ = car6(cf, 3)
            End If
            ScriptBuffer = """_text"""
            ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-182, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & Str(tpos2) & """" & uk
            ScriptBuffer = ScriptBuffer & """_text"""
            ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-165, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" ""ГОСТ 34028-2016""" & uk
            ScriptBuffer = ScriptBuffer & """_text"""
            ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-106, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & Format(tkol_, "0") & "-" & uh & "  l=" & Format(tk_m, "0") & """" & uk
            ScriptBuffer = ScriptBuffer & """_text"""
            ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-42, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            If q = 1 Then
                tpos1 = tpos1 + car4(cf, 4)
            Else
                tpos1 = tpos1 + car6(cf, 4)
            End If
            ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" """ & Format(tpos1, "0") & """" & uk
            ScriptBuffer = ScriptBuffer & """_text"""
            ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-35, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            If tkol_ = 6 Then mas_e = 0.222 : dnom = 1
            If tkol_ = 8 Then mas_e = 0.395 : dnom = 2
            If tkol_ = 10 Then mas_e = 0.617 : dnom = 3
            If tkol_ = 12 Then mas_e = 0.888 : dnom = 4
            If tkol_ = 14 Then mas_e = 1.208 : dnom = 5
            If tkol_ = 16 Then mas_e = 1.578 : dnom = 6
            If tkol_ = 18 Then mas_e = 1.998 : dnom = 7
            If tkol_ = 20 Then mas_e = 2.466 : dnom = 8
            If tkol_ = 22 Then mas_e = 2.984 : dnom = 9
            If tkol_ = 25 Then mas_e = 3.853 : dnom = 10
            If tkol_ = 28 Then mas_e = 4.834 : dnom = 11
            If tkol_ = 32 Then mas_e = 6.313 : dnom = 12
            If tkol_ = 36 Then mas_e = 7.99 : dnom = 13
            If tkol_ = 40 Then mas_e = 9.865 : dnom = 14
            ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" "" " & Format(mas_e * tk_m / 1000, "0.00#") & """" & uk
            ScriptBuffer = ScriptBuffer & """_text"""
            ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-18, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ScriptBuffer = ScriptBuffer & " ""3.5"" ""0"" "" " & Format(tpos1 * mas_e * tk_m / 1000, "0.0#") & """" & uk
            zmas = tpos1 * mas_e * tk_m / 1000

            ScriptBuffer = Microsoft.VisualBasic.Left(ScriptBuffer, Len(ScriptBuffer) - 2) & " )" & Chr(13) & Chr(10)
            ScriptBuffer = ScriptBuffer & uk_
92342:
            If q = 1 Then
                pa = ScriptBuffer
                paz = tpos1
                pac = tpos2
                _valuesQvrs(dnom) = _valuesQvrs(dnom) + zmas - zmas_e
                paw = zmas
            Else
                pb = ScriptBuffer
                pbz = tpos1
                pbc = tpos2
                _valuesQvrs(dnom) = _valuesQvrs(dnom) + zmas - zmas_e
                pbw = zmas
            End If
        Next q

        ' Rows are printed in the order bf, bg, bx, bt, pa, pb. In each group, the last buffer
        ' with the same position replaces the earlier text, because it was built from the earlier
        ' count, and the matched buffers are emptied so they are not printed again. If bf and bx
        ' both hold position 3, bx's combined row prints in bf's place.
        ScriptBuffer = bf
        bf = ""
        If bgc = bfc And bg <> "" Then
            ScriptBuffer = bg
            bg = ""
        End If
        If bxc = bfc Then
            ScriptBuffer = bx
            bx = ""
        End If
        If btc = bfc Then
            ScriptBuffer = bt
            bt = ""
        End If
        If pac = bfc Then
            ScriptBuffer = pa
            pa = ""
        End If
        If pbc = bfc Then
            ScriptBuffer = pb
            pb = ""
        End If
        ul = ul & ScriptBuffer

        If bg <> "" Then
            ScriptBuffer = bg
            bg = ""
            If bxc = bgc Then
                ScriptBuffer = bx
                bx = ""
            End If
            If btc = bgc Then
                ScriptBuffer = bt
                bt = ""
            End If
            If pac = bgc Then
                ScriptBuffer = pa
                pa = ""
            End If
            If pbc = bgc Then
                ScriptBuffer = pb
                pb = ""
            End If
            ul = ul & ScriptBuffer
        End If

        If bx <> "" Then
            ScriptBuffer = bx
            bx = ""
            If btc = bxc Then
                ScriptBuffer = bt
                bt = ""
            End If
            If pac = bxc Then
                ScriptBuffer = pa
                pa = ""
            End If
            If pbc = bxc Then
                ScriptBuffer = pb
                pb = ""
            End If
            ul = ul & ScriptBuffer
        End If

        If bt <> "" Then
            ScriptBuffer = bt
            bt = ""
            If pac = btc Then
                ScriptBuffer = pa
                pa = ""
            End If
            If pbc = btc Then
                ScriptBuffer = pb
                pb = ""
            End If
            ul = ul & ScriptBuffer
        End If

        If pa <> "" Then
            ScriptBuffer = pa
            pa = ""
            If pbc = pac Then
                ScriptBuffer = pb
                pb = ""
            End If
            ul = ul & ScriptBuffer
        End If

        If pb <> "" Then
            ScriptBuffer = pb
            pb = ""
            ul = ul & ScriptBuffer
        End If

        ' ipoi is read after poiskm_2 and indexes the f and igemp rows used below. A value of -1
        ' ends the method here, so the materials, coating, cage section and steel table are not
        ' written.
        poiskm_2()

        If ipoi = -1 Then Exit Sub

        si = ""
        ' The concrete grade comes from the GradeMenuItems entry whose index equals f(ipoi,129).
        ' With no such index, si stays empty and Mid gets a negative length, which raises an
        ' error.
        For j1 = 1 To 16
            If CShort(f(ipoi, 129)) = j1 Then si = My.Forms.Fund.GradeMenuItems(j1).Text
        Next j1
        ' Mid keeps characters 6 up to two before the first "(". If "(" is the 12th character,
        ' characters 6 to 10 are kept.
        si = "Бетон класса" & Mid(si, 6, InStr(si, "(") - 7)
        ' The menu text minus its first character is read with Val. A remainder reading 150
        ' appends " F150", while zero or non-numeric text adds nothing. The W suffix works the
        ' same way.
        ut = Microsoft.VisualBasic.Right(FileOpenMenuItem.Text, Len(FileOpenMenuItem.Text) - 1)
        If Val(ut) > 0 Then
            si = si & " F" & Format(Val(ut), "0")
        End If
        ut = Microsoft.VisualBasic.Right(WindowCascadeMenuItem.Text, Len(WindowCascadeMenuItem.Text) - 1)
        If Val(ut) > 0 Then
            si = si & " W" & Format(Val(ut), "0")
        End If
        ul = ul & """_text"""
        ul = ul & " (list (+ x1 " & Format(-88, "0") & ") (+ y1 " & Format(-6, "0") & "))"
        ul = ul & " ""3.5"" ""0"" ""Материал""" & uk
        ul = Microsoft.VisualBasic.Left(ul, Len(ul) - 2) & " )" & Chr(13) & Chr(10)
        ul = ul & uk_
        ul = ul & """_text"""
        ul = ul & " (list (+ x1 " & Format(-108, "0") & ") (+ y1 " & Format(-6, "0") & "))"
        ul = ul & " ""3.5"" ""0"" """ & si & """" & uk
        ' Volume is summed in cubic metres. Each step adds sx_ times sy_ times hc, and each column
        ' adds px times py times its height h minus all the step heights. A 2400×1800×300 step
        ' plus a 900×900 column with h=1500 gives 1.296+0.972, printed as "2.27м3".
        objem = 0
        pll = 0
        For j1 = 1 To ckpl
            objem = objem + (sx_(cf, j1) / 1000 * sy_(cf, j1) / 1000 * hc(cf, j1) / 1000)
            pll = pll + hc(cf, j1)
        Next j1
        For j1 = 1 To ckp
            objem = objem + ((h(cf, j1) - pll) / 1000 * px(cf, j1) / 1000 * py(cf, j1) / 1000)
        Next j1
        ul = ul & """_text"""
        ul = ul & " (list (+ x1 " & Format(-18, "0") & ") (+ y1 " & Format(-6, "0") & "))"
        ul = ul & " ""3.5"" ""0"" """ & Format(objem, "0.0#") & "м3""" & uk
        ul = Microsoft.VisualBasic.Left(ul, Len(ul) - 2) & " )" & Chr(13) & Chr(10)
        ul = ul & uk_

        ' Closing the form a second time turns the "(command" just opened by uk_ into an empty
        ' form. Appending uk_ again draws a blank row after the concrete entry.
        ul = Microsoft.VisualBasic.Left(ul, Len(ul) - 2) & " )" & Chr(13) & Chr(10)
        ul = ul & uk_
        ' Grout volume uses vbm(cf,j1,37) as a height in millimetres for each column. A total of
        ' zero skips the whole grout entry.
        objem = 0
        For j1 = 1 To ckp
            objem = objem + (vbm(cf, j1, 37) / 1000 * px(cf, j1) / 1000 * py(cf, j1) / 1000)
        Next j1
        If objem = 0 Then GoTo 43534
        ul = ul & """_text"""
        ul = ul & " (list (+ x1 " & Format(-88, "0") & ") (+ y1 " & Format(-6, "0") & "))"
        ul = ul & " ""3.5"" ""0"" ""Подливка""" & uk
        ul = Microsoft.VisualBasic.Left(ul, Len(ul) - 2) & " )" & Chr(13) & Chr(10)
        ul = ul & uk_
        si = ""
        ' The grout grade is the first three characters of the checked item. The m_podl_* items
        ' are tested later and therefore override MenuItemsExtra.
        For j1 = 1 To 3
            If MenuItemsExtra(j1).Checked Then si = Microsoft.VisualBasic.Left(MenuItemsExtra(j1).Text, 3)
        Next j1
        If m_podl_30.Checked Then si = Microsoft.VisualBasic.Left(m_podl_30.Text, 3)
        If m_podl_35.Checked Then si = Microsoft.VisualBasic.Left(m_podl_35.Text, 3)
        If m_podl_40.Checked Then si = Microsoft.VisualBasic.Left(m_podl_40.Text, 3)

        ut = Microsoft.VisualBasic.Right(FilterItem.Text, Len(FilterItem.Text) - 1)
        If Val(ut) > 0 Then
            si = si & " F" & Format(Val(ut), "0")
        End If
        ut = Microsoft.VisualBasic.Right(WindowItem.Text, Len(WindowItem.Text) - 1)
        If Val(ut) > 0 Then
            si = si & " W" & Format(Val(ut), "0")
        End If

        ul = ul & """_text"""
        ul = ul & " (list (+ x1 " & Format(-108, "0") & ") (+ y1 " & Format(-6, "0") & "))"
        ul = ul & " ""3.5"" ""0"" ""Бетон класса " & si & """" & uk
        ul = ul & """_text"""
        ul = ul & " (list (+ x1 " & Format(-18, "0") & ") (+ y1 " & Format(-6, "0") & "))"
        ul = ul & " ""3.5"" ""0"" """ & Format(objem, "0.0##") & "м3""" & uk
        ul = Microsoft.VisualBasic.Left(ul, Len(ul) - 2) & " )" & Chr(13) & Chr(10)
        ul = ul & uk_

43534:
        ' подготовка
        If Check3.CheckState = CheckState.Checked Then
            ' The first sfm entry naming this mark with f(kj,82) equal to 0 sets the thickness
            ' from m_podg_tol. One with f(kj,82) above 0.1 skips the preparation entry entirely.
            ' If kk is zero, podgTol stays 0 and a zero volume is printed.
            For kj = 1 To kk
                tl_ = sfm(kj, 1)
                If Microsoft.VisualBasic.Right(tl_, 1) = "!" Then tl_ = Microsoft.VisualBasic.Left(tl_, Len(tl_) - 1) ' если ! в конце, то удаляем
                If tl_ = Combo1.Items(cf - 1).ToString Then
                    If f(kj, 82) = 0 Then
                        podgTol = Val(m_podg_tol.Text)
                        Exit For
                    End If
                    If f(kj, 82) > 0.1 Then
                        podgTol = 0
                        GoTo 567
                    End If
                End If

                podgTol = Val(m_podg_tol.Text)
            Next kj
566:
            ' The preparation extends 100 beyond the first step on every side. Thickness 100 with
            ' a 2400×1800 step gives 0.1×2.6×2.0 = 0.52 m3.
            objem = podgTol / 1000 * (sx_(cf, 1) + 200) / 1000 * (sy_(cf, 1) + 200) / 1000 ' объём бетонной подготовки
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-88, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul = ul & " ""3.5"" ""0"" ""Подготовка""" & uk
            ul = Microsoft.VisualBasic.Left(ul, Len(ul) - 2) & " )" & Chr(13) & Chr(10)
            ul = ul & uk_
            si = ""
            ut = Microsoft.VisualBasic.Right(FileExitMenuItem.Text, Len(FileExitMenuItem.Text) - 1)
            If Val(ut) > 0 Then
                si = si & " F" & Format(Val(ut), "0")
            End If
            ut = Microsoft.VisualBasic.Right(WindowTileMenuItem.Text, Len(WindowTileMenuItem.Text) - 1)
            If Val(ut) > 0 Then
                si = si & " W" & Format(Val(ut), "0")
            End If
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-108, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul = ul & " ""3.5"" ""0"" ""Бетон класса В7.5" & si & """" & uk
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-18, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul = ul & " ""3.5"" ""0"" """ & Format(objem, "0.0##") & "м3""" & uk
            ul = Microsoft.VisualBasic.Left(ul, Len(ul) - 2) & " )" & Chr(13) & Chr(10)
            ul = ul & uk_

        End If

567:
        ' Обмазка битумная
        If f(ipoi, 16) > 0 And Not b_so1b Then
            Dim sdob As Double, sbetrfm As Single
            sdob = 0

            sbetrfm = igemp(ipoi, 7) / 1000 + igemp(ipoi, 8) / 1000 + igemp(ipoi, 9) / 1000 ' глубина стакана

            ' kol scales the opening area f(19)×f(20) and its wall perimeter: 1 by default, 2 for
            ' f(ipoi,75) equal to 1 or 2, and 4 for 3.
            kol = 1
            If f(ipoi, 75) = 1 Or f(ipoi, 75) = 2 Then kol = 2
            If f(ipoi, 75) = 3 Then kol = 4

            'расчётные размеры
            x = f(ipoi, 13)
            y = f(ipoi, 14)
            'размер фактический
            y1 = x - igemp(ipoi, 4) / 1000 - igemp(ipoi, 13) / 1000
            y2 = y - igemp(ipoi, 1) / 1000 - igemp(ipoi, 10) / 1000

            ' A tier fully below the coating height adds its whole side area. Otherwise only the
            ' part up to the coating height is added, and the sum ends at label 499. For a 2.4×1.8
            ' base, tier height 0.3 and coating height 0.2, the area is 2×4.2×0.2 = 1.68 m2.
            If f(ipoi, 16) > igemp(ipoi, 7) / 1000 Then sdob = sdob + 2 * (x + y) * igemp(ipoi, 7) / 1000
            If f(ipoi, 16) <= igemp(ipoi, 7) / 1000 Then sdob = sdob + 2 * (x + y) * f(ipoi, 16) : GoTo 499
            ' The top of a tier adds its own area minus the next tier's area. The last tier
            ' instead subtracts the openings and continues with their walls at label 49.
            If igemp(ipoi, 8) > 0 Then
                sdob = sdob + x * y - y1 * y2
            Else
                sdob = sdob + x * y - f(ipoi, 19) / 1000 * f(ipoi, 20) / 1000 * kol
                GoTo 49
            End If

            x = y1
            y = y2
            If f(ipoi, 16) > igemp(ipoi, 7) / 1000 + igemp(ipoi, 8) / 1000 Then sdob = sdob + 2 * (x + y) * igemp(ipoi, 8) / 1000
            If f(ipoi, 16) <= igemp(ipoi, 7) / 1000 + igemp(ipoi, 8) / 1000 Then _
                sdob = sdob + 2 * (x + y) * (f(ipoi, 16) - igemp(ipoi, 7) / 1000) : GoTo 499

            'размер фактический
            y1 = x - igemp(ipoi, 5) / 1000 - igemp(ipoi, 14) / 1000
            y2 = y - igemp(ipoi, 2) / 1000 - igemp(ipoi, 11) / 1000

            If igemp(ipoi, 9) > 0 Then
                sdob = sdob + x * y - y1 * y2
            Else
                sdob = sdob + x * y - f(ipoi, 19) / 1000 * f(ipoi, 20) / 1000 * kol
                GoTo 49
            End If
            x = y1
            y = y2
            If f(ipoi, 16) > igemp(ipoi, 7) / 1000 + igemp(ipoi, 8) / 1000 + igemp(ipoi, 9) / 1000 _
                Then sdob = sdob + 2 * (x + y) * igemp(ipoi, 9) / 1000
            If f(ipoi, 16) <= igemp(ipoi, 7) / 1000 + igemp(ipoi, 8) / 1000 + igemp(ipoi, 9) / 1000 _
                Then sdob = sdob + 2 * (x + y) * (f(ipoi, 16) - igemp(ipoi, 7) / 1000 - igemp(ipoi, 8) / 1000) : GoTo 499

            sdob = sdob + x * y - f(ipoi, 19) / 1000 * f(ipoi, 20) / 1000 * kol
49:
            ' Opening walls add perimeter times kol times a height measured from the depth
            ' sbetrfm. That height reaches f(ipoi,3) if the coating is at least that high, and
            ' otherwise reaches the coating height.
            If f(ipoi, 3) <= f(ipoi, 16) Then
                sdob = sdob + 2 * (f(ipoi, 19) / 1000 + f(ipoi, 20) / 1000) * kol * (f(ipoi, 3) - sbetrfm)
            Else
                sdob = sdob + 2 * (f(ipoi, 19) / 1000 + f(ipoi, 20) / 1000) * kol * (f(ipoi, 16) - sbetrfm)
            End If

499:
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-108, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul = ul & " ""3.5"" ""0"" ""Обмазка""" & uk
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-18, "0") & ") (+ y1 " & Format(-6, "0") & "))"
            ul = ul & " ""3.5"" ""0"" """ & Format(sdob, "0.0#") & "м2""" & uk
            ul = Microsoft.VisualBasic.Left(ul, Len(ul) - 2) & " )" & Chr(13) & Chr(10)
            ul = ul & uk_
        End If
        ' The cage section is added last, after its own grid row.
        If ul8 <> "" Then
            ul = Microsoft.VisualBasic.Left(ul, Len(ul) - 2) & " )" & Chr(13) & Chr(10)
            ul = ul & uk_ & ul8
        End If

        ' подсчёт количества строк таблицы расхода стали
        ' считаем кол-во диаметров арматуры
        ii = 0
        For j1 = 1 To 14
            If _valuesQvrs(j1) > 0 Then ii = ii + 1
        Next j1
        If ii > 0 Then ii = ii + 1
        ' считаем кол-во диаметров изделий
        pll = 0
        For j1 = 15 To 18
            If _valuesQvrs(j1) > 0 Then pll = pll + 1
        Next j1
        If pll > 0 Then pll = pll + 1

        x = 15 * (ii + pll) + 55
        ' шапка ведомости расхода стали
        ul = Microsoft.VisualBasic.Left(ul, Len(ul) - 2) & " )" & Chr(13) & Chr(10)
        ' The steel table gets its own picked corner, and x1 and y1 are reset to it.
        ul = ul & "( setq xy1 ( getpoint ""Укажите правый верхний угол таблицы ведомости расхода стали :"" ))" & uk
        ul = ul & "( setq x1  ( car xy1))" & uk
        ul = ul & "( setq y1  ( cadr xy1))" & uk

        ul = ul & "(command ""_-lweight"" """ & acad.Text2(12).Text & """ )" & uk
        ul = ul & "(command" & uk
        ' One _line chain draws the header grid by going back and forth along segments. It draws
        ' full rules at -8 and -40, rules ending at the "Всего" border at -16, -24 and -32, the
        ' mark column border at -x+40, and the group border at -x+40+pll×15 between -16 and -32.
        ul = ul & """_line"""
        ul = ul & " (list (+ x1 " & Format(0, "0") & ") (+ y1 " & Format(0, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-x, "0") & ") (+ y1 " & Format(0, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-x, "0") & ") (+ y1 " & Format(-40, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-x + 40, "0") & ") (+ y1 " & Format(-40, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-x + 40, "0") & ") (+ y1 " & Format(0, "0") & "))"

        ul = ul & " (list (+ x1 " & Format(-x + 40, "0") & ") (+ y1 " & Format(-8, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(0, "0") & ") (+ y1 " & Format(-8, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-x + 40, "0") & ") (+ y1 " & Format(-8, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-x + 40, "0") & ") (+ y1 " & Format(-16, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-x + 40 + (pll * 15), "0") & ") (+ y1 " & Format(-16, "0") & "))"

        ul = ul & " (list (+ x1 " & Format(-x + 40 + (pll * 15), "0") & ") (+ y1 " & Format(-32, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-x + 40 + (pll * 15), "0") & ") (+ y1 " & Format(-16, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-15, "0") & ") (+ y1 " & Format(-16, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-x + 40, "0") & ") (+ y1 " & Format(-16, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-x + 40, "0") & ") (+ y1 " & Format(-24, "0") & "))"

        ul = ul & " (list (+ x1 " & Format(-15, "0") & ") (+ y1 " & Format(-24, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-x + 40, "0") & ") (+ y1 " & Format(-24, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-x + 40, "0") & ") (+ y1 " & Format(-32, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-15, "0") & ") (+ y1 " & Format(-32, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-x + 40, "0") & ") (+ y1 " & Format(-32, "0") & "))"

        ul = ul & " (list (+ x1 " & Format(-x + 40, "0") & ") (+ y1 " & Format(-40, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(0, "0") & ") (+ y1 " & Format(-40, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-x + 40, "0") & ") (+ y1 " & Format(-40, "0") & ")) _c" & uk

        ul = ul & """_line"""
        ul = ul & " (list (+ x1 " & Format(0, "0") & ") (+ y1 " & Format(0, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(0, "0") & ") (+ y1 " & Format(-48, "0") & ")) _c" & uk

        ul = ul & """_line"""
        ul = ul & " (list (+ x1 " & Format(-15, "0") & ") (+ y1 " & Format(-8, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-15, "0") & ") (+ y1 " & Format(-40, "0") & ")) _c" & uk

        ul = ul & """_line"""
        ul = ul & " (list (+ x1 " & Format(-x, "0") & ") (+ y1 " & Format(-40, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(-x, "0") & ") (+ y1 " & Format(-48, "0") & "))"
        ul = ul & " (list (+ x1 " & Format(0, "0") & ") (+ y1 " & Format(-48, "0") & ")) _c" & uk

        ' Column borders in the diameter and value rows are 15 apart. For x=145 they fall at
        ' offsets -105, -90, ..., 0, eight lines in all.
        For j1 = (x - 40) To 0 Step -15
            ul = ul & """_line"""
            ul = ul & " (list (+ x1 " & Format(-j1, "0") & ") (+ y1 " & Format(-48, "0") & "))"
            ul = ul & " (list (+ x1 " & Format(-j1, "0") & ") (+ y1 " & Format(-32, "0") & ")) _c" & uk

        Next j1

        ul = ul & "(command ""_-lweight"" """ & acad.Text2(5).Text & """ )" & uk

        ul = ul & """_text"""
        ul = ul & " (list (+ x1 " & Format(-x, "0") & ") (+ y1 " & Format(8, "0") & "))"
        ul = ul & " ""7"" ""0"" ""Ведомость расхода стали, кг""" & uk

        ul = ul & "(command ""_-lweight"" """ & acad.Text2(14).Text & """ )" & uk
        ul = ul & """_text"""
        ul = ul & " (list (+ x1 " & Format(-x + 50, "0") & ") (+ y1 " & Format(-6, "0") & "))"
        ul = ul & " ""3.5"" ""0"" ""Изделия арматурные""" & uk
        ul = ul & """_text"""
        ul = ul & " (list (+ x1 " & Format(-x + 50, "0") & ") (+ y1 " & Format(-14, "0") & "))"
        ul = ul & " ""3.5"" ""0"" ""Арматура класса""" & uk

        If pll > 0 Then
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-x + 50, "0") & ") (+ y1 " & Format(-22, "0") & "))"
            ul = ul & " ""3.5"" ""0"" ""A240""" & uk
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-x + 43, "0") & ") (+ y1 " & Format(-30, "0") & "))"
            ul = ul & " ""3.5"" ""0"" ""ГОСТ 34028-2016""" & uk
        End If

        If ii > 0 Then
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-x + 50 + (pll * 15), "0") & ") (+ y1 " & Format(-22, "0") & "))"
            ul = ul & " ""3.5"" ""0"" """ & uh & """" & uk
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(-x + 43 + (pll * 15), "0") & ") (+ y1 " & Format(-30, "0") & "))"
            ul = ul & " ""3.5"" ""0"" ""ГОСТ 34028-2016""" & uk
        End If

        ul = ul & """_text"""
        ul = ul & " (list (+ x1 " & Format(-x + 5, "0") & ") (+ y1 " & Format(-14, "0") & "))"
        ul = ul & " ""3.5"" ""0"" ""Марка""" & uk
        ul = ul & """_text"""
        ul = ul & " (list (+ x1 " & Format(-x + 5, "0") & ") (+ y1 " & Format(-22, "0") & "))"
        ul = ul & " ""3.5"" ""0"" ""фундамента""" & uk
        ul = ul & """_text"""
        ul = ul & " (list (+ x1 " & Format(-x + 5, "0") & ") (+ y1 " & Format(-46, "0") & "))"
        ul = ul & " ""3.5"" ""0"" """ & Combo1.Text & """" & uk
        ul = ul & """_text"""
        ul = ul & " (list (+ x1 " & Format(-13, "0") & ") (+ y1 " & Format(-22, "0") & "))"
        ul = ul & " ""3.5"" ""0"" ""Всего""" & uk
        vsego = 0

        ' tpos2 starts 1 unit inside the first data column and advances 15 per printed column,
        ' first through the A240 group and then through the class group.
        tpos2 = -x + 40 + 1
        For j1 = 15 To 18
            If _valuesQvrs(j1) > 0 Then
                If j1 = 15 Then tl_ = "%%c6"
                If j1 = 16 Then tl_ = "%%c8"
                If j1 = 17 Then tl_ = "%%c10"
                If j1 = 18 Then tl_ = "%%c12"
                ul = ul & """_text"""
                ul = ul & " (list (+ x1 " & Format(tpos2, "0") & ") (+ y1 " & Format(-38, "0") & "))"
                ul = ul & " ""3.5"" ""0"" """ & tl_ & """" & uk
                ul = ul & """_text"""
                ul = ul & " (list (+ x1 " & Format(tpos2, "0") & ") (+ y1 " & Format(-46, "0") & "))"
                ul = ul & " ""3.5"" ""0"" """ & Format(_valuesQvrs(j1), "0.0") & """" & uk
                tpos2 = tpos2 + 15
                vsego = vsego + _valuesQvrs(j1)
            End If

        Next j1

        ' At this point vsego only holds A240 mass, so this is the A240 subtotal.
        If vsego > 0 Then
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(tpos2, "0") & ") (+ y1 " & Format(-38, "0") & "))"
            ul = ul & " ""3.5"" ""0"" ""Итого""" & uk
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(tpos2, "0") & ") (+ y1 " & Format(-46, "0") & "))"
            ul = ul & " ""3.5"" ""0"" """ & Format(vsego, "0.0") & """" & uk
            tpos2 = tpos2 + 15
        End If

        ' y1 is reused as the subtotal of the class diameters, while vsego keeps adding toward the
        ' grand total.
        y1 = 0
        For j1 = 1 To 14
            If _valuesQvrs(j1) > 0 Then
                If j1 = 1 Then tl_ = "%%c6"
                If j1 = 2 Then tl_ = "%%c8"
                If j1 = 3 Then tl_ = "%%c10"
                If j1 = 4 Then tl_ = "%%c12"
                If j1 = 5 Then tl_ = "%%c14"
                If j1 = 6 Then tl_ = "%%c16"
                If j1 = 7 Then tl_ = "%%c18"
                If j1 = 8 Then tl_ = "%%c20"
                If j1 = 9 Then tl_ = "%%c22"
                If j1 = 10 Then tl_ = "%%c25"
                If j1 = 11 Then tl_ = "%%c28"
                If j1 = 12 Then tl_ = "%%c32"
                If j1 = 13 Then tl_ = "%%c36"
                If j1 = 14 Then tl_ = "%%c40"

                ul = ul & """_text"""
                ul = ul & " (list (+ x1 " & Format(tpos2, "0") & ") (+ y1 " & Format(-38, "0") & "))"
                ul = ul & " ""3.5"" ""0"" """ & tl_ & """" & uk
                ul = ul & """_text"""
                ul = ul & " (list (+ x1 " & Format(tpos2, "0") & ") (+ y1 " & Format(-46, "0") & "))"
                ul = ul & " ""3.5"" ""0"" """ & Format(_valuesQvrs(j1), "0.0") & """" & uk
                tpos2 = tpos2 + 15
                vsego = vsego + _valuesQvrs(j1)
                y1 = y1 + _valuesQvrs(j1)
            End If
        Next j1
        If y1 > 0 Then
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(tpos2, "0") & ") (+ y1 " & Format(-38, "0") & "))"
            ul = ul & " ""3.5"" ""0"" ""Итого""" & uk
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(tpos2, "0") & ") (+ y1 " & Format(-46, "0") & "))"
            ul = ul & " ""3.5"" ""0"" """ & Format(y1, "0.0") & """" & uk
            tpos2 = tpos2 + 15
        End If
        ' The grand total goes in the last column under "Всего". It is printed only on the value
        ' row, since the column heading sits higher up.
        If vsego > 0 Then
            ul = ul & """_text"""
            ul = ul & " (list (+ x1 " & Format(tpos2, "0") & ") (+ y1 " & Format(-46, "0") & "))"
            ul = ul & " ""3.5"" ""0"" """ & Format(vsego, "0.0") & """" & uk
            tpos2 = tpos2 + 15
        End If

        Exit Sub

1010:
        ' Error trapping is turned off before the message is shown. The method then ends with ul
        ' holding whatever was appended before the error.
        On Error GoTo 0
        MsgBox("Ошибка вывода марки в автокад!", MsgBoxStyle.Critical, "Ошибка""")
    End Sub
End Class
