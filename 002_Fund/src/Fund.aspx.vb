' Form logic for one selected row of the f and _loadTable arrays: it turns that row into
' pressures, moments and horizontal forces, draws the points from BoreholeGrid on DrawPanel,
' switches the grid panel on and off, loads RTF help files when the mouse passes over panel
' buttons, and keeps the five Check1 boxes to one choice stored in f(row, 30). _selectedIndex
' picks the row for every calculation and checkbox handler, and row 0 means no row is selected.
' s_R1_FileName records which help file ReportTextBox holds, so that a file is loaded again only
' when a different button is hovered. ToggleTablePanel makes DrawPanel visible before it calls
' DrawGraph, and DrawGraph reads lraz, which it recomputes only when lrazk is nonzero.
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Fund
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads columns 5–9 and either 1–2 or 13–14 of row _selectedIndex of f, plus columns 1–7 of
    ''' _loadTable. It adds the offset terms, applies the divisors and may turn each moment into a
    ''' pressure. The results go to _pressureA/_pressureB, qpdsvn, _moment1/_moment2 and
    ''' _horizontalForce1/_horizontalForce2.
    ''' </summary>
    Private Sub CalculateRazValues()
        Dim kk As Single, i As Single
        Dim nnn As Single, ppp As Single, qqq As Single, rrr As Single
        Dim sss As Single, ttt As Single, uuu As Single, kv As Single
        Dim kh As Single, kznak As Single, qmax As Single, qmin As Single
        Dim qmaxzn As Single, qminzn As Single, qmaxzn2 As Single, qminzn2 As Single
        Dim ptud1 As Single, ptud2 As Single
        ' With no row selected, every output field keeps its previous value.
        If _selectedIndex = 0 Then Exit Sub
        uuu = f(_selectedIndex, 9)
        ttt = f(_selectedIndex, 8)
        sss = f(_selectedIndex, 5)
        rrr = f(_selectedIndex, 6)
        qqq = f(_selectedIndex, 7)
        ' A negative value in column 13 makes the code use columns 1 and 2 for ppp and nnn instead
        ' of columns 13 and 14.
        If f(_selectedIndex, 13) < 0 Then
            ppp = f(_selectedIndex, 1)
            nnn = f(_selectedIndex, 2)
        Else
            ppp = f(_selectedIndex, 13)
            nnn = f(_selectedIndex, 14)
        End If
        ptud2 = 0
        ptud1 = 0
        kv = _loadTable(_selectedIndex, 1)
        kh = _loadTable(_selectedIndex, 2)
        kk = _loadTable(_selectedIndex, 3)
        i = _loadTable(_selectedIndex, 4)
        kznak = _loadTable(_selectedIndex, 5)
        _edgeOffsetAValue = _loadTable(_selectedIndex, 6)
        _edgeOffsetBValue = _loadTable(_selectedIndex, 7)
        ' The kv, kh and i divisors are applied only when greater than 1, so a value of 0 or 1
        ' leaves the quantity unchanged.
        If kv > 1 Then uuu = uuu / kv
        If kv > 1 Then ttt = ttt / kv
        ' A non-negative offset adds |sss| times the offset to qqq. For example, sss = -200 and
        ' offset 0.3 give qqq += 60.
        If _edgeOffsetAValue >= 0 Then
            qqq = qqq + Math.Abs(sss) * _edgeOffsetAValue
            qmin = _edgeOffsetAValue
            qminzn = Math.Abs(sss) * _edgeOffsetAValue ''р 1-2 тэта 1-2
            qmaxzn = ppp / 2 - _edgeOffsetAValue
        Else
            ' A negative offset is used only when ppp is larger than its magnitude, and then half
            ' of (ppp + offset) is the lever arm. For example, ppp = 2 and offset -0.6 give 0.7,
            ' so qqq += |sss| * 0.7. When ppp <= |offset|, qqq is left unchanged.
            If ppp > Math.Abs(_edgeOffsetAValue) Then
                qqq = qqq + Math.Abs(sss) * Math.Abs((ppp + _edgeOffsetAValue) / 2) ''р 1-2 тэта 1-2
                qmin = Math.Abs((ppp + _edgeOffsetAValue) / 2)
                qminzn = Math.Abs(sss) * qmin ''р 1-2 тэта 1-2
                qmaxzn = Math.Abs(_edgeOffsetAValue) / 2
            End If
        End If
        ' Same rule as offset A, but it applies to rrr, with nnn as the width.
        If _edgeOffsetBValue >= 0 Then
            rrr = rrr + Math.Abs(sss) * _edgeOffsetBValue
            qmax = _edgeOffsetBValue
            qminzn2 = Math.Abs(sss) * _edgeOffsetBValue
            qmaxzn2 = nnn / 2 - _edgeOffsetBValue
        Else
            If nnn > Math.Abs(_edgeOffsetBValue) Then
                rrr = rrr + Math.Abs(sss) * Math.Abs((nnn + _edgeOffsetBValue) / 2)
                qmax = Math.Abs((nnn + _edgeOffsetBValue) / 2)
                qminzn2 = Math.Abs(sss) * qmax
                qmaxzn2 = Math.Abs(_edgeOffsetBValue) / 2
            End If
        End If
        If kv <> 0 Or kh <> 0 Or i <> 0 Then
            qmaxzn = ppp / 2
            qmaxzn2 = nnn / 2
        End If

        ' sss is divided by kv only here, after both offset terms have used the undivided sss.
        ' Moving this line above the offset block would change both moments.
        If kv > 1 Then sss = sss / kv
        If kh > 1 Then qqq = qqq / kh
        If i > 1 Then rrr = rrr / i
        ' A positive kk turns the moment into an edge pressure and clears the moment. For example,
        ' qqq = 60 and kk = 1.5 give ptud2 = 40 and qqq = 0.
        If kk > 0 Then
            ptud2 = Math.Abs(qqq) / kk
            qqq = 0
        End If
        If kznak > 0 Then
            ptud1 = Math.Abs(rrr) / kznak
            rrr = 0
        End If
        _pressureB = ptud1
        _pressureA = ptud2
        ' When kk and kznak are both <= 0, both pressures stay 0 and qpdsvn equals the divided sss
        ' alone.
        qpdsvn = sss + ptud2 + ptud1
        _moment1 = rrr
        _moment2 = qqq
        _horizontalForce1 = ttt
        _horizontalForce2 = uuu
    End Sub
    ''' <summary>
    ''' Runs the dfgfdgh menu handler with a fresh EventArgs. sys9 is copied only after that handler
    ''' returns, while c7–c9 copy it before they call their handler.
    ''' </summary>
    Private Sub c6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PanelButton6.Click
        dfgfdgh_Click(DfgfdghMenuItem, New System.EventArgs())
        sys9 = sys8
    End Sub
    Private Sub c6_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles PanelButton6.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
