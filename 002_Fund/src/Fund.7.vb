' Handles several menu actions of the foundation form. The main one is the settlement report. It
' checks the foundation data and recalculates through Co6_Click. It then either starts a separate
' settlement program or hands it the data, after probing named mutexes, a stored path file and
' window lookups. An update check compares the built-in version with records in a downloaded list.
' Shared module state drives much of the flow: wr_p collects an outcome code for a calling mode,
' and i_status carries the update result into the help menu. i_keyform and Me.Enabled serve as
' flags that DoEvents loops poll while another form works.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class Fund
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The colour menu is usable only while _Text1_1 is hidden; this is re-evaluated on each click
	''' of mnuspravka.
	''' </summary>
	Private Sub mnuspravka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuspravka.Click
		If _Text1_1.Visible = True Then
			m_color.Enabled = False
		Else
			m_color.Enabled = True
		End If
	End Sub
	
	
	''' <summary>
	''' After guard checks it recalculates, then launches the settlement program or sends it
	''' vzv.Text10.Text. When wr_p is 12 on entry, many exits leave a distinct code from 13 to 19 in
	''' wr_p. The export branch maps wr_p 20 to 21–23.
	''' </summary>
	Public Sub fffeee_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fffeee.Click
		
		If kk < 1 Then
			MsgBox("Не заданы фундаменты.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Отчет")
			Exit Sub
		End If
		
		If os.Check1.CheckState = 0 And os.Check2.CheckState = 0 Then
			MsgBox("Расчет осадки и крена пользователем отключен.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Отчет")
			Exit Sub
		End If
		' A value of 1 in column 36 of the current foundation blocks the report, as the message
		' states.
		If f(_selectedIndex, 36) = 1 Then
			MsgBox("Расчет осадки и крена при заданном Rгр невозможен.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Отчет")
			Exit Sub
		End If
		
		'считаем число разных фундаментов
		Dim s_ss2 As String
		' Counts runs of equal consecutive names, not distinct names: sname A, A, B, A gives k_rf
		' 3. Starting at 1 makes a single foundation count as one.
		s_ss2 = sname(1)
		Dim ii As Short
        Dim k_rf As Short
        k_rf = 1
		For ii = 2 To kk
			If sname(ii) = s_ss2 Then GoTo 53
			If sname(ii) <> s_ss2 Then
				k_rf = k_rf + 1
			End If
53:
			s_ss2 = sname(ii)
		Next ii
		
        ivibor_x = -1
        ivibor = -1
        If os.Check11.CheckState = CheckState.Checked And os.Check2.CheckState = CheckState.Checked And sh_f.FoundationGrid.Rows > 1 Then
            ' Grid rows less the header row must cover every counted foundation type; otherwise
            ' the layout is treated as unfinished.
            If CInt(sh_f.FoundationGrid.Rows - 1) < k_rf Then
                MsgBox("Включен расчет осадки с учетом влияния, при этом схема расположения фундаментов пользователем не закончена. Необходимо завершить схему или отключить учет влияния.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Отчет по осадке")
                If wr_p = 12 Then wr_p = 17
                Exit Sub
            End If

            ' In the wr_p 12 mode the position picker and the ivibor copy are skipped, so ivibor_x
            ' stays -1 for the recalculation.
            If wr_p = 12 Then GoTo 94

            s_ss1 = sname(_selectedIndex)
            ' Modal wait: this form is disabled and messages are pumped until something re-enables
            ' it. The picker is shown only when i_tutu is -1.
            If i_tutu = -1 Then
                Me.Enabled = False
                PositionPickerForm.Show()
                PositionPickerForm.Activate()
                Do While Me.Enabled = False
                    System.Windows.Forms.Application.DoEvents()
                Loop
            End If
        End If
        ' Also reached with influence off, when ivibor is still -1; any i_tutu other than -1
        ' overrides the picked value.
        ivibor_x = ivibor
        If i_tutu <> -1 Then ivibor_x = i_tutu
94:
        ' Recalculates with ivibor_x in effect, then resets it so later recalculations use no
        ' picked position.
        Co6_Click(RecalcButton, New System.EventArgs())
        ivibor_x = -1

        If vzv.Text10.Text = "<0" And (os.Option4.Checked = True Or os.Check7.CheckState = 0) Then
            MsgBox("Дополнительное напряжение меньше нуля. Расчет осадки возможен только от разуплотнения грунта при разработке котлована по СП и включенной настройкой учета разуплотнения.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Отчет")
            If wr_p = 12 Then wr_p = 19
            Exit Sub
        End If
        If f(_selectedIndex, 13) < 0 Then
            If wr_p = 12 Then wr_p = 17
            MsgBox("По текущей марке фундамента не получен положительный результат.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Отчет")
            Exit Sub
        End If
        If ioss_ms = 1 Then
            If wr_p <> 12 Then
                MsgBox("В основании фундамента скала !", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Отчет")
            End If
            If wr_p = 12 Then wr_p = 18
            Exit Sub
        End If
        ' From here a runtime error jumps to label 5, which offers to launch the program.
        On Error GoTo 5
        Dim g_h As String

        ' Captured before the mutex checks; written back into Text10 at label 9494 and sent as the
        ' export payload.
        g_h = vzv.Text10.Text
        ' A last DLL error of 183 after creating this named mutex is treated as the program
        ' already running and leads to label 60. Otherwise the new mutex is released and closed at
        ' once.
        mutexvalue = CreateMutex(0, 1, "ZENMETRO-OS_")
        'проверка на запуск программы
        If Err.LastDllError = 183 Then
            CloseHandle(mutexvalue)
            If wr_p = 12 Then
                wr_p = 13
                Exit Sub
            End If
            GoTo 60
        End If
        ReleaseMutex(mutexvalue)
        CloseHandle(mutexvalue)


        Dim response As Short
        response = MsgBox("Для просмотра отчета необходимо приложение ZENMETRO-Осадка версии не ниже 4.10.1. Запустить программу ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Отчет")
        If response = MsgBoxResult.No Then
            If wr_p = 12 Then wr_p = 14
            Exit Sub
        End If
778:
        Dim sss0, ssst As String

        ssst = ""
        ' Selects the first cboHKey entry and replaces its text with a copy whose character codes
        ' are each raised by 3. txtSubkey gets a string built the same way with a shift of 1.
        vzv.cboHKey.SelectedIndex = 0
        sss0 = vzv.cboHKey.Text
        For ii = 1 To Len(sss0)
            ssst = ssst + Chr(Asc(Mid(sss0, ii, 1)) + 3)
        Next ii
        vzv.cboHKey.Text = ssst
        ssst = ""
        sss0 = "plcqt^obYjf`olplcqYtfkaltp" & Chr(29) & "kqY`roobkqsbopflk"
        For ii = 1 To Len(sss0)
            ssst = ssst + Chr(Asc(Mid(sss0, ii, 1)) + 3)
        Next ii
        ssst = ""
        sss0 = "rxrsdlqnns"
        For ii = 1 To Len(sss0)
            ssst = ssst + Chr(Asc(Mid(sss0, ii, 1)) + 1)
        Next ii
        vzv.txtSubkey.Text = ssst

        Dim regpath1 As String
        regpath1 = stempdir_common

        Dim defpath1, defpath2, defpath3 As String
        defpath2 = ""
        On Error GoTo 59
        ' zenmetro.dat is read as pairs of values until Input fails. Handler 61 then closes the
        ' file and resumes at label 100. A failed open goes to label 59 instead.
        FileOpen(1, regpath1 & "zenmetro.dat", OpenMode.Input)
        On Error GoTo 61
44:
        Input(1, defpath1)
        Input(1, defpath3)
        ' The last pair naming osadka.exe wins; its second value is the folder used for launching.
        If defpath1 = "osadka.exe" Then defpath2 = defpath3
        GoTo 44

100:
        If defpath2 = "" Then
            If wr_p = 12 Then wr_p = 15
            MsgBox("Приложение ZENMETRO-Осадка на вашем компьютере не установлено или ни разу не запускалось.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Запуск модуля")
            Exit Sub
        End If

        On Error GoTo 57
        ' The folder is prefixed directly, so the stored value must already end with a path
        ' separator. A launch failure goes to label 57.
        Shell(defpath2 & "osadka.exe", AppWinStyle.NormalFocus)
        ' Only starts the program. The user must repeat the report after loading, which then takes
        ' the mutex branch at label 60.
        MsgBox("Приложение ZENMETRO-Осадка стартовало. Повторите операцию после полной загрузки приложения.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Отчет")
        If wr_p = 12 Then wr_p = 16
        Exit Sub
60:
        ' Two more mutex names distinguish states of the running program. If the first exists, the
        ' data is exported; if only the second exists, demo mode is reported; if neither exists,
        ' the program is still loading.
        mutexvalue = CreateMutex(0, 1, "ZENMETRO-OS_ok")
        If Err.LastDllError = 183 Then
            CloseHandle(mutexvalue)
            GoTo 9494
        End If
        ReleaseMutex(mutexvalue)
        CloseHandle(mutexvalue)
        mutexvalue = CreateMutex(0, 1, "ZENMETRO-OS_ok!")
        If Err.LastDllError = 183 Then
            MsgBox("Приложение ZENMETRO-Осадка работает в деморежиме. Расчет недоступен.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Отчет")
            If wr_p = 20 Then wr_p = 21
            Exit Sub
        Else
            ReleaseMutex(mutexvalue)
            CloseHandle(mutexvalue)
            MsgBox("Дождитесь окончания загрузки приложения ZENMETRO-Осадка.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Отчет")
            If wr_p = 20 Then wr_p = 22
            Exit Sub

        End If

9494:
        vzv.Text10.Text = g_h
        Dim hwnd0, hWnd As Long
        On Error GoTo 99
        hwnd0 = 0
        hWnd = 0
        ' Finds a top-level window by title, then a child captioned "123". If either lookup
        ' returns 0, the export fails with a message.
        hwnd0 = FindWindow(vbNullString, "Zenmetro_os_xxx")

        If hwnd0 <> 0 Then
            hWnd = FindWindowEx(CInt(hwnd0), 0&, vbNullString, "123")
            If hWnd <> 0 Then

                MsgBox("Данные будут экспортированы. Вы сможете выполнить расчет в приложении ZENMETRO-Осадка.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Отчет")
                Dim blis As Long
                ' Passes g_h and its length to the child with message code 12; the return value is
                ' not checked.
                blis = SendMessageSTRING(CInt(hWnd), 12, Len(g_h), g_h)
                Exit Sub
            End If
        End If


        MsgBox("Ошибка экспорта данных. Возможно не загружена программа ZENMETRO-Осадка.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Отчет")
        If wr_p = 20 Then wr_p = 23
        Exit Sub

99:
        If wr_p = 20 Then wr_p = 23
        MsgBox("Ошибка экспорта данных.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Отчет")
        Exit Sub

5:
        Dim res As Short

        ' Reached on an error in the mutex checks. Yes resumes at label 778 to look up and launch
        ' the program.
        res = MsgBox("Для просмотра отчета необходимо приложение ZENMETRO-Осадка и крен версии не ниже 4.10.1. Запустить программу ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Отчет")
        If res = vbNo Then
            If wr_p = 12 Then wr_p = 14
            Exit Sub
        End If
        If res = vbYes Then
            Resume 778
        End If
59:
        MsgBox("Ошибка чтения системного файла программы", MsgBoxStyle.Critical, "Отчет")
        If wr_p = 12 Then wr_p = 17
        Exit Sub
61:
        ' The end of the pair loop, or any read error in it, lands here; the file is closed before
        ' continuing at label 100.
        FileClose(1)
56:
        Resume 100
57:
        MsgBox("Ошибка запуска приложения ZENMETRO-Осадка.Программа не найдена.", MsgBoxStyle.Critical, "Отчет")
        If wr_p = 12 Then wr_p = 17
    End Sub

    ''' <summary>
    ''' Checks for updates by comparing the built-in version with records in zenmetro_new.txt. With
    ''' i_status 1 it skips the prompt and download, then returns silently. It leaves i_status 2 for
    ''' a free update, 1 for a paid one, or 0 for none, and m_help_Click reads these values.
    ''' </summary>
    Private Sub prover_obnovlen()
        Dim vil As Short

        ' i_status = 1 means a check without prompt and without download; the existing
        ' zenmetro_new.txt is read directly.
        If i_status = 1 Then

        Else

            vil = MsgBox("Будет выполнена проверка наличия обновлений. Требуется работающее соединение с интернет.", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Проверка обновлений")
            If vil = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            ' keyhttp works while this form is disabled. i_keyform 1 means still busy, 2 means the
            ' list was not received, and any other value continues.
            Me.Enabled = False
            i_keyform = 1
            keyhttp.Visible = True
            keyhttp.Focus()
467:
            System.Windows.Forms.Application.DoEvents()
            If i_keyform = 1 Then GoTo 467
            If i_keyform = 2 Then
                MsgBox("Не получен список обновлений.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Проверка обновлений")
                Me.Close()
                Exit Sub

            End If
        End If
43:
        Dim rr, ss_ver, s_str, ss, s_min, s_bld As String
        Dim ssv As Short

        ' Drops the three-character prefix and splits on dots: "FD_6.20.2" gives rr "6", s_min
        ' "20", s_bld "2".
        ss_ver = VB.Right("FD_6.20.2", Len("FD_6.20.2") - 3)
        ssv = 0


        rr = ""
        s_min = ""
        s_bld = ""
        Dim iii As Short
        For iii = 1 To Len(ss_ver)
            s_str = Mid(ss_ver, iii, 1)
            If s_str = "." Then
                ssv = ssv + 1
            Else
                If ssv = 0 Then rr = rr & s_str
                If ssv = 1 Then s_min = s_min & s_str
                If ssv = 2 Then s_bld = s_bld & s_str

            End If
5633:
        Next iii
        Dim defpath1, defpath2, defpath3, defpath4, defpath5, defpath6 As String
        Dim kod1 As String

        Dim s_ident As String

        On Error GoTo 5657

        kod1 = ""
        ' Each record is an identifier plus six values; reading stops at the identifier "end".
        ' Running out of data first is handled at 42223.
        FileOpen(1, stempdir_ & "zenmetro_new.txt", OpenMode.Input)
        On Error GoTo 42223

544:
        Input(1, s_ident)
        If s_ident = "end" Then GoTo 4222
        Input(1, defpath1)
        Input(1, defpath2)
        Input(1, defpath3)
        Input(1, defpath4)
        Input(1, defpath5)
        Input(1, defpath6)

        ' The same major and minor with a higher build sets kod1 "2", and the first match ends the
        ' scan. Record FD 6 20 5 against 6.20.2 gives "2".
        If s_ident = "FD" And Val(rr) = Val(defpath1) And Val(s_min) = Val(defpath2) And Val(s_bld) < Val(defpath3) Then
            kod1 = "2"
            If i_status = 1 Then i_status = 2
            GoTo 4222
        ElseIf s_ident = "FD" And (Val(rr) < Val(defpath1) Or (Val(rr) = Val(defpath1) And Val(s_min) < Val(defpath2))) And kod1 = "" Then
            kod1 = "1"
            GoTo 4222
        End If
        GoTo 544

5657:
        MsgBox("Ошибка открытия файла zenmetro_new.txt.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Загрузка обновлений")
        Me.Close()
        Exit Sub


4222:
        FileClose(1)
        ' In silent mode, finding nothing resets i_status to 0, while a found update leaves it set
        ' and returns without messages.
        If kod1 = "" And i_status <> 0 Then
            i_status = 0
            Exit Sub
        End If
        If i_status <> 0 Then Exit Sub

        If kod1 = "" Then
            MsgBox("Текущая версия программы является самой последней.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Обновление программы")
            Me.Close()
            Exit Sub
        Else
            If kod1 = "1" Then
                vil = MsgBox("На текущий момент на сайте доступны только платные обновления для вашей версии программы. Открыть историю версий программы ?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Обновление программы")
                If vil = vbNo Then Exit Sub

                ' Opens the version history through cmd start, with the program folder as working
                ' directory.
                rr = My.Application.Info.DirectoryPath

                ss = "cmd /q /c start /b /d""" & rr & """ ""http:\\updates.example/program/history.pdf"" ""http:\\updates.example/program/history.pdf"""

                Shell(ss, AppWinStyle.MinimizedFocus)

            End If
            If kod1 = "2" Then

                vil = MsgBox("Текущая версия программы: " & "FD_6.20.2" & Chr(13) & Chr(10) & "Доступно бесплатное обновление: " & "FD_" & defpath1 & "." & defpath2 & "." & defpath3 & Chr(13) & Chr(10) & "Загрузить файлы новой версии программы ?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Обновление программы")
                If vil = vbNo Then
                    Me.Close()
                    Exit Sub
                End If
                ' Version parts are joined without dots: 6, 20, 5 become "6205". keyhttp runs with
                ' i_keyform 4 while this form waits for that value to change.
                s_newver = defpath1 & defpath2 & defpath3
                Me.Enabled = False
                i_keyform = 4
                keyhttp.Show()
                Me.Focus()
4676:
                System.Windows.Forms.Application.DoEvents()
                If i_keyform = 4 Then GoTo 4676
                Me.Close()
                Exit Sub

            End If
        End If


        Me.Close()
        Exit Sub
42223:
        FileClose(1)
        MsgBox("Ошибка чтения файла zenmetro_new.txt.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Загрузка обновлений")
        Me.Close()
        Exit Sub


    End Sub

    ''' <summary>
    ''' Marks the advanced view as checked and clears the other view item.
    ''' </summary>
    Public Sub fgdfgdfh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AdvancedViewMenuItem.Click
        Me.DfgdgMenuItem.Checked = False
        Me.AdvancedViewMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' Shows Form_N with this form disabled. i_status picks the image and button text: 2 for a free
    ''' update, 1 for a new version.
    ''' </summary>
    Private Sub m_help_Click(sender As Object, e As EventArgs) Handles m_help.Click
        Me.Enabled = False
        Form_N.Show()
        If i_status = 2 Then
            mnuspravka.Image = ToolStripMenuItem1.Image
            Form_N.Command5.Text = "Доступны бесплатные обновления !"
            Form_N.Command5.Image = ToolStripMenuItem1.Image
        End If
        If i_status = 1 Then
            mnuspravka.Image = ToolStripMenuItem2.Image
            Form_N.Command5.Text = "Доступна новая версия программы !"
            Form_N.Command5.Image = ToolStripMenuItem2.Image
        End If
    End Sub

End Class
