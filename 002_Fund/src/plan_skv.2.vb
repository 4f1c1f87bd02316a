Partial Public Class plan_skv

    ''' <summary>
    ''' Turns the points iparr (the first kbugp, or only iparr(0) when bugpy is set) about the
    ''' base point (lxc, lyc) by the angle na_L in degrees, clockwise (as the base points' table asks it).
    ''' </summary>
    Shared Sub ugol_povorot()
        Dim i, n As Short
        Dim dx, dy, ug As Double
        ug = na_L * Math.PI / 180
        n = kbugp - 1
        If bugpy Or n < 0 Then n = 0
        If n > UBound(iparr) Then n = UBound(iparr)
        For i = 0 To n
            dx = iparr(i).X - lxc
            dy = iparr(i).Y - lyc
            iparr(i).X = CInt(lxc + dx * Math.Cos(ug) + dy * Math.Sin(ug))
            iparr(i).Y = CInt(lyc - dx * Math.Sin(ug) + dy * Math.Cos(ug))
        Next i
    End Sub
End Class
