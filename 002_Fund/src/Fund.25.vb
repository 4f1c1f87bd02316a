' Places the report's figures into the rich text report on Form33. Each figure goes through the
' same steps: it is put on the clipboard with the bufer retry loop, the caret in Form33.R1 is
' moved to a fixed offset from a caption or heading found with InStr, and WM_PASTE makes the
' control paste it there. CopySectionFigures handles the A-A and B-B section views and adds their
' captions. CopyFoundationFigures handles the plan and section legends, the scaled soil grid, the
' basement sketch, the GridFour picture and the punching-shear images loaded from temp JPEG files.
' Each search reads R1.Text afresh, so positions shifted by earlier insertions are picked up, and
' a caption that is not found only skips its own figure.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Compat = Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class Fund
	Inherits System.Windows.Forms.Form
	
	'клипбоард, обработка ошибок

	Private Sub CopySectionFigures()
		' Any clipboard or control error jumps to label 1, which reports a clipboard access
		' failure and leaves the method, so the figures after it are not placed.
		On Error GoTo 1
		My.Computer.Clipboard.Clear()
		
        'неправильно вставляется в word, 26.03.2013

		On Error GoTo 1
		
		My.Computer.Clipboard.SetImage(Image3.Item(0).Image)
		k_bufer = 0
		' Up to three more attempts are made while the clipboard still shows no image, and bufer
		' is called on the third. If SetImage raises an error, the clipboard message is shown
		' instead.
		Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage
			My.Computer.Clipboard.SetImage(Image3.Item(0).Image)
			k_bufer = k_bufer + 1
			If k_bufer = 3 Then Call bufer()
		Loop 
		
		On Error GoTo 1
		Dim kk As Integer
		' The first phrasing is tried, then the 'по стороне А' variant; InStr returns a 1-based
		' position, or 0 when the text is absent, and with 0 nothing is inserted or pasted.
		kk = InStr(1, Form33.R1.Text, "с учетом Yh1 и qпол от действия N,Ма,Та (") 'N,Ma,Ta
        If kk = 0 Then kk = InStr(1, Form33.R1.Text, "ряжение с учетом Yh1 и qпол от действия N,Мb,Тb по стороне А (")
        If kk > 0 Then
            ' SelectionStart is 0-based, so the match begins at kk-1 and kk-21 is 20 characters
            ' before it; for example kk=150 puts the caption block at index 129. The offset
            ' depends on the exact report wording in front of the fragment, so changing that
            ' wording moves the insertion.
            Form33.R1.SelectionStart = kk - 21
            Form33.R1.SelectionLength = 0
            Form33.R1.SelectedText = vbCrLf + vbCrLf + "Рисунок. Сечение А-А" + vbCrLf
        End If
		
		If kk > 0 Then
			' This is one character past the start of the caption block, inside its leading line
			' breaks, so the picture lands above the caption text; with kk=150 the paste goes at
			' 130.
			Form33.R1.SelectionStart = kk - 20
			Form33.R1.SelectionLength = 0
		End If
		
		Const WM_PASTE As Integer = &H302
		' WM_PASTE makes the rich text box paste the clipboard image at the caret set just above.
		If kk > 0 Then Call SendMessage(Form33.R1.Handle.ToInt32, WM_PASTE, 0, CStr(0))
		
		My.Computer.Clipboard.Clear()
		
        'неправильно вставляется в word, 26.03.2013
		On Error GoTo 1
		
		My.Computer.Clipboard.SetImage(Image3.Item(1).Image)
		k_bufer = 0
		Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage
			My.Computer.Clipboard.SetImage(Image3.Item(1).Image)
			k_bufer = k_bufer + 1
			If k_bufer = 3 Then Call bufer()
		Loop 
		
		On Error GoTo 1
		' Section B-B repeats the same steps with Image3(1). The search runs on the text already
		' changed by the A-A insertion, so the shifted position is found.
		kk = InStr(1, Form33.R1.Text, "с учетом Yh1 и qпол от действия N,Мb,Тb (") 'N,Mb,Tb
        If kk = 0 Then kk = InStr(1, Form33.R1.Text, "ряжение с учетом Yh1 и qпол от действия N,Мa,Тa по стороне B (")
        If kk > 0 Then
            Form33.R1.SelectionStart = kk - 21
            Form33.R1.SelectionLength = 0
            Form33.R1.SelectedText = vbCrLf + vbCrLf + "Рисунок. Сечение B-B" + vbCrLf
        End If
		
		If kk > 0 Then
			Form33.R1.SelectionStart = kk - 20
			Form33.R1.SelectionLength = 0
		End If
		
		If kk > 0 Then Call SendMessage(Form33.R1.Handle.ToInt32, WM_PASTE, 0, CStr(0))
		
		My.Computer.Clipboard.Clear()
		Exit Sub
