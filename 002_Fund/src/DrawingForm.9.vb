' Transforms, in place, the form's shared arrays for the one entry indexed by cf, over six rows
' (each with slots 1 and 2 and 48 bx/by entries) and five r-rows. obmen toggles each oo flag
' between 0 and 33000, turns the ox/oy pair a quarter turn in a direction set by the new flag, and
' swaps paired arrays. obmen3 does the same toggle but with a plain swap. obmen1 reflects the
' k7/k8 and k_3/k_4 pairs about sy_(cf, 1), and obmen2 adds sign flips to that reflection. All of
' them read and write class-level arrays, so what one call leaves is the input of the next.
Partial Friend Class aut
    Inherits System.Windows.Forms.Form

    Private Sub obmen()
        Dim r As Short
        Dim i3 As Short
        Dim i2 As Short
        Dim i1 As Integer
        Dim jj As Integer
        Dim I As Short
        Dim nomer As Integer 'temp
        Dim nf As Integer

        For I = cf To cf
            For i2 = 1 To 6
                ' The flag is toggled before the tests below, so they see the new value: 33000
                ' becomes 0 and any other value becomes 33000.
                If oo(I, i2, 1) = 33000 Then oo(I, i2, 1) = 0 Else oo(I, i2, 1) = 33000
                If oo(I, i2, 2) = 33000 Then oo(I, i2, 2) = 0 Else oo(I, i2, 2) = 33000

                ' Both halves of each test need the same flag value, so a turn happens only when
                ' iobm is 1 or 2. With the new flag at 33000, (ox, oy) = (3, 5) becomes (5, -3);
                ' with it at 0, the next line turns the other way and gives (-5, 3).
                If (iobm = 1 And oo(I, i2, 1) = 33000) Or (iobm = 2 And oo(I, i2, 1) = 33000) Then jj = oy(I, i2, 1) : oy(I, i2, 1) = -1 * ox(I, i2, 1) : ox(I, i2, 1) = jj
                If (iobm = 2 And oo(I, i2, 1) = 0) Or (iobm = 1 And oo(I, i2, 1) = 0) Then jj = ox(I, i2, 1) : ox(I, i2, 1) = -1 * oy(I, i2, 1) : oy(I, i2, 1) = jj
                If (iobm = 1 And oo(I, i2, 2) = 33000) Or (iobm = 2 And oo(I, i2, 2) = 33000) Then jj = oy(I, i2, 2) : oy(I, i2, 2) = -1 * ox(I, i2, 2) : ox(I, i2, 2) = jj
                If (iobm = 2 And oo(I, i2, 2) = 0) Or (iobm = 1 And oo(I, i2, 2) = 0) Then jj = ox(I, i2, 2) : ox(I, i2, 2) = -1 * oy(I, i2, 2) : oy(I, i2, 2) = jj

                os_(I, i2, 1) = os_(I, i2, 1)
                os_(I, i2, 2) = os_(I, i2, 2)

                ' nomer holds the old k5 so that k5 and k7 trade values; the same three-step swap
                ' repeats for k6/k8, px/py and dx/dy.
                nomer = k5(I, i2)
                k5(I, i2) = k7(I, i2)
                k7(I, i2) = nomer

                nomer = k6(I, i2)
                k6(I, i2) = k8(I, i2)
                k8(I, i2) = nomer


                i1 = px(I, i2)
                px(I, i2) = py(I, i2)
                py(I, i2) = i1

                i1 = dx(I, i2)
                dx(I, i2) = dy(I, i2)
                dy(I, i2) = i1

                ' When iobm is 1 or 2, all 48 bx/by entries trade places; the two lines do the
                ' same swap, and only one of them can run.
                For i3 = 1 To 48
                    If iobm = 1 Then nf = bx(I, i2, i3) : bx(I, i2, i3) = by(I, i2, i3) : by(I, i2, i3) = nf
                    If iobm = 2 Then nf = by(I, i2, i3) : by(I, i2, i3) = bx(I, i2, i3) : bx(I, i2, i3) = nf
                Next i3
            Next i2

            ' sy_ receives the old sx_ here, which changes the sy_(cf, 1) value that obmen1 and
            ' obmen2 subtract from.
            For r = 1 To 5
                Dim temp As String = sx_(I, r)
                sx_(I, r) = sy_(I, r)
                sy_(I, r) = temp

                nomer = k_1(I, r)
                k_1(I, r) = k_3(I, r)
                k_3(I, r) = nomer

                nomer = k_2(I, r)
                k_2(I, r) = k_4(I, r)
                k_4(I, r) = nomer

            Next r

        Next I
    End Sub

    ''' <summary>
    ''' Reflects each k7/k8 pair and each k_3/k_4 pair about sy_(cf, 1) and trades the two, so an
    ''' ordered pair stays ordered: with sy_ = 100, k7 = 10 and k8 = 30 give k7 = 70 and k8 = 90.
    ''' </summary>
    Private Sub obmen1()
        Dim bk_ As Integer
        Dim i2, I As Short
        For I = cf To cf
            For i2 = 1 To 6
                bk_ = k7(I, i2)
                ' bk_ keeps the old k7, because k7 is overwritten before k8 is computed.
                k7(I, i2) = sy_(I, 1) - (k8(I, i2))
                k8(I, i2) = sy_(I, 1) - (bk_)
            Next i2
            For i2 = 1 To 5
                bk_ = k_3(I, i2)
                k_3(I, i2) = sy_(I, 1) - (k_4(I, i2))
                k_4(I, i2) = sy_(I, 1) - (bk_)
            Next i2
        Next I
    End Sub

    ''' <summary>
    ''' Does the same reflection as obmen1, then negates oy where the flag is 0, os_ where it is
    ''' 33000, and all 48 by entries.
    ''' </summary>
    Private Sub obmen2()
        Dim jj As Short
        Dim i2, I As Short
        Dim i1 As Integer
        For I = cf To cf
            For i2 = 1 To 6
                i1 = k7(I, i2)
                k7(I, i2) = sy_(I, 1) - (k8(I, i2))
                k8(I, i2) = sy_(I, 1) - (i1)
            Next i2
            For i2 = 1 To 5
                i1 = k_3(I, i2)
                k_3(I, i2) = sy_(I, 1) - (k_4(I, i2))
                k_4(I, i2) = sy_(I, 1) - (i1)
            Next i2
        Next I
        For I = cf To cf
            For i2 = 1 To 6
                ' Only slots whose flag is exactly 0 or 33000 are changed; any other value leaves
                ' both oy and os_ as they are.
                If oo(I, i2, 1) = 0 Then oy(I, i2, 1) = oy(I, i2, 1) * (-1)
                If oo(I, i2, 2) = 0 Then oy(I, i2, 2) = oy(I, i2, 2) * (-1)
                If oo(I, i2, 1) = 33000 Then os_(I, i2, 1) = os_(I, i2, 1) * (-1)
                If oo(I, i2, 2) = 33000 Then os_(I, i2, 2) = os_(I, i2, 2) * (-1)
                For jj = 1 To 48
                    by(I, i2, jj) = by(I, i2, jj) * (-1)
                Next jj
            Next i2
        Next I
    End Sub

    ''' <summary>
    ''' Does the flag toggle and the bx/by swap of obmen, but trades ox and oy without negating
    ''' either and leaves the k and sx_/sy_ arrays unchanged.
    ''' </summary>
    Private Sub obmen3()
        Dim i2, I As Short
        Dim i3 As Integer
        Dim temp1 As Integer
        Dim nom As Short
        For I = cf To cf
            For i2 = 1 To 6
                If oo(I, i2, 1) = 33000 Then oo(I, i2, 1) = 0 Else oo(I, i2, 1) = 33000
                If oo(I, i2, 2) = 33000 Then oo(I, i2, 2) = 0 Else oo(I, i2, 2) = 33000

                ' Here (3, 5) becomes (5, 3) whichever value the new flag takes, because both
                ' branches are plain swaps.
                If (iobm = 1 And oo(I, i2, 1) = 33000) Or (iobm = 2 And oo(I, i2, 1) = 33000) Then temp1 = oy(I, i2, 1) : oy(I, i2, 1) = ox(I, i2, 1) : ox(I, i2, 1) = temp1
                If (iobm = 2 And oo(I, i2, 1) = 0) Or (iobm = 1 And oo(I, i2, 1) = 0) Then temp1 = ox(I, i2, 1) : ox(I, i2, 1) = oy(I, i2, 1) : oy(I, i2, 1) = temp1
                If (iobm = 1 And oo(I, i2, 2) = 33000) Or (iobm = 2 And oo(I, i2, 2) = 33000) Then temp1 = oy(I, i2, 2) : oy(I, i2, 2) = ox(I, i2, 2) : ox(I, i2, 2) = temp1
                If (iobm = 2 And oo(I, i2, 2) = 0) Or (iobm = 1 And oo(I, i2, 2) = 0) Then temp1 = ox(I, i2, 2) : ox(I, i2, 2) = oy(I, i2, 2) : oy(I, i2, 2) = temp1

                os_(I, i2, 1) = os_(I, i2, 1)
                os_(I, i2, 2) = os_(I, i2, 2)

                For nom = 1 To 48
                    If iobm = 1 Then i3 = bx(I, i2, nom) : bx(I, i2, nom) = by(I, i2, nom) : by(I, i2, nom) = i3
                    If iobm = 2 Then i3 = by(I, i2, nom) : by(I, i2, nom) = bx(I, i2, nom) : bx(I, i2, nom) = i3
                Next nom
            Next i2
        Next I

    End Sub
End Class
