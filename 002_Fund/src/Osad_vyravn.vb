' Equalizes settlement between two foundations by resizing the base of the one that settles more.
' On activation the form reads both foundations' sizes from f and their settlements from column 4
' of sh_f.FoundationGrid, and stores in i_tyt which one to resize. Command1 turns the target
' relative difference into a target settlement, writes it to Text11, enables Fund.Timer13 and
' waits until Text8 is filled, then shows the new size and settlement. Closing normally hides the
' form and clears its labels and IsInitializing1, so the next activation reloads everything.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class osad_vyravn
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Which foundation gets resized: 1 for the first (kr1, grid row kr2), 2 for the second (kr3,
	''' row kr4); set in Activated.
	''' </summary>
	Dim i_tyt As Short
	''' <summary>
	''' Gates the comma-to-dot handlers; they do nothing until Load or Activated sets this.
	''' </summary>
	Dim IsInitializing As Boolean = False
	''' <summary>
	''' Set once Activated has filled the form, so later activations, including the one Command1
	''' triggers, do not overwrite results.
	''' </summary>
	Dim IsInitializing1 As Boolean = False
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim i_tt As Short
		Dim i_tm1 As Short
		Dim ZZZ As String
		Dim kr1 As Short
		Dim kr2 As Short
		Dim kr3 As Short
		Dim kr4 As Short
		
		' Normalizes a decimal comma first, because Val("0,004") reads only up to the comma and
		' gives 0.
		Text7_TextChanged(Text7, New System.EventArgs())
		' Rejects a target (Text6) above the actual difference (Text7), and a zero target.
		If Val(Text7.Text) < Val(Text6.Text) Then
			MsgBox("Заданное значение относительной разности осадок превышет фактическую относительную разность осадок!", MsgBoxStyle.Exclamation, "Выранивание осадки")
			Exit Sub
		ElseIf Val(Text6.Text) = 0 Then 
			MsgBox("Не задано значение относительной разности осадок!", MsgBoxStyle.Exclamation, "Выранивание осадки")
			Exit Sub
		End If
		' With os.Check11 checked, every foundation must have a computed base width and kontr_vli
		' must not be 1.
		If os.Check11.CheckState = System.Windows.Forms.CheckState.Checked Then
			For i_tt = 1 To kk
				If f(i_tt, 13) < 0 Then
					MsgBox("На схеме есть фундаменты с невычисленными размерами подошвы!", MsgBoxStyle.Exclamation, "Выранивание осадки")
					Exit Sub
				End If
			Next 
			If kontr_vli = 1 Then
				MsgBox("Перед выравниванием осадок выполните расчет всех фундаментов с учетом влияния.", MsgBoxStyle.Exclamation, "Выранивание осадки")
				Exit Sub
			End If
		End If
		kr1 = Val(Text1.Text)
		kr2 = Val(Text2.Text)
		kr3 = Val(Text3.Text)
		kr4 = Val(Text4.Text)
		' Settlement to remove from the foundation that settles more, e.g. (0.004 - 0.002) * 600 =
		' 1.2; with Text9 = 5.0 the target below becomes 3.8.
		n_os_per = (Val(Text7.Text) - Val(Text6.Text)) * Val(Text5.Text)
		
		If i_tyt = 1 Then
			kr_com = kr1
			n_os_per = Val(Text9.Text) - n_os_per
		Else
			kr_com = kr3
			n_os_per = Val(Text10.Text) - n_os_per
		End If
		' A foundation with f(kr_com, 17) = 1 cannot be resized.
		If f(kr_com, 17) = 1 Then
			MsgBox("У фундамента " & sname(kr_com) & " зафиксированы размеры подошвы (Amin,Bmin). Для подбора размеров подошвы отмените фиксацию сторон.", MsgBoxStyle.Exclamation, "Выранивание осадки")
			Exit Sub
		End If
		' os.Text3 and os.Check4 are saved here and restored after the wait, since Check4 is
		' forced on for the run.
		i_tm13 = 1
		Me.Visible = False
		PlanForm.Visible = False
		Fund.Activate()
		Text8.Text = ""
		ZZZ = os.Text3.Text
		Text11.Text = Format(n_os_per, "0.0##############")
		Check1.CheckState = os.Check4.CheckState
		If os.Check4.CheckState = System.Windows.Forms.CheckState.Checked Then
			i_tm1 = 1
		Else
			i_tm1 = 0
		End If
		os.Check4.CheckState = System.Windows.Forms.CheckState.Checked
		Fund.Timer13.Enabled = True
		' Text8 was just cleared, so this loop ends only when other code writes it while DoEvents
		' lets events run.
		Do Until Text8.Text <> ""
			System.Windows.Forms.Application.DoEvents()
		Loop 
		PlanForm.Visible = True
		Me.Visible = True
		Activate()
		os.Text3.Text = ZZZ
		If i_tm1 = 1 Then
			os.Check4.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			os.Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		i_tm13 = 0
		' i_tm1 is reused here to hold the grid's current row, which is restored at the end.
		i_tm1 = sh_f.FoundationGrid.Row
		sh_f.FoundationGrid.Row = kr2
		sh_f.FoundationGrid.Col = 4
		' A negative A for either foundation, or Text8 = "-1", means no base size was found.
		If f(kr1, 14) < 0 Or f(kr3, 14) < 0 Or Text8.Text = "-1" Then
			MsgBox("Не удалось подобрать размер подошвы для заданного значения относительной разности осадок!", MsgBoxStyle.Exclamation, "Выранивание осадки")
			Exit Sub
		Else
			If i_tyt = 1 Then 
				Label5.Text = "Новый результат:" & Chr(13) & Chr(10)
				' The new A and B also become Amin and Bmin, so the new size is kept as the
				' minimum.
				f(kr1, 2) = f(kr1, 14)
				f(kr1, 1) = f(kr1, 13)
				Label5.Text = Label5.Text & "Amin = " & Format(f(kr1, 14), "0.0##") & " | Bmin = " & Format(f(kr1, 13), "0.0##") & Chr(13) & Chr(10)
				Label5.Text = Label5.Text & "A = " & Format(f(kr1, 14), "0.0##") & " | B = " & Format(f(kr1, 13), "0.0##") & Chr(13) & Chr(10)
				Text9.Text = sh_f.FoundationGrid.Text
				' A settlement cell containing an error word is shown as an error instead of being
				' parsed by Val.
				If InStr(1, sh_f.FoundationGrid.Text, "ошибк") <= 0 Then
					Label5.Text = Label5.Text & "Осадка = " & Format(Val(sh_f.FoundationGrid.Text), "0.0##") & Chr(13) & Chr(10)
					' Recomputed as |Text9 - Text10| / Text5, using the new settlement in Text9
					' and the untouched one in Text10.
					Label5.Text = Label5.Text & "Отн.разн.осадок = " & Format(Math.Abs(Val(Text9.Text) - Val(Text10.Text)) / Val(Text5.Text), "0.0##########") & Chr(13) & Chr(10)
				Else
					Label5.Text = Label5.Text & "Осадка = ОШИБКА !" & Chr(13) & Chr(10)
				End If
			Else
				f(kr3, 2) = f(kr3, 14)
				f(kr3, 1) = f(kr3, 13)
				Label4.Text = "Новый результат:" & Chr(13) & Chr(10)
				Label4.Text = Label4.Text & "Amin = " & Format(f(kr3, 14), "0.0##") & " | Bmin = " & Format(f(kr3, 13), "0.0##") & Chr(13) & Chr(10)
				Label4.Text = Label4.Text & "A = " & Format(f(kr3, 14), "0.0##") & " | B = " & Format(f(kr3, 13), "0.0##") & Chr(13) & Chr(10)
				sh_f.FoundationGrid.Row = kr4
				Text10.Text = sh_f.FoundationGrid.Text
				If InStr(1, LCase(sh_f.FoundationGrid.Text), "ошибка") <= 0 Then
					Label4.Text = Label4.Text & "Осадка = " & Format(Val(sh_f.FoundationGrid.Text), "0.0##") & Chr(13) & Chr(10)
					Label4.Text = Label4.Text & "Отн.разн.осадок = " & Format(Math.Abs(Val(Text9.Text) - Val(Text10.Text)) / Val(Text5.Text), "0.0##########") & Chr(13) & Chr(10)
				Else
					Label4.Text = Label4.Text & "Осадка = ОШИБКА !" & Chr(13) & Chr(10)
				End If
			End If
			sh_f.FoundationGrid.Row = i_tm1
			' Stays disabled until the form is closed; closing clears the labels, and Activated
			' then re-enables the button.
			Command1.Enabled = False
		End If
	End Sub
	
	Private Sub osad_vyravn_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		Dim ZZZ As String
		Dim ye1 As Short
		Dim kr1 As Short
		Dim kr2 As Short
		Dim kr3 As Short
		Dim kr4 As Short
		
		If IsInitializing1 Then Exit Sub
		' Result labels left from a run mean the form is being reactivated, not reopened.
		If Label4.Text <> "" Or Label5.Text <> "" Then Exit Sub
		IsInitializing = True
		Text7_TextChanged(Text7, New System.EventArgs())
		Command1.Enabled = True
		kr1 = Val(Text1.Text)
		kr2 = Val(Text2.Text)
		kr3 = Val(Text3.Text)
		kr4 = Val(Text4.Text)
		Frame2.Text = " [1] - " & sname(kr1)
		Frame3.Text = " [2] - " & sname(kr3)
		Label1.Text = "Amin = " & VB6.Format(f(kr1, 2), "0.0##") & " | Bmin = " & VB6.Format(f(kr1, 1), "0.0##") & Chr(13) & Chr(10)
		Label2.Text = "Amin = " & VB6.Format(f(kr3, 2), "0.0##") & " | Bmin = " & VB6.Format(f(kr3, 1), "0.0##") & Chr(13) & Chr(10)
		Label1.Text = Label1.Text & "A = " & VB6.Format(f(kr1, 14), "0.0##") & " | B = " & VB6.Format(f(kr1, 13), "0.0##") & Chr(13) & Chr(10)
		Label2.Text = Label2.Text & "A = " & VB6.Format(f(kr3, 14), "0.0##") & " | B = " & VB6.Format(f(kr3, 13), "0.0##") & Chr(13) & Chr(10)
		ye1 = sh_f.FoundationGrid.Row
		sh_f.FoundationGrid.Row = kr2
		sh_f.FoundationGrid.Col = 4
		Label1.Text = Label1.Text & "Осадка = " & VB6.Format(Val(sh_f.FoundationGrid.Text), "0.0##") & Chr(13) & Chr(10)
		ZZZ = sh_f.FoundationGrid.Text
		Text9.Text = ZZZ
		sh_f.FoundationGrid.Row = kr4
		Label2.Text = Label2.Text & "Осадка = " & VB6.Format(Val(sh_f.FoundationGrid.Text), "0.0##") & Chr(13) & Chr(10)
		' The foundation with the larger settlement is the one resized; on a tie the second is
		' chosen.
		If Val(ZZZ) > Val(sh_f.FoundationGrid.Text) Then
			i_tyt = 1
		Else
			i_tyt = 2
		End If
		Text10.Text = sh_f.FoundationGrid.Text
		sh_f.FoundationGrid.Row = ye1
		' Both panels show the same actual relative difference from Text7.
		Label1.Text = Label1.Text & "Отн.разн.осадок = " & VB6.Format(Val(Text7.Text), "0.0##########") & Chr(13) & Chr(10)
		Label2.Text = Label2.Text & "Отн.разн.осадок = " & VB6.Format(Val(Text7.Text), "0.0##########") & Chr(13) & Chr(10)
		
		IsInitializing1 = True
		
	End Sub
	
	Private Sub Text11_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text11.TextChanged
		Dim L As Short
		Dim z As String
		
		If Not IsInitializing Then Exit Sub
		z = Text11.Text
		' Only the first comma is replaced here; setting Text raises this handler again, which
		' replaces the next comma.
		L = InStr(1, z, ",", CompareMethod.Text)
		If L > 0 Then
			z = Strings.Left(z, L - 1) & "." & Strings.Right(z, Len(z) - L)
			Text11.Text = z
		End If
	End Sub
	
	Private Sub Text6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.TextChanged
		Dim L As Short
		Dim z As String
		
		If Not IsInitializing Then Exit Sub
		z = Text6.Text
		L = InStr(1, z, ",", CompareMethod.Text)
		If L > 0 Then
			z = Strings.Left(z, L - 1) & "." & Strings.Right(z, Len(z) - L)
			Text6.Text = z
		End If
	End Sub
	
	Private Sub Text7_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.TextChanged
		Dim L As Short
		Dim z As String
		
		If Not IsInitializing Then Exit Sub
		z = Text7.Text
		L = InStr(1, z, ",", CompareMethod.Text)
		If L > 0 Then
			z = Strings.Left(z, L - 1) & "." & Strings.Right(z, Len(z) - L)
			Text7.Text = z
		End If
	End Sub
	
	Private Sub osad_vyravn_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Clearing the labels lets Activated rebuild the form on its next showing.
		Label4.Text = ""
		Label5.Text = ""
		Label1.Text = ""
		Label2.Text = ""
		
		Me.Visible = False
		' Unless Fund.ReportTextBox holds "exit", closing is cancelled, so the form stays loaded
		' but hidden.
		If Fund.ReportTextBox.Text <> "exit" Then ' 15.07.02
			e.Cancel = True
			
			IsInitializing1 = False '06.18.2015
			
			PlanForm.Activate()
		End If
		' PlanForm is re-enabled whether or not the close is cancelled.
		PlanForm.Enabled = True
	End Sub

	Private Sub osad_vyravn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		IsInitializing = True
	End Sub
End Class