1: 
		MsgBox("Ошибка доступа у буферу обмена.", MsgBoxStyle.Critical, "Ошибка")
		Exit Sub
11: 
		i_err_cli = 1
	End Sub
	
    ''' <summary>
    ''' The figures are placed in a fixed order, but each one is located by its own caption search,
    ''' so a missing caption only skips that figure.
    ''' </summary>
    Private Sub CopyFoundationFigures()
        'опалубка
        On Error GoTo 1
        ' Column 89 of f for the selected row picks the plan picture: 0 gives Image3(4) and 1
        ' gives Image3(13); any other value sets no picture before the paste.
        If f(_selectedIndex, 89) = 0 Then
            My.Computer.Clipboard.SetImage(Image3.Item(4).Image)
            k_bufer = 0
            Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage
                My.Computer.Clipboard.SetImage(Image3.Item(4).Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
        End If
        If f(_selectedIndex, 89) = 1 Then
            My.Computer.Clipboard.SetImage(Image3.Item(13).Image)
            k_bufer = 0
            Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage
                My.Computer.Clipboard.SetImage(Image3.Item(13).Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
        End If
        Dim kk As Integer
        kk = InStr(1, Form33.R1.Text, "Рисунок. Условные обозначения (план)")
        If kk > 0 Then
            ' kk-2 is the character just before the caption's first character (0-based kk-1), so
            ' the picture goes ahead of the caption.
            Form33.R1.SelectionStart = kk - 2
            Form33.R1.SelectionLength = 0
        End If

        Const WM_PASTE As Integer = &H302
        If kk > 0 Then Call SendMessage(Form33.R1.Handle.ToInt32, WM_PASTE, 0, CStr(0))

        My.Computer.Clipboard.Clear()

        ' When wr_p is 3, the loads picture is skipped entirely.
        If wr_p = 3 Then

        Else
            If f(_selectedIndex, 89) = 1 Then
                Image3.Item(5).Image = Image3.Item(12).Image
            Else
                ' Otherwise the picture comes from kolpod.Image7 at the index held in column 75 of
                ' the selected row, and it is copied into Image3(5) before going to the clipboard.
                Image3.Item(5).Image = kolpod.Image7.Item(f(_selectedIndex, 75)).Image
            End If

            My.Computer.Clipboard.SetImage(Image3.Item(5).Image)
            k_bufer = 0
            Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage
                My.Computer.Clipboard.SetImage(Image3.Item(5).Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            kk = InStr(1, Form33.R1.Text, "Расчетные нагрузки")
            If kk > 0 Then
                Form33.R1.SelectionStart = kk - 2
                Form33.R1.SelectionLength = 0
            End If

            If kk > 0 Then Call SendMessage(Form33.R1.Handle.ToInt32, WM_PASTE, 0, CStr(0))

            My.Computer.Clipboard.Clear()

        End If

4:

        ' The section legend, Image3(3), goes one character before its caption, the same way as
        ' the plan legend.
        My.Computer.Clipboard.SetImage(Image3.Item(3).Image)
        k_bufer = 0
        Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage
            My.Computer.Clipboard.SetImage(Image3.Item(3).Image)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then Call bufer()
        Loop
        kk = InStr(1, Form33.R1.Text, "Рисунок. Условные обозначения (разрез)")
        If kk > 0 Then
            Form33.R1.SelectionStart = kk - 2
            Form33.R1.SelectionLength = 0
        End If

        If kk > 0 Then Call SendMessage(Form33.R1.Handle.ToInt32, WM_PASTE, 0, CStr(0))

        My.Computer.Clipboard.Clear()

        'опалубка***
        Dim W As Short
        Dim H As Short
        Dim Koef2 As Single
        Dim bmSource As Bitmap
        Dim grSource As Graphics

        W = GridPictureB.Picture.Width
        H = GridPictureB.Picture.Height
        Koef2 = 1
        ' Wide grids are scaled down to 650 pixels with their proportions kept: W=1300 and H=400
        ' give Koef2=2 and a 650x200 bitmap. Grids 650 pixels wide or narrower keep their size.
        If W > 650 Then Koef2 = W / 650
        W = CInt(W / Koef2)
        H = CInt(H / Koef2)
        bmSource = New Bitmap(W, H)
        grSource = Graphics.FromImage(bmSource)

        ' The whole source picture is redrawn into the smaller rectangle. The Graphics object is
        ' released before the bitmap goes to the clipboard, and the bitmap itself is released only
        ' after the paste.
        grSource.DrawImage(GridPictureB.Picture, New Rectangle(0, 0, W, H), New Rectangle(0, 0, GridPictureB.Picture.Width, GridPictureB.Picture.Height), GraphicsUnit.Pixel)
        grSource.Dispose()

        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(bmSource)
        k_bufer = 0
        Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
            My.Computer.Clipboard.SetImage(bmSource)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then Call bufer()
        Loop

        Dim scon0 As String
        scon0 = "Таблица. Грунтовые слои от подошвы фундамента"
        kk = InStr(1, Form33.R1.Text, scon0)
        ' The search falls back to the caption used with a concrete underlayer; if neither caption
        ' is found, the grid is not pasted.
        If kk = 0 Then
            scon0 = "Таблица. Грунтовые слои от подошвы подбетонки"
            kk = InStr(1, Form33.R1.Text, scon0)
        End If
        If kk <> 0 Then
            If kk > 0 Then
                ' The caret is put two characters past the caption's end: with kk=10 and a
                ' 45-character caption, the caption spans indexes 9 to 53 and the paste goes at
                ' 56.
                Form33.R1.SelectionStart = Len(scon0) + kk + 1
                Form33.R1.SelectionLength = 0
            End If

            If kk > 0 Then Call SendMessage(Form33.R1.Handle.ToInt32, WM_PASTE, 0, CStr(0))

            My.Computer.Clipboard.Clear()
        End If

        bmSource.Dispose()

        '------------------
        kk = InStr(1, Form33.R1.Text, "Здание с подвалом")
        If kk <> 0 Then
            My.Computer.Clipboard.SetImage(vzv.Image5.Item(1).Image)
            k_bufer = 0
            Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage
                My.Computer.Clipboard.SetImage(vzv.Image5.Item(1).Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop

            If kk > 0 Then
                ' 'Здание с подвалом' is 17 characters long, so kk+17 is one position past its end
                ' and the basement sketch from vzv follows the phrase.
                Form33.R1.SelectionStart = kk + 17
                Form33.R1.SelectionLength = 0
            End If

            If kk > 0 Then Call SendMessage(Form33.R1.Handle.ToInt32, WM_PASTE, 0, CStr(0))

            My.Computer.Clipboard.Clear()
        End If
        '------------------

        My.Computer.Clipboard.SetImage(GridFour.Picture)
        k_bufer = 0
        Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage
            My.Computer.Clipboard.SetImage(GridFour.Picture)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then Call bufer()
        Loop
        ' scon1 is a shared field holding the caption that precedes the GridFour picture; the same
        ' past-the-end offset as for the soil grid is used.
        scon0 = scon1
        kk = InStr(1, Form33.R1.Text, scon0)
        If kk > 0 Then
            Form33.R1.SelectionStart = Len(scon0) + kk + 1
            Form33.R1.SelectionLength = 0
        End If

        If kk > 0 Then Call SendMessage(Form33.R1.Handle.ToInt32, WM_PASTE, 0, CStr(0))
        My.Computer.Clipboard.Clear()

        ' From here on, errors go straight to label 11 and end the method without a message.
        On Error GoTo 11

        If ipic(1) > 0 Then
            ' Image.FromFile keeps the temp file open until Dispose, which is why picTmp5 is
            ' disposed right after the clipboard loop.
            Dim picTmp5 As System.Drawing.Image = System.Drawing.Image.FromFile(stempdir_ & "systempic$$$5.jpg")
            My.Computer.Clipboard.SetImage(picTmp5)
            k_bufer = 0
            Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage
                My.Computer.Clipboard.SetImage(picTmp5)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            picTmp5.Dispose()
            ' When all four moment and horizontal force values are zero, the plain 'N' heading is
            ' searched, otherwise the 'N, Ma' heading. The first string is a prefix of the second,
            ' so it also matches an 'N, Ma' heading if that one comes first.
            If _moment1 = 0 And _horizontalForce1 = 0 And _moment2 = 0 And _horizontalForce2 = 0 Then
                kk = InStr(1, Form33.R1.Text, "*** Проверка на продавливание от подколонника на действие N")
            Else
                kk = InStr(1, Form33.R1.Text, "*** Проверка на продавливание от подколонника на действие N, Ma")
            End If

            If kk > 0 Then
                ' The picture goes two characters before the heading's first character (0-based
                ' kk-1).
                Form33.R1.SelectionStart = kk - 3
                Form33.R1.SelectionLength = 0
            End If

            If kk > 0 Then Call SendMessage(Form33.R1.Handle.ToInt32, WM_PASTE, 0, CStr(0))

            My.Computer.Clipboard.Clear()
        End If

        If ipic(4) > 0 Then
            ' The second punching picture, systempic$$$8.jpg, follows the same steps and is
            ' searched under the same heading.
            Dim picTmp8 As System.Drawing.Image = System.Drawing.Image.FromFile(stempdir_ & "systempic$$$8.jpg")
            My.Computer.Clipboard.SetImage(picTmp8)
            k_bufer = 0
            Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage
                My.Computer.Clipboard.SetImage(picTmp8)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            picTmp8.Dispose()
            If _moment1 = 0 And _horizontalForce1 = 0 And _moment2 = 0 And _horizontalForce2 = 0 Then
                kk = InStr(1, Form33.R1.Text, "*** Проверка на продавливание от подколонника на действие N")
            Else
                kk = InStr(1, Form33.R1.Text, "*** Проверка на продавливание от подколонника на действие N, Ma")
            End If

            If kk > 0 Then
                Form33.R1.SelectionStart = kk - 3
                Form33.R1.SelectionLength = 0
            End If

            If kk > 0 Then Call SendMessage(Form33.R1.Handle.ToInt32, WM_PASTE, 0, CStr(0))

            My.Computer.Clipboard.Clear()

            ' After the paste, a caption is inserted at kk-2, and the Len(scon0)+1 characters from
            ' there are set to black, non-bold text, so the caption shows plain whatever
            ' formatting is at that point.
            If kk > 0 Then
                scon0 = "Рисунок. Пирамида продавливания от подколонника"
                Form33.R1.SelectionStart = kk - 2
                Form33.R1.SelectionLength = 0
                Form33.R1.SelectedText = vbCrLf + scon0 + vbCrLf
                Form33.R1.SelectionStart = kk - 2
                Form33.R1.SelectionLength = Len(scon0) + 1
                Form33.R1.SelectionColor = System.Drawing.Color.Black
                Form33.R1.SelectionFont = VB6.FontChangeBold(Form33.R1.SelectionFont, False)
            End If
        End If

        Exit Sub
1: 
        MsgBox("Ошибка доступа у буферу обмена.", MsgBoxStyle.Critical, "Ошибка")
        Exit Sub
11: 
    End Sub
	
End Class
