Partial Public Class stoyka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closing only hides the form unless Fund.ReportTextBox holds "exit"; Fund is given back and
    ''' Form33 no longer returns to this form.
    ''' </summary>
    Private Sub stoyka_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Fund.ReportTextBox.Text <> "exit" Then
            e.Cancel = True
            Me.Visible = False
            Module1.b_stoyka = False
            Fund.Enabled = True
            Fund.Activate()
        End If
    End Sub

    ' Справка к предельному значению деформации (TextBox3); вызывается и при превышении предела
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        MsgBox("Предельное значение деформации (угол поворота стойки) задается в радианах и принимается не более 0.01. Для оттяжечного варианта без закрепления предельное значение не задается.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Справка")
    End Sub

    ''' <summary>
    ''' Coefficient v from the chart of SP 22.13330.2016 section 7 for the argument x (bl/d or
    ''' 3*Bb*Lb/d^2), by linear interpolation between the chart points grafX/grafV. Outside the
    ''' chart it returns -1 ("cannot be determined").
    ''' </summary>
    Private Function graf(ByVal x As Single) As Single
        Dim i As Short
        graf = -1
        For i = 0 To UBound(grafX) - 1
            If x >= grafX(i) And x <= grafX(i + 1) Then
                graf = grafV(i) + (grafV(i + 1) - grafV(i)) * (x - grafX(i)) / (grafX(i + 1) - grafX(i))
                Exit Function
            End If
        Next i
    End Function

    ' Точки графика v(x) по СП 22.13330.2016 раздел 7 (не заданы - значения графика отсутствуют в исходных файлах)
    Dim grafX() As Single = {}
    Dim grafV() As Single = {}

    ' Невыполненные условия в отчете выделяются красным
    Private Sub reds()
        Dim s As String = "---Условие не выполняется---"
        Dim p As Integer
        p = InStr(1, My.Forms.Form33.R1.Text, s)
        Do While p > 0
            My.Forms.Form33.R1.SelectionStart = p - 1
            My.Forms.Form33.R1.SelectionLength = Len(s)
            My.Forms.Form33.R1.SelectionColor = Color.Red
            My.Forms.Form33.R1.SelectionFont = New Font(My.Forms.Form33.R1.SelectionFont, FontStyle.Bold)
            p = InStr(p + Len(s), My.Forms.Form33.R1.Text, s)
        Loop
        My.Forms.Form33.R1.SelectionStart = 1
        My.Forms.Form33.R1.SelectionLength = 0
    End Sub
End Class
