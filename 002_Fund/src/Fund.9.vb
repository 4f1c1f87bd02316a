' InitializeTables resets the shared project tables to their starting values. String tables become
' empty strings, most numeric tables get 33000, vb_ gets alternating 300 and 0.35 pairs, and vbm
' and vbm1 are zeroed up to index 37. Fund_FormClosing optionally saves, sends "end" to two
' external windows when their flags are 1, and closes the other forms. It then deletes temporary
' files, writes two settings to fnd_sys.sys and ends the process.
Imports System.Drawing.Printing
Partial Class Fund

    Inherits System.Windows.Forms.Form

    Public Sub InitializeTables()

        Dim i As Short

        Dim j As Short
        Dim i1 As Short

        ' Пустые строки фактических марок и армирования, как в VB6: Nothing пишется в файл проекта как #ERROR 448# и читается обратно этим текстом.
        For i = 0 To UBound(sfm, 1)
            For j = 0 To UBound(sfm, 2) : sfm(i, j) = "" : Next j
        Next i

        ' Only rows 1 to 100 are reset, so index 0 of each numeric table keeps whatever it held
        ' before.
        For i = 1 To 100


            vraz(i, 1) = 0
            vraz(i, 2) = 0
            ' Пустые строки, как в VB6: Nothing пишется в файл проекта без запятой и сливает оба поля строки uos.
            uos(1, i) = "" : uos(2, i) = ""

            For j = 1 To 6

                pa(i, j) = 33000
                h(i, j) = 33000
                px(i, j) = 33000
                py(i, j) = 33000
                dx(i, j) = 33000
                dy(i, j) = 33000

                oy(i, j, 1) = 33000
                ox(i, j, 1) = 33000
                oh(i, j, 1) = 33000
                oo(i, j, 1) = 33000
                os_(i, j, 1) = 33000

                oy(i, j, 2) = 33000
                ox(i, j, 2) = 33000
                oh(i, j, 2) = 33000
                oo(i, j, 2) = 33000
                os_(i, j, 2) = 33000
                For i1 = 1 To 48
                    hb(i, j, i1) = 33000
                    bx(i, j, i1) = 33000
                    by(i, j, i1) = 33000

                    ' Together these four tests set every odd i1 to 300 and every even i1 to 0.35,
                    ' for example 25 gets 300 and 26 gets 0.35.
                    If i1 = 1 Or i1 = 3 Or i1 = 5 Or i1 = 7 Or i1 = 9 Or i1 = 11 Or i1 = 13 Or i1 = 15 Or i1 = 17 Or i1 = 19 Or i1 = 21 Or i1 = 23 Then
                        vb_(i, j, i1) = 300
                    End If
                    If i1 = 2 Or i1 = 4 Or i1 = 6 Or i1 = 8 Or i1 = 10 Or i1 = 12 Or i1 = 14 Or i1 = 16 Or i1 = 18 Or i1 = 20 Or i1 = 22 Or i1 = 24 Then
                        vb_(i, j, i1) = 0.35
                    End If
                    If i1 = 25 Or i1 = 27 Or i1 = 29 Or i1 = 31 Or i1 = 33 Or i1 = 35 Or i1 = 37 Or i1 = 39 Or i1 = 41 Or i1 = 43 Or i1 = 45 Or i1 = 47 Then
                        vb_(i, j, i1) = 300
                    End If
                    If i1 = 26 Or i1 = 28 Or i1 = 30 Or i1 = 32 Or i1 = 34 Or i1 = 36 Or i1 = 38 Or i1 = 40 Or i1 = 42 Or i1 = 44 Or i1 = 46 Or i1 = 48 Then
                        vb_(i, j, i1) = 0.35
                    End If

                    ' For i1 from 38 to 48 this skips the zeroing, so vbm and vbm1 are reset only
                    ' for indices 1 to 37.
                    If i1 > 37 Then GoTo 77

                    vbm(i, j, i1) = 0 : vbm1(i, j, i1) = 0

