' Windows form for checking anchor bolts on a round base and for setting bolt type, steel grade
' and other drawing options through menus. Menu clicks write codes into the shared tables vbm and
' vbm1 through BoltCode, at a slot derived from the selected bolt cb and the indexes cf and cp,
' and UpdateBoltLabel reads such a slot back as a diameter label. Button1_Click validates the
' inputs, spreads the load over bolts on a circle and colours the strength and fatigue ratios, and
' any input change blanks those results through ClearResults. Closing only hides the form unless
' Fund's report text is "end", and the inputs are saved into the auto_ globals.
Partial Class aut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns the code stored for bolt i1_trans in row ii_trans into _boltLabel. Bolts share slots
    ''' in pairs: Fix(i1 / 2 + 0.5) maps 1 and 2 to column 1, and 3 and 4 to column 2. From bolt 25
    ''' on, vbm1 is used with i1 - 24, so bolt 27 goes to column 2 of vbm1. A code outside the
    ''' listed cases leaves the previous label unchanged.
    ''' </summary>
    Sub UpdateBoltLabel()
        Dim t1 As String

        Dim ii, i1 As Short
        i1 = i1_trans
        ii = ii_trans
        If i1 < 25 Then
            _tableValue = vbm(cf, ii, Fix(i1 / 2 + 0.5))
        Else
            _tableValue = vbm1(cf, ii, Fix((i1 - 24) / 2 + 0.5))
        End If
        ' Positive codes are the type 1.1 bolts, written by BoltItem_Click from the first menu.
        ' Code 3 gives "20".
        If _tableValue >= 0 Then
            Select Case _tableValue
                Case 0
                    _boltLabel = "?"
                Case 1
                    _boltLabel = "12"
                Case 2
                    _boltLabel = "16"
                Case 3
                    _boltLabel = "20"
                Case 4
                    _boltLabel = "24"
                Case 5
                    _boltLabel = "30"
                Case 6
                    _boltLabel = "36"
                Case 7
                    _boltLabel = "42"
                Case 8
                    _boltLabel = "48"
            End Select
            t1 = ""
        Else
            If i1 < 25 Then
                _tableValue = vbm(cf, ii, Fix(i1 / 2 + 0.5))
            Else
                _tableValue = vbm1(cf, ii, Fix((i1 - 24) / 2 + 0.5))
            End If
            ' Negative codes are the type 2 bolts from the second menu, and their absolute value
            ' picks from a longer list of diameters. Code -3 gives "24", not "20", because this
            ' list starts one size higher.
            Select Case Math.Abs(_tableValue)
                Case 0
                    _boltLabel = "?"
                Case 1
                    _boltLabel = "16"
                Case 2
                    _boltLabel = "20"
                Case 3
                    _boltLabel = "24"
                Case 4
                    _boltLabel = "30"
                Case 5
                    _boltLabel = "36"
                Case 6
                    _boltLabel = "42"
                Case 7
                    _boltLabel = "48"
                Case 8
                    _boltLabel = "56"
                Case 9
                    _boltLabel = "64"
                Case 10
                    _boltLabel = "72"
                Case 11
                    _boltLabel = "80"
                Case 12
                    _boltLabel = "90"
                Case 13
                    _boltLabel = "100"
                Case 14
                    _boltLabel = "110"
                Case 15
                    _boltLabel = "125"
                Case 16
                    _boltLabel = "140"
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Cancelling the close keeps the form instance alive for the next use. It is only hidden and
    ''' Fund is re-enabled. The close goes through only when Fund's report box holds "end".
    ''' </summary>
    Private Sub aut_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Visible = False
        If Fund.ReportTextBox.Text <> "end" Then
            e.Cancel = 1
            IsInitializing1 = False
            Fund.Activate()
            Fund.Enabled = True
            'для контроля автоподбора ан
            auto_tb1 = TextBox1.Text
            auto_tb2 = TextBox2.Text
            auto_tb3 = TextBox3.Text
            auto_tb4 = TextBox4.Text
            auto_ch1 = CheckBox1.Checked
            auto_cb1 = ComboBox1.SelectedIndex
            auto_cb2 = ComboBox2.SelectedIndex
            auto_cb3 = ComboBox3.SelectedIndex
        End If
    End Sub
    ''' <summary>
    ''' Opening a dropdown cannot be refused here, so an invalid state starts Timer1, and its tick
    ''' closes the menu right after it opens. Without a selected bolt (cb equal to zero), nothing
    ''' can be assigned to it.
    ''' </summary>
    Private Sub bolt_DropDownOpened(sender As Object, e As EventArgs) Handles BoltMenu.DropDownOpened
        Dim ss As String
        If cb = Nothing Then ss = MsgBox("Нет выбранного болта !", MsgBoxStyle.Critical, "DWG Конструктор") : Timer1.Enabled = True : Exit Sub
        If cb < 25 Then
            ' The steel grade code lives 12 columns past the bolt's type slot, as BoltCode(12, …)
            ' writes it.
            _shiftedTableValue = vbm(cf, cp, Fix(cb / 2 + 0.5) + 12)
            ' форма 12
        Else
            _shiftedTableValue = vbm1(cf, cp, Fix((cb - 24) / 2 + 0.5) + 12)
            ' форма 12
        End If

        ' An empty steel slot closes the menu. The warning appears only when no grade has been
        ' chosen in this session either.
        If _shiftedTableValue = Nothing Then
            If _steelGradeCode = Nothing Then ss = MsgBox("Предварительно выберите марку стали !", MsgBoxStyle.Critical, "DWG Конструктор")
            Timer1.Enabled = True : Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Same checks as bolt_DropDownOpened, for the second bolt menu.
    ''' </summary>
    Private Sub bolt__DropDownOpened(sender As Object, e As EventArgs) Handles bolt_.DropDownOpened
        Dim ss As String
        If cb = Nothing Then ss = MsgBox("Нет выбранного болта !", MsgBoxStyle.Critical, "DWG Конструктор") : Timer1.Enabled = True : Exit Sub
        If cb < 25 Then
            _shiftedTableValue = vbm(cf, cp, Fix(cb / 2 + 0.5) + 12)
            ' форма 12
        Else
            _shiftedTableValue = vbm1(cf, cp, Fix((cb - 24) / 2 + 0.5) + 12)
            ' форма 12
        End If
        If _shiftedTableValue = Nothing Then
            If _steelGradeCode = Nothing Then ss = MsgBox("Предварительно выберите марку стали !", MsgBoxStyle.Critical, "DWG Конструктор")
            Timer1.Enabled = True : Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' One-shot timer: it disables itself and closes both bolt dropdowns opened by the handlers
    ''' above.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        BoltMenu.HideDropDown()
        bolt_.HideDropDown()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim hi, V1, Sa, N As Single
        Dim v As Double
        Dim i, poi As Short
        Dim d0, fibt As Single
        Dim Rba, A As Single
        Dim Ksp As Single
        ' poi stays -1 when no record is chosen in Combo1; otherwise poiskm_2 sets ipoi to the row
        ' of f used below.
        poi = -1
        If Combo1.SelectedIndex >= 0 Then
            poiskm_2()
            poi = ipoi
        End If
        ' Without a record, the label shows the first checked concrete grade in Fund's menu. With
        ' a record, it shows the grade whose index equals column 129 of that record.
        For i = 1 To 16
            If Fund.GradeMenuItems(i).Checked = True And poi = -1 Then
                Label38.Text = "Текущий класс бетона:" & vbCrLf & Fund.GradeMenuItems(i).Text
                Exit For
            ElseIf poi >= 0 Then
                If CShort(f(poi, 129)) = i Then
                    Label38.Text = "Текущий класс бетона:" & vbCrLf & Fund.GradeMenuItems(i).Text
                    Exit For
                End If
            End If
        Next

        ' опр загрузки
        If Val(TextBox4.Text) < 3 Then
            MsgBox("Задайте не менее трех болтов.", MsgBoxStyle.Exclamation, "Исходные данные") : Exit Sub
        ElseIf Val(TextBox3.Text) <= 0 Then
            MsgBox("Задайте значение Y1.", MsgBoxStyle.Exclamation, "Исходные данные") : Exit Sub
        ElseIf ComboBox1.SelectedIndex = -1 Then
            MsgBox("Выберите диаметр болта.", MsgBoxStyle.Exclamation, "Исходные данные") : Exit Sub
        ElseIf ComboBox2.SelectedIndex = -1 Then
            MsgBox("Выберите марку стали.", MsgBoxStyle.Exclamation, "Исходные данные") : Exit Sub
        ElseIf ComboBox3.SelectedIndex = -1 And CheckBox1.Checked = True Then
            MsgBox("Выберите число циклов нагружения.", MsgBoxStyle.Exclamation, "Исходные данные") : Exit Sub
        End If


        Dim ff As Single = 0
        Dim vmax As Single = 0
        Dim vsum2 As Single = 0
        Dim fk As Single
        ' Bolts sit evenly on a circle of diameter Y1, one every 2π/n radians starting at angle 0.
        ' V1 is each bolt's lever arm, taken as Y1/1000·cos(angle). vsum2 sums their squares and
        ' vmax keeps the largest.
        For i = 1 To Val(TextBox4.Text)
            V1 = Val(TextBox3.Text) / 1000 * Math.Cos(ff)
            vsum2 = vsum2 + (V1) ^ 2
            If vmax < V1 Then vmax = V1
            ff = ff + 2 * Math.PI / Val(TextBox4.Text)
        Next
        ' Load on the worst bolt: the axial force in TextBox1 split over n bolts, with the sign
        ' reversed, plus the moment from TextBox2 times vmax/vsum2. For n = 4 and Y1 = 200, the
        ' arms are 0.2, 0, -0.2 and 0, so vsum2 = 0.08 and hi = -N/4 + 2.5·|M|.
        hi = -Val(TextBox1.Text) / Val(TextBox4.Text) + Math.Abs(Val(TextBox2.Text)) * vmax / vsum2
        ' предельные воздействия
        If hi < 0 Then MsgBox("Отсутствует нагрузка на болт.", MsgBoxStyle.Exclamation, "Исходные данные") : Exit Sub
        ' The fatigue option raises the load factor from 1.05 to 1.35.
        If CheckBox1.Checked = True Then fk = 1.35 Else fk = 1.05
        ' определение коэф условий работы крепежа
        If ComboBox2.SelectedIndex <= 3 Then Ksp = 1 : Rba = 145

        ' In every branch, Ksp equals Rba divided by 145. Strength classes 0 to 3 keep the base
        ' 145, and higher classes step Rba down as the diameter index grows. For a class above 8,
        ' Ksp and Rba stay at zero.
        If ComboBox2.SelectedIndex = 4 And ComboBox1.SelectedIndex <= 5 Then Ksp = 1.2758620689655172 : Rba = 185
        If ComboBox2.SelectedIndex = 4 And ComboBox1.SelectedIndex >= 6 And ComboBox1.SelectedIndex <= 9 Then Ksp = 1.2413793103448274 : Rba = 180
        If ComboBox2.SelectedIndex = 4 And ComboBox1.SelectedIndex >= 10 And ComboBox1.SelectedIndex <= 12 Then Ksp = 1.2068965517241379 : Rba = 175
        If ComboBox2.SelectedIndex = 4 And ComboBox1.SelectedIndex >= 13 And ComboBox1.SelectedIndex <= 14 Then Ksp = 1.1724137931034484 : Rba = 170
        If ComboBox2.SelectedIndex = 4 And ComboBox1.SelectedIndex >= 15 Then Ksp = 1.1724137931034484 : Rba = 170

        If ComboBox2.SelectedIndex = 5 And ComboBox1.SelectedIndex <= 5 Then Ksp = 1.3103448275862069 : Rba = 190
        If ComboBox2.SelectedIndex = 5 And ComboBox1.SelectedIndex >= 6 And ComboBox1.SelectedIndex <= 9 Then Ksp = 1.2413793103448274 : Rba = 180
        If ComboBox2.SelectedIndex = 5 And ComboBox1.SelectedIndex >= 10 And ComboBox1.SelectedIndex <= 12 Then Ksp = 1.1724137931034484 : Rba = 170
        If ComboBox2.SelectedIndex = 5 And ComboBox1.SelectedIndex >= 13 And ComboBox1.SelectedIndex <= 14 Then Ksp = 1.1724137931034484 : Rba = 170
        If ComboBox2.SelectedIndex = 5 And ComboBox1.SelectedIndex >= 15 Then Ksp = 1.1379310344827585 : Rba = 165

        If (ComboBox2.SelectedIndex = 6 Or ComboBox2.SelectedIndex = 7) And ComboBox1.SelectedIndex <= 3 Then Ksp = 1.3793103448275863 : Rba = 200
        If (ComboBox2.SelectedIndex = 6 Or ComboBox2.SelectedIndex = 7) And ComboBox1.SelectedIndex >= 4 And ComboBox1.SelectedIndex <= 6 Then Ksp = 1.3103448275862069 : Rba = 190
        If (ComboBox2.SelectedIndex = 6 Or ComboBox2.SelectedIndex = 7) And ComboBox1.SelectedIndex >= 7 And ComboBox1.SelectedIndex <= 14 Then Ksp = 1.2413793103448274 : Rba = 180
        If (ComboBox2.SelectedIndex = 6 Or ComboBox2.SelectedIndex = 7) And ComboBox1.SelectedIndex > 14 Then Ksp = 1.1379310344827585 : Rba = 165

        If ComboBox2.SelectedIndex = 8 And ComboBox1.SelectedIndex <= 3 Then Ksp = 1.8275862068965518 : Rba = 265
        If ComboBox2.SelectedIndex = 8 And ComboBox1.SelectedIndex >= 4 And ComboBox1.SelectedIndex <= 5 Then Ksp = 1.6896551724137931 : Rba = 245
        If ComboBox2.SelectedIndex = 8 And ComboBox1.SelectedIndex >= 6 And ComboBox1.SelectedIndex <= 9 Then Ksp = 1.5862068965517242 : Rba = 230
        If ComboBox2.SelectedIndex = 8 And ComboBox1.SelectedIndex >= 10 And ComboBox1.SelectedIndex <= 12 Then Ksp = 1.5172413793103448 : Rba = 220
        If ComboBox2.SelectedIndex = 8 And ComboBox1.SelectedIndex >= 13 Then Ksp = 1.4482758620689655 : Rba = 210

        ' определение коэф. у числу повторений -опр по СНП 2.03.01-84*
        If poi > 0 Then
            fibt = 67.301256330906808# / f(poi, 131)
        Else

            fibt = 67.301256330906808# / Val(Fund.RbtLabelItem.Text)
        End If
        Label40.Text = "Rba : " & Format(Rba, "0") & " МПа"

        ' Required bolt area Sa comes from the factored load over the design strength. With fk =
        ' 1.05, hi = 100 and Rba = 145, Sa = 105 / 1000 / 145 × 10000 ≈ 7.24.
        Sa = fk * hi / 1000 / Rba * 10000
        ' условия запасы рабочей площади болтов- сечение болтов
        'Болты ASn, мм2
        If ComboBox1.SelectedIndex = 0 Then A = 0.571 : d0 = 0.9
        If ComboBox1.SelectedIndex = 1 Then A = 0.84 : d0 = 0.9
        If ComboBox1.SelectedIndex = 2 Then A = 1.57 : d0 = 1
        If ComboBox1.SelectedIndex = 3 Then A = 2.45 : d0 = 1.1
        If ComboBox1.SelectedIndex = 4 Then A = 3.52 : d0 = 1.1
        If ComboBox1.SelectedIndex = 5 Then A = 5.6 : d0 = 1.3
        If ComboBox1.SelectedIndex = 6 Then A = 8.16 : d0 = 1.3
        If ComboBox1.SelectedIndex = 7 Then A = 11.2 : d0 = 1.6
        If ComboBox1.SelectedIndex = 8 Then A = 14.72 : d0 = 1.6
        If ComboBox1.SelectedIndex = 9 Then A = 20.3 : d0 = 1.8
        If ComboBox1.SelectedIndex = 10 Then A = 26.76 : d0 = 1.8
        If ComboBox1.SelectedIndex = 11 Then A = 34.6 : d0 = 1.8
        If ComboBox1.SelectedIndex = 12 Then A = 43.44 : d0 = 2
        If ComboBox1.SelectedIndex = 13 Then A = 55.91 : d0 = 2
        If ComboBox1.SelectedIndex = 14 Then A = 69.95 : d0 = 2.2
        If ComboBox1.SelectedIndex = 15 Then A = 85.56 : d0 = 2.2
        If ComboBox1.SelectedIndex = 16 Then A = 111.91 : d0 = 2.2
        If ComboBox1.SelectedIndex = 17 Then A = 141.81 : d0 = 2.5
        ' Utilisation ratio: up to 0.9 is green, up to 1 is yellow, above 1 is red. Continuing the
        ' example, index 5 (A = 5.6) gives 7.24 / 5.6 ≈ 1.29, which shows red.
        v = Sa / A
        TextBox5.Text = (Format$(v, "0.0##"))
        If v <= 0.9 Then TextBox5.BackColor = Color.LawnGreen
        If v > 0.9 And v <= 1 Then TextBox5.BackColor = Color.Yellow
        If v > 1 Then TextBox5.BackColor = Color.Red
        TextBox6.BackColor = Color.White
        If CheckBox1.Checked = True Then
            ' The cycle-count choice sets divisor N, so fewer cycles give a larger N and a smaller
            ' ratio. Index 0 divides by 3.15, and index 4 leaves the value unchanged.
            If ComboBox3.SelectedIndex = 0 Then N = 3.15
            If ComboBox3.SelectedIndex = 1 Then N = 2.25
            If ComboBox3.SelectedIndex = 2 Then N = 1.57
            If ComboBox3.SelectedIndex = 3 Then N = 1.25
            If ComboBox3.SelectedIndex = 4 Then N = 1
            ' The fatigue area uses 0.72·d0 in place of fk, with the same load, strength and area
            ' as the strength check.
            Sa = 0.7200000000000001 * d0 * hi / 1000 / Rba * 10000 / N
            v = Sa / A
            TextBox6.Text = ("" & Format$(v, "0.0##"))
            If v <= 0.9 Then TextBox6.BackColor = Color.LawnGreen
            If v > 0.9 And v <= 1 Then TextBox6.BackColor = Color.Yellow
            If v > 1 Then TextBox6.BackColor = Color.Red
        End If
        Label39.Text = "Заделка в бетон болта:" & vbCrLf

        ' Embedment lengths scale the diameter read from ComboBox1's text by Ksp and fibt. Type
        ' 1.1 is listed only for indexes 1 to 8, at 25 diameters. Type 2 is listed from index 2,
        ' at 15 diameters plus 50 mm.
        If ComboBox1.SelectedIndex >= 1 And ComboBox1.SelectedIndex <= 8 Then Label39.Text = Label39.Text & "Тип 1.1: " & Format$(Val(ComboBox1.Text) * 25 * Ksp * fibt, "0") & " мм" & vbCrLf
        If ComboBox1.SelectedIndex >= 2 Then Label39.Text = Label39.Text & "  Тип 2: " & Format$(Val(ComboBox1.Text) * 15 * Ksp * fibt + 50, "0") & " мм" & vbCrLf

    End Sub
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ClearResults()
    End Sub
    ''' <summary>
    ''' Blanks both ratio boxes and resets their colours, so no result stays on screen after its
    ''' inputs change. Every input handler below calls it.
    ''' </summary>
    Private Sub ClearResults()
        TextBox5.BackColor = Color.White
        TextBox6.BackColor = Color.White
        TextBox5.Text = ""
        TextBox6.Text = ""
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        ClearResults()
    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged
        ClearResults()
    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
        ClearResults()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ClearResults()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        ClearResults()
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        ClearResults()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ClearResults()
    End Sub
    ' Болт тип 1.1 (коды 1..8), тип 2 (коды -1..-16) и марка стали (1..6 по списку, 7..9 - C245,
    ' C255, C355) выбранного болта cb: в паре слотов его столбца vbm (до 24-го болта, дальше vbm1),
    ' сталь на 12 столбцов дальше, как читают UpdateBoltLabel и rashod.
    Private Sub BoltCode(ByVal k As Short, ByVal c As Short)
        If cb < 25 Then
            vbm(cf, cp, Fix(cb / 2 + 0.5) + k) = c
        Else
            vbm1(cf, cp, Fix((cb - 24) / 2 + 0.5) + k) = c
        End If
    End Sub
    Private Sub BoltItem_Click(sender As Object, e As EventArgs) Handles MenuItemsPrimary.Click, MenuItemsSecondary.Click
        Dim i As Short
        ' The first menu has 8 items and the second has 16, and all of them are unchecked so that
        ' only one bolt type stays marked across both.
        For i = 1 To 16
            If i <= 8 Then MenuItemsPrimary(i).Checked = False
            MenuItemsSecondary(i).Checked = False
        Next i
        sender.Checked = True
        ' The index in the first menu is stored as a positive code, and the index in the second
        ' menu as a negative one. UpdateBoltLabel tells the two lists apart by this sign. ris is
        ' then called with the new code in place.
        If sender.OwnerItem Is BoltMenu Then BoltCode(0, MenuItemsPrimary.GetIndex(sender)) Else BoltCode(0, -MenuItemsSecondary.GetIndex(sender))
        ris()
    End Sub
    Private Sub SteelItem_Click(sender As Object, e As EventArgs) Handles MenuItemsSpecial.Click, Option245MenuItem.Click, Option255MenuItem.Click, Option355MenuItem.Click
        Dim i As Short
        ' A steel grade belongs to a particular bolt slot, so it cannot be set before cb is
        ' chosen.
        If cb = Nothing Then MsgBox("Нет выбранного болта !", MsgBoxStyle.Critical, "DWG Конструктор") : Exit Sub
        For i = 1 To 6
            MenuItemsSpecial(i).Checked = False
        Next i
        Option245MenuItem.Checked = False : Option255MenuItem.Checked = False : Option355MenuItem.Checked = False
        sender.Checked = True
        If sender Is Option245MenuItem Then
            _steelGradeCode = 7
        ElseIf sender Is Option255MenuItem Then
            _steelGradeCode = 8
        ElseIf sender Is Option355MenuItem Then
            _steelGradeCode = 9
        Else
            ' _steelGradeCode also keeps the bolt dropdown checks from warning again once a grade
            ' has been picked.
            _steelGradeCode = MenuItemsSpecial.GetIndex(sender)
        End If
        BoltCode(12, _steelGradeCode)
    End Sub
    ' Класс арматуры, диаметр хомутов и бетон подливки (B15..B40): в группе отмечен один пункт
    Private Sub GroupItem_Click(sender As Object, e As EventArgs) Handles MenuArrayOne.Click, MenuItemsExit.Click, MenuItemsExtra.Click, m_podl_30.Click, m_podl_35.Click, m_podl_40.Click
        Dim g() As ToolStripMenuItem
        Dim t As ToolStripMenuItem
        ' Only the group that contains the clicked item changes. Inside that group, every item is
        ' unchecked except the sender.
        For Each g In {New ToolStripMenuItem() {ArchiveItem1, ArchiveItem2, ArchiveItem3, ArchiveItem4, ArchiveItem5}, New ToolStripMenuItem() {ExtraItem0, ExtraItem1, ExtraItem2, ExtraItem3, ExtraItem4}, New ToolStripMenuItem() {ButtonItem1, ButtonItem2, ButtonItem3, m_podl_30, m_podl_35, m_podl_40}}
            If Array.IndexOf(g, sender) >= 0 Then
                For Each t In g
                    t.Checked = t Is sender
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Toggles on each click. The flag is read elsewhere.
    ''' </summary>
    Private Sub RoundToStepMenuItem_Click(sender As Object, e As EventArgs) Handles RoundToStepMenuItem.Click
        RoundToStepMenuItem.Checked = Not RoundToStepMenuItem.Checked
    End Sub
    ' Пункты-значения: число в начале текста (после буквы F/W) читают чертеж, fm.lsp и экспорт
    Private Sub ValueItem_Click(sender As Object, e As EventArgs) Handles UtilMenuItem.Click, m_shhom.Click, HomeMenuItem.Click, m_podg_tol.Click, ShowItem1.Click, ShowItem2.Click, ShowItem3.Click, FilterItem.Click, WindowItem.Click, FileOpenMenuItem.Click, WindowCascadeMenuItem.Click, FileExitMenuItem.Click, WindowTileMenuItem.Click
        Dim xa11, s1 As String
        s1 = sender.Text
        ' The prompt shows the caption text after "- ". An empty answer, including Cancel, leaves
        ' the item unchanged.
        xa11 = InputBox("Укажите значение: " & Mid(s1, InStr(s1, "- ") + 2), sender.OwnerItem.Text)
        If xa11 = "" Then Exit Sub
        If Val(xa11) < 0 Then
            MsgBox("Некорректное значение", MsgBoxStyle.Critical, sender.OwnerItem.Text)
        Else
            ' A caption that starts with a digit gets a leading space, so that Left(s1, 1).Trim()
            ' yields an empty prefix instead of the digit.
            If IsNumeric(Strings.Left(s1, 1)) Then s1 = " " & s1
            ' The old number, from the second character up to the first space, is replaced by the
            ' new value rounded to a whole number. "F250 - step" with input 12.7 becomes "F13 -
            ' step".
            sender.Text = Strings.Left(s1, 1).Trim() & Format(Val(xa11), "0") & Mid(s1, InStr(2, s1, " "))
        End If
    End Sub
    ' Расчет болтов в круглой базе (GroupBox1) и расчет заделки упора (Frame8) на одном месте формы
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click, ToolStripMenuItem2.Click
        ' Both panels use GroupBox1's position. The clicked item decides which one is visible, and
        ' the other is hidden.
        Frame8.Location = GroupBox1.Location
        GroupBox1.Visible = sender Is ToolStripMenuItem1
        Frame8.Visible = sender Is ToolStripMenuItem2
    End Sub
End Class
