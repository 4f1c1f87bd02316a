Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Partial Friend Class Fund
	Inherits System.Windows.Forms.Form
	
	Public WithEvents erfeh As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' Runs a countdown: while dott is nonzero, each tick shows the remaining count in the key menu
	''' and decrements it. Only when dott is exactly 0 does the timer stop and the form's controls
	''' get enabled. For example, dott = 3 shows 3, 2 and 1 on three ticks, and the fourth tick
	''' unlocks the form.
	''' </summary>
	Private Sub Timer10_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer10.Tick
		Dim s5voap As String
        Dim NetInfo As NetworkInformation = NetworkInformation.LocalComputer
        
		If dott = 0 Then
			Timer10.Enabled = False
			Me.KeyMenuItem.Text = "Ключ"
			Me.Frame4(0).Enabled = True
			Me.FlexGrid.Enabled = True
			Me.mnufile.Enabled = True
			Me.MenuItemN1.Enabled = True
			Me.RecalcMenuItem.Enabled = True
			Me.MenuItem31.Enabled = True
			' The license menu is enabled only while KeyMenuItem is hidden, which RegisterKey does
			' only when the key check passed.
			If Me.KeyMenuItem.Visible = False Then Me.LicenseMenuItems(0).Enabled = True
			Me.JsdhfuMenuItem.Enabled = True
			Me.EditMenuItem.Enabled = True
			Me.MenuItem23.Enabled = True
			Me.mnuspravka.Enabled = True
			Me.Frame6.Enabled = True
			Me.sseemm.Enabled = True
			Me.erfeh.Enabled = True
			Me.shemm.Enabled = True
			Me.m_redak.Enabled = True
			' A missing settlement module disables erfeh, but a missing eccentric-compression
			' module only warns and disables nothing.
			If _zenmetroOsEnabled = 0 Then
				MsgBox("Не удалось подключить модуль по расчету осадки!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Загрузка модулей")
				Me.erfeh.Enabled = False
			End If
			If _zenmetroFdEnabled = 0 Then
				MsgBox("Не удалось подключить модуль по расчету на косое внецентренное сжатие(растяжение)!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Загрузка модулей")
			End If
			
            s5voap = NetInfo.DomainName
			' The domain name is lowercased and compared against a fixed set of spellings that
			' differ only in whether some letters are Latin or Cyrillic.
			If LCase(s5voap) = LCase("CO1А") Or LCase(s5voap) = LCase("CO1A") Or LCase(s5voap) = LCase("CO1А") Or LCase(s5voap) = LCase("СО1А") Or LCase(s5voap) = LCase("СО1A") Or LCase(s5voap) = LCase("CO1A") Then
				m_telegram.Visible = False
				PlanForm.ToolStripButton411.Visible = False
				' ToolStripButton411 has just been hidden; it is shown again only if this host's
				' lowercased name appears in the first field of the shared list file. This is a
				' substring test, so a host "pc1" also matches a listed "pc12".
				s5voap = LCase(System.Net.Dns.GetHostName)
				Dim s_ As String = ""
				' If the open fails, control goes to L4, which resumes at L0 with the button still
				' hidden. A read failure goes to L3, which closes the file first and then falls
				' through into L4.
				On Error GoTo L4
				FileOpen(1, "\\fileserver.example\temp\temp\net.net", OpenMode.Input)
				On Error GoTo L3
				Input(1, s_)
				FileClose(1)
				If InStr(LCase(s_), LCase(s5voap)) > 0 Then PlanForm.ToolStripButton411.Visible = True