e_0:
        ' Any exception from LoadFile jumps to the message box below.
        On Error GoTo err_Renamed
        ' The file name is recorded only after LoadFile succeeds, so a file that fails to load is
        ' tried again and reported again on every mouse move.
        If s_R1_FileName <> sdir_ & "raz_pt.rtf" Then
            ReportTextBox.Visible = True
            ReportTextBox.LoadFile(sdir_ & "raz_pt.rtf")
            Frame12.Visible = False
            s_R1_FileName = sdir_ & "raz_pt.rtf"
        End If
        Exit Sub
err_Renamed:
        MsgBox("Не могу загрузить файл справки raz_pt.rtf", MsgBoxStyle.Exclamation, "Помощь")
    End Sub
    Private Sub c7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PanelButton7.Click
        sys9 = sys8
        welui_Click(welui, New System.EventArgs())
    End Sub
    Private Sub c7_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles PanelButton7.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
e_0:
        On Error GoTo err_Renamed
        ' The same help file as PanelButton8. Moving between these two buttons does not reload it.
        If s_R1_FileName <> sdir_ & "raz_m.rtf" Then
            ReportTextBox.Visible = True

            ReportTextBox.LoadFile(sdir_ & "raz_m.rtf")
            Frame12.Visible = False
            s_R1_FileName = sdir_ & "raz_m.rtf"
        End If
        Exit Sub
