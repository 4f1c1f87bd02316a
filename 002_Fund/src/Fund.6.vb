' Handles four buttons of the foundation form. One sums the vertical forces in the grid rows and
' their moments about a point the user types in. One opens the step-loads window for the selected
' mark after checking that the mark qualifies. One opens the boreholes window, and one switches
' between bearing resistance taken from a borehole and resistance set by hand. The caption of
' Command16 serves as the mode flag: Command16_Click flips it, and Command14_Click reads it to
' decide whether conver() runs first. Both window-opening handlers disable this form before
' showing the other window.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System
Imports System.Drawing.Printing

Partial Friend Class Fund
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Menu item whose Click handler Command16_Click calls directly when switching back to borehole
    ''' mode.
    ''' </summary>
    Public WithEvents rfrefe As System.Windows.Forms.ToolStripMenuItem

    Private Sub Command13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command13.Click

        Dim i As Short
        Dim nx, ny As Double
        Dim r As Double
        Dim znak1, znak2, znak3 As String

        ' An empty reply, which includes cancelling the box, leaves the handler before anything is
        ' computed.
        Dim xx As String = InputBox("Задайте координату Х,мм", "Суммарный момент", "")
        If xx = "" Then Exit Sub
        Dim yy As String = InputBox("Задайте координату Y,мм", "Суммарный момент", "")
        If yy = "" Then Exit Sub
        nx = 0
        ny = 0
        r = 0
        ' Row 0 is skipped. Each later row gives a force in column 1 and its coordinates in mm in
        ' columns 2 and 3. Val gives 0 for text with no leading number, so such a row adds
        ' nothing.
        For i = 1 To BoreholeGrid.Rows - 1
            BoreholeGrid.Row = i
            BoreholeGrid.Col = 1
            znak1 = BoreholeGrid.Text
            BoreholeGrid.Col = 2
            znak2 = BoreholeGrid.Text
            BoreholeGrid.Col = 3
            znak3 = BoreholeGrid.Text

            ' The offset in mm is divided by 1000 to get metres and multiplied by the row force,
            ' giving tonne-metres. For example, point X=1500 and a row at x=500 with force 20 give
            ' (1500-500)/1000*20 = 20. Opposite signs cancel across rows before the absolute value
            ' is shown.
            nx = nx + (Val(xx) - Val(znak2)) / 1000 * Val(znak1)
            ny = ny + (Val(yy) - Val(znak3)) / 1000 * Val(znak1)

            r = r + Val(znak1)
        Next i

        MsgBox("Сумарные нагрузки относительно точки с координатами:" & vbCrLf & _
               "X=" & xx & " Y=" & yy & vbCrLf & _
               "Итоговая вертикальная сила N(т)=" & Format(r, "0.0##") & vbCrLf & _
               "Итоговый момент |Мх|(тм)=" & Format(Math.Abs(nx), "0.0##") & vbCrLf & _
               "Итоговый момент |Мy|(тм)=" & Format(Math.Abs(ny), "0.0##") _
               , MsgBoxStyle.Information, "Суммарные нагрузки")

    End Sub
    '************************************************************************************************************
    '*** Command14 - Нагрузки на уступы фундамента
    '************************************************************************************************************
    Private Sub Command14_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command14.Click

        ' Index 0 means no mark is selected, and the checks that follow read row _selectedIndex of
        ' f.
        If _selectedIndex = 0 Then
            MsgBox("Отсутствует текущая марка.", vbInformation, "Нагрузки на уступы фундамента")
        Else

            If _selectedIndex <> 0 Then
                ' A value above zero in column 75 or in column 89 blocks the window before any
                ' shared state is touched.
                If f(_selectedIndex, 75) > 0 Then
                    MsgBox("При количестве подколонников более одного учет дополнительных нагрузок недоступен.", vbInformation, "Нагрузки на уступы фундамента")
                    Exit Sub
                End If
            End If

            If _selectedIndex <> 0 Then
                If f(_selectedIndex, 89) > 0 Then
                    MsgBox("Недоступно при круглой подошве.", vbInformation, "Нагрузки на уступы фундамента")
                    Exit Sub
                End If
            End If

            ' The form stays disabled from here on, and this handler does not re-enable it. i_kr
            ' and the zeroed extra loads are left for the polez window.
            Me.Enabled = False
            i_kr = _selectedIndex
            isoh_ = 0
            qa_dop = 0
            qb_dop = 0
            If _selectedIndex <> 0 Then

                ' Check7 follows column 55 only when the stored name matches the name field. For a
                ' mark whose name differs, it is forced on.
                If f(_selectedIndex, 55) = 1 And sname(_selectedIndex) = Text1(0).Text Then polez.Check7.CheckState = System.Windows.Forms.CheckState.Checked
                If sname(_selectedIndex) <> Text1(0).Text Then polez.Check7.CheckState = System.Windows.Forms.CheckState.Checked
                If f(_selectedIndex, 55) = 0 And sname(_selectedIndex) = Text1(0).Text Then polez.Check7.CheckState = System.Windows.Forms.CheckState.Unchecked

                ' Column 96 picks at most one of chb1 to chb4 (values 1 to 4). Any other value, or
                ' a name mismatch, leaves all four cleared.
                If f(_selectedIndex, 96) = 1 And sname(_selectedIndex) = Text1(0).Text Then
                    polez.chb1.Checked = True
                Else
                    polez.chb1.Checked = False
                End If

                If f(_selectedIndex, 96) = 2 And sname(_selectedIndex) = Text1(0).Text Then
                    polez.chb2.Checked = True
                Else
                    polez.chb2.Checked = False
                End If
                If f(_selectedIndex, 96) = 3 And sname(_selectedIndex) = Text1(0).Text Then
                    polez.chb3.Checked = True
                Else
                    polez.chb3.Checked = False
                End If
                If f(_selectedIndex, 96) = 4 And sname(_selectedIndex) = Text1(0).Text Then
                    polez.chb4.Checked = True
                Else
                    polez.chb4.Checked = False
                End If

            Else
                polez.Check7.CheckState = System.Windows.Forms.CheckState.Checked
                polez.chb1.Checked = False
                polez.chb2.Checked = False
                polez.chb3.Checked = False
                polez.chb4.Checked = False
            End If
            ' In borehole mode, the selected mark also becomes the current borehole index, and
            ' conver() runs before the window opens.
            If Command16.Text = "R по скважине" Then
                snamer1 = sname(_selectedIndex)
                _currentBoreholeIndex = _selectedIndex

                conver()
            End If
            b_polez = True
            b_sohr = False
            b_polez_red = False
            polez.Show()
        End If

    End Sub
    '
    Private Sub Command15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command15.Click


        ' A visible Text1(3) means a mark is being edited, and the boreholes window is refused
        ' until that ends.
        If Text1(3).Visible Then
            MsgBox("Завершите редактирование марки.", vbInformation + vbOKOnly, "Скважины")

        Else
            Me.Enabled = False
            skvaj.Visible = True
            skvaj.Label3.Visible = False
            skvaj.Label5.Visible = False
            ' The boreholes window receives the current save path.
            skvaj.Text10.Text = SaveFilePath
            b_contr_skvaj = False
            skvaj.Show()
        End If

    End Sub
    Private Sub Command16_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command16.Click

        ' The caption holds the mode and is also read by Command14_Click. Switching to manual R
        ' runs the ManualRMenuItem handler and hides the borehole picker controls. Label6(1) is
        ' moved and resized to fill the space, with positions given in twips and converted to
        ' pixels.
        If Command16.Text = "R по скважине" Then
            Command16.Text = "R задано"
            ManualRMenuItem_Click(ManualRMenuItem, New System.EventArgs())
            Label6(1).Text = "Геология:"
            Combo1(0).Visible = False
            Command19.Visible = False
            Label6(1).Left = VB6.TwipsToPixelsX(1475)
            Label6(1).Width = VB6.TwipsToPixelsX(870)
            Combo2.Visible = False
            Text1(18).Visible = False
            Label6(2).Visible = False
            Label6(3).Visible = False

        Else
            ' The reverse switch runs the rfrefe handler and restores the hidden controls and the
            ' original label position.
            Command16.Text = "R по скважине"
            rfrefe_Click(rfrefe, New System.EventArgs())
            Label6(1).Text = "Скв."
            Combo1(0).Visible = True
            Command19.Visible = True
            Combo2.Visible = True
            Label6(1).Left = VB6.TwipsToPixelsX(1035)
            Label6(1).Width = VB6.TwipsToPixelsX(360)
            Text1(18).Visible = True
            Label6(2).Visible = True
            Label6(3).Visible = True

        End If

    End Sub
End Class
