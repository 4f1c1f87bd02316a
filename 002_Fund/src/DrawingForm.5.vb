' Handles the foundation-mark controls on the form. Choosing a mark in Combo1 loads that
' foundation's stored arrays into the shared counters and text boxes. Choosing an anchor base in
' Combo3 reassigns the base for the current mark, and Command1 adds a new mark. Per-foundation
' data lives in arrays indexed by cf, the 1-based mark number, and empty slots hold the sentinel
' 33000. Combo4 keeps, item for item with Combo1, the Combo3 index of each mark's base. The icmb
' flag is raised whenever code sets Combo3.SelectedIndex, so the Combo3 handler does not treat
' that change as a user choice.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class aut
	Inherits System.Windows.Forms.Form
	
	Public WithEvents Command9 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Combo4 As System.Windows.Forms.ComboBox
	Public WithEvents Command11 As System.Windows.Forms.Button
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Text1 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray

	''' <summary>
	''' Rebuilds all counters and boxes for the mark chosen in Combo1; the Combo3 handler calls it
	''' again after rewriting the arrays.
	''' </summary>
	Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
		If Not IsInitializing Then Exit Sub
        Dim c, i As Short
		' cf is 1-based, matching the first index of the per-foundation arrays.
		cf = Combo1.SelectedIndex + 1
		Text1(17).Text = Str(vraz(cf, 2))
		cr = System.Math.Abs(vraz(cf, 1) - 1)
		Command6_Click(Command6, New System.EventArgs())
		' Counts filled entries before the 33000 sentinel: if sx_(cf,3) is the first sentinel, c
		' is bumped to 4 before leaving, so ckpl = 4 - 2 = 2. If no sentinel is met, the loop ends
		' with c = 6, giving 4.
		For c = 1 To 5
			If sx_(cf, c) = 33000 Then
				c = c + 1
				Exit For 
			End If
		Next c 
		ckpl = c - 2
		' Same count for px gives ckp; cp then points at the last filled entry, which the bx count
		' and ox checks below use.
		For c = 1 To 6
			If px(cf, c) = 33000 Then
				c = c + 1
				Exit For 
			End If
		Next c 
		ckp = c - 2
		cp = ckp
		cpl = 11
		' With no px entries there is no cp row to scan, so bx counting is skipped and ckb and cb
		' keep their previous values.
		If ckp = 0 Then GoTo M101
		For c = 1 To 48
			If bx(cf, cp, c) = 33000 Then
				c = c + 1
				Exit For 
			End If
		Next c 
		ckb = c - 2
		cb = ckb
M101: 
		' cksh records how many of the two ox slots for row cp are filled: 0, 1 or 2.
		If ckp = 0 Then
			cksh = 0
		ElseIf ox(cf, cp, 1) = 33000 Then 
			cksh = 0
		Else
			cksh = 1
		End If 
		If ckp = 0 OrElse ox(cf, cp, 2) = 33000 Then GoTo M102
		cksh = 2
