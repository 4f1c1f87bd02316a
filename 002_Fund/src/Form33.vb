' Shows a foundation-calculation report in the rich text box R1 and lets the user switch among
' result files in stempdir_, change the font size, save the report next to the calculation and
' open it in another program. The window title carries the save path: Load, Activated and
' VisibleChanged rebuild it from Fund.Text, and the save and open handlers parse the path back out
' of it, so a bare "Отчет" title means there is no path. Closing hides the form and deletes the
' temporary files, and the form stays alive unless Fund.ReportTextBox holds "exit". Timer1 and
' Timer2 disable themselves on their first tick. Timer1 then opens the report and closes the form,
' and Timer2 loads the file chosen by wr_p1. RtfReportBox replaces SaveFile off Windows with a
' hand-built RTF writer.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class Form33
	Inherits System.Windows.Forms.Form
	Public Sub SaveReportItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SaveReportItem.Click
        Dim l As Short
        On Error GoTo 4
        ' A bare "Отчет" title means Fund.Text did not end in a .fun path, so there is no file
        ' name to save under.
        If Me.Text = "Отчет" Then
            l = MsgBox("Сохраните предварительно расчет !", MsgBoxStyle.Exclamation, "Сохранение отчета")
            Exit Sub
        End If
        ' A title that does not end in "rtf )" saves nothing, yet the success message below is
        ' still shown.
        If VB.Right(Me.Text, 5) = "rtf )" Then
            ' Keeps the title from its ninth character up to, but not including, the " )" at its end.
            R1.SaveFile(Mid(Me.Text, 9, Len(Me.Text) - 10))
        End If
        l = MsgBox("Отчет сохранен !", MsgBoxStyle.Information, "Сохранение отчета")
        Exit Sub
4:
        MsgBox("Не могу сохранить отчет!", MsgBoxStyle.Critical, "Отчет")
    End Sub
    Public Sub MainCalcItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MainCalcItem.Click
        On Error GoTo 546
        ' Each load item replaces R1's contents with one RTF result file from stempdir_. A missing
        ' or unreadable file shows the error text instead of throwing.
        R1.LoadFile(stempdir_ & "fund_sys$$$.rtf")

        Exit Sub
546:
        MsgBox("Не могу загрузить расчет ! " & Err.Description, MsgBoxStyle.Critical, "Расчет")
    End Sub
    Public Sub erert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles erert.Click
        On Error GoTo 546
        R1.LoadFile(stempdir_ & "ndmax_sys$$$.rtf")

        Exit Sub
546:
        MsgBox("Не могу загрузить расчет ! " & Err.Description, MsgBoxStyle.Critical, "Расчет")
    End Sub
	Public Sub OpenReportItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OpenReportItem.Click
		' This is the same title build as in Form33_Load and Form33_Activated, repeated here so
		' the path is current when the menu item is clicked.
		If VB.Right(Fund.Text, 5) = "fun )" Then
			' Keeps Fund.Text ("ZENMETRO - фундамент ( <path> )") from its 21st character, the " ( "
			' before the path, dropping its trailing "fun )", then adds "rtf )": "Отчет ( <path>.rtf )".
			Me.Text = "Отчет" & Mid(Fund.Text, 21, Len(Fund.Text) - 25) & "rtf )"
		Else
			Me.Text = "Отчет"
		End If
        Dim l As Short
        Dim зн As String
        Dim зн_зн As String
        Dim z1 As String
        Dim psi As System.Diagnostics.ProcessStartInfo
        On Error GoTo 4
        If Me.Text = "Отчет" Then
            l = MsgBox("Сохраните предварительно расчет !", MsgBoxStyle.Exclamation, "Сохранение отчета")
            Exit Sub
        End If
        If VB.Right(Me.Text, 5) = "rtf )" Then
            ' Length Len-14 also drops ".rtf )", so "Отчет ( C:\a\b.rtf )" gives "C:\a\b". The
            ' copy is then saved as "C:\a\bxxx.rtf" rather than over the report path itself.
            z1 = Mid(Me.Text, 9, Len(Me.Text) - 14) & "xxx.rtf"
            R1.SaveFile(z1)
            зн = z1
            зн_зн = z1
            z1 = ""
            ' Moves characters one at a time from the end of зн to the front of z1 until зн ends
            ' with "\", leaving зн as the folder and z1 as the file name. For example,
            ' "C:\a\bxxx.rtf" gives зн "C:\a\" and z1 "bxxx.rtf". With no backslash at all, зн
            ' ends empty and z1 holds the whole path.
            For l = Len(зн_зн) To 1 Step -1
                z1 = VB.Right(зн, 1) & z1
                зн = VB.Left(зн, Len(зн) - 1)
                If VB.Right(зн, 1) = "\" Then
                    Exit For
                End If
            Next l

            ' Rejoining the two parts gives the full path again. UseShellExecute opens it with the
            ' program the shell associates with .rtf, started in the report's folder.
            psi = New System.Diagnostics.ProcessStartInfo(зн & z1)
            psi.WorkingDirectory = зн
            psi.UseShellExecute = True
            System.Diagnostics.Process.Start(psi)
        End If
        Exit Sub
