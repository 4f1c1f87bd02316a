' Computes a height-weighted average unit weight for the soil layers down to the depth shown in
' Label3, and hands the result back to the calling form. One of two grids is used at a time:
' LayerGrid1 pairs with raschet and LayerGrid2 pairs with raschet1. Double-clicking a cell edits
' it and then reruns the matching calculation. Each calculation checks that the layer heights add
' up to the depth and that the level in Label5 falls on a layer boundary, then fills the shared
' field f and enables Command1, which copies f into a box on Fund or skvaj. The form is hidden
' rather than closed, and binz stops activation from recalculating until FormClosing clears it.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class vzv
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Result of the last calculation: the sum of each layer's height times its unit weight,
	''' divided by the depth in Label3. Command1 can only send it while that button is enabled,
	''' which happens after a successful run.
	''' </summary>
	Dim f As Single
	''' <summary>
	''' Set after the first activation so that switching back to the form keeps the user's edits;
	''' FormClosing clears it so the next showing recalculates.
	''' </summary>
	Dim binz As Boolean = False

	''' <summary>
	''' Copies f, formatted with one to three decimals, into the target box for whichever grid is
	''' visible.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		If LayerGrid1.Visible = True Then
			' The exact header text decides which Fund box gets the result; any change to the
			' header sends it to ThirdTextBox instead.
			If LayerGrid1.FormatString = "№     |  Высота слоя h, м  | Удельный вес частиц грунта Ys,т/м3| Коэффициент пористости e | Значение YI', т/м3 | Грунтовые воды" Then
				My.Forms.Fund._Text6_2.Text = VB6.Format(f, "0.0##")
			Else
				My.Forms.Fund.ThirdTextBox.Text = VB6.Format(f, "0.0##")
			End If
		End If
		' Results from LayerGrid2 go to Text8 on skvaj.
		If LayerGrid2.Visible = True Then My.Forms.skvaj.Text8.Text = VB6.Format(f, "0.0##")
	End Sub

	Private Sub vzv_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		' Runs the calculation only once per showing, so the current grid contents produce a fresh
		' result and colouring when the form appears.
		If binz Then Exit Sub
		If LayerGrid1.Visible = True Then raschet()
		If LayerGrid2.Visible = True Then raschet1()
		binz = True
	End Sub

	''' <summary>
	''' Edits the clicked cell of LayerGrid1 through an input box and reruns raschet. The grid keeps
	''' one empty trailing row, so data rows run from 1 to Rows - 2, and entering a value in the
	''' last row appends a new empty one.
	''' </summary>
	Private Sub MS1_dblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LayerGrid1.DblClick
		Dim i, j, w As Short
		Dim str1, a As String

		If LayerGrid1.Col = 0 Then
			MsgBox("Слои уже пронумерованы. ", MsgBoxStyle.Information, "Грунтовые слои")
			Exit Sub
		End If

		' While the grid holds only the header and one row, only heights can be entered.
		If LayerGrid1.Rows < 3 And LayerGrid1.Col <> 1 Then
			MsgBox("Задайте как минимум 2 грунтовых слоя !", MsgBoxStyle.Information, "Грунтовые слои")
			Exit Sub
		End If

		' A red Label4 means raschet found a height or level mismatch, so only heights stay
		' editable until that is resolved.
		If System.Drawing.ColorTranslator.ToOle(Label4.BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Red) And LayerGrid1.Col <> 1 Then
			MsgBox("Задайте правильно высоты грунтовых слоев !", MsgBoxStyle.Information, "Грунтовые слои")
			Exit Sub
		End If

		' Column 4 cells of submerged layers carry the colour 16777152 that raschet gives them,
		' and their value is computed there.
		If System.Drawing.ColorTranslator.ToOle(LayerGrid1.CellBackColor) = 16777152 And LayerGrid1.Col = 4 Then
			MsgBox("Для слоя грунта ниже УГВ вычисляется программой !", MsgBoxStyle.Information, "Грунтовые слои")
			Exit Sub
		End If

		If LayerGrid1.Text = "Не требуется" Then
			MsgBox("Значение не требуется !", MsgBoxStyle.Information, "Грунтовые слои")
			Exit Sub
		End If

		If LayerGrid1.Col = 1 Then a = InputBox("Задайте высоту грунтового слоя,м (нулевое значение - удалить слой) :", "Грунтовые слои")

		If LayerGrid1.Col = 2 Then a = InputBox("Задайте значение:", "Грунтовые слои")

		If LayerGrid1.Col = 3 Then a = InputBox("Задайте значение:", "Грунтовые слои")

		If LayerGrid1.Col = 4 Then a = InputBox("Задайте значение:", "Грунтовые слои")

		If LayerGrid1.Col = 5 Then
			MsgBox("Заполняется автоматически", MsgBoxStyle.Information, "Грунтовые слои")
			Exit Sub
		End If

		LayerGrid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(12648447)

		' An empty answer, which includes pressing Cancel, leaves the cell unchanged and only
		' recalculates.
		If a = "" Then
			raschet()
			Exit Sub
		End If

		str1 = a
		' Val reads only a dot as the decimal separator, so the first comma the user typed is
		' turned into a dot before parsing.
		w = InStr(1, str1, ",", CompareMethod.Text) ' меняем "," на "." в исходном слове
		If w > 0 Then
			str1 = Microsoft.VisualBasic.Left(str1, w - 1) & "." & Microsoft.VisualBasic.Right(str1, Len(str1) - w)
			a = str1
		End If

		' Val stops at the first character it cannot read, so "1.5m" becomes 1.5 and text with no
		' leading number becomes 0.0. Format then fixes one to three decimals.
		a = VB6.Format(Val(a), "0.0##")

		str1 = a
		' VB6.Format uses the current culture's decimal separator, so the comma replacement is
		' repeated to keep the stored text readable by Val.
		w = InStr(1, str1, ",", CompareMethod.Text) ' меняем "," на "." в исходном слове
		If w > 0 Then
			str1 = Microsoft.VisualBasic.Left(str1, w - 1) & "." & Microsoft.VisualBasic.Right(str1, Len(str1) - w)
			a = str1
		End If

		' A zero porosity coefficient is refused without being stored, and the cell keeps its old
		' text.
		If Val(a) = 0 And LayerGrid1.Col = 3 Then
			MsgBox("Некорректное значение !", MsgBoxStyle.Information, "Коэффициент пористости")
			raschet()
			Exit Sub
		End If

		' Under Option Strict Off, the string "0" is compared as a number. With only the header
		' and one row, a zero height clears that row instead of deleting it.
		If Val(a) = "0" And LayerGrid1.Rows = 2 And LayerGrid1.Col = 1 Then
			LayerGrid1.Row = 1
			For j = 0 To 5
				LayerGrid1.Col = j
				LayerGrid1.Text = ""
			Next j
			raschet()
			Exit Sub
		End If

		' A zero height deletes the layer: each row below is copied one row up and renumbered in
		' column 0 with Str, which adds a leading space. After the loop, the current row is the
		' new trailing row, so its number is cleared before the last row is dropped.
		If Val(a) = "0" And LayerGrid1.Col = 1 Then
			w = LayerGrid1.Row + 1
			For i = w To LayerGrid1.Rows - 1
				For j = 0 To 5
					LayerGrid1.Col = j
					LayerGrid1.Row = i
					a = LayerGrid1.Text
					LayerGrid1.Row = i - 1
					If j = 0 Then
						LayerGrid1.Text = Str(LayerGrid1.Row)
					Else
						LayerGrid1.Text = a
					End If
				Next j
			Next i

			LayerGrid1.Col = 0
			LayerGrid1.Text = ""
			LayerGrid1.Rows = LayerGrid1.Rows - 1
			raschet()
			Exit Sub
		End If

		' Negative values are not stored, but the row append and the recalculation below still
		' run.
		If Val(a) >= 0 Then
			LayerGrid1.Text = a
			LayerGrid1.Col = 0
			LayerGrid1.Text = CStr(LayerGrid1.Row)
		End If

		' Filling the trailing row adds a new empty one, keeping the invariant that the last row
		' is blank.
		If LayerGrid1.Row = (LayerGrid1.Rows - 1) Then LayerGrid1.Rows = LayerGrid1.Rows + 1

		raschet()

	End Sub

	''' <summary>
	''' Validates LayerGrid1 and computes f as a height-weighted mean. Dry layers use the unit
	''' weight typed in column 4, and submerged layers use (Ys - 1) / (1 + e) from columns 2 and 3.
	''' Any error ends the run with a message in Label4 and leaves Command1 disabled.
	''' </summary>
	Private Sub raschet()
		Dim jf1, f1 As Double
		Dim gg As Single
		Dim i, w, j As Short
		Dim h As Double
		Dim a As String
		Dim nf As Short

		Command1.Enabled = False
		Command1.Visible = True
		If LayerGrid1.Rows < 3 Then
			Label4.BackColor = System.Drawing.Color.Red
			Label4.Text = "  Задайте как минимум 2 грунтовых слоя !"
			LayerGrid1.Col = 1
			LayerGrid1.Row = 1
			LayerGrid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(8421631)
			LayerGrid1.Text = " ? "
			Exit Sub
		End If

		' Sums heights until they match Label3 to within 1 mm, with values scaled by 1000; a loop
		' ending without a match leaves j at Rows - 1. Example: heights 1.0 and 2.0 with depth 3.0
		' match at j = 2 in a 4-row grid, so the check passes.
		h = 0
		LayerGrid1.Col = 1
		For j = 1 To LayerGrid1.Rows - 2
			LayerGrid1.Row = j
			h = h + Val(LayerGrid1.Text)
			If Int(h * 1000) = Math.Abs(Int(1000 * Val(Label3.Text))) Or Math.Abs(h * 1000 - Math.Abs(1000 * Val(Label3.Text))) < 1 Then Exit For
		Next j

		If j = LayerGrid1.Rows - 1 Then
			Label4.BackColor = System.Drawing.Color.Red
			Label4.Text = " Общая высота слоев не равна заглублению !"
			Exit Sub
		End If

		' The level check applies only when Label5 is positive, Check4 on Fund is ticked and
		' Frame6 is shown. Counting down from the depth, the height remaining after some layer
		' must equal Label5 to within 1 mm, unless Label5 is not below the depth.
		If Val(Label5.Text) > 0 And My.Forms.Fund.Check4.CheckState <> CheckState.Unchecked And My.Forms.Fund.Frame6.Visible = True Then
			LayerGrid1.Col = 1
			LayerGrid1.Row = 1
			h = Val(Label3.Text)
			For j = 1 To LayerGrid1.Rows - 2
				LayerGrid1.Row = j
				h = h - Val(LayerGrid1.Text)
				If Int(h * 1000) = Math.Abs(Int(1000 * Val(Label5.Text))) Or Math.Abs(h * 1000 - Math.Abs(1000 * Val(Label5.Text))) < 1 Then Exit For
			Next j
			If j = LayerGrid1.Rows - 1 And Math.Abs(Val(Label5.Text)) < Val(Label3.Text) Then
				Label4.BackColor = System.Drawing.Color.Red
				Label4.Text = " Уровень УГВ не совпадает с границей слоев !"
				Exit Sub
			End If
		End If

		' Resets all data cells to the default colour so that layers no longer below the level
		' lose their submerged colour.
		For j = 1 To LayerGrid1.Rows - 2
			For i = 1 To 5
				LayerGrid1.Col = i
				LayerGrid1.Row = j
				LayerGrid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(12648447)
			Next i
		Next j

		' nf records whether any required input is missing.
		nf = 0
		f = 0

		LayerGrid1.Col = 1
		LayerGrid1.Row = 1
		h = Val(Label3.Text)
		For j = 1 To LayerGrid1.Rows - 2

			LayerGrid1.Col = 1
			LayerGrid1.Row = j
			h = h - Val(LayerGrid1.Text)

			' h is now the height left below this layer's bottom. A layer is treated as dry when
			' its bottom lies above the Label5 level (within 5 mm), or when the level check is
			' off. Example: with depth 3, layers of 1 and 2, and level 2, layer 1 gives h = 2 and
			' is dry, while layer 2 gives h = 0 and is submerged.
			If h + 0.005 > Val(Label5.Text) Or Val(Label5.Text) <= 0 Or My.Forms.Fund.Check4.CheckState = CheckState.Unchecked Or My.Forms.Fund.Frame6.Visible = False Then

				' A layer that was below water holds its submerged weight in column 4, so its YI is asked for again.
				LayerGrid1.Col = 5
				If LayerGrid1.Text = "Есть" Then LayerGrid1.Col = 4 : LayerGrid1.Text = ""
				For i = 1 To 5
					LayerGrid1.Col = i
					LayerGrid1.Row = j
					LayerGrid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(12648447)
					If i = 1 Then gg = Val(LayerGrid1.Text)
					' Columns 2 and 3 are overwritten for dry layers, so values entered there are
					' lost once a layer counts as dry.
					If i = 2 Or i = 3 Then LayerGrid1.Text = "Не требуется"
					If i = 4 And Val(LayerGrid1.Text) = 0 Then
						LayerGrid1.Text = " ?"
						nf = 1
					End If
					If i = 4 And Val(LayerGrid1.Text) <> 0 Then f = f + Val(LayerGrid1.Text) * gg

				Next i
				' The inner loop leaves Col at 5, so this marks the layer as dry in column 5.
				LayerGrid1.Text = "Нет"
			Else
				For i = 1 To 5
					LayerGrid1.Col = i
					LayerGrid1.Row = j
					LayerGrid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(16777152)
					If i = 1 Then gg = Val(LayerGrid1.Text)
					If i = 2 Then f1 = Val(LayerGrid1.Text)
					If i = 3 Then jf1 = Val(LayerGrid1.Text)
					If i = 2 And Val(LayerGrid1.Text) = 0 Then
						LayerGrid1.Text = " ?"
						nf = 1
					End If
					If i = 3 And Val(LayerGrid1.Text) = 0 Then
						LayerGrid1.Text = " ?"
						nf = 1
					End If
					If i = 4 Then
						' Submerged unit weight is (Ys - 1) / (1 + e); with Ys 2.7 and e 0.7 this
						' gives 1.0. The full-precision value, not the rounded cell text, is added
						' to f.
						LayerGrid1.Text = VB6.Format(((f1 - 1) / (1 + jf1)), "0.0##")

						a = LayerGrid1.Text
						w = InStr(1, a, ",", CompareMethod.Text) ' меняем "," на "." в исходном слове
						If w > 0 Then
							a = Microsoft.VisualBasic.Left(a, w - 1) & "." & Microsoft.VisualBasic.Right(a, Len(a) - w)
							LayerGrid1.Text = a
						End If

						f = f + (((f1 - 1) / (1 + jf1)) * gg)
					End If
				Next i
				' Col is 5 here, which marks the layer as submerged; this marker makes the dry
				' branch clear column 4 if the layer later becomes dry.
				LayerGrid1.Text = "Есть"
			End If

		Next j

		' Any missing value stops the run here, so f holds only a partial sum and Command1 stays
		' disabled.
		If nf = 1 Then
			Label4.BackColor = System.Drawing.ColorTranslator.FromOle(12632319)
			Label4.Text = " Задайте все исходные данные !"
			Exit Sub
		End If

		' Continuing the example, a dry 1 m layer with YI 1.8 plus the submerged 2 m layer gives
		' (1.8 + 2.0) / 3 = 1.267.
		f = f / Val(Label3.Text)
		Label4.BackColor = System.Drawing.ColorTranslator.FromOle(12648384)
		Label4.Text = "  Y' = " & VB6.Format(f, "0.0##")

		Command1.Enabled = True
	End Sub

	''' <summary>
	''' Applies the same editing rules as MS1_dblClick to LayerGrid2, followed by raschet1.
	''' </summary>
	Private Sub MS2_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LayerGrid2.DblClick
		Dim i, j, w As Short
		Dim str1, a As String

		If LayerGrid2.Col = 0 Then
			MsgBox("Слои уже пронумерованы. ", MsgBoxStyle.Information, "Грунтовые слои")
			Exit Sub
		End If

		If LayerGrid2.Rows < 3 And LayerGrid2.Col <> 1 Then
			MsgBox("Задайте как минимум 2 грунтовых слоя !", MsgBoxStyle.Information, "Грунтовые слои")
			Exit Sub
		End If

		If System.Drawing.ColorTranslator.ToOle(Label4.BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Red) And LayerGrid2.Col <> 1 Then
			MsgBox("Задайте правильно высоты грунтовых слоев !", MsgBoxStyle.Information, "Грунтовые слои")
			Exit Sub
		End If

		If System.Drawing.ColorTranslator.ToOle(LayerGrid2.CellBackColor) = 16777152 And LayerGrid2.Col = 4 Then
			MsgBox("Для слоя грунта ниже УГВ вычисляется программой !", MsgBoxStyle.Information, "Грунтовые слои")
			Exit Sub
		End If

		If LayerGrid2.Text = "Не требуется" Then
			MsgBox("Значение не требуется !", MsgBoxStyle.Information, "Грунтовые слои")
			Exit Sub
		End If

		If LayerGrid2.Col = 1 Then a = InputBox("Задайте высоту грунтового слоя,м (нулевое значение - удалить слой) :", "Грунтовые слои")

		If LayerGrid2.Col = 2 Then a = InputBox("Задайте значение:", "Грунтовые слои")

		If LayerGrid2.Col = 3 Then a = InputBox("Задайте значение:", "Грунтовые слои")

		If LayerGrid2.Col = 4 Then a = InputBox("Задайте значение:", "Грунтовые слои")

		If LayerGrid2.Col = 5 Then
			MsgBox("Заполняется автоматически", MsgBoxStyle.Information, "Грунтовые слои")
			Exit Sub
		End If

		LayerGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(12648447)

		If a = "" Then
			raschet1()
			Exit Sub
		End If

		str1 = a
		w = InStr(1, str1, ",", CompareMethod.Text) ' меняем "," на "." в исходном слове
		If w > 0 Then
			str1 = Microsoft.VisualBasic.Left(str1, w - 1) & "." & Microsoft.VisualBasic.Right(str1, Len(str1) - w)
			a = str1
		End If

		a = VB6.Format(Val(a), "0.0##")

		str1 = a
		w = InStr(1, str1, ",", CompareMethod.Text) ' меняем "," на "." в исходном слове
		If w > 0 Then
			str1 = Microsoft.VisualBasic.Left(str1, w - 1) & "." & Microsoft.VisualBasic.Right(str1, Len(str1) - w)
			a = str1
		End If

		If Val(a) = 0 And LayerGrid2.Col = 3 Then
			MsgBox("Некорректное значение !", MsgBoxStyle.Information, "Коэффициент пористости")
			raschet1()
			Exit Sub
		End If

		If Val(a) = "0" And LayerGrid2.Rows = 2 And LayerGrid2.Col = 1 Then
			LayerGrid2.Row = 1
			For j = 0 To 5
				LayerGrid2.Col = j
				LayerGrid2.Text = ""
			Next j
			raschet1()
			Exit Sub
		End If

		If Val(a) = "0" And LayerGrid2.Col = 1 Then
			w = LayerGrid2.Row + 1
			For i = w To LayerGrid2.Rows - 1
				For j = 0 To 5
					LayerGrid2.Col = j
					LayerGrid2.Row = i
					a = LayerGrid2.Text
					LayerGrid2.Row = i - 1
					If j = 0 Then
						LayerGrid2.Text = Str(LayerGrid2.Row)
					Else
						LayerGrid2.Text = a
					End If
				Next j
			Next i

			LayerGrid2.Col = 0
			LayerGrid2.Text = ""
			LayerGrid2.Rows = LayerGrid2.Rows - 1
			raschet1()
			Exit Sub
		End If

		If Val(a) >= 0 Then
			LayerGrid2.Text = a
			LayerGrid2.Col = 0
			LayerGrid2.Text = CStr(LayerGrid2.Row)
		End If

		If LayerGrid2.Row = (LayerGrid2.Rows - 1) Then LayerGrid2.Rows = LayerGrid2.Rows + 1

		raschet1()

	End Sub

	''' <summary>
	''' Runs the same height and level checks as raschet on LayerGrid2, but without the minimum-row
	''' check. Every layer, dry or submerged, adds its column 4 value times its height to f.
	''' Submerged rows still get the submerged colour and the "Есть" marker.
	''' </summary>
	Private Sub raschet1()
		Dim gg As Single
		Dim h As Double
		Dim i, j As Short
		Dim nf As Short
		Dim eo, av As Double

		Command1.Enabled = False
		Command1.Visible = True

		h = 0
		LayerGrid2.Col = 1
		For j = 1 To LayerGrid2.Rows - 2
			LayerGrid2.Row = j
			h = h + Val(LayerGrid2.Text)
			If Int(h * 1000) = Math.Abs(Int(1000 * Val(Label3.Text))) Or Math.Abs(h * 1000 - Math.Abs(1000 * Val(Label3.Text))) < 1 Then Exit For
		Next j

		If j = LayerGrid2.Rows - 1 Then
			Label4.BackColor = System.Drawing.Color.Red
			Label4.Text = " Общая высота слоев не равна заглублению !"
			Exit Sub
		End If

		If Val(Label5.Text) > 0 And My.Forms.Fund.Check4.CheckState <> CheckState.Unchecked And My.Forms.Fund.Frame6.Visible = True Then
			LayerGrid2.Col = 1
			LayerGrid2.Row = 1
			h = Val(Label3.Text)
			For j = 1 To LayerGrid2.Rows - 2
				LayerGrid2.Row = j
				h = h - Val(LayerGrid2.Text)
				If Int(h * 1000) = Math.Abs(Int(1000 * Val(Label5.Text))) Or Math.Abs(h * 1000 - Math.Abs(1000 * Val(Label5.Text))) < 1 Then Exit For
			Next j
			If j = LayerGrid2.Rows - 1 And Math.Abs(Val(Label5.Text)) < Val(Label3.Text) Then
				Label4.BackColor = System.Drawing.Color.Red
				Label4.Text = " Уровень УГВ не совпадает с границей слоев !"
				Exit Sub
			End If
		End If

		For j = 1 To LayerGrid2.Rows - 2
			For i = 1 To 5
				LayerGrid2.Col = i
				LayerGrid2.Row = j
				LayerGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(12648447)
			Next i
		Next j

		nf = 0
		f = 0

		LayerGrid2.Col = 1
		LayerGrid2.Row = 1
		h = Val(Label3.Text)
		For j = 1 To LayerGrid2.Rows - 2

			LayerGrid2.Col = 1
			LayerGrid2.Row = j
			h = h - Val(LayerGrid2.Text)

			If h + 0.005 > Val(Label5.Text) Or Val(Label5.Text) <= 0 Or My.Forms.Fund.Check4.CheckState = CheckState.Unchecked Or My.Forms.Fund.Frame6.Visible = False Then

				For i = 1 To 5
					LayerGrid2.Col = i
					LayerGrid2.Row = j
					LayerGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(12648447)
					If i = 1 Then gg = Val(LayerGrid2.Text)
					If i = 2 Or i = 3 Then LayerGrid2.Text = "Не требуется"
					If i = 4 And Val(LayerGrid2.Text) = 0 Then
						LayerGrid2.Text = " ?"
						nf = 1
					End If
					If i = 4 And Val(LayerGrid2.Text) <> 0 Then f = f + Val(LayerGrid2.Text) * gg

				Next i
				LayerGrid2.Text = "Нет"
			Else
				For i = 1 To 5
					LayerGrid2.Col = i
					LayerGrid2.Row = j
					LayerGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(16777152)
					If i = 1 Then gg = Val(LayerGrid2.Text)
					If i = 2 Then eo = Val(LayerGrid2.Text)
					If i = 3 Then av = Val(LayerGrid2.Text)
					If i = 4 Then
						' Giving column 4 the default colour keeps MS2_DblClick from refusing
						' edits there, because the user supplies this value for submerged layers
						' too.
						LayerGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(12648447)
						If Val(LayerGrid2.Text) = 0 Then
							LayerGrid2.Text = " ?"
							nf = 1
						End If
						f = f + Val(LayerGrid2.Text) * gg
					End If

				Next i
				LayerGrid2.Text = "Есть"
			End If

		Next j

		If nf = 1 Then
			Label4.BackColor = System.Drawing.ColorTranslator.FromOle(12632319)
			Label4.Text = " Задайте все исходные данные !"
			Exit Sub
		End If

		' Divides the weighted sum by the depth to get the mean, shown as Yч.
		f = f / Val(Label3.Text)
		Label4.BackColor = System.Drawing.ColorTranslator.FromOle(12648384)
		Label4.Text = "  Yч = " & VB6.Format(f, "0.0##")

		Command1.Enabled = True
	End Sub

	''' <summary>
	''' Hides the form and cancels the close unless ReportTextBox on Fund reads "exit", so the same
	''' instance and its grid contents are reused. Fund is re-enabled and binz is cleared so the
	''' next activation recalculates.
	''' </summary>
	Private Sub vzv_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Visible = False
		If My.Forms.Fund.ReportTextBox.Text <> "exit" Then e.Cancel = True
		My.Forms.Fund.Enabled = True
		My.Forms.Fund.Activate()
		binz = False
	End Sub
End Class