M102: 
		If ckp <> 0 Then Command3_Click(Command3, New System.EventArgs())
		Option1.Checked = True
		' Command17 runs only when both px and bx entries exist.
		If ckb <> 0 And ckp <> 0 Then Command17_Click(Command17, New System.EventArgs())
		Command9_Click(Command9, New System.EventArgs())
		Text1(0).Text = Str(sx_(cf, 1))
		Text1(1).Text = Str(sy_(cf, 1))
		' Only the first ox slot is shown in the text boxes, even when cksh is 2.
		If cksh >= 1 Then
			_hasExtraDimensions = 1
			Text1(14).Text = Str(ox(cf, cp, 1))
			Text1(13).Text = Str(oy(cf, cp, 1))
			Text1(12).Text = Str(oh(cf, cp, 1))
			Text1(20).Text = Str(os_(cf, cp, 1))
		End If 
		Text1(19).Text = Str(vyn(cf))
        Call tex()
		If Option3.Checked Then
			Text1(18).Text = uos(1, cf)
		Else
			Text1(21).Text = uos(2, cf)
		End If 
        ' Combo4 holds this mark's base index; icmb is set around the assignment so the Combo3
        ' handler returns at once instead of prompting for a base replacement.
        i = Val(VB6.GetItemString(Combo4, Combo1.SelectedIndex))
		If Combo3.Items.Count >= i And Combo3.Items.Count > 0 Then
			icmb = 1
			Combo3.SelectedIndex = i
			icmb = 0
		End If 
	End Sub
	
	''' <summary>
	''' Replaces the current mark's anchor base after confirmation; answering No, or cancelling at
	''' the data-loss warning, jumps to M100, which restores Combo3 to the index stored in Combo4.
	''' </summary>
	Private Sub Combo3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo3.SelectedIndexChanged
        If Not IsInitializing Then Exit Sub
        If Combo1.Items.Count = 0 Or Combo1.SelectedIndex < 0 Then Exit Sub
        If icmb = 1 Then Exit Sub
        Dim c, j, k, l As Short
        Dim Zax As String
        Dim zaxt As String
        zaxt = VB6.GetItemString(Combo3, Val(VB6.GetItemString(Combo4, Combo1.SelectedIndex)))
        Zax = VB6.GetItemString(Combo3, Combo3.SelectedIndex)
        l = MsgBox("Заменить базу " + zaxt + " на базу " + Zax + " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Замена анкерной базы")
        If l <> vbNo Then GoTo M101
M100:
        icmb = 1
        Combo3.SelectedIndex = Val(VB6.GetItemString(Combo4, Combo1.SelectedIndex))
        icmb = 0
        Exit Sub