L0:
				On Error GoTo 0
			End If
			s5voap = NetInfo.DomainName
			' The second domain group sets b_so1b and hides a long list of features across several
			' forms.
			If LCase(s5voap) = LCase("CO1Б") Or LCase(s5voap) = LCase("CO1B") Or LCase(s5voap) = LCase("CO1Б") Or LCase(s5voap) = LCase("СО1Б") Or LCase(s5voap) = LCase("СО1B") Or LCase(s5voap) = LCase("CO1B") Then
				table.m_copy_t.Visible = False
				Me.RsuMenuItem.Visible = False
				fact_m.m_unik.Visible = False
				b_so1b = True
				Me.m_stupen_h1.Visible = False
				armir.Button4.Visible = False
				Me.CheckedMenuItem.Visible = True
				Me.CheckedMenuItem.Checked = False
				Me.MenuSeparator13.Visible = True
				
				PlanForm.ToolStripButton49.Visible = False
				Me.Button6.Visible = False
				sh_kot.Button3.Visible = False
				Me.AbMenuItem.Visible = False
				Me.m_fix_no.Visible = False
				Me.AToBItem.Visible = False
				Me.m_unblock.Visible = False
                ' Three steel grades are removed from the auto-selection list, and auto_cb2 is set
                ' to -1 right after the removals.
                aut.ComboBox2.Items.Remove("C245")
                aut.ComboBox2.Items.Remove("C255")
                aut.ComboBox2.Items.Remove("C355")
				auto_cb2 = -1
				Me.MenuItem31.Visible = False
				
				aut.Option245MenuItem.Visible = False
				aut.Option255MenuItem.Visible = False
				aut.Option355MenuItem.Visible = False
				
				fact_m.m_pdb.Visible = False
				aut.m_podg_tol.Visible = False
				
				PlanForm.ToolStripButton471.Visible = False
				PlanForm.ToolStripButton4111.Visible = False
				PlanForm.ToolStripButton501.Visible = False
				
				PlanForm.ToolStripButton411.Visible = False
				PlanForm.Button1.Visible = False
				PlanForm.Button2.Visible = False
				PlanForm.Button3.Visible = False
				PlanForm.Button4.Visible = False
				PlanForm.Button5.Visible = False
				acad.Button1.Visible = False
				acad.Button2.Visible = False
				Me.MarksTableMenuItem.Visible = False
				PlanForm.ToolStripButton48.Visible = False
				
				Me.m_torev19.Visible = False
				Me.ToolStripSeparator4.Visible = False
				
				skvaj.Label22.Visible = False
				skvaj.Button1.Visible = False
				skvaj.Label23.Visible = False
				skvaj.PictureBox2.Visible = False
				skvaj.PictureBox1.Visible = False
				
				PlanForm.ToolStripButton45.Visible = False
				
				sh_f.Label1.Visible = False
				sh_f.label2.Visible = False
				sh_f.Button1.Visible = False
				sh_f.Button2.Visible = False
				sh_f.TextBox1.Visible = False
				sh_bt.Button1.Visible = False
				WellsForm.Button3.Visible = False
				
				tipso.RadioButton4.Visible = False
				tipso.cb2.Visible = False
				
				Me.m_save_rezerv.Visible = False
				Me.m_tip_soor.Visible = False
				Me.m_color.Visible = False
				Me.m_telegram.Visible = False
			End If
            ' DateDiff counts days from now to d_licenz_napomin, so a negative result means the
            ' date has passed. For example, an expiry of yesterday gives -1: the key menu is shown
            ' and Timer3 is started. Otherwise the expiry date is only announced when
            ' b_licenz_napomin is set.
            If b_licenz_napomin1 = True Then
                If DateDiff(DateInterval.Day, Now, d_licenz_napomin) < 0 Then
                    MsgBox("Внимание! Действие лицензии закончилось.", MsgBoxStyle.Information, "Лицензия")
                    KeyMenuItem.Visible = True
                    Timer3.Enabled = True
                Else
                    If b_licenz_napomin = True Then
                        MsgBox("Внимание! Действие лицензии заканчивается " & d_licenz_napomin.ToString("d"), MsgBoxStyle.Information, "Лицензия")
                    End If
                End If
            End If
			' The status text is shown once and then cleared, so this branch cannot show it again.
			If s_status <> "" Then
				MsgBox(s_status, MsgBoxStyle.Information, "Обновление")
				s_status = ""
			End If
		Else
			' Str puts a leading space before a positive number, so 3 displays as "Ключ - ( 3 )".
			KeyMenuItem.Text = "Ключ - (" & Str(dott) & " )"
			dott = dott - 1
			
		End If
		' Exit Sub keeps the normal path from running into the error labels below.
		Exit Sub