4:
        ' Reached when SaveFile or Process.Start throws, for example when another program still
        ' holds the xxx copy open.
        MsgBox("Не могу открыть отчет! Возможно файл занят другим приложением.", MsgBoxStyle.Critical, "Отчет")
    End Sub
    Private Sub Form33_Activated(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated, MyBase.VisibleChanged
        ' Rebuilt on every activation and visibility change, because Fund may have been saved
        ' under a new path while this form was hidden.
        If VB.Right(Fund.Text, 5) = "fun )" Then
            Me.Text = "Отчет" & Mid(Fund.Text, 21, Len(Fund.Text) - 25) & "rtf )"
        Else
            Me.Text = "Отчет"
        End If
    End Sub
    Private Sub Form33_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Hide()
        FontMenuItem.Visible = True
        MainCalcItem.Visible = True
        erert.Visible = True
        PileMinCalcItem.Visible = True
        PunchingCalcItem.Visible = True
        m_iuerr.Visible = True


        ' b_stoyka picks which form gets focus back. It is cleared here, so the next close returns
        ' to Fund unless the flag is set again.
        If b_stoyka = False Then
            Fund.Activate()
        Else
            stoyka.Activate()
            b_stoyka = False
        End If

        ' On any error, Resume Next skips only the failing Kill, so one missing temp file does not
        ' stop the others from being deleted.
        On Error GoTo 1

        Kill(stempdir_ & "ndmax_sys$$$.rtf")
        Kill(stempdir_ & "ndmin_sys$$$.rtf")
        Kill(stempdir_ & "prod_sys$$$.rtf")
        Kill(stempdir_ & "sysrostvc.rrr")
        On Error GoTo 0

        ' Unless Fund.ReportTextBox holds "exit", the close is cancelled and the form only stays
        ' hidden, keeping R1 and its font settings for reuse.
        If Fund.ReportTextBox.Text <> "exit" Then
            e.Cancel = True
        End If
        Exit Sub
1:
        Resume Next
    End Sub
    Private Sub Form33_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles MyBase.GiveFeedback

    End Sub
    Private Sub Form33_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If VB.Right(Fund.Text, 5) = "fun )" Then
            Me.Text = "Отчет" & Mid(Fund.Text, 21, Len(Fund.Text) - 25) & "rtf )"
        Else
            Me.Text = "Отчет"
        End If
    End Sub
    Private Sub Form33_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

    End Sub
	Public Sub PileMinCalcItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PileMinCalcItem.Click
        On Error GoTo 546
        R1.LoadFile(stempdir_ & "ndmin_sys$$$.rtf")

        Exit Sub
546:
        MsgBox("Не могу загрузить расчет ! " & Err.Description, MsgBoxStyle.Critical, "Расчет")
    End Sub
    Public Sub m_iuerr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_iuerr.Click
        Dim op As String
        op = ""
        On Error GoTo 546
        ' Input reads only the first field of sysrostvc.rrr, which ends at a comma or line end
        ' unless quoted. That field is shown as plain text, not RTF.
        FileOpen(1, stempdir_ & "sysrostvc.rrr", OpenMode.Input)
        Input(1, op)
        FileClose(1)
        R1.Text = op
        Exit Sub
546:
        ' Closes file number 1 so that a failed Input does not leave it open for the next read.
        FileClose(1)
        MsgBox("Не могу загрузить расчет ! " & Err.Description, MsgBoxStyle.Critical, "Расчет")

    End Sub
	Public Sub FontSize8Item_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FontSize8Item.Click
		' The six size items act as a radio group: each click checks itself, clears the other
		' five, and gives R1 a copy of its font at the new size.
		FontSize8Item.Checked = True
		FontSize9Item.Checked = False
		FontSize10Item.Checked = False
		FontSize11Item.Checked = False
		FontSize12Item.Checked = False
		FontSize14Item.Checked = False
		R1.Font = VB6.FontChangeSize(R1.Font, 8)
	End Sub
	Public Sub FontSize9Item_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FontSize9Item.Click
		FontSize8Item.Checked = False
		FontSize9Item.Checked = True
		FontSize10Item.Checked = False
		FontSize11Item.Checked = False
		FontSize12Item.Checked = False
		FontSize14Item.Checked = False
		R1.Font = VB6.FontChangeSize(R1.Font, 9)
	End Sub
	Public Sub FontSize10Item_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FontSize10Item.Click
		FontSize8Item.Checked = False
		FontSize9Item.Checked = False
		FontSize10Item.Checked = True
		FontSize11Item.Checked = False
		FontSize12Item.Checked = False
		FontSize14Item.Checked = False
		R1.Font = VB6.FontChangeSize(R1.Font, 10)
	End Sub
	Public Sub FontSize11Item_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FontSize11Item.Click
		FontSize8Item.Checked = False
		FontSize9Item.Checked = False
		FontSize10Item.Checked = False
		FontSize11Item.Checked = True
		FontSize12Item.Checked = False
		FontSize14Item.Checked = False
		R1.Font = VB6.FontChangeSize(R1.Font, 11)
	End Sub
	Public Sub FontSize12Item_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FontSize12Item.Click
		FontSize8Item.Checked = False
		FontSize9Item.Checked = False
		FontSize10Item.Checked = False
		FontSize11Item.Checked = False
		FontSize12Item.Checked = True
		FontSize14Item.Checked = False
		R1.Font = VB6.FontChangeSize(R1.Font, 12)
	End Sub
	Public Sub FontSize14Item_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FontSize14Item.Click
		FontSize8Item.Checked = False
		FontSize9Item.Checked = False
		FontSize10Item.Checked = False
		FontSize11Item.Checked = False
		FontSize12Item.Checked = False
		FontSize14Item.Checked = True
		R1.Font = VB6.FontChangeSize(R1.Font, 14)
	End Sub

    Private Sub PunchingCalcItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PunchingCalcItem.Click
        On Error GoTo 546
        R1.LoadFile(stempdir_ & "prod_sys$$$.rtf")

        Exit Sub
546:
        MsgBox("Не могу загрузить расчет ! " & Err.Description, MsgBoxStyle.Critical, "Расчет")
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so the tick runs only once. The handler saves and opens the report
        ' externally, then Close goes through Form33_FormClosing, which hides the form.
        Timer1.Enabled = False
        OpenReportItem_Click(OpenReportItem, New System.EventArgs())
        Me.Close()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' wr_p1 selects the file: 8 loads ndmax, 9 loads ndmin and 10 loads prod. It is reset to 0
        ' after a match, so the later checks cannot fire, and any other value is left unchanged.
        Timer2.Enabled = False
        If wr_p1 = 8 Then
            erert_Click(erert, New System.EventArgs())
            wr_p1 = 0
        End If

        If wr_p1 = 9 Then
            PileMinCalcItem_Click(PileMinCalcItem, New System.EventArgs())
            wr_p1 = 0
        End If

        If wr_p1 = 10 Then
            PunchingCalcItem_Click(PunchingCalcItem, New System.EventArgs())
            wr_p1 = 0
        End If
    End Sub

End Class

' Поле отчета Form33. Mono записывает RTF с буквами кириллицы неверно (\'41F вместо \u1055?) и сам
' его не прочтет; вне Windows отчет записывается как RTF из текста поля (\uN для букв вне ASCII).
Friend Class RtfReportBox
	Inherits System.Windows.Forms.RichTextBox
	''' <summary>
	''' Uses Shadows, not Overrides, so this writer runs only for calls made through an RtfReportBox
	''' reference. On NT-family Windows, the base RichTextBox writer is used unchanged.
	''' </summary>
	Public Shadows Sub SaveFile(ByVal path As String)
		If Environment.OSVersion.Platform = PlatformID.Win32NT Then MyBase.SaveFile(path) : Exit Sub
		Dim c As Char
		' \fs takes half-points, so a 10-point font writes \fs20 and a 10.5-point font writes
		' \fs21.
		Dim s As New System.Text.StringBuilder("{\rtf1\ansi\deff0{\fonttbl{\f0\fmodern " & Font.Name & ";}}\pard\f0\fs" & CInt(Font.SizeInPoints * 2) & " ")
		For Each c In Text
			Select Case c
				' Backslash and braces are RTF control characters, so each is escaped with a
				' backslash to stay literal text.
				Case "\"c, "{"c, "}"c : s.Append("\" & c)
				' Each LF becomes a paragraph break and each CR is dropped, so a CRLF pair yields
				' a single \par.
				Case vbLf : s.Append("\par" & vbCrLf)
				Case vbCr
				Case Else : If AscW(c) > 127 Then s.Append("\u" & AscW(c) & "?") Else s.Append(c)
			End Select
		Next
		s.Append("}")
		System.IO.File.WriteAllText(path, s.ToString())
	End Sub
End Class
