' Holds part of the main form's event code and its helpers. The colour menu item switches the form
' between a coloured scheme and the system scheme. The first activation does one-time startup: a
' single-instance mutex, an optional online update check and a silent preload of two helper forms.
' A mouse click maps its vertical position to a table row, copies that row's stored values from f
' into the controls, and replays the matching handlers with code-call flags raised. FillComboLists
' loads line types from a text file into five combo boxes on the acad form, and load11 fills two
' constant lookup tables.
Imports Microsoft.VisualBasic.Compatibility
Partial Class Fund
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Flips b_color_inetrface and then repaints every listed control, using either fixed colours
    ''' or the default look. The default look is copied from Command9.BackColor for buttons and
    ''' labels and taken from SystemColors.Window for text boxes.
    ''' </summary>
    Private Sub m_color_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_color.Click
        ' Static, so it keeps its value between calls and works as a re-entrancy guard. It is
        ' cleared at the end, so an exception part-way through would leave it True and block every
        ' later toggle.
        Static bbb As Boolean
        Dim i As Short
        If bbb = True Then Exit Sub
        If bbb = False Then bbb = True
        ' The menu check mark is set to the opposite of the new flag value, so Checked = True
        ' means the default scheme is active.
        If b_color_inetrface = True Then
            b_color_inetrface = False
            m_color.Checked = True
        Else
            b_color_inetrface = True
            m_color.Checked = False
        End If
        ' pocaz runs before the recolouring, so anything it draws is repainted afterwards with the
        ' new scheme.
        pocaz()
        If b_color_inetrface = True Then
            GridFive.BackColor = Color.FromArgb(255, 192, 128)
            GridFive.BackColorBkg = Color.FromArgb(255, 192, 128)
            GridFive.BackColorFixed = Color.FromArgb(255, 128, 0)
            GridFive.BackColorSel = Color.FromArgb(192, 64, 0)
            ConfirmButton.BackColor = Color.FromArgb(255, 128, 0)
            CancelButton.BackColor = Color.FromArgb(255, 128, 0)
            SpareButton.BackColor = Color.FromArgb(255, 128, 0)
            _cmdrasch_5.BackColor = Color.FromArgb(255, 128, 0)
            Button1.BackColor = Color.FromArgb(193, 181, 119)
            Command15.BackColor = Color.FromArgb(193, 181, 119)
            Command4.BackColor = Color.FromArgb(255, 255, 128)
            Command16.BackColor = Color.FromArgb(193, 181, 119)
            Command19.BackColor = Color.FromArgb(193, 181, 119)
            InputCommand0.BackColor = Color.FromArgb(193, 181, 119)
            Command6.BackColor = Color.FromArgb(193, 181, 119)
            _cmdrasch_6.BackColor = Color.FromArgb(193, 181, 119)
            _Command3_0.BackColor = Color.FromArgb(221, 214, 162)
            Button3.BackColor = Color.FromArgb(221, 214, 162)
            RecalcButton.BackColor = Color.FromArgb(221, 214, 162)
            InputCommand1.BackColor = Color.FromArgb(221, 214, 162)
            _Command3_1.BackColor = Color.FromArgb(221, 214, 162)
            _cmdrasch_0.BackColor = Color.FromArgb(255, 192, 128)
            _cmdrasch_2.BackColor = Color.FromArgb(255, 192, 128)
            _cmdrasch_3.BackColor = Color.FromArgb(255, 192, 128)
            Button2.BackColor = Color.Gold
            _cmdrasch_4.BackColor = Color.FromArgb(128, 128, 255)
            Command12.BackColor = Color.FromArgb(192, 255, 192)
            _Label21_1.BackColor = Color.FromArgb(255, 255, 192)
            _Label21_0.BackColor = Color.FromArgb(255, 255, 192)
            _Text6_0.BackColor = Color.FromArgb(255, 255, 192)
            _Text6_1.BackColor = Color.FromArgb(255, 255, 192)
            _Text6_4.BackColor = Color.FromArgb(245, 224, 105)
            _Text6_5.BackColor = Color.FromArgb(245, 224, 105)
            _Text6_6.BackColor = Color.FromArgb(221, 214, 162)
            _Command20_0.BackColor = Color.FromArgb(192, 192, 255)
            _Command20_1.BackColor = Color.FromArgb(192, 192, 255)
            _Command20_2.BackColor = Color.FromArgb(255, 128, 128)
            Label22.BackColor = Color.FromArgb(255, 224, 192)
            Label24.BackColor = Color.Yellow
            _Label34_0.BackColor = Color.FromArgb(255, 255, 192)
            Label4.BackColor = Color.PeachPuff
            _Label6_0.BackColor = Color.PeachPuff
            _Text1_11.BackColor = Color.FromArgb(255, 192, 128)
            Command11.BackColor = Color.FromArgb(255, 192, 128)
            Command14.BackColor = Color.FromArgb(255, 128, 128)
            _Text1_10.BackColor = Color.FromArgb(255, 255, 192)
            Text4.BackColor = Color.FromArgb(255, 255, 192)
            _Text1_18.BackColor = Color.FromArgb(128, 64, 0)
            ' The highlight colour of Label34(1) and Text1(5..9) depends on the unit text
            ' currently shown in Label34(1), so the toggle must run after that label is set to be
            ' correct.
            If Label34(1).Text = "т, тм" Then
                Label34(1).BackColor = Color.Lime
                For i = 5 To 9
                    Text1(i).BackColor = Color.Lime
                Next i
            Else
                ' FromOle reads its argument in OLE colour order (blue in the high byte), so this
                ' is not the same colour as FromArgb with the same hex digits.
                Label34(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF00)
                For i = 5 To 9
                    Text1(i).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF00)
                Next i
            End If
            For i = 12 To 16
                Text1(i).BackColor = Color.FromArgb(192, 255, 192)
            Next i
        Else
            GridFive.BackColor = SystemColors.Window
            GridFive.BackColorBkg = Color.FromArgb(224, 224, 224)
            GridFive.BackColorFixed = SystemColors.Control
            GridFive.BackColorSel = SystemColors.Highlight
            ConfirmButton.BackColor = Command9.BackColor
            CancelButton.BackColor = Command9.BackColor
            SpareButton.BackColor = Command9.BackColor
            _cmdrasch_5.BackColor = Command9.BackColor
            Button1.BackColor = Command9.BackColor
            Command15.BackColor = Command9.BackColor
            Command4.BackColor = Command9.BackColor
            Command16.BackColor = Command9.BackColor
            Command19.BackColor = Command9.BackColor
            InputCommand0.BackColor = Command9.BackColor
            Command6.BackColor = Command9.BackColor
            _cmdrasch_6.BackColor = Command9.BackColor
            _Command3_0.BackColor = Command9.BackColor
            Button3.BackColor = Command9.BackColor
            RecalcButton.BackColor = Command9.BackColor
            InputCommand1.BackColor = Command9.BackColor
            _Command3_1.BackColor = Command9.BackColor
            _cmdrasch_0.BackColor = Command9.BackColor
            _cmdrasch_2.BackColor = Command9.BackColor
            _cmdrasch_3.BackColor = Command9.BackColor
            Button2.BackColor = Command9.BackColor
            _cmdrasch_4.BackColor = Command9.BackColor
            Command12.BackColor = Command9.BackColor
            _Label21_1.BackColor = Command9.BackColor
            _Label21_0.BackColor = Command9.BackColor
            _Text6_0.BackColor = SystemColors.Window
            _Text6_1.BackColor = SystemColors.Window
            _Text6_4.BackColor = SystemColors.Window
            _Text6_5.BackColor = SystemColors.Window
            _Text6_6.BackColor = SystemColors.Window
            _Command20_0.BackColor = Command9.BackColor
            _Command20_1.BackColor = Command9.BackColor
            _Command20_2.BackColor = Command9.BackColor
            Label22.BackColor = Command9.BackColor
            Label24.BackColor = Command9.BackColor
            _Label34_0.BackColor = Command9.BackColor
            Label4.BackColor = Command9.BackColor
            _Label6_0.BackColor = Command9.BackColor
            _Text1_11.BackColor = SystemColors.Window
            Command11.BackColor = Command9.BackColor
            Command14.BackColor = Command9.BackColor
            _Text1_10.BackColor = SystemColors.Window
            Text4.BackColor = SystemColors.Window
            _Text1_18.BackColor = SystemColors.Window
            Label34(1).BackColor = Command9.BackColor
            For i = 5 To 9
                Text1(i).BackColor = SystemColors.Window
            Next i
            For i = 12 To 16
                Text1(i).BackColor = SystemColors.Window
            Next i
        End If
        bbb = False
    End Sub

    ''' <summary>
    ''' Runs on every activation. The part before the kaktiv test repeats each time; everything
    ''' after it runs only on the first activation.
    ''' </summary>
    Private Sub Fund_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' skvaj.Text5 acts as a refresh flag set to "1" elsewhere. It is reset here and the table
        ' is redrawn, but only when rows exist (kk > 0).
        If kk > 0 And skvaj.Text5.Text = "1" Then
            skvaj.Text5.Text = "0"
            pocaz()
        End If
        If Me.Enabled = True And skvaj.Visible = True Then skvaj.Visible = False
        ' kaktiv is set to 1 below, after the mutex check, so the startup block runs once per
        ' process.
        If kaktiv = 1 Then Exit Sub
        mutexvalue = CreateMutex(0, 1, "ZENMETRO_FUND")
        ' LastDllError 183 is the Win32 "already exists" code: another process already created the
        ' named mutex, so this instance shows a warning and ends.
        If Err.LastDllError = 183 Then
            MsgBox("Программа Zenmetro-Фундамент уже запущена !", MsgBoxStyle.Exclamation, "Zenmetro-Фундамент")
            End
        End If
        kaktiv = 1
        sys9 = sys8
        ' From here on, any runtime error jumps to label 1, which resumes at label 2. A missing
        ' key file, a failed download, a bad proxy port or an error in prover_obnovlen therefore
        ' skips only the status update, and preloading still runs.
        On Error GoTo 1
        ' The file is only opened and closed. Its sole role is that a missing file raises an error
        ' and skips the online check.
        FileOpen(1, stempdir_ & "key.key", OpenMode.Input)
        FileClose(1)
        Using wclient = New System.Net.WebClient()
            If b_proxy = True Then
                Dim sport As Short, adress As String
                ' sport is a Short, so a port above 32767 overflows and falls into the error
                ' handler, just like a download failure.
                sport = Val(s_proxy_port)
                adress = s_proxy_adress
                Dim wprox As New System.Net.WebProxy(adress, sport)
                wprox.BypassProxyOnLocal = False
                wprox.UseDefaultCredentials = False
                'Now Create a New Credential Object
                Dim mycrendntl As New System.Net.NetworkCredential(s_proxy_logo, s_proxy_pass)
                wprox.Credentials = mycrendntl
                'Set the Proxy Property
                wclient.Proxy = wprox
            Else
                ' The User-Agent header is added only when no proxy is configured.
                wclient.Headers.Add("User-Agent", "MyApp")
            End If
            wclient.DownloadFile("http://updates.example/program/new.txt", stempdir_ & "zenmetro_new.txt")
        End Using
        ' i_status is preset to 1 before prover_obnovlen. If that routine leaves it at 1 or sets
        ' it to 2, the help menu icon and s_status change. Any other value leaves both unchanged.
        i_status = 1
        prover_obnovlen()
        If i_status = 2 Then
            mnuspravka.Image = ToolStripMenuItem1.Image
            s_status = "Доступны бесплатные обновления для вашей версии программы. Рекомендуем использовать в работе актуальную версию программы."
        End If
        If i_status = 1 Then
            mnuspravka.Image = ToolStripMenuItem2.Image
            s_status = "Доступно обновление для вашей версии программы. Рекомендуем использовать в работе последнюю версию программы."
        End If
2:
        On Error GoTo 0
        ' load_f is True only while polez and skvaj are shown minimized, restored and closed, so
        ' their own code can tell it is running inside this preload pass.
        load_f = True
        polez.WindowState = FormWindowState.Minimized
        polez.Show()
        polez.WindowState = FormWindowState.Normal
        polez.Close()
        skvaj.WindowState = FormWindowState.Minimized
        skvaj.Show()
        skvaj.WindowState = FormWindowState.Normal
        skvaj.Close()
        load_f = False
        Activate()
        Activate()
        ' Needed so the normal path never reaches Resume at label 1, which would fail without an
        ' active error.
        Exit Sub
1:
        Resume 2
    End Sub

    ''' <summary>
    ''' Rebuilds the items of acad.Combo1(0) from linetype.txt and copies them into Combo1(1), (2),
    ''' (3) and (6). Each combo keeps its previous selection when that index still exists.
    ''' </summary>
    Private Sub FillComboLists()
        Dim i As Short, jjj As Short, kkk As String
        ' The read loop has no end-of-file test. It ends when Input raises an error at end of
        ' file, and a missing file is handled the same way.
        On Error GoTo 434
        jjj = acad.Combo1(0).SelectedIndex
        acad.Combo1(0).Items.Clear()
        FileOpen(1, stempdir_common & "linetype.txt", OpenMode.Input)
4534:
        ' Input reads comma- or line-delimited fields, so a line containing commas adds several
        ' items.
        Input(1, kkk)
        acad.Combo1(0).Items.Add(kkk)
        GoTo 4534
434:
        ' FreeFile returns the lowest unused file number, so a result of 2 means file 1 is still
        ' open and must be closed. If FileOpen itself failed, FreeFile returns 1 and nothing is
        ' closed.
        If FreeFile() = 2 Then FileClose(1)
        On Error GoTo 0
        ' A previous index of -1 (no selection) always passes this test and simply reassigns -1.
        ' An index beyond a shorter new list is dropped, and the combo keeps no selection.
        If jjj <= acad.Combo1(0).Items.Count - 1 Then acad.Combo1(0).SelectedIndex = jjj
        ''''''''''1''''''''
        jjj = acad.Combo1(1).SelectedIndex
        acad.Combo1(1).Items.Clear()
        ' Items are taken from Combo1(0) by zero-based position, so the loop runs from 1 to Count
        ' and reads i - 1.
        For i = 1 To acad.Combo1(0).Items.Count
            acad.Combo1(1).Items.Add(VB6.GetItemString(acad.Combo1(0), i - 1))
        Next i
        If jjj <= acad.Combo1(1).Items.Count - 1 Then acad.Combo1(1).SelectedIndex = jjj
        '''''''''''''2'''''
        jjj = acad.Combo1(2).SelectedIndex
        acad.Combo1(2).Items.Clear()
        For i = 1 To acad.Combo1(0).Items.Count
            acad.Combo1(2).Items.Add(VB6.GetItemString(acad.Combo1(0), i - 1))
        Next i
        If jjj <= acad.Combo1(2).Items.Count - 1 Then acad.Combo1(2).SelectedIndex = jjj
        ''''''''''''''3'''''
        jjj = acad.Combo1(3).SelectedIndex
        acad.Combo1(3).Items.Clear()
        For i = 1 To acad.Combo1(0).Items.Count
            acad.Combo1(3).Items.Add(VB6.GetItemString(acad.Combo1(0), i - 1))
        Next i
        If jjj <= acad.Combo1(3).Items.Count - 1 Then acad.Combo1(3).SelectedIndex = jjj
        ''''''''''''''''''6'''''
        jjj = acad.Combo1(6).SelectedIndex
        acad.Combo1(6).Items.Clear()
        For i = 1 To acad.Combo1(0).Items.Count
            acad.Combo1(6).Items.Add(VB6.GetItemString(acad.Combo1(0), i - 1))
        Next i
        If jjj <= acad.Combo1(6).Items.Count - 1 Then acad.Combo1(6).SelectedIndex = jjj
    End Sub

    ''' <summary>
    ''' Turns a click on the form into a table row. It rejects clicks when the table is empty, when
    ''' the click is outside 500–3500 twips vertically, or while the edit box Text1(1) is visible.
    ''' </summary>
    Private Sub Fund_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Click
        Dim i As Short, kp As Short
        If kk = 0 Or _lastTwipsY < 500 Or _lastTwipsY > 3500 Or Text1(1).Visible = True Then
            Beep()
            Exit Sub
        End If
        kp = 170
        ' Rows are treated as 170 twips high, starting at 450. The Double quotient is rounded when
        ' stored in the Short. Example: y = 800 gives 350 / 170 = 2.06, so kp = 2, and with
        ' _scrollIndex = 3 the row is 3 + 2 - 1 = 4.
        kp = CShort(_lastTwipsY - 450) / kp
        ' This rejects positions past the last row kk and the header position. Example: y = 520
        ' gives kp = 0, which with _scrollIndex = 1 yields row 0 and a beep.
        If kp + _scrollIndex - 1 > kk Or kp + _scrollIndex - 1 = 0 Then
            Beep()
            Exit Sub
        End If
        _selectedIndex = _scrollIndex + kp - 1
        pocaz()
        Text1(0).Text = sname(_selectedIndex)
        ' Column 17 holds a 1-based choice. Subtracting 1 gives 0..3, and a stored 0 (giving -1)
        ' maps to 3. Example: a stored 2 becomes 1.
        _checkIndex = Int(f(_selectedIndex, 17))
        _checkIndex = _checkIndex - 1
        If _checkIndex = -1 Then _checkIndex = 3
        ' The flag is raised only around the direct handler call, so Command5_Click can tell that
        ' a code call made it run rather than the user.
        _recalcFromCode = 1
        Call Command5_Click(Command5, New System.EventArgs())
        _recalcFromCode = 0
        ' Column 18 is handled the same way but with 0 mapped to 4. Example: a stored 1 becomes 0
        ' and then 4, and a stored 3 becomes 2.
        kmnu = Int(f(_selectedIndex, 18))
        kmnu = kmnu - 1
        If kmnu = 0 Then kmnu = 4
        ' icmd6 brackets the Comm6_Click call the same way _recalcFromCode brackets
        ' Command5_Click.
        icmd6 = 1
        Call Comm6_Click(Comm6, New System.EventArgs())
        icmd6 = 0
        If _selectedIndex <> 0 Then
            ' Column pairs 19/20, 21/22 and 23/24 are shown as "a x b". Str adds a leading space
            ' for non-negative numbers.
            Label9.Text = "Подколонник :" & vbCrLf & Str(f(_selectedIndex, 19)) + " x" + Str(f(_selectedIndex, 20))
            Label10.Text = "Смещение :" & vbCrLf & Str(f(_selectedIndex, 21)) + " x" + Str(f(_selectedIndex, 22))
            Label13.Text = "Пластина :" & vbCrLf & Str(f(_selectedIndex, 23)) + " x" + Str(f(_selectedIndex, 24))
            Call UpdateModeDisplay()
        Else
            Label9.Text = "Подколонник :"
            Label10.Text = "Смещение :"
            Label13.Text = "Пластина :"
        End If
    End Sub

    ''' <summary>
    ''' A double-click on a selected row acts like pressing InputButtons(1), but only when the row
    ''' editor is not already open.
    ''' </summary>
    Private Sub Fund_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.DoubleClick
        If _selectedIndex = 0 Then Exit Sub
        If Text1(1).Visible = True Then Exit Sub
        Call cmdvvod_Click(InputButtons(1), New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Fills the constant tables ibaza1 (rows 1–16, columns 1–4) and ibaza2. Row and column 0 of
    ''' ibaza1, and ibaza2 entries 138–162, are not assigned here and keep whatever values they
    ''' already held.
    ''' </summary>
    Private Sub load11()
        Dim i As Short
        ibaza1(1, 1) = 3
        ibaza1(1, 2) = 2
        ibaza1(1, 3) = 5
        ibaza1(1, 4) = 5
        ibaza1(2, 1) = 1
        ibaza1(2, 2) = 1
        ibaza1(2, 3) = 3
        ibaza1(2, 4) = 3
        ibaza1(3, 1) = 1
        ibaza1(3, 2) = 1
        ibaza1(3, 3) = 3
        ibaza1(3, 4) = 3
        ibaza1(4, 1) = 1
        ibaza1(4, 2) = 1
        ibaza1(4, 3) = 3
        ibaza1(4, 4) = 3
        ibaza1(5, 1) = 2
        ibaza1(5, 2) = 1
        ibaza1(5, 3) = 2
        ibaza1(5, 4) = 2
        ibaza1(6, 1) = 2
        ibaza1(6, 2) = 1
        ibaza1(6, 3) = 2
        ibaza1(6, 4) = 2
        ibaza1(7, 1) = 2
        ibaza1(7, 2) = 1
        ibaza1(7, 3) = 2
        ibaza1(7, 4) = 2
        ibaza1(8, 1) = 7
        ibaza1(8, 2) = 0
        ibaza1(8, 3) = 6
        ibaza1(8, 4) = 6
        ibaza1(9, 1) = 1
        ibaza1(9, 2) = 2
        ibaza1(9, 3) = 2
        ibaza1(9, 4) = 2
        ibaza1(10, 1) = 1
        ibaza1(10, 2) = 1
        ibaza1(10, 3) = 2
        ibaza1(10, 4) = 2
        ibaza1(11, 1) = 2
        ibaza1(11, 2) = 1
        ibaza1(11, 3) = 2
        ibaza1(11, 4) = 2
        ibaza1(12, 1) = 3
        ibaza1(12, 2) = 2
        ibaza1(12, 3) = 3
        ibaza1(12, 4) = 3
        ibaza1(13, 1) = 1
        ibaza1(13, 2) = 1
        ibaza1(13, 3) = 2
        ibaza1(13, 4) = 2
        ibaza1(14, 1) = 2
        ibaza1(14, 2) = 1
        ibaza1(14, 3) = 2
        ibaza1(14, 4) = 2
        ibaza1(15, 1) = 1
        ibaza1(15, 2) = 1
        ibaza1(15, 3) = 1
        ibaza1(15, 4) = 1
        ibaza1(16, 1) = 3
        ibaza1(16, 2) = 2
        ibaza1(16, 3) = 5
        ibaza1(16, 4) = 5
        ibaza2(0) = 0
        ibaza2(1) = 4417
        ibaza2(2) = 5433
        ibaza2(3) = 7110
        ibaza2(4) = 9065
        ibaza2(5) = 11880
        ibaza2(6) = 14906
        ibaza2(7) = 30530
        ibaza2(8) = 0
        ibaza2(9) = 0
        ibaza2(10) = 0
        ibaza2(11) = 0
        ibaza2(12) = 718
        ibaza2(13) = 683
        ibaza2(14) = 500
        ibaza2(15) = 511
        ibaza2(16) = 817
        ibaza2(17) = 897
        ibaza2(18) = 748
        ibaza2(19) = 730
        ibaza2(20) = 0
        ibaza2(21) = 0
        ibaza2(22) = 0
        ibaza2(23) = 0
        ibaza2(24) = 7575
        ibaza2(25) = 4497
        ibaza2(26) = 3881
        ibaza2(27) = 2795
        ibaza2(28) = 9600
        ibaza2(29) = 5603
        ibaza2(30) = 4809
        ibaza2(31) = 3366
        ibaza2(32) = 16797
        ibaza2(33) = 9531
        ibaza2(34) = 8122
        ibaza2(35) = 5415
        ibaza2(36) = 22959
        ibaza2(37) = 12975
        ibaza2(38) = 11021
        ibaza2(39) = 7394
        ibaza2(40) = 30564
        ibaza2(41) = 17288
        ibaza2(42) = 14650
        ibaza2(43) = 9834
        ibaza2(44) = 41412
        ibaza2(45) = 23469
        ibaza2(46) = 19806
        ibaza2(47) = 13593
        ibaza2(48) = 51731
        ibaza2(49) = 29200
        ibaza2(50) = 24609
        ibaza2(51) = 16604
        ibaza2(52) = 0
        ibaza2(53) = 0
        ibaza2(54) = 0
        ibaza2(55) = 0
        ibaza2(56) = 1326
        ibaza2(57) = 1012
        ibaza2(58) = 903
        ibaza2(59) = 785
        ibaza2(60) = 1326
        ibaza2(61) = 1012
        ibaza2(62) = 903
        ibaza2(63) = 785
        ibaza2(64) = 2260
        ibaza2(65) = 1809
        ibaza2(66) = 1525
        ibaza2(67) = 1397
        ibaza2(68) = 4132
        ibaza2(69) = 3360
        ibaza2(70) = 2721
        ibaza2(71) = 2647
        ibaza2(72) = 7321
        ibaza2(73) = 6126
        ibaza2(74) = 5105
        ibaza2(75) = 4891
        ibaza2(76) = 11858
        ibaza2(77) = 9928
        ibaza2(78) = 8717
        ibaza2(79) = 7804
        ibaza2(80) = 16012
        ibaza2(81) = 13501
        ibaza2(82) = 11574
        ibaza2(83) = 11088
        ibaza2(84) = 598
        ibaza2(85) = 833
        ibaza2(86) = 1421
        ibaza2(87) = 1666
        ibaza2(88) = 571
        ibaza2(89) = 592
        ibaza2(90) = 612
        ibaza2(91) = 653
        ibaza2(92) = 674
        ibaza2(93) = 697
        ibaza2(94) = 720
        ibaza2(95) = 748
        ibaza2(96) = 975
        ibaza2(97) = 1077
        ibaza2(98) = 1178
        ibaza2(99) = 1280
        ibaza2(100) = 612
        ibaza2(101) = 340
        ibaza2(102) = 270
        ibaza2(103) = 214
        ibaza2(104) = 157
        ibaza2(105) = 128
        ibaza2(106) = 1000
        ibaza2(107) = 40
        ibaza2(108) = 7700
        ibaza2(109) = 0
        ibaza2(110) = 544
        ibaza2(111) = 2500
        ibaza2(112) = 0
        ibaza2(113) = 0
        ibaza2(114) = 1
        ' Clears entries 115–134 in one loop so that values left from earlier use do not survive a
        ' reload.
        For i = 115 To 134
            ibaza2(i) = 0
        Next i
        ibaza2(135) = 50
        ibaza2(136) = 50
        ibaza2(137) = 100
        ibaza2(163) = 1
        ibaza2(164) = 460
        ibaza2(165) = 0
    End Sub

End Class
