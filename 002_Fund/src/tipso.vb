' A dialog that sets a calculation code in Fund.Command11.Text and keeps the shared values b_otr
' and b_otr1 matched to two combo boxes. The Op1 buttons give index plus one, RadioButton2 gives
' 10, RadioButton3 gives 11, cb1 gives its index plus 5 and cb2 gives its index plus 12. No
' handler acts until the form has been activated once. Command1 then shows or hides a group of
' Fund's inputs depending on whether the code is 12, returns to Fund, hides this form and sets
' b_otr and b_otr1 again from the final choices.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class tipso
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Starts False and turns True on the first Activated. Until then the handlers return at once,
	''' so checked-state changes made while the form loads leave Fund's code alone. True means the
	''' form is ready.
	''' </summary>
	Private IsInitializing As Boolean = False
	
	
	Private Sub Op1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Op1.CheckedChanged

		If Not IsInitializing Then Return
		Dim Index As Short = Op1.GetIndex(CType(eventSender, System.Windows.Forms.RadioButton))
		If Op1(Index).Checked Then
			' Str(Index) gives text such as " 2". Option Strict Off lets + 1 turn it into a
			' number, so index 2 writes "3".
			Fund.Command11.Text = Str(Index) + 1
			b_otr = 0
			cb1.Visible = False
			cb2.Visible = False
			b_otr1 = -1
		End If
	End Sub
	
	Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged

		If Not IsInitializing Then Return
		If eventSender.Checked Then
			Dim Index As Short = Option1.GetIndex(CType(eventSender, System.Windows.Forms.RadioButton))
			Fund.Command18.Text = Str(Index)
			Dim x As String
			If Len(Fund.Command11.Text) = 2 Then x = VB.Left(Fund.Command11.Text, 1)
			If Len(Fund.Command11.Text) = 3 Then x = VB.Left(Fund.Command11.Text, 2)
			' A warning appears for either of the first two Option1 choices, but only while the
			' form is visible.
			If CBool(Option1(0).Checked) And Me.Visible Then MsgBox("Внимание! Вы выбрали не рекомендуемый метод расчета!", MsgBoxStyle.Exclamation, "Метод расчета")
			If CBool(Option1(1).Checked) And Me.Visible Then MsgBox("Внимание! Вы выбрали не рекомендуемый метод расчета!", MsgBoxStyle.Exclamation, "Метод расчета")
		End If
	End Sub
	
	
	Private Sub tipso_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
		IsInitializing = True
	End Sub
	
	Private Sub tipso_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
	End Sub
	
	Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
		If Not IsInitializing Then Return
		If RadioButton1.Checked Then
			cb1.Visible = True
			cb2.Visible = False
			' If cb1 has no selection, its first item is selected, so b_otr starts at 4.
			If cb1.SelectedIndex = -1 Then b_otr = 4 : cb1.SelectedIndex() = b_otr - 4
			b_otr = cb1.SelectedIndex + 4
			cb1.SelectedIndex = b_otr - 4
			' The code is the cb1 index plus 5, so index 2 gives b_otr 6 and code "7".
			Fund.Command11.Text = Format(cb1.SelectedIndex + 5, "0")
		End If
	End Sub
	
	Private Sub cb1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb1.SelectedIndexChanged
		If Not IsInitializing Then Return
		b_otr = cb1.SelectedIndex + 4
		Fund.Command11.Text = Format(cb1.SelectedIndex + 5, "0")
	End Sub
	
	Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
		If Not IsInitializing Then Return
		If RadioButton2.Checked Then
			Fund.Command11.Text = "10"
			b_otr = 0
			cb1.Visible = False
			cb2.Visible = False
			b_otr1 = -1
		End If
	End Sub
	
	Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
		' A round footing cannot be combined with the RadioButton1 choice. In that case the dialog
		' stays open and nothing else changes.
		If Fund.Command3(2).Text = "Круг" And RadioButton1.Checked Then
			MsgBox("Расчет фундамента с круглой подошвой недоступен для опор электропередач.", MsgBoxStyle.Exclamation, "Форма подошвы")
		Else
			' Code 12 comes from RadioButton4 with cb2 at index 0. It shows Button5 and hides the
			' listed labels and text fields, and any other code reverses this.
			If Val(Fund.Command11.Text) = 12 Then
				Fund.Button5.Visible = True
				Fund._Label3_5.Visible = False
				Fund._Label3_4.Visible = False
				Fund._Label3_6.Visible = False
				Fund._Label3_3.Visible = False
				Fund._Label3_7.Visible = False
				Fund._Text1_5.Visible = False
				Fund._Text1_6.Visible = False
				Fund._Text1_7.Visible = False
				Fund._Text1_8.Visible = False
				Fund._Text1_9.Visible = False
				Fund._Text1_16.Visible = False
				Fund._Text1_13.Visible = False
				Fund._Text1_12.Visible = False
				Fund._Text1_14.Visible = False
				Fund._Text1_15.Visible = False
			Else
				Fund.Button5.Visible = False
				Fund._Label3_5.Visible = True
				Fund._Label3_4.Visible = True
				Fund._Label3_6.Visible = True
				Fund._Label3_3.Visible = True
				Fund._Label3_7.Visible = True
				Fund._Text1_5.Visible = True
				Fund._Text1_6.Visible = True
				Fund._Text1_7.Visible = True
				Fund._Text1_8.Visible = True
				Fund._Text1_9.Visible = True
				Fund._Text1_16.Visible = True
				Fund._Text1_13.Visible = True
				Fund._Text1_12.Visible = True
				Fund._Text1_14.Visible = True
				Fund._Text1_15.Visible = True
			End If
			
			Fund.Enabled = True
			Fund.Visible = True
			Fund.Activate()
			Me.Visible = False
			For z As Short = 0 To 3
				' Each Op1 Checked value is written to Fund.Text5 as "True" or "False".
				Fund.Text5(z).Text = Op1(z).Checked
			Next 
			' b_otr and b_otr1 are recomputed from the final control states, so they match the
			' selection even if some change events were skipped.
			If RadioButton1.Checked = False Then
				b_otr = 0
			Else
				b_otr = cb1.SelectedIndex + 4
			End If
			If RadioButton4.Checked = False Then
				b_otr1 = -1
			Else
				b_otr1 = cb2.SelectedIndex
			End If
		End If
	End Sub
	
	Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
		If Not IsInitializing Then Return
		If RadioButton3.Checked Then
			Fund.Command11.Text = "11"
			b_otr = 0
			cb1.Visible = False
			cb2.Visible = False
			b_otr1 = -1
		End If
	End Sub
	
	Private Sub _Op1_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Op1_2.CheckedChanged
	End Sub
	
	Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
		If Not IsInitializing Then Return
		If RadioButton4.Checked Then
			cb2.Visible = True
			cb1.Visible = False
			' With no selection, cb2 defaults to index 0, which gives b_otr1 0 and code "12".
			If cb2.SelectedIndex = -1 Then b_otr1 = 0 : cb2.SelectedIndex = 0
			b_otr1 = cb2.SelectedIndex
			cb2.SelectedIndex = b_otr1
			Fund.Command11.Text = Format(cb2.SelectedIndex + 12, "0")
		End If
	End Sub
	
	Private Sub cb2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb2.SelectedIndexChanged
		If Not IsInitializing Then Return
		b_otr1 = cb2.SelectedIndex
		' The code is the cb2 index plus 12, so index 1 gives "13".
		Fund.Command11.Text = Format(cb2.SelectedIndex + 12, "0")
	End Sub
End Class
