Option Strict Off
Option Explicit On
Partial Public Class promerz

    ''' <summary>
    ''' On each showing ComboBox4 gets the foundations of the borehole (skvaj.DetailGrid4 = MS4, column 0) in row
    ''' order, as ComboBox4_SelectedIndexChanged reads row index + 1; so the list is not sorted.
    ''' </summary>
    Private Sub promerz_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim i, scol, srow As Short
        If Not Me.Visible Then Exit Sub
        ComboBox4.Sorted = False
        ComboBox4.Items.Clear()
        scol = skvaj.DetailGrid4.Col
        srow = skvaj.DetailGrid4.Row
        skvaj.DetailGrid4.Col = 0
        For i = 1 To skvaj.DetailGrid4.Rows - 1
            skvaj.DetailGrid4.Row = i
            ComboBox4.Items.Add(skvaj.DetailGrid4.Text)
        Next i
        If srow > 0 And srow <= skvaj.DetailGrid4.Rows - 1 Then skvaj.DetailGrid4.Row = srow
        skvaj.DetailGrid4.Col = scol
    End Sub
End Class