L3:
		FileClose(1)
L4:
		Resume L0
    End Sub
    ''' <summary>
    ''' Builds a machine-specific string from four values read through the vzv form, a marker file
    ''' and hardware or drive data. It reduces that string to a number and compares the number with
    ''' the one stored in the file "pro". Any failure sets dsys1 to -1, which leaves KeyMenuItem
    ''' visible.
    ''' </summary>
    Private Sub RegisterKey()
        Dim s8vdo, s7vdo, s6vdo, s5vdo, s4vdo, s4vdos As String
        Dim p1fdvbdo As Short
        Dim rfdbdo, stdbdo As String
		dsys1 = 0
        Dim scurdir As String
        scurdir = CurDir()

        rfdbdo = "" ' инициализация
        vzv.cboHKey.SelectedIndex = 0
        s8vdo = vzv.cboHKey.Text
        ' Each character's code is shifted up by 3, and the result is set as the hive selection on
        ' vzv.
        For p1fdvbdo = 1 To Len(s8vdo)
            rfdbdo = rfdbdo & Chr(Asc(Mid(s8vdo, p1fdvbdo, 1)) + 3)
        Next

        vzv.cboHKey.Text = rfdbdo

        sys9 = sys8

        rfdbdo = ""  'инициализация
        stdbdo = "plcqt^obYjf`olplcqYtfkaltp" & Chr(29) & "kqY`roobkqsbopflk"
        For p1fdvbdo = 1 To Len(stdbdo)
            rfdbdo = rfdbdo & Chr(Asc(Mid(stdbdo, p1fdvbdo, 1)) + 3)
        Next

        rfdbdo = ""  'инициализация
        stdbdo = "rxrsdlqnns"
        For p1fdvbdo = 1 To Len(stdbdo)
            rfdbdo = rfdbdo & Chr(Asc(Mid(stdbdo, p1fdvbdo, 1)) + 1)
        Next

        vzv.txtSubkey.Text = rfdbdo

        ' After each subkey is assigned, vzv.lblValue is taken as that subkey's value, giving
        ' s4vdo, s5vdo, s6vdo and s7vdo in order.
        s4vdo = vzv.lblValue.Text

        rfdbdo = ""  'инициализация
        stdbdo = "asppclrrwnc"
        For p1fdvbdo = 1 To Len(stdbdo)
            rfdbdo = rfdbdo & Chr(Asc(Mid(stdbdo, p1fdvbdo, 1)) + 2)
        Next

        vzv.txtSubkey.Text = rfdbdo

        s5vdo = vzv.lblValue.Text

        rfdbdo = "" ' инициализация
        stdbdo = "lnk`q_pj]ia"
        For p1fdvbdo = 1 To Len(stdbdo)
            rfdbdo = rfdbdo & Chr(Asc(Mid(stdbdo, p1fdvbdo, 1)) + 4)
        Next

        vzv.txtSubkey.Text = rfdbdo

        s6vdo = vzv.lblValue.Text
        rfdbdo = "" ' инициализация
        stdbdo = "c\m_r\m`W_`n^mdkodjiWntno`hW^`iom\gkmj^`nnjmW+"
        For p1fdvbdo = 1 To Len(stdbdo)
            rfdbdo = rfdbdo & Chr(Asc(Mid(stdbdo, p1fdvbdo, 1)) + 5)
        Next

        rfdbdo = "" ' инициализация
        stdbdo = "oqnbdrrnqm`ldrsqhmf"
        For p1fdvbdo = 1 To Len(stdbdo)
            rfdbdo = rfdbdo & Chr(Asc(Mid(stdbdo, p1fdvbdo, 1)) + 1)
        Next

        vzv.txtSubkey.Text = rfdbdo

        s7vdo = vzv.lblValue.Text
        ' From here on, any error sets dsys1 to -1 and resumes at the next line, so the method
        ' always runs to the end and reports failure through KeyMenuItem.
        On Error GoTo Label1

        rfdbdo = s4vdo & "\"
        stdbdo = "fjm+aii"
        For p1fdvbdo = 1 To Len(stdbdo)
            rfdbdo = rfdbdo & Chr(Asc(Mid(stdbdo, p1fdvbdo, 1)) + 3)
        Next

        ' The file is opened only to prove that it exists under the s4vdo folder; if it does not,
        ' the handler marks the check failed.
        FileOpen(1, rfdbdo, OpenMode.Input)

        FileClose(1)

        ' Because of these reassignments, sys contains s5, s4, s6, s7, s6, s7 in that order,
        ' followed by sdir_, so s6vdo and s7vdo each appear twice.
        s4vdo = s5vdo & s4vdo
        s5vdo = s6vdo & s7vdo
        dsys = 0
        sys = s4vdo & s5vdo & s6vdo & s7vdo & sdir_


        ' The drive and hardware IDs are used only when the application path starts with a drive
        ' letter. On other paths, the total size of whatever SelectedDrive already holds is
        ' appended instead.
        If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then
            Me.SelectedDrive = _fileSystem.GetDrive(_fileSystem.GetDriveName(VB.Left(My.Application.Info.DirectoryPath, 2)))

        End If

		If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then
			s4vdos = GetMotherBoardID() & GetProcessorID()
		End If
		
		If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then
			If Len(s4vdos) > 0 Then
				sys = sys & s4vdos
			Else
				sys = sys & Str(SelectedDrive.SerialNumber)
			End If
		Else
			sys = sys & Str(SelectedDrive.TotalSize)
		End If
		sys1 = s4vdo
		sys2 = s5vdo
		sys3 = s6vdo
		sys4 = s7vdo
		
		' Sums each character code times 573619, and then replaces the last printed digit with 0.
		' For example, "AB" gives (65+66)×573619 = 75144089, which becomes 75144080.
		For p1fdvbdo = 1 To Len(sys)
			rfdbdo = Str(Asc(Mid(sys, p1fdvbdo, 1)))
			dsys = dsys + Val(rfdbdo) * 573619
		Next 
		
		rfdbdo = Str(dsys)
		rfdbdo = VB.Left(rfdbdo, Len(rfdbdo) - 1)
		rfdbdo = rfdbdo & "0"
		dsys = Val(rfdbdo)
		
		'////////////////////////////////////////
		
		_systemPart1 = s4vdo
		_systemPart2 = s5vdo
		_systemPart3 = s6vdo
		_systemPart4 = s7vdo
		
		' "pro" is a relative path, so it is read from the current directory. The check passes
		' when the stored number plus 87264 equals dsys; for the example above, the file must hold
		' 75056816.
		FileOpen(1, "pro", OpenMode.Input)
		Input(1, ss)
		
		FileClose(1)
        If Val(ss) + 87264 = dsys Then

        Else
            dsys1 = -1
        End If