M101: 'если ДА
        l = 0
        ' Counts the marks sharing the current base; a count of 1 means only this mark uses it, so
        ' its base data would be lost.
        For j = 1 To Combo4.Items.Count
            If Val(VB6.GetItemString(Combo4, Combo1.SelectedIndex)) = Val(VB6.GetItemString(Combo4, j - 1)) Then l = l + 1
        Next j
        If l = 1 Then
            l = MsgBox("База " + zaxt + " встречается только в текущей марке фундамента. Замена базы приведет к потере данных по указанной базе. Для сохранения базы необходимо сохранить текущие базы в файл. Отменить операцию замены базы ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Замена анкерной базы")
            If l = vbYes Then GoTo M100
        End If
        k = 0
        ' Looks for a mark already using the chosen base, before Combo4 is updated; k is its
        ' 1-based mark number, the same numbering as cf. If nothing matches, the loop finishes
        ' with j = Count + 1.
        For j = 1 To Combo4.Items.Count
            If Val(CStr(Combo3.SelectedIndex)) = Val(VB6.GetItemString(Combo4, j - 1)) Then k = j : Exit For
        Next j
        VB6.SetItemString(Combo4, Combo1.SelectedIndex, Str(Combo3.SelectedIndex))
        If j = Combo4.Items.Count + 1 Then  'база новая
            ' New base: every bx, by, hb and vb_ slot and both ox to oo slots for all six rows get
            ' the 33000 sentinel, so the bx count and cksh come out zero on reload; only slots 1
            ' to 37 of vbm and vbm1 are touched, and they are set to 0.
            For l = 1 To 6
                For c = 1 To 48
                    bx(cf, l, c) = 33000
                    by(cf, l, c) = 33000
                    hb(cf, l, c) = 33000
                    vb_(cf, l, c) = 33000
                    If c > 37 Then
                    Else
                        vbm(cf, l, c) = 0
                        vbm1(cf, l, c) = 0
                    End If
                Next c
                ox(cf, l, 1) = 33000
                oy(cf, l, 1) = 33000
                oh(cf, l, 1) = 33000
                os_(cf, l, 1) = 33000
                oo(cf, l, 1) = 33000
                ox(cf, l, 2) = 33000
                oy(cf, l, 2) = 33000
                oh(cf, l, 2) = 33000
                os_(cf, l, 2) = 33000
                oo(cf, l, 2) = 33000
            Next l
        Else 'база старая
            ' Existing base: the whole block is copied from mark k, so both marks hold the same
            ' base data.
            For l = 1 To 6
                For c = 1 To 48
                    bx(cf, l, c) = bx(k, l, c)
                    by(cf, l, c) = by(k, l, c)
                    hb(cf, l, c) = hb(k, l, c)
                    vb_(cf, l, c) = vb_(k, l, c)
                    If c > 37 Then
                    Else
                        vbm(cf, l, c) = vbm(k, l, c)
                        vbm1(cf, l, c) = vbm1(k, l, c)
                    End If
                Next c
                ox(cf, l, 1) = ox(k, l, 1)
                oy(cf, l, 1) = oy(k, l, 1)
                oh(cf, l, 1) = oh(k, l, 1)
                os_(cf, l, 1) = os_(k, l, 1)
                oo(cf, l, 1) = oo(k, l, 1)
                ox(cf, l, 2) = ox(k, l, 2)
                oy(cf, l, 2) = oy(k, l, 2)
                oh(cf, l, 2) = oh(k, l, 2)
                os_(cf, l, 2) = os_(k, l, 2)
                oo(cf, l, 2) = oo(k, l, 2)
            Next l
        End If
        ' Re-reads the counters from the rewritten arrays, then redraws.
        Call Combo1_SelectedIndexChanged(Combo1, New System.EventArgs())
        ris()
    End Sub

    ''' <summary>
    ''' Adds a mark named by Combo1's text; when ccopy is 1, the entry is only appended, its data
    ''' setup is skipped and ccopy is cleared.
    ''' </summary>
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Dim c As Short
        Dim Zax As String

        Call tex()
        ' And binds tighter than Or, so this reads (ccopy = 0 And X = 0) Or Y = 0: a zero Y is
        ' rejected in every mode, a zero X only outside copy mode.
        If ccopy = 0 And Val(Text1(0).Text) = 0 Or Val(Text1(1).Text) = 0 Then
            Zax = MsgBox("Укажити размеры подошвы фундамента", MsgBoxStyle.Critical, "DWG Конструктор")
            Exit Sub
        End If
        If Val(Text1(0).Text) > 10000 Or Val(Text1(1).Text) > 10000 Then
            Zax = MsgBox("Укажити размеры поменьше", MsgBoxStyle.Critical, "DWG Конструктор")
            Exit Sub
        End If
        ' At most 100 marks are allowed.
        If Combo1.Items.Count = 100 Then
            Zax = MsgBox("Слишком много фундаментов", MsgBoxStyle.Critical, "DWG Конструктор")
            Exit Sub
        End If
        Zax = Combo1.Text
        If Zax = "" Then
            Zax = MsgBox("Введите марку фундамента", MsgBoxStyle.Critical, "DWG Конструктор")
            ccopy = 0
            Exit Sub
        End If
        For c = 1 To Combo1.Items.Count
            If Zax = VB6.GetItemString(Combo1, c - 1) Then
                Zax = MsgBox("Такая марка уже существует", MsgBoxStyle.Critical, "DWG Конструктор")
                ccopy = 0
                Exit Sub
            End If
        Next c

        Combo1.Items.Add(Zax)

        ' The new mark is appended last, so its 1-based number equals the new item count.
        cf = Combo1.Items.Count
        If ccopy = 1 Then ccopy = 0 : GoTo M110
            sx_(cf, 1) = Val(Text1(0).Text)
            sy_(cf, 1) = Val(Text1(1).Text)
            ' Defaults: height 600, and k_1 to k_4 span the footprint, so a 1200 by 900 sole gives
            ' 0..1200 and 0..900.
            hc(cf, 1) = 600
            k_1(cf, 1) = 0
            k_2(cf, 1) = sx_(cf, 1)
            k_3(cf, 1) = 0
            k_4(cf, 1) = sy_(cf, 1)
            ' Resets the counters to one sx entry and no px or bx entries, matching a fresh mark.
            ckpl = 1
            ckp = 0
            cpl = 11
            ckb = 0
            cb = 0
            cksh = 0
            Command11.Image = Image.FromFile(sdir_ + "arw05rt.ico")
            Call ris()
            Call Command9_Click(Command9, New System.EventArgs())
            ' vyn is read from Text1(19) only after Command9_Click has run.
            vyn(cf) = Val(Text1(19).Text)
            Frame1.Text = "Марки фундаментов - " + Str(Combo1.Items.Count)
M110:
        
    End Sub
End Class
