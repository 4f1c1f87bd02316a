' Partial Fund form code that carries out requests passed through Module1.wr_p when its timers
' fire, along with several menu handlers. Timer19 reads wr_p and runs the matching job: writing
' the s_rev export file, recalculating, calculating one load, exporting, drawing the plan, or
' building report text for word_form. After the job it writes a new wr_p code so the caller knows
' the job is done. Timer20 loads a per-procedure result file into Form33. The other handlers scale
' load moments, register key files, open folders in Explorer, and check a key file stored on disk.
Imports System.IO.Directory
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports Microsoft
Imports System.Threading.Thread
Imports OpenTK.Graphics.OpenGL
Imports Microsoft.VisualBasic.FileIO
Partial Friend Class Fund
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed as the sender when Timer19 calls fffeee_Click directly for wr_p 12 and 20.
    ''' </summary>
    Public WithEvents fffeee As System.Windows.Forms.ToolStripMenuItem

#Region "REGION GENETIC1"
    Private Sub Timer19_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer19.Tick
        ' Switching the timer off first makes each enable produce one pass; later wr_p values are
        ' handled when the timer is enabled again.
        Timer19.Enabled = False
        ' The export job writes a header and then one block per section into s_rev. It ends by
        ' re-encoding the file and setting wr_p to 1001 to report completion.
        If Module1.wr_p = 1000 Then    'Ревит Архикад
            Dim si As String : si = ""
            ' Output mode truncates the file, so every export starts empty; later writes reopen it
            ' in Append mode.
            FileOpen(1, s_rev, OpenMode.Output)
            If armir.ComboBox2.SelectedIndex < armir.ComboBox2.Items.Count - 1 Then
                WriteLine(1, armir.ComboBox2.Items.Item(i_arm_chek2).ToString)
            Else
                WriteLine(1, "?")
            End If
            WriteLine(1, "A240")
            If aut.ArchiveItem1.Checked = True Then WriteLine(1, aut.ArchiveItem1.Text)
            If aut.ArchiveItem2.Checked = True Then WriteLine(1, aut.ArchiveItem2.Text)
            If aut.ArchiveItem3.Checked = True Then WriteLine(1, aut.ArchiveItem3.Text)
            If aut.ArchiveItem4.Checked = True Then WriteLine(1, aut.ArchiveItem4.Text)
            If aut.ArchiveItem5.Checked = True Then WriteLine(1, aut.ArchiveItem5.Text)
            WriteLine(1, "A240")  'таблицы форма всякое т.п.
            FileClose(1)
            FileOpen(1, s_rev, OpenMode.Append)
            Dim r As Short = sh_f.FoundationGrid.Row
            Dim j As Short, k As Short
            ' With no single target name, the header gets the number of grid rows whose column 1
            ' neither starts with "*" nor has a zero value, which is the count of blocks the loop
            ' below can emit.
            If s_torevit_name = "" Then
                sh_f.FoundationGrid.Col = 1
                Dim n As Short = sh_f.FoundationGrid.Rows - 1
                For j = 1 To sh_f.FoundationGrid.Rows - 1
                    sh_f.FoundationGrid.Row = j
                    If Strings.Left(sh_f.FoundationGrid.Text, 1) = "*" Or Val(sh_f.FoundationGrid.Text) = 0.0 Then n = n - 1
                Next j
                WriteLine(1, n)
            End If
            ' In single-target mode the header always says one block, matching the Exit For below.
            If s_torevit_name <> "" Then WriteLine(1, 1) 'torevit все в одной странице, исходя из настроек
            FileClose(1)
            k = 1 'форма в первую строку
            sh_f.FoundationGrid.Row = k
            ' Min is 1, so Max is kept at 2 or more to keep Value 1 in range even when kk is 0 or
            ' 1.
            PlanForm.PB1.Min = 1
            PlanForm.PB1.Value = 1
            If kk > 2 Then
                PlanForm.PB1.Max = kk
            Else
                PlanForm.PB1.Max = 2
            End If
            PlanForm.PB1.Visible = True
            Dim sn As String = ""
            For j = 1 To kk
                ' Neighbouring records with the same section name are skipped because the grid
                ' walk below already handled their rows.
                If j > 1 And sn = sname(j) Then GoTo 36

                ' Single-target mode replaces the loop index and grid row with the stored target,
                ' so only that record is exported.
                If s_torevit_name <> "" Then j = i_torevitstr_ms1 : sh_f.FoundationGrid.Row = i_torevitstr_sh

34:             sh_f.FoundationGrid.Col = 1
                ' Rows marked "*" or with a zero value are skipped to the row-advance step and
                ' write no block.
                If Strings.Left(sh_f.FoundationGrid.Text, 1) = "*" Or Val(sh_f.FoundationGrid.Text) = 0.0 Then GoTo 35
                ' i_rev is set to 1 before the conversion is called, and the wait loop below ends
                ' only when something else clears it.
                i_rev = 1
                FileOpen(1, s_rev, OpenMode.Append)
                ' From the second block onward, each block is preceded by the "next" separator.
                If si <> "" Then WriteLine(1, si)     '"next"
                If fact_m.Check2.Checked = False Then
                    WriteLine(1, sname(j))   'SECTION-NAME 
                Else
                    WriteLine(1, sfm(j, 1)) 'SECTION-NAME 
                End If
                WriteLine(1, "fund")
                Dim as1 As String : as1 = ""
                Dim t As Short
                For t = 1 To 16
                    If CShort(f(j, 129)) = t Then as1 = GradeMenuItems(t).Text
                Next
                ' Takes the grade text after its fifth character and up to two characters before
                ' "(". Example: "ABCDEB25 (x)" has "(" at position 10, so Mid(…, 6, 3) gives
                ' "B25".
                as1 = "Бетон " & Mid(as1, 6, InStr(as1, "(") - 7)
                ' The first character of the menu text is dropped and the rest is read as a
                ' number. Example: "x150" gives " F150"; a value of 0 or non-numeric text adds
                ' nothing.
                Dim as2 As String : as2 = Strings.Right(aut.FileOpenMenuItem.Text, Len(aut.FileOpenMenuItem.Text) - 1)
                If Val(as2) > 0 Then as1 = as1 & " F" & Format(Val(as2), "0")
                as2 = Strings.Right(aut.WindowCascadeMenuItem.Text, Len(aut.WindowCascadeMenuItem.Text) - 1)
                If Val(as2) > 0 Then as1 = as1 & " W" & Format(Val(as2), "0")
                WriteLine(1, as1)
                as1 = ""
                ' If several extra items are checked, the last checked one among 1 to 3 is used.
                For t = 1 To 3
                    If aut.MenuItemsExtra(t).Checked = True Then as1 = aut.MenuItemsExtra(t).Text
                Next
                as2 = Strings.Right(aut.FilterItem.Text, Len(aut.FilterItem.Text) - 1)
                If Val(as2) > 0 Then as1 = as1 & " F" & Format(Val(as2), "0")
                as2 = Strings.Right(aut.WindowItem.Text, Len(aut.WindowItem.Text) - 1)
                If Val(as2) > 0 Then as1 = as1 & " W" & Format(Val(as2), "0")
                WriteLine(1, "Бетон " & as1)
                as1 = ""
                as2 = Strings.Right(aut.FileExitMenuItem.Text, Len(aut.FileExitMenuItem.Text) - 1)
                If Val(as2) > 0 Then as1 = as1 & " F" & Format(Val(as2), "0")
                as2 = Strings.Right(aut.WindowTileMenuItem.Text, Len(aut.WindowTileMenuItem.Text) - 1)
                If Val(as2) > 0 Then as1 = as1 & " W" & Format(Val(as2), "0")
                WriteLine(1, "Бетон B7.5" & as1)
                as1 = ""
                WriteLine(1, as1)
                WriteLine(1, "")
                FileClose(1)
                ' i_trans3 tells Button2_Click which record to convert.
                i_trans3 = j
                Call Button2_Click(Button2, New System.EventArgs()) 'вызов преобразования
                ' Busy-waits with DoEvents so the UI and the conversion keep running until i_rev
                ' leaves 1.
                While i_rev = 1
                    Application.DoEvents()
                End While
                si = "next"
                i_rev = 1
                If s_torevit_name <> "" Then Exit For
                sn = sname(j)
35:             If Not (k + 1 > sh_f.FoundationGrid.Rows - 1) Then
                    k = k + 1
                    sh_f.FoundationGrid.Row = k : sh_f.FoundationGrid.Col = 0
                    If sh_f.FoundationGrid.Text = sname(j) Then GoTo 34
                End If
                PlanForm.PB1.Value = j
                PlanForm.PB1.Refresh()
36:         Next j
30:         d3mod.Close()
            ' Restores the row the user had selected before the export moved the grid cursor.
            PlanForm.PB1.Visible = False
            sh_f.FoundationGrid.Row = r
            i_rev = 0
            FileOpen(1, s_rev, OpenMode.Append)
            WriteLine(1, "end") : FileClose(1)
            ' The finished file is read back whole, and each byte is shifted by +3 and -3 in turn,
            ' wrapping modulo 256. Example: 254 at an even position becomes 1, and 1 at an odd
            ' position becomes 254.
            Dim bb() As Byte = My.Computer.FileSystem.ReadAllBytes(s_rev)
            Dim ub As Long = bb.GetUpperBound(0)
            Dim sd As Short = 3
            Dim bv As Short
            For p As Long = 0 To ub
                bv = bb(p)
                bv = bv + sd
                If bv > 255 Then bv = bv - 256
                If bv < 0 Then bv = bv + 256
                If sd = 3 Then
                    sd = -3
                Else
                    sd = 3
                End If
                bb(p) = bv
            Next p
            My.Computer.FileSystem.WriteAllBytes(s_rev, bb, False)
            ' 1001 signals to the requester that the export is complete.
            wr_p = 1001
            Exit Sub
        End If
        If Module1.wr_p = 1 Then
            ' After recalculating, the maximum normal force, the saved moments and the shear
            ' values are copied into the *_trans variables for the caller to read.
            RecalculateFoundation()
            qp_trans = _maxNormal : qm1_trans = _moment1Saved : qm2_trans = _moment2Saved
            qt1_trans = _shearTa : qt2_trans = _shearTb

            Module1.wr_p = 0
        End If

        'wr_p = 0 весь файл
        'wr_p = 1  только из арки
        'wr_p = 2  параметры нагрузки которая выбрана по номеру s_nagr
        'wr_p = 3 расчет/подбор конкретной нагрузки
        'wr_p = 4 mrk вопросы для расчета текущей нагрузки wmrk=j
        If Module1.wr_p = 3 Then
            fdgd_Click(CalculateMenuItem, New System.EventArgs())
            ' ncr_rpt ends up as the larger of columns 32 and 33 when column 32 is positive;
            ' otherwise it keeps column 32.
            nos_rpt = f(_selectedIndex, 31) : ncr_rpt = f(_selectedIndex, 32)
            If ncr_rpt > 0 And f(_selectedIndex, 32) < f(_selectedIndex, 33) Then ncr_rpt = f(_selectedIndex, 33)
            Form33.Visible = False
            wr_p = 4
        End If

        If Module1.wr_p = 5 Then  'mn change
            Dim si As String : si = SaveFilePath
            ' A "$" is appended to the save path only for the export call, and the original path
            ' is restored right after.
            SaveFilePath = SaveFilePath & "$"
            _nfi1_3_Click(ExportMenuItem, New System.EventArgs()) 'm3*
            wr_p = 6 : SaveFilePath = si
        End If

        If Module1.wr_p = 12 Then  'альбом работы
            fffeee_Click(fffeee, New System.EventArgs())
        End If
        If Module1.wr_p = 20 Then  'вызов расчета за опорой
            ' Errors from Kill, such as a missing file, jump to label 1, whose Resume Next
            ' continues with the next statement.
            On Error GoTo 1
            Kill(stempdir_ & "os$$$.rrr") : Kill(stempdir_ & "ost$$$.rrr")
            On Error GoTo 0
            fffeee_Click(fffeee, New System.EventArgs()) : wr_p = 0
        End If
        If Module1.wr_p = 25 Then  'план
            shemm_Click(shemm, New System.EventArgs())
            ' Waits until the plan handling changes wr_p away from 25, then closes PlanForm.
            While wr_p = 25
                Application.DoEvents()
            End While
            PlanForm.Close()
        End If
        If Module1.wr_p = 26 Then  'word
            On Error GoTo 1
            Kill(stempdir_ & "res$$$.rrr")
            On Error GoTo 0
            ' Channel 221 stays open while vnp_Click runs and is closed only after the report is
            ' saved.
            FileOpen(221, stempdir_ & "res$$$.rrr", OpenMode.Output)
            vnp_Click(PrintMenuItem, New System.EventArgs())
            ' WORD (другая программа) здесь не подключен: отчет записывается в RTF проекта, как его сохраняет окно "Отчет"
            Form33.SaveReportItem_Click(Form33.SaveReportItem, New System.EventArgs())
            Form33.Close()
            ' wr_p is reset only if the called handlers left it at 26, so a code they set is kept.
            If wr_p = 26 Then
                wr_p = 0
            End If
            FileClose(221)
            word_form.Visible = True : word_form.Activate()
        End If

        If Module1.wr_p = 27 Then
            _wrapPending = False
            ' The list and images are cleared before vnp5_Click fills them again.
            word_form.ListBox1.Items.Clear() : word_form.ImageList1.Images.Clear()
            vnp5_Click(ResultsListMenuItem, New System.EventArgs())
            Form33.Close()
            If wr_p = 27 Then
                wr_p = 0
            End If
            word_form.Visible = True : word_form.Activate()
        End If

        Exit Sub
1:      Resume Next
    End Sub
#End Region

    Private Sub _Image3_11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image3_11.Click

    End Sub
    Private Sub Timer20_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer20.Tick
        Dim i As Integer
        Timer20.Enabled = False
        ' A missing or empty os$$$.rrr sets wr_p to 22, a load failure sets 24, and a successful
        ' load sets 23 and activates word_form.
        If wr_p = 21 Then 'word попроцедурно
            On Error GoTo 1
            ' If FileLen fails, label 1 resumes at label 2, which handles it the same way as an
            ' empty file.
            i = FileLen(stempdir_ & "os$$$.rrr")
            If i <= 0 Then
                GoTo 2
            End If
            On Error GoTo 22
            Form33.R1.LoadFile(stempdir_ & "os$$$.rrr")
            wr_p = 23 : word_form.Activate()
            Exit Sub
2:          On Error GoTo 0 : wr_p = 22
            Exit Sub
1:          Resume 2
22:         On Error GoTo 0 : wr_p = 24
        End If
        Exit Sub
    End Sub
    Private Sub m_torev19_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_torev19.Click
        Call plaginrevit()
    End Sub
    Private Sub m_opti_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_opti.Click
        ' Toggles the check and shows or hides IconMenuItem's image on MenuItemN1 to match it.
        If m_opti.Checked = True Then
            m_opti.Checked = False
            MenuItemN1.Image = Nothing
        Else
            m_opti.Checked = True
            MenuItemN1.Image = IconMenuItem.Image
        End If
    End Sub
    Private Sub _m_qp_6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EleventhMenuItem.Click

    End Sub
    ' "Общая полезная нагрузка qп": the value that the sizing and polez_na read from LoadMenuItem, asked for as
    ' Дополнительно's item asks for it.
    Private Sub _m_qp_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SeventhMenuItem.Click
        MenuValue_Click(LoadMenuItem, eventArgs)
        ' Str puts a leading space before non-negative numbers; Trim removes it before the value
        ' goes into the caption.
        SeventhMenuItem.Text = "Общая полезная нагрузка qп = " & Trim(Str(Val(LoadMenuItem.Text))) & " т/м2"
    End Sub
    Private Sub m_umn_ma_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UmnItemA.Click
        ' Any error while scaling shows a message and exits through label 44.
        On Error GoTo 4
        Dim k As Short, kz As Short
        Dim nan As String : nan = InputBox("Задайте множитель к значению Ма текущей марки", "Нагрузки")
        If nan = "" Then Exit Sub
        ' A decimal comma is replaced with a dot because Val only reads dots. Example: "1,5"
        ' becomes "1.5" and multiplies by 1.5.
        kz = InStr(1, nan, ",", CompareMethod.Text)
        If kz > 0 Then nan = Strings.Left(nan, kz - 1) & "." & Strings.Right(nan, Len(nan) - kz)
        ' Every record that shares the selected record's section name is scaled, not only the
        ' selected one.
        For k = 1 To kk
            If sname(k) = sname(_selectedIndex) Then f(k, 6) = f(k, 6) * Val(nan)
        Next
        ' pocaz is called after scaling to refresh the display with the new values.
        pocaz()
44:     On Error GoTo 0 : Exit Sub
4:      MsgBox("Ошибка выполнения операции", MsgBoxStyle.Critical, "Значение Ма") : GoTo 44
    End Sub
    Private Sub m_umn_mb_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UmnItemB.Click
        On Error GoTo 4
        Dim k As Short, kz As Short
        Dim nan As String : nan = InputBox("Задайте множитель к значению Мb текущей марки", "Нагрузки")
        If nan = "" Then Exit Sub
        ' Same comma-to-dot handling as for Ма; here column 7 is scaled.
        kz = InStr(1, nan, ",", CompareMethod.Text)
        If kz > 0 Then nan = Strings.Left(nan, kz - 1) & "." & Strings.Right(nan, Len(nan) - kz)
        For k = 1 To kk
            If sname(k) = sname(_selectedIndex) Then f(k, 7) = f(k, 7) * Val(nan)
        Next
        pocaz()
44:     On Error GoTo 0 : Exit Sub
4:      MsgBox("Ошибка выполнения операции", MsgBoxStyle.Critical, "Значение Мb") : GoTo 44
    End Sub
    Private Sub _m_11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItemSlot11.Click

    End Sub
    Private Sub m_kl_loc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles KlLocItem.Click
        Dim si As Short
        si = MsgBox("У вас есть ответный локальный ключ для регистрации ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Ключ")
        ' MsgBox returns 7 (No) when the user has no key, so nothing changes.
        If si = 7 Then Exit Sub
        ' The report area and some images are hidden so Frame8 shows for entering the key, and the
        ' stored key fields are cleared first.
        ReportTextBox.Visible = False : Image3(3).Visible = False : Image3(4).Visible = False : Image3(13).Visible = False
        Frame8.Visible = True
        dvv = 0.0# : sys5 = "" : sys6 = "" : sys66 = "" : sys7 = "" : sys8 = "" : sys9 = ""
        Text15.Focus()
    End Sub

    Private Sub m_kl_reg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_kl_reg.Click
        getfileOpen.Title = "Выберите ваш файл интернет-ключа KEY.KEY для текущего модуля"
        getfileSave.Title = "Открытие файла"
        getfileOpen.Filter = "Фаилы (*.key)|*.key"
        getfileSave.Filter = "Фаилы (*.key)|*.key"
        getfileOpen.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\Downloads\"
        On Error GoTo 0
        If getfileOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        getfileSave.FileName = getfileOpen.FileName
        On Error GoTo 0
        Dim s As String : s = getfileOpen.FileName
        If s = "" Then Exit Sub
        If Strings.Right(s, 14) <> "_ZENMETRO_key.key" Then
            MsgBox("В названии файла должно быть _ZENMETRO_key.key.", MsgBoxStyle.Exclamation, "Интернет-ключ")
            On Error GoTo 0
            Exit Sub
        End If
        On Error GoTo 1
        ' The chosen file is copied into stempdir_ as key.key; the message says a restart is
        ' needed to finish registration.
        FileCopy(s, stempdir_ & "key.key")
        MsgBox("Ключ скопирован успешно. Для завершения регистрации перезапустите программу.", MsgBoxStyle.Information, "Интернет-ключ")
        On Error GoTo 0
        Exit Sub
1:      MsgBox("Ошибка копирования интернет-ключа !", MsgBoxStyle.Critical, "Интернет-ключ")
        On Error GoTo 0
    End Sub
    Private Sub m_kl_dir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_kl_dir.Click
        ' Opens stempdir_ in a maximized Explorer window.
        Shell("explorer.exe " & stempdir_, AppWinStyle.MaximizedFocus)
    End Sub
    Private Sub m_papka_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_papka.Click
        Shell("explorer.exe " & stempdir_, AppWinStyle.MaximizedFocus)
    End Sub
    Private Sub m_papka1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_papka1.Click
        ' Opens the common folder, not the per-user one.
        Shell("explorer.exe " & stempdir_common, AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub Timer33_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer33.Tick
        Dim s As String
        Dim ss As String, i As Integer, k As Integer, j As Integer
        Timer33.Enabled = False
        ' The check is skipped while KeyMenuItem is shown.
        If KeyMenuItem.Visible = True Then Exit Sub
        Dim sprays As String : sprays = GetProcessorID()
        ' The reference string combines the processor ID, a fixed tag and the temp folder path,
        ' and is used in the checksum below.
        Dim ss1 As String = sprays & "FD_6.20.2" & stempdir_
        On Error GoTo 1
        ' The key file is named after the processor ID. If it is missing or cannot be read, label
        ' 1 disables the form and shows sogl.
        i = FileLen(stempdir_ & sprays & ".txt") 'здесь ключ взят на диске 
        FileOpen(1, stempdir_ & sprays & ".txt", OpenMode.Input)
        On Error GoTo 11
        Input(1, ss) : Input(1, s)
        k = 1
        ' Builds a sum over the length of the first value, taking characters of ss1 in order and
        ' wrapping k back to 1 at its end.
        For i = 1 To Len(ss)
            If k > Len(ss1) Then k = 1
            j = j + Asc(Mid(ss, 1, 1)) + Asc(Mid(ss1, k, 1))
            k = k + 1
        Next i
        FileClose(1)
        ' If the sum differs from the second stored value, the form is locked the same way as when
        ' the file is missing.
        If j <> Val(s) Then GoTo 1
5:      On Error GoTo 0
        Exit Sub
1:      On Error GoTo 0 : Me.Enabled = False : sogl.Show()
        Exit Sub
11:     FileClose(1) : GoTo 1
    End Sub
End Class