err_Renamed:
        MsgBox("Не могу загрузить файл справки raz_m.rtf", MsgBoxStyle.Exclamation, "Помощь")
    End Sub
    Private Sub c8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PanelButton8.Click
        sys9 = sys8
        ljgsd_Click(LjgsdMenuItem, New System.EventArgs())
    End Sub
    Private Sub c8_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles PanelButton8.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
e_0:
        On Error GoTo err_Renamed
        ' Shares raz_m.rtf with PanelButton7, so the cached name check skips the reload when
        ' coming from that button.
        If s_R1_FileName <> sdir_ & "raz_m.rtf" Then
            ReportTextBox.Visible = True

            ReportTextBox.LoadFile(sdir_ & "raz_m.rtf")
            Frame12.Visible = False
            s_R1_FileName = sdir_ & "raz_m.rtf"
        End If
        Exit Sub
err_Renamed:
        MsgBox("Не могу загрузить файл справки raz_m.rtf", MsgBoxStyle.Exclamation, "Помощь")
    End Sub
    Private Sub c9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PanelButton9.Click
        sys9 = sys8
        kg_Click(ApplyMomentMenuItem, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Clears the panel and works out the scale lraz from the extremes of grid columns 2 and 3. It
    ''' then draws an optional grid, dashed centre axes, a border, one marker and label per grid
    ''' row, and two corner labels, and finally assigns a clone of imgf to DrawPanel.Image.
    ''' </summary>
    Private Sub DrawGraph()
        Dim k, xt, yt As Integer
        Dim m As Short

        ' _flipVertical is set to 1 just before the test, so _flipSign always ends up as 1.
        _flipVertical = 1
        If _flipVertical = 0 Then
            _flipSign = -1
        Else
            _flipSign = 1
        End If


        Graff.Clear(DrawPanel.BackColor)

        LinePen.Width = 1
        LinePen.DashStyle = Drawing2D.DashStyle.Solid

        ' When lrazk is 0, lraz is not recomputed, and the value left from an earlier call is used
        ' for the grid and the corner labels.
        If lrazk = 0 Then GoTo met100
        ' Min and max are seeded from row 1, and the loop then scans rows 2 to Rows-1.
        BoreholeGrid.Row = 1
        BoreholeGrid.Col = 2
        lxmax = Val(BoreholeGrid.Text)
        lxmin = Val(BoreholeGrid.Text)
        sys9 = sys8
        BoreholeGrid.Row = 1
        BoreholeGrid.Col = 3
        lymax = Val(BoreholeGrid.Text)
        lymin = Val(BoreholeGrid.Text)
        For m = 2 To BoreholeGrid.Rows - 1
            BoreholeGrid.Row = m
            BoreholeGrid.Col = 2
            If lxmin > Val(BoreholeGrid.Text) Then lxmin = Val(BoreholeGrid.Text)
            If lxmax < Val(BoreholeGrid.Text) Then lxmax = Val(BoreholeGrid.Text)
            BoreholeGrid.Col = 3
            If lymin > Val(BoreholeGrid.Text) Then lymin = Val(BoreholeGrid.Text)
            If lymax < Val(BoreholeGrid.Text) Then lymax = Val(BoreholeGrid.Text)
        Next m
        lraz = 0
        ' With lrazk = 1 both minima are pinned to 0, so only the maxima and zero set the range.
        ' Both assignments belong to the single-line If.
        If lrazk = 1 Then lxmin = 0 : lymin = 0
        ' When every extreme is zero the scale would be 0, so a default of 1200 is used and later
        ' divisions by lraz stay valid.
        If lxmin = 0 And lxmax = 0 And lymin = 0 And lymax = 0 Then
            lraz = 1200
        Else
            If Math.Abs(lxmax) >= lraz Then lraz = Math.Abs(lxmax)
            If Math.Abs(lxmin) >= lraz Then lraz = Math.Abs(lxmin)
            If Math.Abs(lymax) >= lraz Then lraz = Math.Abs(lymax)
            If Math.Abs(lymin) >= lraz Then lraz = Math.Abs(lymin)

            ' lraz becomes 2.2 times the largest absolute coordinate, rounded to a whole number.
            ' For example, an extreme of 500 gives 1100. That point then plots at 1290 +
            ' 500*2580/1100, about 2463 twips, which stays inside the 2580-twip square.
            lraz = Val(Format(lraz * 2 + 0.2 * lraz, "0"))
        End If
met100:

        If Val(Command10.Text) = 0 Then GoTo met200
        ' Besides avoiding division by zero, this skips the grid when the step rounds to 0 pixels.
        ' The Integer loop counter takes a rounded step, and a step of 0 would never advance.
        If lraz = 0 OrElse CInt(Val(Command10.Text) / lraz * TwipsToPixelsY(645 * 4)) = 0 Then GoTo met200
        'для удобства расчета i сетка
        For k = TwipsToPixelsY(645 * 2) To TwipsToPixelsY(645 * 4) Step Val(Command10.Text) / lraz * TwipsToPixelsY(645 * 4)
            LinePen.Color = System.Drawing.Color.White
            Graff.DrawLine(LinePen, 0, k, CSng(TwipsToPixelsX(645 * 4)), k)
            Graff.DrawLine(LinePen, k, 0, k, CSng(TwipsToPixelsY(645 * 4)))
        Next k
        'для удобства расчета i сетка
        For k = TwipsToPixelsY(645 * 2) To 0 Step -Val(Command10.Text) / lraz * TwipsToPixelsY(645 * 4)
            Graff.DrawLine(LinePen, 0, k, CSng(TwipsToPixelsX(645 * 4)), k)
            Graff.DrawLine(LinePen, k, 0, k, CSng(TwipsToPixelsY(645 * 4)))
        Next k
met200:

        LinePen.DashStyle = Drawing2D.DashStyle.Dash
        LinePen.Color = Color.Blue
        ' Dashed blue axes through the centre, at 1290 twips (half of 645*4) in both directions.
        Graff.DrawLine(LinePen, 0, CSng(TwipsToPixelsY(645 * 2)), CSng(TwipsToPixelsX(645 * 4)), CSng(TwipsToPixelsY(645 * 2)))
        Graff.DrawLine(LinePen, CSng(TwipsToPixelsX(1290 + 0)), 0, CSng(TwipsToPixelsX(1290 + 0)), CSng(TwipsToPixelsY(2580)))


        LinePen.Width = 3
        LinePen.DashStyle = Drawing2D.DashStyle.Solid
        Graff.DrawRectangle(LinePen, 0, 0, CSng(TwipsToPixelsX(645 * 4)), CSng(TwipsToPixelsY(645 * 4)))
        ' With lrazk = 0 no point markers are drawn.
        If lrazk = 0 Then GoTo met300
        LinePen.Width = 1
        _fillBrush.Color = System.Drawing.Color.Lime
met250:
        ' Each row's point is plotted at x = 1290 + xt*2580/lraz twips and y = 2580 - (1290 +
        ' yt*2580/lraz) twips, so positive y goes upward. For example, xt = yt = 0 lands on the
        ' centre. Each point gets a 100-twip filled circle and a cross with arms of 100 twips.
        For m = 1 To BoreholeGrid.Rows - 1
            BoreholeGrid.Row = m
            BoreholeGrid.Col = 2
            ' xt and yt are Integer, so fractional grid coordinates are rounded before plotting.
            xt = Val(BoreholeGrid.Text)
            BoreholeGrid.Col = 3
            yt = Val(BoreholeGrid.Text)
            'такой же цвет круга для всех центров
            LinePen.Color = System.Drawing.Color.Lime
            _fillBrush.Color = System.Drawing.Color.Lime
            Graff.FillEllipse(_fillBrush, CSng(TwipsToPixelsX(645 * 2 + (xt * (645 * 4)) / lraz - 50)), CSng(TwipsToPixelsY(645 * 4 - ((645 * 2 + (yt * (645 * 4)) / lraz)) - 50)), CSng(TwipsToPixelsX(100)), CSng(TwipsToPixelsY(100)))
            Graff.DrawEllipse(LinePen, CSng(TwipsToPixelsX(645 * 2 + (xt * (645 * 4)) / lraz - 50)), CSng(TwipsToPixelsY(645 * 4 - ((645 * 2 + (yt * (645 * 4)) / lraz)) - 50)), CSng(TwipsToPixelsX(100)), CSng(TwipsToPixelsY(100)))
            Graff.DrawLine(LinePen, CSng(TwipsToPixelsX(645 * 2 + (xt * (645 * 4)) / lraz - 100)), CSng(TwipsToPixelsY(645 * 4 - ((645 * 2 + (yt * (645 * 4)) / lraz)))), CSng(TwipsToPixelsX(645 * 2 + (xt * (645 * 4)) / lraz + 100)), CSng(TwipsToPixelsY(645 * 4 - ((645 * 2 + (yt * (645 * 4)) / lraz)))))
            Graff.DrawLine(LinePen, CSng(TwipsToPixelsX(645 * 2 + (xt * (645 * 4)) / lraz)), CSng(TwipsToPixelsY(645 * 4 - ((645 * 2 + (yt * (645 * 4)) / lraz - 100)))), CSng(TwipsToPixelsX(645 * 2 + (xt * (645 * 4)) / lraz)), CSng(TwipsToPixelsY(645 * 4 - ((645 * 2 + (yt * (645 * 4)) / lraz + 100)))))
            LinePen.Color = System.Drawing.Color.Black
            _fillBrush.Color = System.Drawing.Color.Black
            ' Column 0 of the same row supplies the label text.
            BoreholeGrid.Col = 0
            ' When the point's height from the bottom edge is more than 300 twips, the label sits
            ' 250 twips above the point. Otherwise it sits 100 twips above and 25 twips further
            ' left.
            If 1290 + (yt * (645 * 4)) / lraz > 300 Then
                Graff.DrawString(BoreholeGrid.Text, drawFont, _fillBrush, CInt(TwipsToPixelsX(645 * 2 + (xt * (645 * 4)) / lraz - 100)), CInt(TwipsToPixelsY(645 * 4 - ((645 * 2 + (yt * (645 * 4)) / lraz + 250)))))
            Else
                Graff.DrawString(BoreholeGrid.Text, drawFont, _fillBrush, CInt(TwipsToPixelsX(645 * 2 + (xt * (645 * 4)) / lraz - 125)), CInt(TwipsToPixelsY(645 * 4 - ((645 * 2 + (yt * (645 * 4)) / lraz + 100)))))

            End If
        Next m
met300:

        LinePen.Color = System.Drawing.Color.Black
        LinePen.DashStyle = Drawing2D.DashStyle.Solid
        ' Prints the extents of the square as "-lraz/2,lraz/2" at the top left and
        ' "-lraz/2,-lraz/2" at the bottom left, both placed relative to _baseY. For example, lraz
        ' = 1100 prints -550,550 and -550,-550.
        Graff.DrawString(Format((-lraz / 2), "0") + "," + Format((lraz / 2), "0"), drawFont, _fillBrush, CInt(TwipsToPixelsX(50)), _baseY - CInt(TwipsToPixelsY(2700)))
        Graff.DrawString(Format((-lraz / 2), "0") + "," + Format((-lraz / 2), "0"), drawFont, _fillBrush, CInt(TwipsToPixelsX(50)), _baseY - CInt(TwipsToPixelsY(350)))
        DrawPanel.ForeColor = System.Drawing.ColorTranslator.FromOle(&H8080&)
        LinePen.Color = System.Drawing.ColorTranslator.FromOle(&H8080&)
        DrawPanel.Image = imgf.Clone

        Exit Sub
    End Sub
    ''' <summary>
    ''' Switches between two states. In one, BoreholeGrid, its command buttons and the drawing are
    ''' shown, and InputButtons(0) and Command6 are disabled. The other state reverses this. Showing
    ''' the grid also hides GridFive and its buttons and redraws the graph.
    ''' </summary>
    Private Sub ToggleTablePanel()
        If BoreholeGrid.Visible = True Then
            BoreholeGrid.Visible = False
            Command7.Visible = False
            Command8.Visible = False
            Command10.Visible = False
            Command9.Visible = False
            Command13.Visible = False
            InputButtons(0).Enabled = True
            Command6.Enabled = True
            DrawPanel.Visible = False
        Else
            GridFive.Visible = False
            ActionButtons(0).Visible = False
            ConfirmButton.Visible = False
            CancelButton.Visible = False

            BoreholeGrid.Visible = True
            sys9 = sys8
            Command7.Visible = True
            Command8.Visible = True
            Command10.Visible = True
            Command9.Visible = True
            Command13.Visible = True
            InputButtons(0).Enabled = False
            Command6.Enabled = False
            DrawPanel.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0C0)
            ' When InputTextBox3(1) is showing, the vr handler runs before the panel is made
            ' visible and drawn.
            If InputTextBox3(1).Visible = True Then vr_Click(ActionMenuItem, New System.EventArgs())
            DrawPanel.Visible = True
            ' Drawing happens only after DrawPanel is made visible, and this is the only redraw in
            ' this toggle.
            DrawGraph()
        End If
    End Sub
    Private Sub c9_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles PanelButton9.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
