' Shows the foundation check results in a grid and handles menu prompts for reinforcement
' percentages and side-size limits. P2_Click toggles FlexGrid2. When it shows the grid, it fills
' sixteen rows, each with a label, a ratio read from class fields and a colour swatch graded by
' that ratio. The mpro handlers read a percentage from an InputBox, make its decimal separator a
' dot, show it in the menu caption, store it in f for the selected index and then call chod. The
' mrs handlers read the form-wide minimum and maximum side sizes the same way but store them in
' single fields.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic.FileIO
Partial Friend Class Fund
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides FlexGrid2 if it is visible; otherwise shows it and rewrites every cell of rows 1 to 16
    ''' from the current field values, so the table always reflects the latest values when it is
    ''' opened.
    ''' </summary>
    Private Sub P2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If FlexGrid2.Visible = True Then
            FlexGrid2.Visible = False
        Else
            FlexGrid2.Visible = True
            ' FlexGrid2 works on a current cell: Col and Row pick the cell, and the following Text
            ' and CellBackColor assignments apply only to it, so each position change must come
            ' before the writes meant for that cell.
            FlexGrid2.Col = 0
            FlexGrid2.Row = 1
            FlexGrid2.Text = "Местная прочность подколонника (С)"
            ' Rows alternate between a light grey (&HE0E0E0) and white background; column 1 takes
            ' its row's background, and column 2 is the status swatch.
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            FlexGrid2.Col = 1
            FlexGrid2.Text = Format(nkios, "0.00")
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            FlexGrid2.Col = 2
            ' FromOle reads OLE colours as BGR, so &H80FF80 is light green, &HFFFF is yellow and
            ' &HFF is red. For example, nkios = 0.95 skips the first test, gives yellow on the
            ' second, and is not above 1, so the swatch stays yellow.
            If nkios <= 0.9 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkios > 0.9 And nkios <= 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkios > 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFF)
            ' When _p2Enabled is 0, the ratio just written is replaced by "-" and both value cells
            ' turn grey. The same block follows each pedestal row 1 to 6, so it overrides whatever
            ' that row showed.
            If _p2Enabled = 0 Then
                FlexGrid2.Col = 1
                FlexGrid2.Text = "-"
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
                FlexGrid2.Col = 2
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            End If
            FlexGrid2.Col = 0
            FlexGrid2.Row = 2
            FlexGrid2.Text = "Прочность подколонника на внецентренное сжатие (растяжение) (N)"
            FlexGrid2.CellBackColor = System.Drawing.Color.White
            FlexGrid2.Col = 1

            Dim ss, sss As String
            ss = Format(nkion, "0.00")
            ' The text becomes "N!" for -1, for any negative value and for anything above 10. A
            ' value of 12, for example, shows "N!", while its swatch is still coloured red by the
            ' ratio tests below.
            If nkion = -1 Or nkion > 10 Or nkion < 0 Then ss = "N!"
            FlexGrid2.Text = ss
            FlexGrid2.CellBackColor = System.Drawing.Color.White
            FlexGrid2.Col = 2
            If nkion <= 0.9 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkion > 0.9 And nkion <= 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkion > 1 Or nkion < 0 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFF)
            If _p2Enabled = 0 Then
                FlexGrid2.Col = 1
                FlexGrid2.Text = "-"
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
                FlexGrid2.Col = 2
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            End If
            FlexGrid2.Col = 0
            FlexGrid2.Row = 3
            FlexGrid2.Text = "Прочность подколонника на поперечную силу без учета поперечной арматуры (Q)"
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            FlexGrid2.Col = 1
            FlexGrid2.Text = Format(_pedestalShearRatio, "0.00")
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            FlexGrid2.Col = 2
            If _pedestalShearRatio <= 0.9 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If _pedestalShearRatio > 0.9 And _pedestalShearRatio <= 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If _pedestalShearRatio > 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFF)
            If _p2Enabled = 0 Then
                FlexGrid2.Col = 1
                FlexGrid2.Text = "-"
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
                FlexGrid2.Col = 2
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            End If

            FlexGrid2.Col = 0
            sss = Format(nkiom, "0.00")
            If nkiom < 0 Then sss = "N!"
            FlexGrid2.Row = 4
            FlexGrid2.Text = "Площадь сечения арматуры (As)"
            FlexGrid2.CellBackColor = System.Drawing.Color.White
            FlexGrid2.Col = 1
            FlexGrid2.Text = sss
            FlexGrid2.CellBackColor = System.Drawing.Color.White
            FlexGrid2.Col = 2
            If nkiom <= 0.9 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkiom > 0.9 And nkiom <= 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkiom > 1 Or nkiom < 0 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFF)
            If _p2Enabled = 0 Then
                FlexGrid2.Col = 1
                FlexGrid2.Text = "-"
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
                FlexGrid2.Col = 2
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            End If

            FlexGrid2.Col = 0
            FlexGrid2.Row = 5
            FlexGrid2.Text = "Продолжительное раскрытие трещин в подколоннике (Тп)"
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            FlexGrid2.Col = 1
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            ' qkitro carries two codes besides a ratio: 0 shows "M < Mcrc" with green, and -1
            ' shows "Gs > Rs,ser" with red. Any other value is graded like the other ratios.
            If qkitro = 0 Then
                FlexGrid2.Text = "M < Mcrc"
                FlexGrid2.Col = 2
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&H80FF80)
            ElseIf qkitro = -1 Then
                FlexGrid2.Text = "Gs > Rs,ser"
                FlexGrid2.Col = 2
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFF)
            Else
                ' Only a positive qkitro is written as text. Every branch leaves Col at 2, which
                ' the following checks rely on.
                If qkitro > 0 Then FlexGrid2.Text = Format(qkitro, "0.00")
                FlexGrid2.Col = 2
                If qkitro <= 0.9 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&H80FF80)
                If qkitro > 0.9 And qkitro <= 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFFFF)
                If qkitro > 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFF)
            End If
            ' When ModeMenuItems(5) is unchecked, the swatch in column 2 (still the current
            ' column) is whitened and column 1 reads "отключено". The _p2Enabled block that
            ' follows still replaces this with "-" when it applies.
            If Not ModeMenuItems(5).Checked Then
                FlexGrid2.CellBackColor = System.Drawing.Color.White
                FlexGrid2.Col = 1
                FlexGrid2.Text = "отключено"
            End If
            If _p2Enabled = 0 Then
                FlexGrid2.Col = 1
                FlexGrid2.Text = "-"
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
                FlexGrid2.Col = 2
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            End If
            FlexGrid2.Col = 0
            FlexGrid2.Row = 6
            FlexGrid2.CellBackColor = System.Drawing.Color.White
            FlexGrid2.Text = "Кратковременное раскрытие трещин в подколоннике (Тк)"
            FlexGrid2.Col = 1
            FlexGrid2.CellBackColor = System.Drawing.Color.White
            ' "M < Mcrc" for the short-term row needs both qkitro1 and qkitro to be 0. If qkitro1
            ' = 0 but qkitro = 0.4, the Else branch runs, writes "0.00" and colours it green.
            If qkitro1 = 0 And qkitro = 0 Then
                FlexGrid2.Text = "M < Mcrc"
                FlexGrid2.Col = 2
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&H80FF80)
            ElseIf qkitro1 = -1 Then
                FlexGrid2.Text = "Gs > Rs,ser"
                FlexGrid2.Col = 2
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFF)
            Else
                ' Unlike the long-term row, zero is formatted here too, because 0 reaches this
                ' branch whenever qkitro is nonzero.
                If qkitro1 >= 0 Then FlexGrid2.Text = Format(qkitro1, "0.00")
                FlexGrid2.Col = 2
                If qkitro1 <= 0.9 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&H80FF80)
                If qkitro1 > 0.9 And qkitro1 <= 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFFFF)
                If qkitro1 > 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFF)
            End If
            If Not ModeMenuItems(5).Checked Then
                FlexGrid2.CellBackColor = System.Drawing.Color.White
                FlexGrid2.Col = 1
                FlexGrid2.Text = "отключено"
            End If
            If _p2Enabled = 0 Then
                FlexGrid2.Col = 1
                FlexGrid2.Text = "-"
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
                FlexGrid2.Col = 2
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            End If
            ' Row 7 is an empty grey separator between the pedestal rows above and the slab rows
            ' below.
            FlexGrid2.Col = 0
            FlexGrid2.Row = 7
            FlexGrid2.Text = ""
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            FlexGrid2.Col = 1
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            FlexGrid2.Col = 2
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

            ' Slab rows 8 to 13 have no _p2Enabled block, so they always show their values,
            ' whatever that flag is.
            FlexGrid2.Col = 0
            FlexGrid2.Row = 8
            FlexGrid2.CellBackColor = System.Drawing.Color.White
            FlexGrid2.Text = "Прочность плиты на поперечную силу без поперечной арматуры (Q)"
            FlexGrid2.Col = 1
            FlexGrid2.Text = Format(_slabShearRatio, "0.00")
            FlexGrid2.CellBackColor = System.Drawing.Color.White
            FlexGrid2.Col = 2
            If _slabShearRatio <= 0.9 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If _slabShearRatio > 0.9 And _slabShearRatio <= 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If _slabShearRatio > 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFF)

            FlexGrid2.Col = 0
            FlexGrid2.Row = 9
            FlexGrid2.Text = "Прочность плиты на действие изгибающего момента (нижняя сетка) (М)"
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            FlexGrid2.Col = 1
            FlexGrid2.Text = Format(_slabMomentRatio, "0.00")
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            FlexGrid2.Col = 2
            If _slabMomentRatio <= 0.9 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If _slabMomentRatio > 0.9 And _slabMomentRatio <= 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If _slabMomentRatio > 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFF)

            FlexGrid2.Col = 0
            FlexGrid2.Row = 10
            FlexGrid2.Text = "Прочность плиты на действие обратного момента (Мo)"
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            FlexGrid2.Col = 1
            FlexGrid2.Text = Format(_slabReverseMomentRatio, "0.00")
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            FlexGrid2.Col = 2
            If _slabReverseMomentRatio <= 0.9 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If _slabReverseMomentRatio > 0.9 And _slabReverseMomentRatio <= 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If _slabReverseMomentRatio > 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFF)

            FlexGrid2.Col = 0
            FlexGrid2.Row = 11
            FlexGrid2.CellBackColor = System.Drawing.Color.White
            FlexGrid2.Text = "Прочность плиты на продавливание (Пр)"
            FlexGrid2.Col = 1
            FlexGrid2.Text = Format(nkipp, "0.00")
            FlexGrid2.CellBackColor = System.Drawing.Color.White
            FlexGrid2.Col = 2
            If nkipp <= 0.9 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkipp > 0.9 And nkipp <= 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkipp > 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFF)

            FlexGrid2.Col = 0
            FlexGrid2.Row = 12
            FlexGrid2.Text = "Продолжительное раскрытие трещин в плите (Тп)"
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            FlexGrid2.Col = 1
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            ' The slab crack rows use the same 0 and -1 codes as the pedestal crack rows, with
            ' _slabCrackWidth in place of qkitro.
            If _slabCrackWidth = 0 Then
                FlexGrid2.Text = "M < Mcrc"
                FlexGrid2.Col = 2
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&H80FF80)
            ElseIf _slabCrackWidth = -1 Then
                FlexGrid2.Text = "Gs > Rs,ser"
                FlexGrid2.Col = 2
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFF)
            Else
                If _slabCrackWidth > 0 Then FlexGrid2.Text = Format(_slabCrackWidth, "0.00")
                FlexGrid2.Col = 2
                If _slabCrackWidth <= 0.9 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&H80FF80)
                If _slabCrackWidth > 0.9 And _slabCrackWidth <= 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFFFF)
                If _slabCrackWidth > 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFF)
            End If
            If Not ModeMenuItems(5).Checked Then
                FlexGrid2.CellBackColor = System.Drawing.Color.White
                FlexGrid2.Col = 1
                FlexGrid2.Text = "отключено"
            End If

            FlexGrid2.Col = 0
            FlexGrid2.Row = 13
            FlexGrid2.CellBackColor = System.Drawing.Color.White
            FlexGrid2.Text = "Кратковременное раскрытие трещин в плите (Тк)"
            FlexGrid2.Col = 1
            FlexGrid2.CellBackColor = System.Drawing.Color.White
            ' As in row 6, "M < Mcrc" needs both slab crack values to be 0; a zero short-term
            ' value alone is shown as "0.00".
            If _slabShortCrackWidth = 0 And _slabCrackWidth = 0 Then
                FlexGrid2.Text = "M < Mcrc"
                FlexGrid2.Col = 2
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&H80FF80)
            ElseIf _slabShortCrackWidth = -1 Then
                FlexGrid2.Text = "Gs > Rs,ser"
                FlexGrid2.Col = 2
                FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFF)
            Else
                If _slabShortCrackWidth >= 0 Then FlexGrid2.Text = Format(_slabShortCrackWidth, "0.00")
                FlexGrid2.Col = 2
                If _slabShortCrackWidth <= 0.9 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&H80FF80)
                If _slabShortCrackWidth > 0.9 And _slabShortCrackWidth <= 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFFFF)
                If _slabShortCrackWidth > 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFF)
            End If
            If Not ModeMenuItems(5).Checked Then
                FlexGrid2.CellBackColor = System.Drawing.Color.White
                FlexGrid2.Col = 1
                FlexGrid2.Text = "отключено"
            End If
            FlexGrid2.Col = 0
            FlexGrid2.Row = 14
            ' Row 14 and row 16 use a darker grey (&HC0C0C0) for their label and value cells,
            ' unlike the alternating rows above them.
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HC0C0C0)
            FlexGrid2.Text = "Проверка основания"
            FlexGrid2.Col = 1
            FlexGrid2.Text = Format(nkir, "0.00")
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HC0C0C0)
            FlexGrid2.Col = 2
            If nkir <= 0.9 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkir > 0.9 And nkir <= 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkir > 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFF)

            ' Row 15 is another empty grey separator, before the amplitude row.
            FlexGrid2.Col = 0
            FlexGrid2.Row = 15
            FlexGrid2.Text = ""
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            FlexGrid2.Col = 1
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            FlexGrid2.Col = 2
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            FlexGrid2.Col = 0
            FlexGrid2.Row = 16
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HC0C0C0)
            FlexGrid2.Text = "Предельная амплитуда колебания (АК)"
            FlexGrid2.Col = 1
            FlexGrid2.Text = Format(AkFactor, "0.00")
            FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HC0C0C0)
            FlexGrid2.Col = 2
            If AkFactor <= 0.9 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If AkFactor > 0.9 And AkFactor <= 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If AkFactor > 1 Then FlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFF)
            ' Col is returned to 0 after the last row.
            FlexGrid2.Col = 0

        End If

    End Sub

    ''' <summary>
    ''' Asks for the slab reinforcement percentage, shows it in MproMenuItem's caption, stores it at
    ''' column 63 of f for the selected index and then calls chod.
    ''' </summary>
    Public Sub mpro_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MproMenuItem.Click
        Dim jj As Short
        sys9 = sys8
        ' An empty answer, which Cancel also returns, ends the handler with nothing changed. sys9
        ' has already been set from sys8 by then.
        ss = InputBox("Введите значение процента армирования плитной части (запоминается для каждой марки индивидуально)", "Процент армирования")
        If ss = "" Then Exit Sub
        ' The sign check reads the raw text. Val treats only "." as a decimal point and stops at a
        ' comma, so "1,5" is read as 1 here.
        If Val(ss) < 0 Then
            jj = MsgBox("Некорректное значение процента армирования", MsgBoxStyle.Critical, "Процент армирования")
        Else
            ' Only the first comma becomes a dot, so Val reads the fraction. For example, "1,5"
            ' becomes "1.5", which Val reads as 1.5.
            jj = InStr(1, ss, ",")
            If jj > 0 Then ss = VB.Left(ss, jj - 1) & "." & VB.Right(ss, Len(ss) - jj)
            ' Format follows the current culture and may produce a comma again, for example "1,5".
            ' The second replacement restores the dot before the value is shown and parsed again.
            ' "0.0##" keeps one to three decimals, so 2 becomes "2.0".
            ss = Format(Val(ss), "0.0##")
            jj = InStr(1, ss, ",")
            If jj > 0 Then ss = VB.Left(ss, jj - 1) & "." & VB.Right(ss, Len(ss) - jj)
            MproMenuItem.Text = ss & " - Процент армирования плитной части (0-произвольно)"
            ' The value is stored only when a row is selected (_selectedIndex > 0). Otherwise only
            ' the caption changes and chod is not called.
            If _selectedIndex > 0 Then
                f(_selectedIndex, 63) = Val(ss)
                chod()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Works the same way as mpro_Click for the pedestal reinforcement percentage. It writes the
    ''' caption of mpro1 and stores the value at column 62 of f.
    ''' </summary>
    Public Sub mpro1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mpro1.Click
        Dim jj As Short
        sys9 = sys8
        ss = InputBox("Введите значение процента армирования подколонника (запоминается для каждой марки индивидуально)", "Процент армирования")
        If ss = "" Then Exit Sub
        If Val(ss) < 0 Then
            jj = MsgBox("Некорректное значение процента армирования", MsgBoxStyle.Critical, "Процент армирования")
        Else

            jj = InStr(1, ss, ",")
            If jj > 0 Then ss = VB.Left(ss, jj - 1) & "." & VB.Right(ss, Len(ss) - jj)
            ss = Format(Val(ss), "0.0##")
            jj = InStr(1, ss, ",")
            If jj > 0 Then ss = VB.Left(ss, jj - 1) & "." & VB.Right(ss, Len(ss) - jj)
            mpro1.Text = ss & " - Процент армирования подколонника (0-произвольно)"
            If _selectedIndex > 0 Then
                f(_selectedIndex, 62) = Val(ss)
                chod()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Reads the largest allowed foundation side in metres, shows it in the LicenseMenuItems(0)
    ''' caption and stores it in _maxSideSize. This value applies to all rows, not just the selected
    ''' one.
    ''' </summary>
    Private Sub mrs2_Click()
        Dim jj As Short
        Dim sz As String
        sys9 = sys8
        sz = InputBox("Укажите МАХ допустимый для всех марок фундаментов (при подборе) размер (кратно 0.3) стороны фундамента, м :", "Запрос")
        If sz = "" Then Exit Sub
        ' Only the first comma becomes a dot, so "2,4" is stored as 2.4 rather than as 2.
        jj = InStr(1, sz, ",")
        If jj > 0 Then
            sz = VB.Left(sz, jj - 1) + "." + VB.Right(sz, Len(sz) - jj)
        End If
        ' The caption shows the text after the comma replacement as typed, not a reformatted
        ' number, so "2.40" stays "2.40".
        LicenseMenuItems(0).Text = sz + " = MAX размер стороны, м"
        ' Val reads the leading number and ignores what follows, so "2.4 м" stores 2.4, and text
        ' with no leading number stores 0. The 0.3 step asked for in the prompt is not checked
        ' here.
        _maxSideSize = Val(sz)
    End Sub
    ''' <summary>
    ''' Does the same as mrs2_Click for the smallest allowed side, using the LicenseMenuItems(1)
    ''' caption and _minSideSize.
    ''' </summary>
    Private Sub mrs1_Click()
        Dim jj As Short
        Dim sz As String
        sys9 = sys8
        sz = InputBox("Укажите МIN допустимый для всех марок фундаментов (при подборе) размер (кратно 0.3) стороны фундамента, м :", "Запрос")
        If sz = "" Then Exit Sub
        jj = InStr(1, sz, ",")
        If jj > 0 Then sz = VB.Left(sz, jj - 1) + "." + VB.Right(sz, Len(sz) - jj)
        LicenseMenuItems(1).Text = sz + " = MIN размер стороны, м"
        ' Nothing compares this value with _maxSideSize, so the two limits can be set in either
        ' order.
        _minSideSize = Val(sz)
    End Sub
End Class