77:
                Next i1

            Next j
            ' These three tables are reset over five columns, not the six used above.
            For j = 1 To 5
                sx_(i, j) = 33000 : sy_(i, j) = 33000 : hc(i, j) = 33000
            Next j
000:

        Next i


        For i = 1 To 8
            aut.MenuItemsPrimary(i).Checked = False
        Next i

    End Sub
    Private Sub Fund_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim dret As Long
        Dim i_t As Long
        Dim txt As String
        Dim r As Short
        ' The save prompt appears only when kk is at least 1 and b_soglash is True. Otherwise
        ' closing goes straight to shutdown.
        If kk >= 1 And b_soglash = True Then
            ' OkCancel (1) plus AbortRetryIgnore (2) add up to 3, which is the YesNoCancel button
            ' set. Question adds the icon.
            r = MsgBox("Cохранить данные ?", MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question, "Выход из программы")

            ' Cancel keeps the form open. No falls through and closes without saving.
            If r = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If

            If r = MsgBoxResult.Yes Then
                Call mnuSAVEAS_Click()
            End If
        End If


        sys9 = sys8

        If _zenmetroOsEnabled = 1 Then
            txt = vbNullString
            ' The target is a top-level window found by title, and its child titled "123" then
            ' receives message 12 carrying the text "end".
            dret = FindWindow(txt, "Zenmetro_os_xxx_f")
            If dret <> 0 Then
                i_t = FindWindowEx(dret, 0, vbNullString, "123")
                If i_t <> 0 Then
                    dret = SendMessageSTRING(i_t, 12, 3, "end")
                End If
            End If
        End If

        If _zenmetroFdEnabled = 1 Then
            txt = vbNullString
            dret = FindWindow(txt, "Zenmetro_fd_xxx")
            If dret <> 0 Then
                i_t = FindWindowEx(dret, 0, vbNullString, "123")
                If i_t <> 0 Then
                    dret = SendMessageSTRING(i_t, 12, 3, "end")
                End If
            End If
        End If

        ' The main form is hidden first, so the user sees nothing while every other form is closed
        ' in turn.
        Me.Hide()

        Form2.Close()
        Form4.Close()
        tipso.Close()
        ReportTextBox.Text = "exit"
        Form33.Close()
        setka_.Close()

        vyg.Close()

        vzv.Close()

        os.Close()
        Form3.Close()
        skvaj.Close()
        PlanForm.Close()


        sh_bt.Close()

        AxesForm.Close()
        WellsForm.Close()
        sh_f.Close()
        sh_obj.Close()
        sh_kot.Close()
        polez.Close()

        osad_vyravn.Close()
        kolpod.Close()
        acad.Close()
        fact_m.Close()
        aut.Close()
        stoim.Close()
        promerz.Close()

        b_fom_close = False

        Fom.Close()


        stoyka.Close()
        table_k.Close()

        ' From here on, any error jumps to prov, which resumes at the next statement. A missing
        ' temp file therefore does not stop the later deletions or the settings write.
        On Error GoTo prov

        Kill(stempdir_ & "ndm_prod_xxx")
        Kill(stempdir_ & "ndm_tr_xxx")
        Kill(stempdir_ & "sysrostvc.rrr")
        Kill(stempdir_ & "res$$$.rrr")

        Kill(stempdir_ & "os_tr_xxx")

        ' Output mode overwrites fnd_sys.sys with the two settings in Write format, and file
        ' number 1 must be free at this point.
        FileOpen(1, stempdir_ & "fnd_sys.sys", OpenMode.Output)
        Write(1, b_color_inetrface)
        Write(1, b_licenz_napomin)

        FileClose(1)

        ' After error handling is switched off, End stops the whole application at once rather
        ' than returning to the close event.
        On Error GoTo 0
        End
prov:
1:
        Resume Next
    End Sub

End Class
