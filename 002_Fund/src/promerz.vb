' Computes the seasonal ground-freezing depth under a surface, a backfill or a basement floor,
' then checks a selected foundation's sole elevation against it, writing a step-by-step report
' into ResultBox. The city combo fills the climate inputs. The comma-to-period handlers keep
' numeric boxes readable by Val, and check_1 and the radio/combo handlers enable only the inputs
' each mode needs. Button1_Click reads borehole layers from the skvaj form's grids through lskv,
' builds layer lists, iterates to the frost depth, applies kh and tests the sole. ComboBox4's
' handler must run first, because it sets n_otm_pod and TextBox1 for that check.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Public Class promerz
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Re-entry guard shared by every comma-replacing TextChanged handler below: while one handler
    ''' rewrites its box's Text, the TextChanged that the assignment raises returns at once instead
    ''' of recursing.
    ''' </summary>
    Dim b_text As Boolean = False
    ''' <summary>
    ''' Sole (or concrete-prep bottom) elevation of the foundation chosen in ComboBox4, relative to
    ''' skvaj.Text1. Only ComboBox4_SelectedIndexChanged sets it and only the foundation check in
    ''' Button1_Click reads it, so it keeps its last value, 0 before any selection.
    ''' </summary>
    Dim n_otm_pod As Single
    '--------------------------------------------------
    '  Выбор города
    '--------------------------------------------------
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Dim tmz, kap As Single
        ' The match is on the exact item text, so a combo item must spell a city exactly as its
        ' case label does.
        Select Case Combo1.Text
            Case "Москва"
                Text4.Text = "-23"
                Text7.Text = "10.2"
                Text5.Text = "19.2"
                ' Every case passes its negative value through Math.Abs, so Text44 always receives
                ' a non-negative number; cases written as Abs(0) yield 0, which makes dfn zero in
                ' Button1.
                tmz = Math.Abs(-19.9)
                kap = 5.9
            Case "Чебоксары"
                Text4.Text = "-29"
                Text7.Text = "10.4"
                Text5.Text = "19.6"
                tmz = Math.Abs(-35.900000000000006)
                kap = 4.3
            Case "Пермь"
                Text4.Text = "-32"
                Text7.Text = "11.4"
                Text5.Text = "18.4"
                tmz = Math.Abs(-45)
                kap = 2.7
            Case "Ярославль"
                Text4.Text = "-29"
                Text7.Text = "11.6"
                Text5.Text = "18.7"
                tmz = Math.Abs(-29.800000000000004)
                kap = 4.5
            Case "Южно-Сахалинск"
                Text4.Text = "-21"
                Text7.Text = "9.2"
                Text5.Text = "17.2"
                tmz = Math.Abs(-39)
                kap = 2.9
            Case "Сочи"
                Text4.Text = "-2"
                Text7.Text = "7.9"
                Text5.Text = "23.8"
                tmz = Math.Abs(0)
                kap = 14.4
            Case "Петропавловск-Камчатский"
                Text4.Text = "-16"
                Text7.Text = "6.8"
                Text5.Text = "13.6"
                tmz = Math.Abs(-22.200000000000003)
                kap = 2.9
            Case "Елабуга"
                Text4.Text = "-30"
                Text7.Text = "11.7"
                Text5.Text = "20.2"
                tmz = Math.Abs(-38.9)
                kap = 4.3
            Case "Владивосток"
                Text4.Text = "-22"
                Text7.Text = "5.6"
                Text5.Text = "19.9"
                tmz = Math.Abs(-32.7)
                kap = 4.9
            Case "Выкса"
                Text4.Text = "-27"
                Text7.Text = "11.5"
                Text5.Text = "19.5"
                tmz = Math.Abs(-27.499999999999996)
                kap = 5.3
            Case "Магнитогорск", "Верхнеуральск"
                Text4.Text = "-33"
                Text7.Text = "15.2"
                Text5.Text = "17.9"
                tmz = Math.Abs(-58.89999999999999)
                kap = 1.6
            Case "Санкт-Петербург"
                Text4.Text = "-23"
                Text7.Text = "8.2"
                Text5.Text = "18.8"
                tmz = Math.Abs(-15.599999999999998)
                kap = 5.9
            Case "Ставрополь"
                Text4.Text = "-18"
                Text7.Text = "12.0"
                Text5.Text = "22.5"
                tmz = Math.Abs(-5.3)
                kap = 9.7
            Case "Архангельск"
                Text4.Text = "-33"
                Text7.Text = "10.7"
                Text5.Text = "16.4"
                tmz = Math.Abs(-42.699999999999996)
                kap = 1.5
            Case "Астрахань"
                Text4.Text = "-19"
                Text7.Text = "12.8"
                Text5.Text = "25.8"
                tmz = Math.Abs(-9.7)
                kap = 10.6
            Case "Барнаул"
                Text4.Text = "-34"
                Text7.Text = "12.7"
                Text5.Text = "19.7"
                tmz = Math.Abs(-56)
                kap = 2.5
            Case "Волгоград"
                Text4.Text = "-21"
                Text7.Text = "11.2"
                Text5.Text = "24.3"
                tmz = Math.Abs(-16.2)
                kap = 8.9
            Case "Екатеринбург"
                Text4.Text = "-30"
                Text7.Text = "10.5"
                Text5.Text = "18.8"
                tmz = Math.Abs(-44.4)
                kap = 3.0
            Case "Иркутск"
                Text4.Text = "-33"
                Text7.Text = "12.3"
                Text5.Text = "18.3"
                tmz = Math.Abs(-64.1)
                kap = 1.0
            Case "Калининград"
                Text4.Text = "-18"
                Text7.Text = "10.1"
                Text5.Text = "18.0"
                tmz = Math.Abs(-2.9)
                kap = 8.0
            Case "Калуга"
                Text4.Text = "-24"
                Text7.Text = "11.3"
                Text5.Text = "18.3"
                tmz = Math.Abs(-22.6)
                kap = 5.3
            Case "Кемерово"
                Text4.Text = "-37"
                Text7.Text = "12.8"
                Text5.Text = "18.9"
                tmz = Math.Abs(-61.9)
                kap = 1.3
            Case "Краснодар"
                Text4.Text = "-15"
                Text7.Text = "12.3"
                Text5.Text = "24.2"
                tmz = Math.Abs(0)
                kap = 12.2
            Case "Красноярск"
                Text4.Text = "-37"
                Text7.Text = "11.9"
                Text5.Text = "18.6"
                tmz = Math.Abs(-55)
                kap = 1.6
            Case "Курск"
                Text4.Text = "-22"
                Text7.Text = "10.4"
                Text5.Text = "19.6"
                tmz = Math.Abs(-18.6)
                kap = 6.6
            Case "Майкоп"
                Text4.Text = "-15"
                Text7.Text = "12.7"
                Text5.Text = "23.0"
                tmz = Math.Abs(0)
                kap = 11.6
            Case "Нижний Новгород"
                Text4.Text = "-26.0"
                Text7.Text = "9.9"
                Text5.Text = "19.4"
                tmz = Math.Abs(-29.9)
                kap = 4.9
            Case "Новосибирск"
                Text4.Text = "-36"
                Text7.Text = "12.0"
                Text5.Text = "19.3"
                tmz = Math.Abs(-61.00000000000001)
                kap = 1.6
            Case "Ростов-на-Дону"
                Text4.Text = "-18"
                Text7.Text = "11.9"
                Text5.Text = "23.5"
                tmz = Math.Abs(-7.1)
                kap = 10.1
            Case "Самара"
                Text4.Text = "-27"
                Text7.Text = "10.8"
                Text5.Text = "21.5"
                tmz = Math.Abs(-33.8)
                kap = 5.7
            Case "Тамбов"
                Text4.Text = "-25"
                Text7.Text = "12.3"
                Text5.Text = "20.3"
                tmz = Math.Abs(-24.999999999999996)
                kap = 6.1
            Case "Тверь"
                Text4.Text = "-26"
                Text7.Text = "11.3"
                Text5.Text = "18.5"
                tmz = Math.Abs(-24.1)
                kap = 5.1
            Case "Тула"
                Text4.Text = "-24"
                Text7.Text = "11.1"
                Text5.Text = "18.9"
                tmz = Math.Abs(-23.1)
                kap = 5.6
            Case "Тюмень"
                Text4.Text = "-33"
                Text7.Text = "11.4"
                Text5.Text = "18.6"
                tmz = Math.Abs(-53.89999999999999)
                kap = 2.1
            Case "Уфа"
                Text4.Text = "-31"
                Text7.Text = "13.1"
                Text5.Text = "19.7"
                tmz = Math.Abs(-44.099999999999994)
                kap = 3.8
            Case "Чита"
                Text4.Text = "-36"
                Text7.Text = "14.0"
                Text5.Text = "18.8"
                tmz = Math.Abs(-88.9)
                ' kap can be negative (here and for Якутск); a negative TextBox6 sends an unheated
                ' building in Button1 to the note that calls for a thermal calculation instead of
                ' applying kh = 1.1.
                kap = -1.5
            Case "Чусовой", "Бисер"
                Text4.Text = "-33"
                Text7.Text = "11"
                Text5.Text = "16"
                tmz = Math.Abs(-59.1)
                kap = 0.0

            Case "Белгород"
                Text4.Text = "-22.0"
                Text7.Text = "11.7"
                Text5.Text = "20.4"
                tmz = Math.Abs(-15.4)
                kap = 7.4

            Case "Йошкар-Ола"
                Text4.Text = "-30.0"
                Text7.Text = "12.2"
                Text5.Text = "19.1"
                tmz = Math.Abs(-37.800000000000004)
                kap = 3.9

            Case "Липецк"
                Text4.Text = "-25.0"
                Text7.Text = "12.2"
                Text5.Text = "19.8"
                tmz = Math.Abs(-24.200000000000003)
                kap = 6.0

            Case "Янаул"
                Text4.Text = "-32.0"
                Text7.Text = "13.7"
                Text5.Text = "18.9"
                tmz = Math.Abs(-46.5)
                kap = 2.9

            Case "Сарапул"
                Text4.Text = "-30.0"
                Text7.Text = "11.6"
                Text5.Text = "19.4"
                tmz = Math.Abs(-43.0)
                kap = 3.5

            Case "Омск"
                Text4.Text = "-34.0"
                Text7.Text = "11.6"
                Text5.Text = "19.5"
                tmz = Math.Abs(-60.400000000000006)
                kap = 2.0

            Case "Пенза"
                Text4.Text = "-26.0"
                Text7.Text = "12.4"
                Text5.Text = "20.3"
                tmz = Math.Abs(-30.6)
                kap = 5.5

            Case "Рязань"
                Text4.Text = "-24.0"
                Text7.Text = "11.4"
                Text5.Text = "19.2"
                tmz = Math.Abs(-25.200000000000003)
                kap = 5.5

            Case "Ивдель"
                Text4.Text = "-38.0"
                Text7.Text = "12.5"
                Text5.Text = "17.4"
                tmz = Math.Abs(-65.2)
                kap = 0.0

            Case "Смоленск"
                Text4.Text = "-23.0"
                Text7.Text = "10.6"
                Text5.Text = "17.7"
                tmz = Math.Abs(-19.1)
                kap = 5.5

            Case "Томск"
                Text4.Text = "-37.0"
                Text7.Text = "11.6"
                Text5.Text = "18.6"
                tmz = Math.Abs(-62.99999999999999)
                kap = 0.8

            Case "Челябинск"
                Text4.Text = "-31.0"
                Text7.Text = "11.1"
                Text5.Text = "19.5"
                tmz = Math.Abs(-50.3)
                kap = 3.0

            Case "Якутск"
                Text4.Text = "-51.0"
                Text7.Text = "13.1"
                Text5.Text = "19.5"
                tmz = Math.Abs(-168.7)
                kap = -8.6

            Case "Кувандык"
                Text4.Text = "-29.0"
                Text7.Text = "16.4"
                Text5.Text = "20.6"
                tmz = Math.Abs(-48.1)
                kap = 3.8

        End Select
        ' Clearing the selection, which the Text44 and TextBox6 KeyPress handlers do, raises this
        ' event again; the guard stops that call from writing tmz and kap over the values the user
        ' is typing.
        If Combo1.SelectedIndex = -1 Then
        Else
            ' Format follows the current culture and may produce a decimal comma; replacing it
            ' keeps the text readable by Val, which only accepts a period, e.g. 19.9 may format as
            ' "19,90" and is stored as "19.90".
            Text44.Text = Format(tmz, "0.00")
            Text44.Text = Replace(Text44.Text, ",", ".")
            TextBox6.Text = Format(kap, "0.00")
            TextBox6.Text = Replace(TextBox6.Text, ",", ".")
        End If
    End Sub
    '--------------------------------------------------
    '  При изменении температуры
    '--------------------------------------------------
    Private Sub Text44_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text44.KeyPress
        ' Typing Mt by hand detaches it from the city list, so the report no longer prints a city
        ' line (Button1 prints one only while Combo1.SelectedIndex >= 0).
        Combo1.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' Replaces a typed comma with a period so Val later reads the whole number; Val("1,5") would
    ''' give 1. InStr is 1-based, so SelectionStart = pos puts the caret just after the replaced
    ''' character ("1,5" gives pos 2, caret after "1."). SelectionLength = False converts to 0 under
    ''' Option Strict Off. The TextBox1, TextBox5, TextBox6, TextBox4, TextBox2 and TextBox7
    ''' handlers repeat this pattern.
    ''' </summary>
    Private Sub Text44_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text44.TextChanged
        Dim a As String
        Dim pos As Short = 0
        If b_text = True Then
            Exit Sub
        End If
        a = Text44.Text
        pos = InStr(a, ",")
        If pos > 0 Then
            b_text = True
            a = Replace(a, ",", ".")
            Text44.Text = a
            Text44.SelectionStart = pos
            Text44.SelectionLength = False
            b_text = False
        End If
    End Sub

    ''' <summary>
    ''' Unless Fund.ReportTextBox holds "exit", closing is cancelled and the form is only hidden;
    ''' skvaj is re-enabled and activated, and this form's control state and n_otm_pod survive for
    ''' the next showing.
    ''' </summary>
    Private Sub promerz_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim cd As String
        cd = Fund.ReportTextBox.Text
        If cd <> "exit" Then
            skvaj.Enabled = True
            Me.Visible = False
            e.Cancel = True
            skvaj.Activate()
        End If
    End Sub

    
    ''' <summary>
    ''' Typing a surface elevation by hand drops the foundation selection, since ComboBox4's handler
    ''' is what writes TextBox1 from a foundation row; with no selection Button1 skips the
    ''' foundation check.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ComboBox4.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' Same comma handling as Text44, followed by check_1, because whether the surface lies above
    ''' the borehole mouth decides whether the fill-above-mouth choice is enabled. This also runs
    ''' when ComboBox4's handler writes TextBox1.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Dim a As String
        Dim pos As Short = 0
        If b_text = True Then
            Exit Sub
        End If
        a = TextBox1.Text
        pos = InStr(a, ",")
        If pos > 0 Then
            b_text = True
            a = Replace(a, ",", ".")
            TextBox1.Text = a
            TextBox1.SelectionStart = pos
            TextBox1.SelectionLength = False
            b_text = False
        End If
        check_1()
    End Sub

    ''' <summary>
    ''' With RadioButton1 the surface is taken at the borehole mouth (the report then says so), so
    ''' the manual surface box is disabled; check_1 then re-derives the remaining enables.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            Label1.Enabled = False
            TextBox1.Enabled = False
        Else
            Label1.Enabled = True
            TextBox1.Enabled = True
        End If
        check_1()
    End Sub
    ''' <summary>
    ''' Sets which inputs are enabled for the current mode and posts borehole-selection messages in
    ''' ResultBox. RadioButton1 (surface at the mouth) and RadioButton3 (layers from a borehole)
    ''' decide it: borehole mode uses CheckBox1 and needs a selected borehole, while the other mode
    ''' uses ComboBox1 and TextBox5. It mirrors part of Button1's validation but only toggles
    ''' controls.
    ''' </summary>
    Private Sub check_1()
        Dim cd, dvz As Single
        If RadioButton1.Checked = True Then
            If RadioButton3.Checked = True Then
                CheckBox1.Enabled = True
                Label5.Enabled = False
                ComboBox2.Enabled = False
                ComboBox1.Enabled = False
                Label6.Enabled = False
                TextBox5.Enabled = False
                ' Rows <= 2 counts as no boreholes and Row < 1 as none selected; both return
                ' before ResultBox is cleared, so the message stays visible.
                If skvaj.BoreholeGrid.Rows <= 2 Then
                    ResultBox.Text = "Не заданы скважины"
                    Exit Sub
                End If
                If skvaj.BoreholeGrid.Row < 1 Then
                    ResultBox.Text = "Выберите скважину"
                    Exit Sub
                End If
            Else
                CheckBox1.Enabled = False
                Label5.Enabled = False
                ComboBox2.Enabled = False
                ComboBox1.Enabled = True
                Label6.Enabled = True
                TextBox5.Enabled = True
            End If
            ResultBox.Text = ""
        Else
            ' TextBox1 is relative to skvaj.Text1, so adding Text1 gives an absolute level
            ' comparable with column 1 of the current BoreholeGrid row. Example: TextBox1 2.0,
            ' Text1 150.0, column 1 151.5 gives 152.0 > 151.5, so ComboBox2 for fill above the
            ' mouth is enabled.
            dvz = Val(TextBox1.Text) + Val(skvaj.Text1.Text)
            skvaj.BoreholeGrid.Col = 1
            cd = Val(skvaj.BoreholeGrid.Text)
            If RadioButton3.Checked = True Then
                CheckBox1.Enabled = True
                If skvaj.BoreholeGrid.Rows <= 2 Then
                    ResultBox.Text = "Не заданы скважины"
                    Exit Sub
                End If
                If skvaj.BoreholeGrid.Row < 1 Then
                    ResultBox.Text = "Выберите скважину"
                    Exit Sub
                End If
                ComboBox1.Enabled = False
                Label6.Enabled = False
                TextBox5.Enabled = False
                If dvz > cd Then
                    Label5.Enabled = True
                    ComboBox2.Enabled = True
                Else
                    Label5.Enabled = False
                    ComboBox2.Enabled = False
                End If
            Else
                ComboBox1.Enabled = True
                Label6.Enabled = True
                TextBox5.Enabled = True
                Label5.Enabled = False
                ComboBox2.Enabled = False
                CheckBox1.Enabled = False
            End If
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        check_1()
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged

    End Sub

    ''' <summary>
    ''' Builds the whole report in s and shows it only at Itog; any Exit Sub before that leaves just
    ''' an error message in ResultBox. The steps run in a fixed order: read and validate inputs,
    ''' build the layer list under the surface (and under a basement floor), iterate to dfn, apply
    ''' kh to get df, rebuild the layer list under the foundation sole, and test the sole against
    ''' the lowest frost elevation for the groundwater case. Several GoTo Itog jumps end the report
    ''' early.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim s As String = ""
        Dim cret As String = Chr(13) & Chr(10)
        Dim dvz, hsk, h_izm, slh, shk2, sv, sv_pod, par0, npsv As Single
        Dim grz As String
        ' gsk(i,0) holds a layer thickness and gsk(i,1) its d0. ngsk(i,0) is the DetailGrid1 row
        ' of a borehole layer, or zero or minus the fill combo index for fill, and ngsk(i,1) is
        ' the soil code from column 9. gsk2/nsk2 repeat this below a basement floor. Each list has
        ' room for 101 layers.
        Dim gsk(100, 1), hgsk(4) As Single
        Dim ngsk(100, 1) As Short
        Dim gsk2(100, 1) As Single
        Dim nsk2(100, 1) As Short
        Dim gg, z1, z2, dz, tm_20, kkh As Single
        Dim ng, nsl, nslk, ng_l, stn As Short
        Dim slsk2 As Short
        Dim sng As Single
        Dim sinba As Boolean
        ' Column 19 values of DetailGrid1 for soil codes 5 and 9, filled only while listing the
        ' layers under the foundation and compared with 0 and 0.25 in the final check.
        Dim ngrnastr(100) As Single
        ' Orange is set later only when a foundation requirement fails, so each run starts white.
        ResultBox.BackColor = Color.White
        s = s & "Расчет промерзания грунта по СП 22.13330.2016 раздел 5.5" & cret & cret
        s = s & "Исходные данные:" & cret
        '  Отметка поверхности
        dvz = CSng(Val(TextBox1.Text))
        ' Columns 2 and 1 of the current BoreholeGrid row, minus skvaj.Text1, give relative
        ' levels: h_izm is reported as the groundwater level and hsk as the mouth. Example: Text1
        ' 150, column 1 151.5, column 2 148.0 gives hsk 1.5 and h_izm -2.0.
        skvaj.BoreholeGrid.Col = 2
        h_izm = CSng(Val(skvaj.BoreholeGrid.Text) - Val(skvaj.Text1.Text))
        skvaj.BoreholeGrid.Col = 1
        hsk = CSng(Val(skvaj.BoreholeGrid.Text) - Val(skvaj.Text1.Text))
        ' With RadioButton1 the surface is moved to the mouth, so every later comparison of dvz
        ' uses hsk and the fill-above-mouth branches cannot trigger.
        If RadioButton1.Checked = True Then
            grz = Format(hsk, "0.00#")
            dvz = hsk
        Else
            grz = Format(dvz, "0.00#")
        End If
        s = s & "Отметка поверхности Lg = " & grz & "м" & cret
        '  Скважина
        If RadioButton3.Checked = True Then
            If skvaj.BoreholeGrid.Rows <= 2 Then
                ResultBox.Text = "Не заданы скважины"
                Exit Sub
            End If
            ' Besides row 0, the last grid row is also refused as a borehole, while check_1 only
            ' tests Row < 1.
            If skvaj.BoreholeGrid.Row < 1 Or skvaj.BoreholeGrid.Row = skvaj.BoreholeGrid.Rows - 1 Then
                ResultBox.Text = "Выберите скважину"
                Exit Sub
            End If
            skvaj.BoreholeGrid.Col = 0
            grz = skvaj.BoreholeGrid.Text
            s = s & "Расчет выполняем по скважине " & grz & cret
            s = s & "Отметка устья скважины Ls = " & Format(hsk, "0.00#") & "м" & cret
            ' Fill above the mouth exists only when a manually set surface is higher than the
            ' mouth; its soil must then be chosen because it becomes layer 0.
            If RadioButton1.Checked = False And dvz > hsk Then
                If ComboBox2.SelectedIndex = -1 Then
                    ResultBox.Text = "Выберите грунт засыпки выше устья скважины"
                    Exit Sub
                End If
                s = s & "Грунт засыпки выше устья скважины: " & ComboBox2.Text & cret
            End If
        Else
            If ComboBox1.SelectedIndex = -1 Then
                ResultBox.Text = "Выберите грунт обратной засыпки"
                Exit Sub
            End If
            s = s & "Грунт обратной засыпки: " & ComboBox1.Text & cret
        End If
        '  Здание неотапливаемое
        If RadioButton6.Checked = True Then
            s = s & "Здание (сооружение) неотапливаемое " & cret
        End If
        '  Здание отапливаемое
        If RadioButton5.Checked = True Then
            s = s & "Здание (сооружение) отапливаемое " & cret
            s = s & "Особенность здания (сооружения): " & cret
            s = s & ComboBox3.Text & cret
            ' Index 4 of ComboBox3 is the basement variant: it reports Mtп and Lп from TextBox4
            ' and TextBox7 instead of Mп and af from TextBox2 and TextBox3, and Button1 later
            ' computes a second frost depth from the slab.
            If ComboBox3.SelectedIndex <> 4 Then
                s = s & Label2.Text & " Mп = " & TextBox2.Text & cret
                s = s & Label3.Text & " af = " & TextBox3.Text & cret
            Else
                s = s & Label4.Text & " Mtп = " & TextBox4.Text & cret
                ' Only negative values are rejected, so 0 passes and gives a zero dfn. This check
                ' and the one for Text44 append to the existing ResultBox text rather than
                ' replacing it, so messages add up over repeated clicks.
                If Val(TextBox4.Text) < 0 Then
                    ResultBox.Text = ResultBox.Text & cret & "Сумма абсолютных значений должна быть больше нуля."
                    Exit Sub
                End If
                s = s & Label8.Text & " Lп = " & TextBox7.Text & cret
            End If
        End If
        '  Город
        If Combo1.SelectedIndex >= 0 Then
            s = s & "Город: " & Combo1.Text & cret
        End If
        s = s & _Label1_3.Text & " Mt = " & Text44.Text & cret
        If Val(Text44.Text) < 0 Then
            ResultBox.Text = ResultBox.Text & cret & "Сумма абсолютных значений должна быть больше нуля."
            Exit Sub
        End If
        s = s & Label7.Text & " Mc = " & TextBox6.Text & cret & cret
        '  Расчет
        s = s & "РАСЧЕТ: " & cret & cret
        Dim slsk As Short = 0
        ' When the manual surface is above the mouth, the gap dvz - hsk becomes layer 0 with code
        ' -ComboBox2.SelectedIndex and a d0 chosen by that index. Index 0 gives code 0, which the
        ' listing still treats as fill because it tests <= 0. Example: surface 2.0 and mouth 1.5
        ' give 0.5 of fill.
        If RadioButton2.Checked = True And dvz > hsk And RadioButton3.Checked = True Then
            gsk(0, 0) = dvz - hsk
            ngsk(0, 0) = -ComboBox2.SelectedIndex
            If ComboBox2.SelectedIndex = 0 Then gsk(0, 1) = 0.23
            If ComboBox2.SelectedIndex = 1 Then gsk(0, 1) = 0.23
            If ComboBox2.SelectedIndex = 2 Then gsk(0, 1) = 0.28
            If ComboBox2.SelectedIndex = 3 Then gsk(0, 1) = 0.3
            If ComboBox2.SelectedIndex = 4 Then gsk(0, 1) = 0.34
            If ComboBox2.SelectedIndex = 5 Then gsk(0, 1) = 0.28
            If ComboBox2.SelectedIndex = 6 Then gsk(0, 1) = 0.28
            slsk = slsk + 1
        End If
        If RadioButton3.Checked = True Then
            ' slh is how far the mouth lies above the surface; the loop removes that much from the
            ' top of the borehole. Example: hsk 2.0, dvz 1.2 gives slh 0.8; with layers 0.5 and
            ' 1.5 the first is skipped (slh 0.3), and the second enters as 1.5 - 0.3 = 1.2.
            slh = hsk - dvz
            '  Цикл по слоям в скважине
            For ng = 1 To lskv(skvaj.BoreholeGrid.Row, 1)
                If RadioButton2.Checked = True And slh > 0 Then
                    '  Проверяем чтобы слой был полностью ниже зданий
                    If slh > (lskv(skvaj.BoreholeGrid.Row, 31 + ng) / 1000) Then
                        slh = slh - (lskv(skvaj.BoreholeGrid.Row, 31 + ng) / 1000)
                        Continue For
                    End If
                End If
                gsk(slsk, 0) = lskv(skvaj.BoreholeGrid.Row, 31 + ng) / 1000
                ngsk(slsk, 0) = lskv(skvaj.BoreholeGrid.Row, 1 + ng)
                ' Positioning DetailGrid1 on the layer's row makes column 9 yield its soil code,
                ' which selects d0 below.
                skvaj.DetailGrid1.Row = lskv(skvaj.BoreholeGrid.Row, 1 + ng)
                skvaj.DetailGrid1.Col = 9
                ngsk(slsk, 1) = Val(skvaj.DetailGrid1.Text)
                If RadioButton2.Checked = True And slh > 0 Then
                    gsk(slsk, 0) = gsk(slsk, 0) - slh
                    slh = 0
                End If
                ' d0 by soil code: 5, 6 and 7 get 0.23 when CheckBox1 is ticked and 0.34
                ' otherwise; 2, 3, 4 and 9 get 0.28; 1 and 8 get 0.34. Any other code keeps d0 at
                ' 0, so that layer adds depth but nothing to the weighted d0.
                If (ngsk(slsk, 1) = 5 Or ngsk(slsk, 1) = 6 Or ngsk(slsk, 1) = 7) And CheckBox1.Checked = True Then
                    gsk(slsk, 1) = 0.23
                End If
                If ngsk(slsk, 1) = 2 Or ngsk(slsk, 1) = 3 Or ngsk(slsk, 1) = 4 Or ngsk(slsk, 1) = 9 Then
                    gsk(slsk, 1) = 0.28
                End If
                If ngsk(slsk, 1) = 1 Or ngsk(slsk, 1) = 8 Or ((ngsk(slsk, 1) = 5 Or ngsk(slsk, 1) = 6 Or ngsk(slsk, 1) = 7) And CheckBox1.Checked = False) Then
                    gsk(slsk, 1) = 0.34
                End If
                slsk = slsk + 1
            Next ng
            ' slh left over after all layers means the surface lies below the borehole bottom, so
            ' the run stops.
            If RadioButton2.Checked = True And slh > 0 Then
                ResultBox.Text = "Относительная отметка поверхности ниже низа скважины."
                Exit Sub
            End If
        End If
        '  Пол подвала
        If RadioButton5.Checked = True And ComboBox3.SelectedIndex = 4 Then
            slsk2 = 0
            shk2 = Val(TextBox7.Text)
            If shk2 > dvz Then
                ResultBox.Text = "Отметка низа плиты пола подвала должна быть ниже отметки планировки"
                Exit Sub
            End If
            ' A slab above the mouth in borehole mode makes the fill between them layer 0 of gsk2,
            ' using ComboBox2 as at the surface.
            If shk2 > hsk And RadioButton3.Checked Then
                gsk2(0, 0) = shk2 - hsk
                nsk2(0, 0) = -ComboBox2.SelectedIndex
                If ComboBox2.SelectedIndex = 0 Then gsk2(0, 1) = 0.23
                If ComboBox2.SelectedIndex = 1 Then gsk2(0, 1) = 0.23
                If ComboBox2.SelectedIndex = 2 Then gsk2(0, 1) = 0.28
                If ComboBox2.SelectedIndex = 3 Then gsk2(0, 1) = 0.3
                If ComboBox2.SelectedIndex = 4 Then gsk2(0, 1) = 0.34
                If ComboBox2.SelectedIndex = 5 Then gsk2(0, 1) = 0.28
                If ComboBox2.SelectedIndex = 6 Then gsk2(0, 1) = 0.28
                slsk2 = slsk2 + 1
            End If
            If RadioButton3.Checked Then
                ' Unlike the surface pass, trimming here runs in either surface mode, because the
                ' slab level is always typed.
                slh = hsk - shk2
                '  Цикл по слоям в скважине
                For ng = 1 To lskv(skvaj.BoreholeGrid.Row, 1)
                    If slh > 0 Then
                        '  Проверяем чтобы слой был полностью ниже пола подвала
                        If slh > (lskv(skvaj.BoreholeGrid.Row, 31 + ng) / 1000) Then
                            slh = slh - (lskv(skvaj.BoreholeGrid.Row, 31 + ng) / 1000)
                            Continue For
                        End If
                    End If
                    gsk2(slsk2, 0) = lskv(skvaj.BoreholeGrid.Row, 31 + ng) / 1000
                    nsk2(slsk2, 0) = lskv(skvaj.BoreholeGrid.Row, 1 + ng)
                    skvaj.DetailGrid1.Row = lskv(skvaj.BoreholeGrid.Row, 1 + ng)
                    skvaj.DetailGrid1.Col = 9
                    nsk2(slsk2, 1) = Val(skvaj.DetailGrid1.Text)
                    If slh > 0 Then
                        gsk2(slsk2, 0) = gsk2(slsk2, 0) - slh
                        slh = 0
                    End If
                    If (nsk2(slsk2, 1) = 5 Or nsk2(slsk2, 1) = 6 Or nsk2(slsk2, 1) = 7) And CheckBox1.Checked = True Then
                        gsk2(slsk2, 1) = 0.23
                    End If
                    If nsk2(slsk2, 1) = 2 Or nsk2(slsk2, 1) = 3 Or nsk2(slsk2, 1) = 4 Or nsk2(slsk2, 1) = 9 Then
                        gsk2(slsk2, 1) = 0.28
                    End If
                    If nsk2(slsk2, 1) = 1 Or nsk2(slsk2, 1) = 8 Or ((nsk2(slsk2, 1) = 5 Or nsk2(slsk2, 1) = 6 Or nsk2(slsk2, 1) = 7) And CheckBox1.Checked = False) Then
                        gsk2(slsk2, 1) = 0.34
                    End If
                    slsk2 = slsk2 + 1
                Next ng
                If RadioButton2.Checked = True And slh > 0 Then
                    ResultBox.Text = "Относительная отметка низа пола плиты подавала ниже низа скважины."
                    Exit Sub
                End If
            End If
        End If
        '  Обратная засыпка
        If RadioButton4.Checked = True Then
            ngsk(0, 0) = -ComboBox1.SelectedIndex
            If ComboBox1.SelectedIndex = 0 Then gsk(0, 1) = 0.23
            If ComboBox1.SelectedIndex = 1 Then gsk(0, 1) = 0.23
            If ComboBox1.SelectedIndex = 2 Then gsk(0, 1) = 0.28
            If ComboBox1.SelectedIndex = 3 Then gsk(0, 1) = 0.3
            If ComboBox1.SelectedIndex = 4 Then gsk(0, 1) = 0.34
            If ComboBox1.SelectedIndex = 5 Then gsk(0, 1) = 0.28
            If ComboBox1.SelectedIndex = 6 Then gsk(0, 1) = 0.28
            slsk = slsk + 1
        End If
        ' Column 1 holds the layer names printed in the listing below.
        skvaj.DetailGrid1.Col = 1
        '  Состав грунтовых слоев
        s = s & "Состав грунтовых слоев, начиная от поверхности: " & cret
        ' In backfill mode one line is printed and GoTo SloiKonec leaves the loop, which also
        ' skips the blank line after it.
        For ng = 1 To slsk
            If RadioButton4.Checked = True Then
                s = s & Str(ng) & ": " & ComboBox1.Text & " ( d0 = " & Format(gsk(0, 1), "0.00") & " )" & cret & cret
                GoTo SloiKonec
            End If
            If ngsk(ng - 1, 0) <= 0 Then
                s = s & Str(ng) & ": " & ComboBox2.Text & " ( d0 = " & Format(gsk(ng - 1, 1), "0.00") & "; hслоя = " & Format(gsk(ng - 1, 0), "0.00#") & "м )" & cret
            End If
            If ngsk(ng - 1, 0) > 0 Then
                If ng > 1 Then
                    s = s & "------------------------" & cret
                End If
                ' The layer's DetailGrid1 row, with column 1 still selected, supplies the printed
                ' name.
                skvaj.DetailGrid1.Row = ngsk(ng - 1, 0)
                s = s & Str(ng) & ": " & skvaj.DetailGrid1.Text & " ( d0 = " & Format(gsk(ng - 1, 1), "0.00") & "; hслоя = " & Format(gsk(ng - 1, 0), "0.00#") & "м )" & cret
            End If
        Next ng
        s = s & cret
SloiKonec:
        ' This listing appears only outside backfill mode; the gsk2 rows hold thicknesses measured
        ' from the slab bottom down.
        If RadioButton5.Checked = True And ComboBox3.SelectedIndex = 4 And RadioButton4.Checked <> True Then
            s = s & "Состав грунтовых слоев, начиная от низа пола подвала: " & cret
            For ng = 1 To slsk2
                If RadioButton4.Checked = True Then
                    s = s & Str(ng) & ": " & ComboBox1.Text & " ( d0 = " & Format(gsk(0, 1), "0.00") & " )" & cret & cret
                    Exit For
                End If
                If nsk2(ng - 1, 0) <= 0 Then
                    s = s & Str(ng) & ": " & ComboBox2.Text & " ( d0 = " & Format(gsk2(ng - 1, 1), "0.00") & "; hслоя = " & Format(gsk2(ng - 1, 0), "0.00#") & "м )" & cret
                End If
                If nsk2(ng - 1, 0) > 0 Then
                    If ng > 1 Then
                        s = s & "------------------------" & cret
                    End If
                    skvaj.DetailGrid1.Row = nsk2(ng - 1, 0)
                    s = s & Str(ng) & ": " & skvaj.DetailGrid1.Text & " ( d0 = " & Format(gsk2(ng - 1, 1), "0.00") & "; hслоя = " & Format(gsk2(ng - 1, 0), "0.00#") & "м )" & cret
                End If
            Next ng
            s = s & cret
        End If
        '  Расчет
        sng = Val(Text44.Text)
        If RadioButton4.Checked = True Then
            sv = gsk(0, 1) * Sqrt(sng)
            s = s & "Нормативная глубина сезонного промерзания по формуле 5.3 СП22.13330.2016:" & cret
            If RadioButton1.Checked = True Then
                s = s & "От отметки устья скважины " & Format(dvz, "0.0##") & " м" & cret
            End If
            If RadioButton1.Checked = False Then
                s = s & "От отметки " & Format(dvz, "0.0##") & " м" & cret
            End If
            s = s & "dfn = d0*корень(Mt) = " & Format(sv, "0.00#") & "м" & cret & cret
        End If
        ' Solves for the depth z2 at which d0, averaged by thickness over the layers down to z2,
        ' times sqrt(Mt), equals z2. ng counts the included layers and dz is how much of layer ng
        ' is cut off its bottom. In each pass, a dfn past all ng layers adds a layer, a dfn
        ' shorter than z2 cuts more, and one in between cuts less. The loop stops within 0.001 or
        ' after 500 passes, and fails if dfn passes the last layer.
        If RadioButton3.Checked = True Then
            ng = 1
            z1 = 0.0
            dz = 0.0
            ng_l = 0
            ' Example: layers 0.5 (d0 0.23) and 3.0 (d0 0.28), Mt 25. Pass 1 gives z2 0.5 and dfn
            ' 1.15 > 0.5, so ng becomes 2. Pass 2 gives z2 3.5, d0 0.2729, dfn 1.364 < 3.5, so dz
            ' is 2.136. Pass 3 gives z2 1.364, dfn 1.308, so dz is 2.192. Pass 4 gives z2 1.308,
            ' dfn 1.304, converging near 1.30.
            Do
                z1 = 0.0
                z2 = 0.0
                ng_l = ng_l + 1
                For stn = 1 To ng
                    If stn = ng Then
                        z1 = z1 + (gsk(stn - 1, 1) * (gsk(stn - 1, 0) - dz))
                        z2 = z2 + gsk(stn - 1, 0) - dz
                    Else
                        z1 = z1 + (gsk(stn - 1, 1) * gsk(stn - 1, 0))
                        z2 = z2 + gsk(stn - 1, 0)
                    End If
                Next stn
                ' z1 becomes the weighted d0 and z2 the depth it covers; the report prints both.
                z1 = z1 / z2
                sv = z1 * Sqrt(sng)
                If Abs(sv - z2) < 0.001 Or ng_l > 500 Then
                    Exit Do
                ElseIf sv > (z2 + dz) Then
                    ng = ng + 1
                    If ng > slsk Then
                        ResultBox.Text = "Нормативная глубина промерзания больше глубины скважины."
                        Exit Sub
                    End If
                ElseIf sv < z2 Then
                    dz = z2 + dz - sv
                ElseIf sv > z2 And sv < (z2 + dz) Then
                    dz = dz - (sv - z2)
                Else
                    Exit Do
                End If
            Loop
            s = s & "Средневзвешенное значение d0 = " & Format(z1, "0.00#") & " ( для глубины " & Format(z2, "0.00#") & "м )" & cret
            s = s & "Нормативная глубина сезонного промерзания по формуле 5.3 СП22.13330.2016:" & cret
            If RadioButton1.Checked = True Then
                s = s & "От отметки устья скважины " & Format(dvz, "0.0##") & " м" & cret
            End If
            If RadioButton1.Checked = False Then
                s = s & "От отметки " & Format(dvz, "0.0##") & " м" & cret
            End If
            s = s & "dfn = d0*корень(Mt) = " & Format(sv, "0.00#") & "м" & cret & cret
        End If
        ' Above 2.5 the report adds the note calling for a thermal calculation and skips kh and
        ' the foundation check entirely.
        If sv > 2.5 Then
            s = s & "Согласно требований п.5.5.3 СП22.13330.2016:" & cret
            s = s & "Нормативную глубину промерзания грунта в районах, где dfn>2,5 м, а также в горных районах (где резко изменяются рельеф местности, инженерно-геологические и климатические условия), следует определять теплотехническим расчетом в соответствии с требованиями СП 25.13330" & cret
            GoTo Itog
        End If
        If RadioButton5.Checked = True And ComboBox3.SelectedIndex = 4 Then
            ' The basement dfn uses Mtп from TextBox4, with the same direct formula for backfill
            ' or the same iteration over gsk2 in borehole mode.
            sng = Val(TextBox4.Text)
            If RadioButton4.Checked = True Then
                sv_pod = gsk(0, 1) * Sqrt(sng)
                s = s & "Нормативная глубина сезонного промерзания по формуле 5.3 СП22.13330.2016:" & cret
                s = s & "От отметки низа плиты пола подвала "
                s = s & "dfn(п) = d0*корень(Mtп) = " & Format(sv_pod, "0.00#") & "м" & cret & cret
            End If
            If RadioButton3.Checked = True Then
                ng = 1
                z1 = 0.0
                dz = 0.0
                ng_l = 0
                Do
                    z1 = 0.0
                    z2 = 0.0
                    ng_l = ng_l + 1
                    For stn = 1 To ng
                        If stn = ng Then
                            z1 = z1 + (gsk2(stn - 1, 1) * (gsk2(stn - 1, 0) - dz))
                            z2 = z2 + gsk2(stn - 1, 0) - dz
                        Else
                            z1 = z1 + (gsk2(stn - 1, 1) * gsk2(stn - 1, 0))
                            z2 = z2 + gsk2(stn - 1, 0)
                        End If
                    Next stn
                    z1 = z1 / z2
                    sv_pod = z1 * Sqrt(sng)
                    If Abs(sv_pod - z2) < 0.001 Or ng_l > 500 Then
                        Exit Do
                    ElseIf sv_pod > (z2 + dz) Then
                        ng = ng + 1
                        If ng > slsk2 Then
                            ResultBox.Text = "Нормативная глубина промерзания больше глубины скважины."
                            Exit Sub
                        End If
                    ElseIf sv_pod < z2 Then
                        dz = z2 + dz - sv_pod
                    ElseIf sv_pod > z2 And sv_pod < (z2 + dz) Then
                        dz = dz - (sv_pod - z2)
                    Else
                        Exit Do
                    End If
                Loop
                s = s & "Средневзвешенное значение d0 = " & Format(z1, "0.00#") & " ( для глубины " & Format(z2, "0.00#") & "м от низа плиты пола подвала)" & cret
                s = s & "Нормативная глубина сезонного промерзания по формуле 5.3 СП22.13330.2016:" & cret
                s = s & "От отметки низа плиты пола подвала "
                s = s & "dfn(п) = d0*корень(Mtп) = " & Format(sv_pod, "0.00#") & "м" & cret & cret
            End If
            ' The same 2.5 limit applies to the depth measured from the slab.
            If sv_pod > 2.5 Then
                s = s & "Согласно требований п.5.5.3 СП22.13330.2016:" & cret
                s = s & "Нормативную глубину промерзания грунта в районах, где dfn>2,5 м, а также в горных районах (где резко изменяются рельеф местности, инженерно-геологические и климатические условия), следует определять теплотехническим расчетом в соответствии с требованиями СП 25.13330" & cret
                GoTo Itog
            End If
        End If
        '  Определение kh
        Dim df_pod As Single
        Dim df, df_ot As Single
        Dim otap As Boolean
        ' otap marks that a basement df(п) exists and sinba that df_ot from the heated-building
        ' table replaces df; the final elevation comparison reads both.
        otap = False
        sinba = False
        '  Коэффициент kh для Неотапливаемого здания
        If RadioButton6.Checked = True Or (RadioButton5.Checked = True And ComboBox3.SelectedIndex = 4) Then
            ' For an unheated building, a negative TextBox6 value (reported as Mc) diverts to the
            ' note at the Else branch, while the basement case always proceeds. The basement case
            ' first gets kh 1.0 for df(п) from the slab, then still gets kh 1.1 for df from the
            ' surface.
            If Val(TextBox6.Text) >= 0 Or (RadioButton5.Checked = True And ComboBox3.SelectedIndex = 4) Then
                If RadioButton5.Checked = True And ComboBox3.SelectedIndex = 4 Then
                    s = s & "Коэффициент, учитывающий влияние теплового режима сооружения, согласно требований п.5.5.6 СП22.13330.2016:" & cret
                    s = s & "kh = 1.0" & cret
                    kkh = 1.0
                    s = s & "Расчетная глубина сезонного промерзания по формуле 5.4 СП22.13330.2016:" & cret
                    s = s & "От отметки низа плиты пола подвала "
                    df_pod = kkh * sv_pod
                    ' Example: slab at -2.5 and dfn(п) 0.8 give df(п) 0.8 and an elevation of
                    ' -3.3.
                    s = s & "df(п) = kh*dfn(п) = " & Format(df_pod, "0.00#") & "м (отн. отметка: " & Format((Val(TextBox7.Text) - df_pod), "0.0##") & "м)" & cret & cret
                    otap = True
                End If
                s = s & "Коэффициент, учитывающий влияние теплового режима сооружения:" & cret
                s = s & "kh = 1.1" & cret
                kkh = 1.1
                s = s & "Расчетная глубина сезонного промерзания по формуле 5.4 СП22.13330.2016:" & cret
                If RadioButton1.Checked = True Then
                    s = s & "От отметки устья скважины " & Format(dvz, "0.0##") & " м" & cret
                End If
                If RadioButton1.Checked = False Then
                    s = s & "От отметки " & Format(dvz, "0.0##") & " м" & cret
                End If
                df = kkh * sv
                s = s & "df = kh*dfn = " & Format(df, "0.00#") & "м (отн. отметка: " & Format(dvz - df, "0.0##") & "м)" & cret & cret
            Else
                s = s & "Согласно требований примечания 1 п.5.5.4 СП22.13330.2016:" & cret
                s = s & "В районах с отрицательной среднегодовой температурой расчетную глубину промерзания грунта для неотапливаемых сооружений следует определять теплотехническим расчетом в соответствии с требованиями СП 25.13330. Расчетную глубину промерзания следует определять теплотехническим расчетом и в случае применения постоянной теплозащиты основания, а также, если тепловой режим проектируемого сооружения может существенно влиять на температуру грунтов (холодильники, котельные и т.п.)" & cret
                GoTo Itog
            End If
        End If
        '  Коэффициент kh для Отапливаемого здания
        If RadioButton5.Checked = True And ComboBox3.SelectedIndex <= 3 Then
            sinba = True
            If ComboBox3.SelectedIndex = -1 Then
                ResultBox.Text = "Выберите из списка вариант отапливаемого помещения."
                Exit Sub
            End If
            If ComboBox3.SelectedIndex = 0 Then
                hgsk(0) = 0.9
                hgsk(1) = 0.8
                hgsk(2) = 0.7
                hgsk(3) = 0.6
                hgsk(4) = 0.5
            End If
            If ComboBox3.SelectedIndex = 1 Then
                hgsk(0) = 1.0
                hgsk(1) = 0.9
                hgsk(2) = 0.8
                hgsk(3) = 0.7
                hgsk(4) = 0.6
            End If
            If ComboBox3.SelectedIndex = 2 Then
                hgsk(0) = 1.0
                hgsk(1) = 1.0
                hgsk(2) = 0.9
                hgsk(3) = 0.8
                hgsk(4) = 0.7
            End If
            If ComboBox3.SelectedIndex = 3 Then
                hgsk(0) = 0.8
                hgsk(1) = 0.7
                hgsk(2) = 0.6
                hgsk(3) = 0.5
                hgsk(4) = 0.4
            End If
            tm_20 = Val(TextBox2.Text)
            If tm_20 >= 20 Then
                tm_20 = 20
                kkh = hgsk(4)
            ElseIf tm_20 >= 15 Then
                tm_20 = 15
                kkh = hgsk(3)
            ElseIf tm_20 >= 10 Then
                tm_20 = 10
                kkh = hgsk(2)
            ElseIf tm_20 >= 5 Then
                tm_20 = 5
                kkh = hgsk(1)
            ElseIf tm_20 >= 0 Then
                tm_20 = 0
                kkh = hgsk(0)
            ElseIf tm_20 < 0 Then
                ResultBox.Text = "Расчетная среднесуточная температуре воздуха в помещении, примыкающем к наружным фундаментам, не должна быть ниже нуля."
                Exit Sub
            End If
            ' TextBox3 divided by 1000 adds up to 0.1: values from 0.5 to 1.5 add 0.1*(value -
            ' 0.5), and 1.5 or more adds 0.1; the result is capped at 1.0. Example: index 1 and
            ' temperature 12 give 0.8, then TextBox3 1000 gives 1.0 and adds 0.05, so kh is 0.85.
            npsv = CSng(Val(TextBox3.Text) / 1000)
            If npsv >= 1.5 Then
                kkh = kkh + 0.1
            End If
            If npsv >= 0.5 And npsv < 1.5 Then
                kkh = kkh + 0.1 * (npsv - 0.5)
            End If
            If kkh > 1.0 Then kkh = 1.0
            s = s & "Коэффициент, учитывающий влияние теплового режима сооружения:" & cret
            s = s & "По таблице 5.2 СП22.13330.2016 kh = " & Format(kkh, "0.00#") & cret
            s = s & "Расчетная глубина сезонного промерзания для наружных фундаментов по формуле 5.4 СП22.13330.2016:" & cret
            If RadioButton1.Checked = True Then
                s = s & "От отметки устья скважины " & Format(dvz, "0.0##") & " м" & cret
            End If
            If RadioButton1.Checked = False Then
                s = s & "От отметки " & Format(dvz, "0.0##") & " м" & cret
            End If
            df_ot = kkh * sv
            s = s & "df = kh*dfn = " & Format(df_ot, "0.00#") & "м (отн. отметка: " & Format(dvz - df_ot, "0.0##") & "м)" & cret & cret
        End If
        ' ################################################################
        '  Отметка подошвы фундамента должна быть ниже чем max(df и df_s)
        ' ################################################################
        Dim par1, par2 As Single
        Dim ng_otm As Single
        ' The foundation check reuses gsk/ngsk from index 0, overwriting the surface layer list
        ' built earlier.
        slsk = 0
        ' Without a selected foundation the report ends after df.
        If ComboBox4.SelectedIndex = -1 Or ComboBox4.Items.Count = 0 Then
            GoTo Itog
        End If
        s = s & "Проверка заглубления фундамента " & ComboBox4.Text & cret & cret
        par0 = 0.0
        ng_otm = n_otm_pod
        If ng_otm > dvz Then
            ResultBox.Text = "Отметка подошвы (подбетонки) фундамента выше отметки поверхности (устья)."
            Exit Sub
        End If
        ' A sole above the mouth with a manual surface makes the fill from the sole down to the
        ' mouth layer 0; par0 then ends up clamped to 0 below, so the borehole is read from its
        ' top.
        If RadioButton2.Checked = True And ng_otm > hsk Then
            gsk(0, 0) = ng_otm - hsk
            ngsk(0, 0) = -ComboBox2.SelectedIndex
            slsk = slsk + 1
        Else
            par1 = 0.0
            par2 = 0.0
            ' Finds the foundation by name in sname. The f entries at columns 65/66 and 67/68 add
            ' up to two extra layers directly under the sole, with code and thickness divided by
            ' 1000, and their thicknesses (par1, par2) are also skipped in the borehole. Column 82
            ' only changes the wording of the sole line.
            nslk = kk
            For nsl = 1 To nslk
                If ComboBox4.Text = sname(nsl) Then
                    '  Случай фундамента БПФ
                    If f(nsl, 65) > 0 Then
                        par1 = f(nsl, 66) / 1000
                        gsk(slsk, 0) = par1
                        ngsk(slsk, 0) = f(nsl, 65)
                        slsk = slsk + 1
                    End If
                    '  Случай если фундамент свайный
                    If f(nsl, 67) > 0 Then
                        par2 = f(nsl, 68) / 1000
                        gsk(slsk, 0) = par2
                        ngsk(slsk, 0) = f(nsl, 67)
                        slsk = slsk + 1
                    End If
                    ' Если есть бетонирование плита - считаем по Бетонплите
                    If f(nsl, 82) > 0 Then
                        s = s & "Относительная отметка низа подбетонки dпф = " & Format(n_otm_pod, "0.00#") & "м" & cret
                    Else
                        s = s & "Относительная отметка подошвы dпф = " & Format(n_otm_pod, "0.00#") & "м" & cret
                    End If
                    Exit For
                End If
            Next nsl

        End If  ' RadioButton2
        '  Определение мощности слоя ниже подошвы
        If par0 = 0 Then
            par0 = hsk - n_otm_pod  '  Отметка скважины - отметка подошвы фундамента
        End If
        If par0 < 0 Then
            par0 = 0
        End If
        par0 = par0 + par1 + par2
        '  Определение перечня грунтовых слоев для ОФ
        For ng = 1 To lskv(skvaj.BoreholeGrid.Row, 1)
            If par0 > 0 Then
                If par0 > (lskv(skvaj.BoreholeGrid.Row, 31 + ng) / 1000) Then
                    par0 = par0 - (lskv(skvaj.BoreholeGrid.Row, 31 + ng) / 1000)
                    Continue For
                End If
            End If
            gsk(slsk, 0) = lskv(skvaj.BoreholeGrid.Row, 31 + ng) / 1000
            ngsk(slsk, 0) = lskv(skvaj.BoreholeGrid.Row, 1 + ng)
            ' The first layer reached is only partly below the sole, so the leftover par0 is cut
            ' from its thickness.
            If par0 > 0 Then
                gsk(slsk, 0) = gsk(slsk, 0) - par0
                par0 = 0
                slsk = slsk + 1
            Else
                slsk = slsk + 1
            End If
        Next ng
        ' par0 still left after all layers means the sole lies below the borehole bottom.
        If RadioButton2.Checked = True And par0 > 0 Then
            ResultBox.Text = "Относительная отметка подошвы фундамента ниже низа скважины."
            Exit Sub
        End If
        s = s & "Грунтовые слои под подошвой фундамента: " & cret
        ' Besides printing, this loop re-reads each borehole layer's soil code from column 9 and,
        ' for codes 5 and 9, column 19 into ngrnastr, which the final check needs; DetailGrid1's
        ' column is switched for each read.
        For ng = 1 To slsk
            If ngsk(ng - 1, 0) <= 0 Then
                s = s & Str(ng) & ": " & ComboBox2.Text & " ( hслоя = " & Format(gsk(ng - 1, 0), "0.00#") & "м )" & cret
            End If
            If ngsk(ng - 1, 0) > 0 Then
                skvaj.DetailGrid1.Row = ngsk(ng - 1, 0)
                If ng > 1 Then
                    s = s & "------------------------" & cret
                End If
                skvaj.DetailGrid1.Col = 1
                s = s & Str(ng) & ": " & skvaj.DetailGrid1.Text & " ( hслоя = " & Format(gsk(ng - 1, 0), "0.00#") & "м )" & cret
                skvaj.DetailGrid1.Col = 9
                ngsk(ng - 1, 1) = Val(skvaj.DetailGrid1.Text)
                If ngsk(ng - 1, 1) = 9 Then
                    skvaj.DetailGrid1.Col = 19
                    ngrnastr(ng - 1) = Val(skvaj.DetailGrid1.Text)
                End If
                If ngsk(ng - 1, 1) = 5 Then
                    skvaj.DetailGrid1.Col = 19
                    ngrnastr(ng - 1) = Val(skvaj.DetailGrid1.Text)
                End If
                ' Code 8 directly under the sole ends the report with the rock message and no
                ' table check.
                If ngsk(ng - 1, 1) = 8 And ng = 1 Then
                    s = s & "В основании фундамента скальный грунт" & cret
                    GoTo Itog
                End If
            End If
        Next ng
        s = s & cret
        '  ############################################
        '  Определение наличия слоя ниже отметки воды
        '  ############################################
        If skvaj.Check4.Checked = True Then
            s = s & "Относительная отметка УГВ:  " & Format(h_izm, "0.00#") & "м ( dw = " & Format(dvz - h_izm, "0.0##") & " м)" & cret
        End If
        If skvaj.Check4.Checked = False Then
            s = s & "Грунтовые воды отсутствуют" & cret
        End If
        '  ################################################
        '  ВЫВОД ИТОГА
        '  ################################################
        Dim dfmin, dfmink As Single
        dfmin = dvz
        dfmink = dvz
        If otap = True Then
            dfmin = Val(TextBox7.Text) - df_pod
            dfmink = Val(TextBox7.Text) - df_pod / 2
        End If
        If sinba = False Then
            If dvz - df < dfmin Then
                dfmin = dvz - df
                dfmink = dvz - df / 2
            End If
        End If
        If sinba = True Then
            If dvz - df_ot < dfmin Then
                dfmin = dvz - df_ot
                dfmink = dvz - df_ot / 2
            End If
        End If
        '  ###################################################################
        '  Накладываем условие по таблице 5.3 СП22.13330.2016
        '  ###################################################################
        If skvaj.Check4.Checked = True And h_izm > (dfmin - 2) Then
            s = s & "По таблице 5.3 СП22.13330.2016 случай: dw <= df+2" & cret
            '  Смотрим верх до глубины грунта
            If ngsk(0, 0) = -3 Or ngsk(0, 0) = -4 Or ngsk(0, 1) = 1 Then
                '  Скальный грунт не замерзает, также как пески гравелистые. Т.е. замерзающий грунт расположен ниже подошвы отметки
                If n_otm_pod <= dfmin Then
                    s = s & "Требования по таблице 5.3 СП22.13330.2016 выполняются" & cret
                    GoTo Itog
                End If
                ' gsk(0,0) is the first layer's thickness, so this is the elevation of that
                ' layer's bottom.
                If (n_otm_pod - gsk(0, 0)) <= dfmin Then
                    s = s & "Требования по таблице 5.3 СП22.13330.2016 выполняются" & cret
                    GoTo Itog
                End If
                If (n_otm_pod - gsk(0, 0)) > dfmin Then
                    gg = n_otm_pod - gsk(0, 0)
                    For ng = 1 To slsk - 1
                        gg = gg - gsk(ng, 0)
                        If ngsk(ng, 0) <> -3 And ngsk(ng, 0) <> -4 And ngsk(ng, 1) <> 1 And ngsk(ng, 1) <> 8 Then
                            s = s & "Требования по таблице 5.3 СП22.13330.2016 не выполняются:" & cret & "Под подошвой фундамента в пределах глубины промерзания встречаются грунты, не относящиеся к типу скальные, крупнообломочные с песчаным заполнителем, пески гравелистые, крупные и средней крупности" & cret
                            ResultBox.BackColor = Color.Orange
                            GoTo Itog
                        End If
                        If gg <= dfmin Then
                            s = s & "Требования по таблице 5.3 СП22.13330.2016 выполняются" & cret
                            GoTo Itog
                        End If
                    Next ng
                End If
            End If
            ' Any other first layer, or a walk that decided nothing, is judged only by whether the
            ' sole is at or below dfmin.
            If n_otm_pod <= dfmin Then
                s = s & "Требования по таблице 5.3 СП22.13330.2016 выполняются" & cret
            Else
                s = s & "Требования по таблице 5.3 СП22.13330.2016 не выполняются:" & cret & "Отметка подошвы выше отметки промерзания грунта" & cret
                ResultBox.BackColor = Color.Orange
            End If
        Else
            ' Reached when groundwater is absent or lies more than 2 below dfmin.
            s = s & "По таблице 5.3 СП22.13330.2016 случай: dw > df+2" & cret
            '  Смотрим верх до глубины грунта
            If ngsk(0, 0) = -3 Or ngsk(0, 0) = -4 Or ngsk(0, 0) = -2 Or ngsk(0, 0) = -5 Or ngsk(0, 1) = 1 Or ngsk(0, 1) = 2 Or ngsk(0, 1) = 3 Or ngsk(0, 1) = 4 Or ngsk(0, 1) = 9 And ngrnastr(0) < 0 Then
                '  Грунт не замерзает
                If n_otm_pod <= dfmin Then
                    s = s & "Требования по таблице 5.3 СП22.13330.2016 выполняются" & cret
                    GoTo Itog
                End If
                If (n_otm_pod - gsk(0, 0)) <= dfmin Then
                    s = s & "Требования по таблице 5.3 СП22.13330.2016 выполняются" & cret
                    GoTo Itog
                End If
                If (n_otm_pod - gsk(0, 0)) > dfmin Then
                    gg = n_otm_pod - gsk(0, 0)
                    For ng = 1 To slsk - 1
                        gg = gg - gsk(ng, 0)
                        ' Same set as the first-layer test plus code 8; qualifying layers continue
                        ' the walk until gg reaches dfmin.
                        If ngsk(ng, 0) = -3 Or ngsk(ng, 0) = -4 Or ngsk(ng, 0) = -2 Or ngsk(ng, 0) = -5 Or ngsk(ng, 1) = 1 Or ngsk(ng, 1) = 2 Or ngsk(ng, 1) = 3 Or ngsk(ng, 1) = 4 Or ngsk(ng, 1) = 9 And ngrnastr(ng) < 0 Or ngsk(ng, 1) = 8 Then
                            If gg <= dfmin Then
                                s = s & "Требования по таблице 5.3 СП22.13330.2016 выполняются" & cret
                                GoTo Itog
                            End If
                        Else
                            s = s & "Требования по таблице 5.3 СП22.13330.2016 не выполняются:" & cret & "Под подошвой фундамента в пределах глубины промерзания встречаются грунты, не относящиеся к типу скальные, крупнообломочные с песчаным заполнителем, пески гравелистые, крупные и средней крупности, пески мелкие и пылеватые, супеси с IL<=0" & cret
                            ResultBox.BackColor = Color.Orange
                            GoTo Itog
                        End If
                    Next ng
                    ' The log ends above dfmin, as in the dw <= df+2 case.
                    s = s & "Требования по таблице 5.3 СП22.13330.2016 не выполняются:" & cret & "Отметка подошвы выше отметки промерзания грунта" & cret
                    ResultBox.BackColor = Color.Orange
                    GoTo Itog
                End If
            End If
            ' These first layers must reach the full dfmin; a pass prints without jumping to Itog,
            ' while a failure jumps.
            If ngsk(0, 0) = -6 Or ngsk(0, 0) = 0 Or ngsk(0, 1) = 6 Or ngsk(0, 1) = 7 Or (ngsk(0, 1) = 5 And ngrnastr(0) >= 0.25) Or (ngsk(0, 1) = 9 And ngrnastr(0) >= 0) Then
                If n_otm_pod <= dfmin Then
                    s = s & "Требования по таблице 5.3 СП22.13330.2016 выполняются" & cret
                Else
                    s = s & "Требования по таблице 5.3 СП22.13330.2016 не выполняются:" & cret & "Отметка подошвы выше отметки промерзания грунта" & cret
                    ResultBox.BackColor = Color.Orange
                    GoTo Itog
                End If
            End If
            ' Code 5 with IL < 0.25, and backfill item 1 (loam or clay with IL < 0.25), may sit up
            ' to half the frost depth higher, so they are tested against dfmink.
            If (ngsk(0, 1) = 5 And ngrnastr(0) < 0.25) Or ngsk(0, 0) = -1 Then
                If n_otm_pod <= dfmink Then
                    s = s & "Требования по таблице 5.3 СП22.13330.2016 выполняются" & cret
                Else
                    s = s & "Требования по таблице 5.3 СП22.13330.2016 не выполняются:" & cret & "Отметка подошвы выше отметки промерзания грунта на величину более 1/2 глубины промерзания" & cret
                    ResultBox.BackColor = Color.Orange
                End If
            End If

        End If
' Every path that is not an early Exit Sub, including the early report endings, writes the full
' text here.
Itog:
        ResultBox.Text = s

    End Sub

    ''' <summary>
    ''' Same comma handling as Text44, without a check_1 call.
    ''' </summary>
    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        Dim a As String
        Dim pos As Short = 0
        If b_text = True Then
            Exit Sub
        End If
        a = TextBox5.Text
        pos = InStr(a, ",")
        If pos > 0 Then
            b_text = True
            a = Replace(a, ",", ".")
            TextBox5.Text = a
            TextBox5.SelectionStart = pos
            TextBox5.SelectionLength = False
            b_text = False
        End If
    End Sub
    ''' <summary>
    ''' Typing Mc by hand deselects the city, as typing Mt does.
    ''' </summary>
    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress
        Combo1.SelectedIndex = -1
    End Sub
    Private Sub TextBox6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
        Dim a As String
        Dim pos As Short = 0
        If b_text = True Then
            Exit Sub
        End If
        a = TextBox6.Text
        pos = InStr(a, ",")
        If pos > 0 Then
            b_text = True
            a = Replace(a, ",", ".")
            TextBox6.Text = a
            TextBox6.SelectionStart = pos
            TextBox6.SelectionLength = False
            b_text = False
        End If
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged

    End Sub

    ''' <summary>
    ''' Heated mode enables ComboBox3 and either the Mп/af pair or, for basement index 4, the Mtп
    ''' and slab-level pair; unchecking disables them all. ComboBox3_SelectedIndexChanged keeps the
    ''' same split when the variant changes.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        If RadioButton5.Checked = True Then
            ComboBox3.Enabled = True
            If ComboBox3.SelectedIndex <> 4 Then
                TextBox2.Enabled = True
                Label2.Enabled = True
                TextBox3.Enabled = True
                Label3.Enabled = True
                TextBox4.Enabled = False
                Label4.Enabled = False
                TextBox7.Enabled = False
                Label8.Enabled = False
            Else
                TextBox2.Enabled = False
                Label2.Enabled = False
                TextBox3.Enabled = False
                Label3.Enabled = False
                TextBox4.Enabled = True
                Label4.Enabled = True
                TextBox7.Enabled = True
                Label8.Enabled = True
            End If
        Else
            ComboBox3.Enabled = False
            TextBox2.Enabled = False
            Label2.Enabled = False
            TextBox3.Enabled = False
            Label3.Enabled = False
            TextBox4.Enabled = False
            Label4.Enabled = False
            TextBox7.Enabled = False
            Label8.Enabled = False
        End If
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        If ComboBox3.SelectedIndex <> 4 Then
            TextBox2.Enabled = True
            Label2.Enabled = True
            TextBox3.Enabled = True
            Label3.Enabled = True
            TextBox4.Enabled = False
            Label4.Enabled = False
            TextBox7.Enabled = False
            Label8.Enabled = False
        Else
            TextBox2.Enabled = False
            Label2.Enabled = False
            TextBox3.Enabled = False
            Label3.Enabled = False
            TextBox4.Enabled = True
            Label4.Enabled = True
            TextBox7.Enabled = True
            Label8.Enabled = True
        End If
    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        Dim a As String
        Dim pos As Short = 0
        If b_text = True Then
            Exit Sub
        End If
        a = TextBox4.Text
        pos = InStr(a, ",")
        If pos > 0 Then
            b_text = True
            a = Replace(a, ",", ".")
            TextBox4.Text = a
            TextBox4.SelectionStart = pos
            TextBox4.SelectionLength = False
            b_text = False
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        Dim a As String
        Dim pos As Short = 0
        If b_text = True Then
            Exit Sub
        End If
        a = TextBox2.Text
        pos = InStr(a, ",")
        If pos > 0 Then
            b_text = True
            a = Replace(a, ",", ".")
            TextBox2.Text = a
            TextBox2.SelectionStart = pos
            TextBox2.SelectionLength = False
            b_text = False
        End If
    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged
        Dim a As String
        Dim pos As Short = 0
        If b_text = True Then
            Exit Sub
        End If
        a = TextBox7.Text
        pos = InStr(a, ",")
        If pos > 0 Then
            b_text = True
            a = Replace(a, ",", ".")
            TextBox7.Text = a
            TextBox7.SelectionStart = pos
            TextBox7.SelectionLength = False
            b_text = False
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged

    End Sub

    ''' <summary>
    ''' Reads row ComboBox4.SelectedIndex + 1 of skvaj.DetailGrid4. Column 3 minus column 1 gives a
    ''' base elevation; n_otm_pod subtracts the number after "/" in column 2, while TextBox1 adds
    ''' the number before it, because Val stops at "/". Example: col3 10.0, col1 2.5 and col2
    ''' "0.3/1.8" give a base of 7.5, n_otm_pod 5.7 and TextBox1 "7.800". The grid's current row and
    ''' column are saved first and restored at the end.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        Dim scol, srow As Short
        Dim cd As Single
        Dim dr As String
        scol = skvaj.DetailGrid4.Col
        srow = skvaj.DetailGrid4.Row
        If ComboBox4.SelectedIndex >= 0 Then
            skvaj.DetailGrid4.Row = ComboBox4.SelectedIndex + 1
            skvaj.DetailGrid4.Col = 3
            dr = skvaj.DetailGrid4.Text
            dr = Replace(dr, ",", ".")
            cd = CDbl(Val(dr))
            skvaj.DetailGrid4.Col = 1
            dr = skvaj.DetailGrid4.Text
            dr = Replace(dr, ",", ".")
            cd = cd - Val(dr)
            n_otm_pod = cd
            skvaj.DetailGrid4.Col = 2
            dr = skvaj.DetailGrid4.Text
            dr = Strings.Right(dr, Len(dr) - InStr(dr, "/"))
            dr = Replace(dr, ",", ".")
            n_otm_pod = n_otm_pod - Val(dr)
            skvaj.DetailGrid4.Col = 2
            dr = skvaj.DetailGrid4.Text
            dr = Replace(dr, ",", ".")
            cd = cd + Val(dr)
            ' Assigning TextBox1 fires its TextChanged, and so check_1, but not KeyPress, so the
            ' ComboBox4 selection is kept.
            TextBox1.Text = Format(cd, "0.000")
            ' Starts skvaj's timer and pumps messages until b_skv turns False; nothing inside the
            ' loop clears it, so it relies on work run during DoEvents. Afterwards the skvaj
            ' header picture is shown in BoreholeImage.
            skvaj.Timer1.Enabled = True
            b_skv = True
            While b_skv
                System.Windows.Forms.Application.DoEvents()
            End While
            BoreholeImage.Image = skvaj.HeaderPicture.Image
        End If
        ' Restores only positions inside the grid, so a saved row 0 or column 0 is not put back.
        If srow > 0 And srow <= skvaj.DetailGrid4.Rows - 1 Then skvaj.DetailGrid4.Row = srow
        If scol > 0 And scol <= skvaj.DetailGrid4.Cols - 1 Then skvaj.DetailGrid4.Col = scol
    End Sub
End Class