e_0:
        On Error GoTo err_Renamed
        ' Same caching and error handling as the other MouseMove handlers, for raz_p.rtf.
        If s_R1_FileName <> sdir_ & "raz_p.rtf" Then
            ReportTextBox.Visible = True

            ReportTextBox.LoadFile(sdir_ & "raz_p.rtf")
            Frame12.Visible = False
            s_R1_FileName = sdir_ & "raz_p.rtf"
        End If
        Exit Sub
err_Renamed:
        MsgBox("Не могу загрузить файл справки raz_p.rtf", MsgBoxStyle.Exclamation, "Помощь")
    End Sub
    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
        ' The handler does nothing unless IsInitializing is True.
        If Not IsInitializing Then Exit Sub
        Dim Index As Short = Check1.GetIndex(eventSender)
        'чтобы одновременно один только был
        If kch = 1 Then Exit Sub

        kch = 1
        sys9 = sys8
        ' When column 122 of the row is 1, any box other than index 2 calls zamoroz and forces
        ' only box 2 on. This runs even when _selectedIndex is 0.
        If f(_selectedIndex, 122) = 1 And Index <> 2 Then 'Это по территории замороженное
            zamoroz()
            Check1(0).Checked = False
            Check1(1).Checked = False
            Check1(2).Checked = True
            Check1(3).Checked = False
            Check1(4).Checked = False
            kch = 0
            Exit Sub
        End If
        ' Exactly one box always stays checked, and f(row, 30) records its index. Checking box n
        ' stores n. Unchecking box n checks box n+1 and stores n+1, with box 4 wrapping to box 0.
        ' For example, unchecking box 2 checks box 3 and stores 3.
        If Index = 0 And Check1(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
            Check1(1).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(2).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(3).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(4).CheckState = System.Windows.Forms.CheckState.Unchecked
            If _selectedIndex <> 0 Then f(_selectedIndex, 30) = 0
        ElseIf Index = 0 And Check1(Index).CheckState = System.Windows.Forms.CheckState.Unchecked Then
            Check1(1).CheckState = System.Windows.Forms.CheckState.Checked
            Check1(2).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(3).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(4).CheckState = System.Windows.Forms.CheckState.Unchecked
            If _selectedIndex <> 0 Then f(_selectedIndex, 30) = 1
        ElseIf Index = 1 And Check1(Index).CheckState = System.Windows.Forms.CheckState.Unchecked Then
            Check1(0).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(2).CheckState = System.Windows.Forms.CheckState.Checked
            Check1(3).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(4).CheckState = System.Windows.Forms.CheckState.Unchecked
            If _selectedIndex <> 0 Then f(_selectedIndex, 30) = 2
        ElseIf Index = 1 And Check1(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
            Check1(0).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(2).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(3).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(4).CheckState = System.Windows.Forms.CheckState.Unchecked
            If _selectedIndex <> 0 Then f(_selectedIndex, 30) = 1
        ElseIf Index = 2 And Check1(Index).CheckState = System.Windows.Forms.CheckState.Unchecked Then
            Check1(0).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(1).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(3).CheckState = System.Windows.Forms.CheckState.Checked
            Check1(4).CheckState = System.Windows.Forms.CheckState.Unchecked
            If _selectedIndex <> 0 Then f(_selectedIndex, 30) = 3
        ElseIf Index = 2 And Check1(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
            Check1(0).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(1).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(3).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(4).CheckState = System.Windows.Forms.CheckState.Unchecked
            If _selectedIndex <> 0 Then f(_selectedIndex, 30) = 2
        ElseIf Index = 3 And Check1(Index).CheckState = System.Windows.Forms.CheckState.Unchecked Then
            Check1(0).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(1).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(2).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(4).CheckState = System.Windows.Forms.CheckState.Checked
            If _selectedIndex <> 0 Then f(_selectedIndex, 30) = 4
        ElseIf Index = 3 And Check1(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
            Check1(0).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(1).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(2).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(4).CheckState = System.Windows.Forms.CheckState.Unchecked
            If _selectedIndex <> 0 Then f(_selectedIndex, 30) = 3
        ElseIf Index = 4 And Check1(Index).CheckState = System.Windows.Forms.CheckState.Unchecked Then
            Check1(0).CheckState = System.Windows.Forms.CheckState.Checked
            Check1(1).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(2).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(3).CheckState = System.Windows.Forms.CheckState.Unchecked
            If _selectedIndex <> 0 Then f(_selectedIndex, 30) = 0
        ElseIf Index = 4 And Check1(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
            Check1(0).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(1).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(2).CheckState = System.Windows.Forms.CheckState.Unchecked
            Check1(3).CheckState = System.Windows.Forms.CheckState.Unchecked
            If _selectedIndex <> 0 Then f(_selectedIndex, 30) = 4
        Else
        End If
        kch = 0

        ' And binds tighter than Or, so the test reads (sicheck1_ empty and kk > 1) or (the row
        ' name differs from sicheck1_). kk here is a form-level value, not the local of
        ' CalculateRazValues.
        If sicheck1_ = "" And kk > 1 Or sname(_selectedIndex) <> sicheck1_ Then
            Dim i As Short
            Dim s1 As String, s2 As String, s5 As String, s6 As String
            Dim ss As String
            ss = sname(_selectedIndex)
            s6 = ""
            s5 = ""
            s2 = ""
            s1 = ""


            ' Only the adjacent rows are compared: row 1 looks at row 2, row kk looks at row kk-1,
            ' and any other row looks at both neighbours.
            If _selectedIndex = 1 Then
                s6 = sname(_selectedIndex + 1)
            Else
                If _selectedIndex = kk Then
                    s2 = sname(_selectedIndex - 1)
                Else
                    s5 = sname(_selectedIndex - 1)
                    s1 = sname(_selectedIndex + 1)
                End If
            End If
            ' If no adjacent row shares the name, the handler exits, nothing is copied and
            ' sicheck1_ keeps its value.
            If ss = s6 Or ss = s2 Or ss = s5 Or ss = s1 Then
            Else
                Exit Sub
            End If
            ' Copies the chosen code to every row from 1 to kk that has the same name, including
            ' rows that are not adjacent. sicheck1_ is then cleared.
            For i = 1 To kk
                If sname(i) = sname(_selectedIndex) Then
                    f(i, 30) = f(_selectedIndex, 30)
                End If
            Next i
            sicheck1_ = ""
        End If
    End Sub
    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
        If Not IsInitializing Then Exit Sub
        ' Unchecked shows vzv.Image5(0) and disables Frame11. Checked shows vzv.Image5(1) and
        ' enables Frame11.
        If Check2.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            Image2.Image = vzv.Image5(0).Image
            Frame11.Enabled = False
        Else
            Image2.Image = vzv.Image5(1).Image
            Frame11.Enabled = True
        End If
    End Sub
    Private Sub Check3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check3.CheckStateChanged
        If Not IsInitializing Then Exit Sub
        ' When Check3 is checked, both Text6 boxes become read-only and their labels are greyed
        ' out. Unchecking makes them editable again.
        If Check3.CheckState = CheckState.Unchecked Then
            Label14(0).Enabled = True
            Label15.Enabled = True
            Text6(0).ReadOnly = False
            Text6(1).ReadOnly = False
        Else
            Label14(0).Enabled = False
            Label15.Enabled = False
            Text6(0).ReadOnly = True
            Text6(1).ReadOnly = True
        End If
    End Sub
End Class