Label578: 
		dsys5 = 5
		dsys55 = 5
		If dsys1 = - 1 Then
Label567: 
			KeyMenuItem.Visible = True
			KeyMenuItem.Visible = True
			
		Else
			KeyMenuItem.Visible = False
		End If
		Exit Sub
		
		
' Resume Next continues after the failing line, so later steps still run with dsys1 already set to
' -1.
Label1: 
		dsys1 = - 1
		
		Resume Next
		
Label2: 
		
		Resume Next
		
Label3: 
		p1fdvbdo = MsgBox("Не могу зарегистрировать ключ !", MsgBoxStyle.OKOnly Or MsgBoxStyle.Critical, "Ключ")
		KeyMenuItem.Visible = True
		
	End Sub
	
	
	''' <summary>
	''' Runs once. Opening "zag" with LockWrite and leaving it open keeps the write lock while
	''' channel 11 stays open. If the open fails, for example because another process already holds
	''' the lock, Timer12(0) is started instead.
	''' </summary>
	Private Sub Timer11_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer11.Tick
		Timer11.Enabled = False

        On Error GoTo label1
        FileOpen(11, stempdir_ & "zag", OpenMode.Output, , OpenShare.LockWrite)

        Exit Sub
label1:
        Timer12(0).Enabled = True

    End Sub
End Class
