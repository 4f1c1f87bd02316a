' Copies the borehole-layer grid DetailGrid1 to and from the clipboard as tilde-delimited text.
' Image4_Click writes every data row under the tag "Zenmetro^015_table_ige". Image3_Click accepts
' that tag and eight shorter "Zenmetro^0NN_" tags, each with its own per-row field layout. For
' every tag, the field for column 13 is an OLE colour number that becomes the cell background. The
' grid's current Row and Col act as the write cursor, and Zap1 counts the extra fields some
' layouts carry past column 13. After a paste the handler calls ms1_ms6, ms_color and ris and
' resets Text4.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class skvaj
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Second grid that the paste handler hides and re-shows around ms_color when DetailGrid1 is
	''' not the visible one.
	''' </summary>
	Public WithEvents BackupGrid As AxMSFlexGridLib.AxMSFlexGrid

	''' <summary>
	''' Pasting replaces the grid contents from the clipboard; the user must confirm the paste
	''' first.
	''' </summary>
	Private Sub Image3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image3.Click
		
		' Zap is the character just read, Stro builds the current field, Str1 is the unread rest
		' of the text, and Zap1 is the sub-state that counts extra fields while the cursor stays
		' on column 14.
		Dim Zap, Stro, Str1, Zap1 As String
		Dim Klav As Short
		' skv_tip2 holds the column-9 code of the current row and is reset at column 8 so a
		' previous row's code does not carry over; skv_tip_gost14 is the code it was remapped to,
		' shown in the message.
		Dim skv_tip2, skv_tip_gost14 As Short
		On Error GoTo err_
		Dim Stroka As String
		Stroka = My.Computer.Clipboard.GetText()
		On Error GoTo 0
		Str1 = Stroka
		
		' The 015 tag is 22 characters long and the others are 13, so two prefix lengths are
		' tested; any other text, including an empty clipboard, gets the warning and the grid is
		' left untouched.
		If Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^002_" Or Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^005_" Or Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^006_" Or Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^007_" Or Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^011_" Or Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^012_" Or Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^013_" Or Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^014_" Or Microsoft.VisualBasic.Left(Stroka, 22) = "Zenmetro^015_table_ige" Then 
			Klav = MsgBox("Вставить таблицу из буфера обмена ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Вставка таблицы")
			If Klav = MsgBoxResult.No Then Exit Sub 
		Else 
			MsgBox("Буфер обмена не содержит таблицу.", MsgBoxStyle.Exclamation, "Вставка таблицы")
			Exit Sub
		End If 
		' Strips the tag, for example "Zenmetro^002_a~b~" becomes "a~b~", so the loop sees only
		' fields.
		Str1 = Microsoft.VisualBasic.Right(Str1, VB.Len(Str1) - IIf(Microsoft.VisualBasic.Left(Stroka, 22) = "Zenmetro^015_table_ige", 22, 13))
		Stro = ""
		' Cuts the grid back to one data row and puts the cursor at row 1, column 0. Each
		' completed record adds a row, so one spare row is left at the end and removed after the
		' loop.
		DetailGrid1.Rows = 2
		DetailGrid1.Col = 0
		DetailGrid1.Row = 1
		b_contr_skvaj = True
		' Reads one character at a time: non-tilde characters are appended to Stro, and a tilde
		' completes a field that the tag's block below then places. Text after the last tilde is
		' never placed.
		Do Until Str1 = ""
			Zap = Microsoft.VisualBasic.Left(Str1, 1)
			Str1 = Microsoft.VisualBasic.Right(Str1, VB.Len(Str1) - 1)
			If Zap = "~" Then 
			Else
				Stro = Stro & Zap
				Continue Do
			End If
			
			' Layout 002 uses 14 fields per row: text for columns 0-12, then the colour for column
			' 13; column 14 is cleared before wrapping.
			If Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^002_" Then 
                If DetailGrid1.Col < 13 Then DetailGrid1.Text = Stro Else DetailGrid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(Val(Stro))
                If DetailGrid1.Col < 13 Then
                    DetailGrid1.Col = DetailGrid1.Col + 1 : Stro = "" : Continue Do
                ElseIf DetailGrid1.Col = 13 Then
                    DetailGrid1.Col = 14 : DetailGrid1.Text = "" : DetailGrid1.Col = 0 : DetailGrid1.Rows = DetailGrid1.Rows + 1 : DetailGrid1.Row = DetailGrid1.Row + 1 : Stro = "" : Continue Do
                End If
            End If
			
            ' Layout 005 uses 15 fields per row. The field read at column 13 with Zap1 "1" is
            ' discarded and ends the row.
            If Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^005_" Then
                If DetailGrid1.Col < 13 Then DetailGrid1.Text = Stro
                If DetailGrid1.Col = 13 And Zap1 = "" Then DetailGrid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(Val(Stro))
                If DetailGrid1.Col < 13 Then
                    DetailGrid1.Col = DetailGrid1.Col + 1 : Stro = "" : Continue Do
                ElseIf DetailGrid1.Col = 13 And Zap1 = "" Then
                    Stro = "" : Zap1 = "1" : Continue Do
                ElseIf DetailGrid1.Col = 13 Then
                    DetailGrid1.Col = 14 : DetailGrid1.Text = "" : Zap1 = "" : DetailGrid1.Col = 0 : DetailGrid1.Rows = DetailGrid1.Rows + 1 : DetailGrid1.Row = DetailGrid1.Row + 1 : Stro = "" : Continue Do
                End If
            End If

            ' Layout 006 uses 15 fields per row: text for columns 0-12 and 14, with the colour for
            ' column 13.
            If Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^006_" Then 
                If DetailGrid1.Col < 13 Or DetailGrid1.Col = 14 Then DetailGrid1.Text = Stro Else DetailGrid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(Val(Stro))
                If DetailGrid1.Col < 14 Then
                    DetailGrid1.Col = DetailGrid1.Col + 1 : Stro = "" : Continue Do
                ElseIf DetailGrid1.Col = 14 Then 
                    DetailGrid1.Col = 0 : DetailGrid1.Rows = DetailGrid1.Rows + 1 : DetailGrid1.Row = DetailGrid1.Row + 1 : Stro = "" : Continue Do
                End If
			End If

			If Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^007_" Then
                If DetailGrid1.Col = 14 And Zap1 = "1" Then
                    ' Applies only when column 9 held a code of 10 or more. A value up to 0.25
                    ' gives 5 and one above 0.5 gives 7. For example, code 12 with value 0.7
                    ' becomes 7 and the message reports 12 to 7. Col is set back to 14 so the
                    ' state branches still match.
                    If Val(Stro) <= 0.25 And skv_tip2 >= 10 Then
                        DetailGrid1.Col = 9 : DetailGrid1.Text = 5 : DetailGrid1.Col = 14 : skv_tip_gost14 = 5
                    End If
                    If Val(Stro) > 0.25 And Val(DetailGrid1.Text) <= 0.5 And skv_tip2 >= 10 Then
                        DetailGrid1.Col = 9 : DetailGrid1.Text = 6 : DetailGrid1.Col = 14 : skv_tip_gost14 = 6
                    End If
                    If Val(Stro) > 0.5 And skv_tip2 >= 10 Then
                        DetailGrid1.Col = 9 : DetailGrid1.Text = 7 : DetailGrid1.Col = 14 : skv_tip_gost14 = 7
                    End If
                    If skv_tip2 = 10 Then
                        MsgBox("Грунт типа 10 отнесен к грунту типа " & Str(skv_tip_gost14) & ".", MsgBoxStyle.Information, "Импорт данных")
                    End If
                    If skv_tip2 = 11 Then
                        MsgBox("Грунт типа 11 отнесен к грунту типа " & Str(skv_tip_gost14) & ".", MsgBoxStyle.Information, "Импорт данных")
                    End If
                    If skv_tip2 = 12 Then
                        MsgBox("Грунт типа 12 отнесен к грунту типа " & Str(skv_tip_gost14) & ".", MsgBoxStyle.Information, "Импорт данных")
                    End If
                    If skv_tip2 = 13 Then
                        MsgBox("Грунт типа 13 отнесен к грунту типа " & Str(skv_tip_gost14) & ".", MsgBoxStyle.Information, "Импорт данных")
                    End If
                    If skv_tip2 = 14 Then
                        MsgBox("Грунт типа 14 отнесен к грунту типа " & Str(skv_tip_gost14) & ".", MsgBoxStyle.Information, "Импорт данных")
                    End If
                    Stro = "" : Zap1 = "2" : Continue Do
                ElseIf DetailGrid1.Col = 14 And Zap1 = "2" Then
                    DetailGrid1.Text = Stro : Stro = "" : Zap1 = "3" : Continue Do
                ElseIf DetailGrid1.Col = 14 And Zap1 = "3" Then 
                    Stro = "" : Zap1 = "4" : Continue Do
                ElseIf DetailGrid1.Col = 14 And Zap1 = "4" Then
                    Stro = "" : Zap1 = "5" : Continue Do
                ElseIf DetailGrid1.Col = 14 And Zap1 = "5" Then
                    Stro = "" : Zap1 = "6" : Continue Do
                ElseIf DetailGrid1.Col = 14 And Zap1 = "6" Then
                    Stro = "" : Zap1 = "" : Continue Do
                ElseIf DetailGrid1.Col < 13 Then
                    DetailGrid1.Text = Stro
                    ' Code 9 is replaced by 1 as soon as it is written, with its own message, so
                    ' it never enters the remapping above.
                    If DetailGrid1.Col = 9 And Val(DetailGrid1.Text) = 9 Then DetailGrid1.Text = 1 : MsgBox("Грунт типа 9 отнесен к грунту типа 1.", MsgBoxStyle.Information, "Экспорт данных")
                    If DetailGrid1.Col = 8 Then skv_tip2 = 0
                    If DetailGrid1.Col = 9 And Val(DetailGrid1.Text) = 10 Then skv_tip2 = 10
                    If DetailGrid1.Col = 9 And Val(DetailGrid1.Text) = 11 Then skv_tip2 = 11
                    If DetailGrid1.Col = 9 And Val(DetailGrid1.Text) = 12 Then skv_tip2 = 12
                    If DetailGrid1.Col = 9 And Val(DetailGrid1.Text) = 13 Then skv_tip2 = 13
                    If DetailGrid1.Col = 9 And Val(DetailGrid1.Text) = 14 Then skv_tip2 = 14
                End If
				' The colour is applied only on the first pass through column 13, while Zap1 is
				' still empty.
				If DetailGrid1.Col = 13 And Zap1 = "" Then DetailGrid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(Val(Stro))
				If DetailGrid1.Col < 13 Then
                    DetailGrid1.Col = DetailGrid1.Col + 1 : Stro = "" : Continue Do
                ElseIf DetailGrid1.Col = 13 And Zap1 = "" Then
                    ' Moving to column 14 with Zap1 "1" hands the following fields to the counter
                    ' branches above.
                    DetailGrid1.Col = DetailGrid1.Col + 1 : Stro = "" : Zap1 = "1" : Continue Do
                ElseIf DetailGrid1.Col = 14 Then
                    Zap1 = "" : DetailGrid1.Col = 0 : DetailGrid1.Rows = DetailGrid1.Rows + 1 : DetailGrid1.Row = DetailGrid1.Row + 1 : Stro = "" : Continue Do
                End If
			End If
			
			' The 011, 012 and 014 layouts share this block and differ only in how far Zap1 runs:
			' 011 uses 23 fields per row and 012 uses 24. 014 uses 26, and its last three fields
			' fill columns 16-18.
			If Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^011_" Or Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^012_" Or Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^014_" Then 
                If DetailGrid1.Col = 14 And Zap1 = "1" Then
                    If Val(Stro) <= 0.25 And skv_tip2 >= 10 Then
                        DetailGrid1.Col = 9 : DetailGrid1.Text = 5 : DetailGrid1.Col = 14 : skv_tip_gost14 = 5
                    End If
                    If Val(Stro) > 0.25 And Val(DetailGrid1.Text) <= 0.5 And skv_tip2 >= 10 Then
                        DetailGrid1.Col = 9 : DetailGrid1.Text = 6 : DetailGrid1.Col = 14 : skv_tip_gost14 = 6
                    End If
                    If Val(Stro) > 0.5 And skv_tip2 >= 10 Then
                        DetailGrid1.Col = 9 : DetailGrid1.Text = 7 : DetailGrid1.Col = 14 : skv_tip_gost14 = 7
                    End If
                    ' Code 15 also passes the 10-or-more test above, so column 9 is first remapped
                    ' and then emptied, and no message is shown for it.
                    If skv_tip2 = 15 Then DetailGrid1.Col = 9 : DetailGrid1.Text = "" : DetailGrid1.Col = 14
                    ' The numeric field is also kept in column 19.
                    DetailGrid1.Col = 19 : DetailGrid1.Text = Stro : DetailGrid1.Col = 14
                    If skv_tip2 = 10 Then
                        MsgBox("Грунт типа 10 отнесен к грунту типа " & Str(skv_tip_gost14) & ".", MsgBoxStyle.Information, "Импорт данных")
                    End If
                    If skv_tip2 = 11 Then
                        MsgBox("Грунт типа 11 отнесен к грунту типа " & Str(skv_tip_gost14) & ".", MsgBoxStyle.Information, "Импорт данных")
                    End If
                    If skv_tip2 = 12 Then
                        MsgBox("Грунт типа 12 отнесен к грунту типа " & Str(skv_tip_gost14) & ".", MsgBoxStyle.Information, "Импорт данных")
                    End If
                    If skv_tip2 = 13 Then
                        MsgBox("Грунт типа 13 отнесен к грунту типа " & Str(skv_tip_gost14) & ".", MsgBoxStyle.Information, "Импорт данных")
                    End If
                    If skv_tip2 = 14 Then
                        MsgBox("Грунт типа 14 отнесен к грунту типа " & Str(skv_tip_gost14) & ".", MsgBoxStyle.Information, "Импорт данных")
                    End If
                    Stro = "" : Zap1 = "2" : Continue Do
                ElseIf DetailGrid1.Col = 14 And Zap1 = "2" Then
                    DetailGrid1.Text = Stro
                    ' Splits text that contains "трел", a dash and a bracketed part. For "Aтрел -
                    ' y (z)" the dash is at 7, so column 14 gets Left(…, 5) = "Aтрел". The
                    ' character before the dash is dropped as well, and column 15 gets "z".
                    If InStr(Stro, "трел") > 1 And InStr(Stro, "-") > 1 And InStr(Stro, ")") > InStr(Stro, "(") Then
                        DetailGrid1.Text = Microsoft.VisualBasic.Left(Stro, InStr(Stro, "-") - 2)
                        DetailGrid1.Col = 15 : DetailGrid1.Text = Microsoft.VisualBasic.Mid(Stro, InStr(Stro, "(") + 1, InStr(Stro, ")") - InStr(Stro, "(") - 1) : DetailGrid1.Col = 14
                    End If
                    Stro = "" : Zap1 = "3" : Continue Do
                ElseIf DetailGrid1.Col = 14 And Zap1 = "3" Then
                    Stro = "" : Zap1 = "4" : Continue Do
                ElseIf DetailGrid1.Col = 14 And Zap1 = "4" Then
                    Stro = "" : Zap1 = "5" : Continue Do
                ElseIf DetailGrid1.Col = 14 And Zap1 = "5" Then
                    Stro = "" : Zap1 = "6" : Continue Do
                ElseIf DetailGrid1.Col = 14 And Zap1 = "6" Then
                    Stro = "" : Zap1 = "7" : Continue Do
                ElseIf DetailGrid1.Col = 14 And Zap1 = "7" Then
                    Stro = "" : Zap1 = "8" : Continue Do
                ElseIf DetailGrid1.Col = 14 And Zap1 = "8" And Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^011_" Then
                    Stro = "" : Zap1 = "" : Continue Do
                ElseIf DetailGrid1.Col = 14 And Zap1 = "8" And (Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^012_" Or Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^014_") Then
                    Stro = "" : Zap1 = "9" : Continue Do
                ElseIf DetailGrid1.Col = 14 And Zap1 = "9" And Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^012_" Then
                    Stro = "" : Zap1 = "" : Continue Do
                ElseIf DetailGrid1.Col = 14 And Zap1 = "9" And Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^014_" Then
                    Stro = "" : Zap1 = "10" : Continue Do
                ElseIf DetailGrid1.Col = 14 And Zap1 = "10" And Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^014_" Then
                    ' In 014, the tenth field after column 13 goes to column 16, and the cursor
                    ' moves along columns 17 and 18 for the next two fields.
                    DetailGrid1.Col = 16 : DetailGrid1.Text = Stro : Stro = "" : Zap1 = "11" : Continue Do
                ElseIf DetailGrid1.Col = 16 And Zap1 = "11" And Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^014_" Then
                    DetailGrid1.Col = 17 : DetailGrid1.Text = Stro : Stro = "" : Zap1 = "12" : Continue Do
                ElseIf DetailGrid1.Col = 17 And Zap1 = "12" And Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^014_" Then
                    ' The 014 row ends here; the cursor returns to column 0 on a newly added row.
                    DetailGrid1.Col = 18 : DetailGrid1.Text = Stro : Zap1 = "" : DetailGrid1.Col = 0 : DetailGrid1.Rows = DetailGrid1.Rows + 1 : DetailGrid1.Row = DetailGrid1.Row + 1 : Stro = "" : Continue Do
                ElseIf DetailGrid1.Col < 13 Then
                    DetailGrid1.Text = Stro 
                    If DetailGrid1.Col = 9 And Val(DetailGrid1.Text) = 9 Then DetailGrid1.Text = 1 : MsgBox("Грунт типа 9 отнесен к грунту типа 1.", MsgBoxStyle.Information, "Экспорт данных")
                    If DetailGrid1.Col = 8 Then skv_tip2 = 0
                    If DetailGrid1.Col = 9 And Val(DetailGrid1.Text) = 10 Then skv_tip2 = 10
                    If DetailGrid1.Col = 9 And Val(DetailGrid1.Text) = 11 Then skv_tip2 = 11
                    If DetailGrid1.Col = 9 And Val(DetailGrid1.Text) = 12 Then skv_tip2 = 12
                    If DetailGrid1.Col = 9 And Val(DetailGrid1.Text) = 13 Then skv_tip2 = 13
                    If DetailGrid1.Col = 9 And Val(DetailGrid1.Text) = 14 Then skv_tip2 = 14
                    If DetailGrid1.Col = 9 And Val(DetailGrid1.Text) = 15 Then skv_tip2 = 15
                End If
				' As in 007, the colour is written only while Zap1 is empty.
				If DetailGrid1.Col = 13 And Zap1 = "" Then DetailGrid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(Val(Stro))
				If DetailGrid1.Col < 13 Then
                    DetailGrid1.Col = DetailGrid1.Col + 1 : Stro = "" : Continue Do
                ElseIf DetailGrid1.Col = 13 And Zap1 = "" Then
                    DetailGrid1.Col = DetailGrid1.Col + 1 : Stro = "" : Zap1 = "1" : Continue Do
                ElseIf DetailGrid1.Col = 14 And Not (Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^014_") Then
                    Zap1 = "" : DetailGrid1.Col = 0 : DetailGrid1.Rows = DetailGrid1.Rows + 1 : DetailGrid1.Row = DetailGrid1.Row + 1 : Stro = "" : Continue Do
                ElseIf DetailGrid1.Col = 18 And Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^014_" Then
                    Zap1 = "" : DetailGrid1.Col = 0 : DetailGrid1.Rows = DetailGrid1.Rows + 1 : DetailGrid1.Row = DetailGrid1.Row + 1 : Stro = "" : Continue Do
                End If
			End If
			
            ' Layout 013 uses 19 fields per row: columns 0-18, with column 13 as the colour.
            If Microsoft.VisualBasic.Left(Stroka, 13) = "Zenmetro^013_" Then
                If Not DetailGrid1.Col = 13 Then DetailGrid1.Text = Stro Else DetailGrid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(Val(Stro))
                If DetailGrid1.Col < 18 Then
                    DetailGrid1.Col = DetailGrid1.Col + 1 : Stro = "" : Continue Do
                ElseIf DetailGrid1.Col = 18 Then
                    DetailGrid1.Col = 0 : DetailGrid1.Rows = DetailGrid1.Rows + 1 : DetailGrid1.Row = DetailGrid1.Row + 1 : Stro = "" : Continue Do
                End If
			End If

			' Layout 015 is the one Image4_Click produces, with 20 fields per row for columns
			' 0-19. It needs no Continue Do because the loop ends right after it.
			If Microsoft.VisualBasic.Left(Stroka, 22) = "Zenmetro^015_table_ige" Then
                If Not DetailGrid1.Col = 13 Then DetailGrid1.Text = Stro Else DetailGrid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(Val(Stro))
                If DetailGrid1.Col < 19 Then
                    DetailGrid1.Col = DetailGrid1.Col + 1 : Stro = ""
                ElseIf DetailGrid1.Col = 19 Then
                    DetailGrid1.Col = 0 : DetailGrid1.Rows = DetailGrid1.Rows + 1 : DetailGrid1.Row = DetailGrid1.Row + 1 : Stro = ""
                Else
                    Exit Do
                End If
            Else
                ' For the other tags, reaching this point means no branch placed the field, so
                ' parsing stops and the remaining text is ignored.
                Exit Do
            End If
		Loop 
		
		' Drops the spare row added after the last complete record.
		DetailGrid1.Rows = DetailGrid1.Rows - 1
		ms1_ms6()
		' Whichever grid is showing is hidden while ms_color runs and then shown again.
		If DetailGrid1.Visible = True Then 
			DetailGrid1.Visible = False
			ms_color()
			DetailGrid1.Visible = True
		Else
			BackupGrid.Visible = False
			ms_color()
			BackupGrid.Visible = True
		End If
		Text4.Text = "0"
		ris()
		Exit Sub
		
' Reached only when reading the clipboard fails.
err_: 
		MsgBox("Ошибка работы с буфером обмена.", MsgBoxStyle.Critical, "Буфер")
	End Sub
	''' <summary>
	''' Copies the grid into the 015 format: the tag, then for each row from 1 to Rows-1 all 20
	''' cells of columns 0-19, each followed by "~". For example, Rows = 3 gives 40 fields, and
	''' pasting them back fills the same two rows.
	''' </summary>
	Private Sub Image4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image4.Click
		Dim y As Short
		Dim x As Short
		Dim buf As String
		
		buf = "Zenmetro^015_table_ige"
		For y = 1 To DetailGrid1.Rows - 1
			DetailGrid1.Row = y
			For x = 0 To 19
				DetailGrid1.Col = x
				If x = 13 Then
					' Column 13 is saved as its background colour's OLE number rather than its
					' text. Str puts a space in front of a non-negative number, which Val skips
					' when the text is pasted back.
					buf = buf & Str(System.Drawing.ColorTranslator.ToOle(DetailGrid1.CellBackColor)) & "~"
				Else
					' Cell text is written as it is, so a tilde inside a cell would be read back
					' as a field separator.
					buf = buf & DetailGrid1.Text & "~"
				End If
			Next x
		Next y
		
		' The trap covers the clipboard calls; clearing first means the clipboard holds only the
		' new text.
		On Error GoTo err_
		My.Computer.Clipboard.Clear()
		My.Computer.Clipboard.SetText(buf)
		MsgBox("Таблица скопирована.", MsgBoxStyle.Information, "Таблица")
		On Error GoTo 0
		Exit Sub
		
err_: 
		MsgBox("Ошибка операции с буфером обмена.", MsgBoxStyle.Critical, "Буфер")
	End Sub
End Class
