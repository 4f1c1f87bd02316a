Partial Public Class table

    ''' <summary>
    ''' The brief view (SecondGrid) lists every grade by its BriefText, which SecondGrid_CellDoubleClick
    ''' matches. It is rebuilt on each showing, after Fund's bt2_Click has filled FirstGrid.
    ''' </summary>
    Private Sub table_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Dim k As Short
        If Not Me.Visible Then Exit Sub
        SecondGrid.Rows.Clear()
        SecondGrid.ColumnCount = 1
        If FirstGrid.ColumnCount > 0 Then SecondGrid.Columns(0).HeaderText = FirstGrid.Columns(0).HeaderText
        For k = 1 To kk
            SecondGrid.Rows.Add(BriefText(k))
        Next k
    End Sub

    ''' <summary>
    ''' The text of grade k in the brief view: ± for f(,74) = 1, " / " and the actual grade when
    ''' fact_m.Check2 is on, "-[n]" for f(,90).
    ''' </summary>
    Private Function BriefText(ByVal k As Short) As String
        Dim buf As String
        buf = sname(k)
        If f(k, 74) = 1 Then buf = Chr(177) & buf
        If fact_m.Check2.CheckState = CheckState.Checked Then
            buf = buf & " / " & sfm(k, 1)
            If Strings.Right(buf, 1) = "!" Then buf = Strings.Left(buf, Len(buf) - 1)
        End If
        If f(k, 90) = 1 Then buf = buf & "-[1]"
        If f(k, 90) = 2 Then buf = buf & "-[2]"
        If f(k, 90) = 3 Then buf = buf & "-[3]"
        Return buf
    End Function
End Class
