' Runs a Revit external command that asks for a *.rtr file, copies it into the same folder as
' torevit$$$.rfa, shifts every byte of the copy and reads the result back as text. The first
' character of that text chooses one of two workflows. For "G" or "T" it loads the matching
' Zenmetro-geo family, lists the project materials, fills dllForm1's grid with codes and colours
' parsed from the text, waits for the user, rewrites the codes with the chosen materials,
' optionally recolours materials, adds missing "_ZENMETRO" types and calls Make. Otherwise it lets
' the user pick a level on dllForm, reads name suffixes with the VB file functions, creates
' missing rebar bar types for a fixed list of diameters, optionally loads a spiral rebar shape and
' calls MakeWork in a loop. Both workflows wait on a modeless form by polling istatus with
' DoEvents and delete the temporary copy; only the second also deletes *.rfa files that appeared
' in the folder during the run.
Imports Autodesk.Revit.Attributes
Imports Autodesk.Revit.DB
Imports Autodesk.Revit.UI
Imports Autodesk.Revit.UI.Selection


Imports Autodesk.Revit.DB.Structure

Partial Public Class NextSampleCommand
    Implements IExternalCommand

    ''' <summary>
    ''' Every Return statement yields Result.Succeeded, whether the user cancels, a check fails or
    ''' the work completes, and message and elements are left untouched. Exceptions inside the two
    ''' Try blocks are shown in a TaskDialog rather than being reported to Revit through the result.
    ''' </summary>
    Public Function Execute(ByVal commandData As ExternalCommandData, ByRef message As String, ByVal elements As ElementSet) As Result Implements IExternalCommand.Execute

        ' iii is reassigned many times as the code runs; the only place it is read is the trim of
        ' the text before the "$$kol:" tag, where it briefly holds that tag's position.
        Dim iii As Integer = 67
        dllForm.getfileOpen.Title = "Открытие файла"
        dllForm.getfileOpen.Filter = "Фаилы (*.rtr)|*.rtr"
        ' Cancelling the dialog returns before anything is copied, so there is nothing to clean
        ' up.
        If Not dllForm.getfileOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then Return Result.Succeeded

        ' sF is a class-level field: here it holds the chosen *.rtr path, and from the copy step
        ' on it holds the temporary file path that the closing Kill calls delete.
        sF = dllForm.getfileOpen.FileName

        If sF = vbNullString Then Return Result.Succeeded

        ' stempdir ends with a backslash; the family files Zenmetro-geo_3.rfa, Zenmetro-geo_4.rfa
        ' and torevit_77.rfa are loaded from this folder, so they must sit beside the chosen file.
        stempdir = IO.Path.GetDirectoryName(sF) & "\" 'каталог

        ' All later reading and rewriting works on this copy, so the chosen *.rtr file itself is
        ' not modified.
        FileCopy(sF, IO.Path.GetDirectoryName(sF) & "\" & "torevit$$$.rfa") 'скопировать файл во временный *.rfa

        ' Snapshot of the folder's *.rfa files, taken after the copy so that it includes the
        ' temporary file; the final loop of the non-G/T workflow deletes every *.rfa that appears
        ' later and is not in this list.
        Dim cPath() As String = IO.Directory.GetFiles(IO.Path.GetDirectoryName(sF), "*.rfa") ' помещаем все фаилы *.rfa в массив

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''Шифровка
        Dim sFile As String = sF ' имя фаила груп.пути
        ' sFile keeps the original path for the folder lookup in the final cleanup, while sF is
        ' switched to the temporary copy.
        sF = IO.Path.GetDirectoryName(sF) & "\" & "torevit$$$.rfa" ' временный фаил *.rfa
        Dim DataRead() As Byte = My.Computer.FileSystem.ReadAllBytes(sF) ' считать фаил *.rfa как есть
        ' GetUpperBound(0) is the last index, so the loop visits every byte; an empty file gives
        ' -1 and the loop body never runs.
        Dim length As Long = DataRead.GetUpperBound(0)
        Dim Data2 As Short
        ' iq alternates between -3 and +3 from byte to byte, starting at -3; Data2 is a Short so
        ' the sum can leave 0..255 before it is wrapped back. Example: byte 1 at index 0 becomes
        ' 1-3 = -2, then -2+256 = 254; byte 254 at index 1 becomes 257, then 257-256 = 1.
        Dim iq As Short = -3
        For i As Long = 0 To length ' шифровка
            Data2 = DataRead(i)
            Data2 = Data2 + iq
            If Data2 > 255 Then Data2 = Data2 - 256
            If Data2 < 0 Then Data2 = Data2 + 256
            If iq = 3 Then iq = -3 Else iq = 3
            DataRead(i) = CByte(Data2)
        Next
        ' The shifted bytes replace the temporary copy in full (append is False), so the text read
        ' next sees only the shifted content.
        My.Computer.FileSystem.WriteAllBytes(sF, DataRead, False)

        iii = 43
        ' ss holds the whole shifted text; every tag search and the grid parsing below work on
        ' this string.
        Dim ss = IO.File.ReadAllText(sF)
        ' The first character picks the workflow: "G" or "T" runs the family and material branch,
        ' anything else runs the level and rebar branch, where six is later overwritten by the
        ' first field read with Input.
        six = Left(ss, 1)
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''Окончание шифровки

        ''''''''''''''''''''''Выделяем  *.rtr ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        app = commandData.Application.Application
        ' app and doc are class-level fields, set here before either branch touches the document.
        doc = commandData.Application.ActiveUIDocument.Document

        If six = "G" Or six = "T" Then
            s_six = six
            ' ОБЩИЙ КОД ДЛЯ ТРАНШЕЙ И ГОРОДСКОГО ЛАНШАФТА

            ikol = InStr(ss, "$$kol:")    ' число срезов
            ' Val reads the leading number from the nine characters after "$$kol:" and stops at
            ' the first character that cannot belong to a number, so "$$kol:12;..." gives 12. ikol
            ' later sets the progress bar maximum and is appended to Label3.
            ikol = Val(Mid(ss, ikol + 6, 9))


            dxgr = InStr(ss, "$$X:")      ' сдвиг
            ' The X and Y offsets take up to 13 characters after their tags and are stored
            ' negated; the offsets typed by the user are added to these values once the form
            ' closes. Example: "$$X:150.5" stores -150.5.
            dxgr = -Val(Mid(ss, dxgr + 4, 13))

            dygr = InStr(ss, "$$Y:")      '
            dygr = -Val(Mid(ss, dygr + 4, 13))

            Dim collector As FilteredElementCollector = New FilteredElementCollector(doc)
            Dim elements1 As List(Of Element) = New List(Of Element)
            ' The same collector serves for the count and for the list, so level_count equals the
            ' number of Family elements in elements1.
            level_count = collector.OfClass(GetType(Family)).Count
            elements1 = collector.OfClass(GetType(Family)).ToElements

            If level_count >= 1 Then
                For i_count = 0 To level_count - 1
                    ' A "G" file needs the family Zenmetro-geo_4 and a "T" file needs
                    ' Zenmetro-geo_3; if that family is already in the project, loading is
                    ' skipped.
                    If (s_six = "G" And elements1(i_count).Name = "Zenmetro-geo_4") OrElse (s_six = "T" And elements1(i_count).Name = "Zenmetro-geo_3") Then
                        GoTo loop1
                    End If
                Next
            End If

            ' объявление объекта Семейство
            Dim fm As Autodesk.Revit.DB.Family

            ' LoadFamily changes the document, so it runs inside this transaction; fm receives the
            ' loaded family or stays Nothing when nothing was loaded.
            Dim t3 As Transaction = New Transaction(doc, "RvtCmd_LoadFamilySymbol")
            t3.Start()
            If s_six = "T" Then doc.LoadFamily(stempdir & "Zenmetro-geo_3.rfa", fm)
            If s_six = "G" Then doc.LoadFamily(stempdir & "Zenmetro-geo_4.rfa", fm)
            ' When no family was loaded, the open transaction is still committed so that it is
            ' closed, and the branch jumps to komp1 without showing the form.
            If fm Is Nothing Then
                If s_six = "T" Then MsgBox("Не загружено семейство Zenmetro-geo_3", MsgBoxStyle.Critical, "Загрузка семейства")
                If s_six = "G" Then MsgBox("Не загружено семейство Zenmetro-geo_4", MsgBoxStyle.Critical, "Загрузка семейства")
                t3.Commit()
                GoTo komp1
            End If
            doc.Regenerate()
            t3.Commit()

' Reached both after a successful load and when the family was already present.
loop1:

            ' добавляем параметры материала
            iii = "8711"

            Dim collectorm As FilteredElementCollector = New FilteredElementCollector(doc)
            Dim elements2 As List(Of Element) = New List(Of Element)
            ' level_count now holds the material count and must stay unchanged until the
            ' recolouring loop below, which uses it to scan elements2.
            level_count = collectorm.OfClass(GetType(Material)).Count
            ' Fewer than two materials is treated as none: both zero and one material show the
            ' message and go to cleanup.
            If level_count > 1 Then
                elements2 = collectorm.OfClass(GetType(Material)).ToElements
                For i_count = 0 To level_count - 1
                    ' Material names go to list, the DataSource of every combo cell in column 1,
                    ' and their colours go to list1 at the same index.
                    list.Add(elements2(i_count).Name)
                    Dim vbMat As Material = TryCast(elements2(i_count), Material)
                    ' The cast cannot fail here, since the collector returns only Material
                    ' elements.
                    list1.Add(vbMat.Color)
                Next
            Else
                MsgBox("В проекте отсутстуют материалы !", MsgBoxStyle.Exclamation, "Материалы")
                GoTo komp1
            End If

            ' цикл по коду в *.rtr
            ikol1 = InStr(ss, "$$kol1:")    ' число кодов в фаиле *.rtr
            Dim num_kod As Integer
            ' Val reads the code count from up to five characters after "$$kol1:", and the grid
            ' gets that many rows, one per code.
            num_kod = Val(Mid(ss, ikol1 + 7, 5))

            dllForm1.dgv1.RowCount = num_kod 'инициализация таблицы
            Dim iz As Integer = 0
            Dim istr1 As String = "" ' строка хранения
            Dim nrow1 As Integer = 0

            Dim istrx As String
            Dim gR, gG, gB As Short

            ' Scanning starts 13 characters after the start of "$$kol1:", six characters past the
            ' end of the seven-character tag, beyond the count field. Example: a tag at position
            ' 100 gives a start at 113. iz is the state: 0 collects a code, 1 collects a colour.
            For i = ikol1 + 13 To Len(ss)

                istrx = Mid(ss, i, 1)
                ' A line break returns to code collection but keeps whatever istr1 already holds.
                If istrx = vbCr Or istrx = vbLf Then
                    iz = 0
                ElseIf istrx = ";" Then
                    iz = 1
                    ' Together with the loop's own step this skips the character right after ";",
                    ' not just the ";" itself.
                    i = i + 1

                    ' The text collected before ";" is the code for row nrow1 and goes into column
                    ' 0.
                    dllForm1.dgv1(0, nrow1).Value = istr1
                    istr1 = ""
                Else
                    If iz = 0 Then
                        istr1 = istr1 & istrx
                    End If
                    If iz = 1 Then
                        'код из *.rtr    поиск цвета в палитре создаем стиль
                        If istrx = "G" Then
                            ' In colour mode the digits before "G" are red, before "B" green and
                            ' before "#" blue. Example: after "K1;" and the one skipped character,
                            ' "10G20B30#" gives gR = 10, gG = 20, gB = 30.
                            gR = Val(istr1)
                            istr1 = ""
                        ElseIf istrx = "B" Then
                            gG = Val(istr1)
                            istr1 = ""
                        ElseIf istrx = "#" Then
                            gB = Val(istr1)

                            istr1 = ""
                            ' The "#" ends a row, so the state goes back to code collection for
                            ' the next row.
                            iz = 0

                            ' Column 3's background shows the parsed colour; FromArgb accepts only
                            ' components in 0..255.
                            dllForm1.dgv1(3, nrow1).Style.BackColor = System.Drawing.Color.FromArgb(gR, gG, gB)

                            ' Each row gets its own combo cell bound to the material names; the
                            ' name chosen there is read back from column 1 when the codes are
                            ' rewritten.
                            Dim comBoxCell As New System.Windows.Forms.DataGridViewComboBoxCell With {.DataSource = list} ' list пример заполнения списка
                            dllForm1.dgv1(1, nrow1) = comBoxCell
                            ' nrow1 advances only after a complete colour, so the number of
                            ' completed rows has to stay within the RowCount set from "$$kol1:".
                            nrow1 += 1
                        Else
                            istr1 = istr1 & istrx
                        End If
                    End If
                End If
                iii = 4
            Next


            ' Minimum is 1, so Maximum falls back to 2 when ikol is 1 or less, which keeps the
            ' range valid.
            dllForm1.ProgressBar1.Minimum = 1
            dllForm1.ProgressBar1.Value = 1

            If ikol > 1 Then
                dllForm1.ProgressBar1.Maximum = ikol
            Else
                dllForm1.ProgressBar1.Maximum = 2
            End If
            dllForm1.Label3.Text = dllForm1.Label3.Text & " " & Format(ikol, "0")
            ' The form is modeless; the loop pumps window messages until the form's code sets
            ' istatus away from 0. A value of -1 cancels and goes to cleanup, and b_view is True
            ' only while this wait runs.
            dllForm1.Show()
            istatus = 0
            b_view = True
            Do While istatus = 0
                System.Windows.Forms.Application.DoEvents()
            Loop
            b_view = False
            If istatus = -1 Then GoTo komp1

            ' корректировка сдвига от пользователя
            dxgr = dxgr + Val(dllForm1.TextBox1.Text)
            ' Val of an empty or non-numeric box gives 0, leaving the offset from the file
            ' unchanged.
            dygr = dygr + Val(dllForm1.TextBox2.Text)

            ' меняем код в фаиле
            Dim ik2 As Integer
            Dim istr2 As String
            ' ss is cut down to the text from the first "#" up to, but not including, "$$kol:".
            ' Example: "#" at 10 and "$$kol:" at 500 give Mid(ss, 10, 490), positions 10 to 499.
            ' The "#" must come before the tag.
            ik2 = InStr(ss, "#")
            iii = InStr(ss, "$$kol:")
            ss = Mid$(ss, ik2, iii - ik2)
            For i = 1 To dllForm1.dgv1.RowCount

                ' Rows with no code or no chosen material leave the text as it is.
                If dllForm1.dgv1(0, i - 1).Value Is Nothing OrElse dllForm1.dgv1(1, (i - 1)).Value Is Nothing Then Continue For
                ' Every "#Земля;<code>" in the cut text becomes "#<material>;<code>"; choosing
                ' "Земля" itself gives equal strings and no replacement. Example: material "Песок"
                ' with code "K1" turns "#Земля;K1" into "#Песок;K1".
                istr1 = "" & "#" & "Земля" & ";" & dllForm1.dgv1(0, i - 1).Value.ToString
                istr2 = "" & "#" & dllForm1.dgv1(1, (i - 1)).Value.ToString & ";" & dllForm1.dgv1(0, (i - 1)).Value.ToString
                If istr1 <> istr2 Then
                    ss = Replace(ss, istr1, istr2)

                End If
            Next

            ' With RadioButton2 checked, each row whose chosen material exists in elements2 has
            ' that material's colour set from the row's column 3 background. The one transaction
            ' object is started and committed once per matched row.
            If dllForm1.RadioButton2.Checked = True Then
                Dim t100 As Transaction = New Transaction(doc, "RvtCmd_LoadFamilySymbol")
                ' Rows are matched by name, so only materials present when elements2 was collected
                ' can be recoloured.
                For i = 1 To dllForm1.dgv1.RowCount
                    ' проверка существования Материала
                    For i_count = 0 To level_count - 1
                        ' The scan relies on level_count still holding the material count;
                        ' Convert.ToString turns an empty combo value into an empty string.
                        If elements2(i_count).Name = Convert.ToString(dllForm1.dgv1(1, (i - 1)).Value) Then
                            GoTo loopt
                        End If
                    Next
                    ' No material with that name, so this row is skipped.
                    GoTo loopp
' GoTo leaves the inner loop with i_count still at the matching material's index, which the next
' lines use.
loopt:
                    iii = 49
                    t100.Start()
                    Dim vbMat As Material = TryCast(elements2(i_count), Material)
                    ' Revit's Color is built from the byte components read back from the grid
                    ' cell's background.
                    Dim MatColor As New Color(dllForm1.dgv1(3, (i - 1)).Style.BackColor.R, dllForm1.dgv1(3, (i - 1)).Style.BackColor.G, dllForm1.dgv1(3, (i - 1)).Style.BackColor.B)

                    vbMat.Color = MatColor
                    t100.Commit()
loopp:
                    iii = 50
                Next
            End If


            Dim OneStr As System.IO.StreamWriter
            ' The temporary file is overwritten with the cut and rewritten text, so from here sF
            ' holds that text rather than the shifted bytes.
            OneStr = My.Computer.FileSystem.OpenTextFileWriter(sF, False)
            OneStr.Write(ss)
            OneStr.Close()

            ' All family types in the document are collected, not only those of the loaded family;
            ' the filter below narrows them by name.
            Dim fami1 As IEnumerable(Of FamilySymbol) =
                (New FilteredElementCollector(doc)).OfClass(GetType(FamilySymbol)).Cast(Of FamilySymbol)()

            ' Only family types whose name contains "_ZENMETRO" are candidates; a type must exist
            ' before rows can be matched.
            Dim NeedFamily As List(Of FamilySymbol) = fami1.
                Where(Function(f) f.Name.Contains("_ZENMETRO")).
                ToList

            If NeedFamily.Count >= 1 Then

                For i = 0 To dllForm1.dgv1.RowCount - 1

                    ' проверка существования типоразмера в семействе *&_Zenmetro
                    If dllForm1.dgv1(0, i).Value Is Nothing Then GoTo loopt2
                    ' A row is skipped when a type named exactly "<code>_ZENMETRO" is among the
                    ' candidates. NeedFamily is built once, so types duplicated inside this loop
                    ' are not in it and the check does not see them.
                    For i_count = 0 To NeedFamily.Count - 1
                        If NeedFamily(i_count).Name = dllForm1.dgv1(0, i).Value.ToString & "_ZENMETRO" Then
                            GoTo loopt2
                        End If
                    Next
                    ' A code without a "<code>_ZENMETRO" type gets one. The first candidate is
                    ' renamed if it is the placeholder "ИГЭ1_empty_ZENMETRO", otherwise it is
                    ' duplicated. After a rename, later rows duplicate the renamed type.
                    If NeedFamily(0).Name = "ИГЭ1_empty_ZENMETRO" Then
                        ' Renaming and duplicating each run in a transaction of their own.
                        Dim t2 As Transaction = New Transaction(doc, "RvtCmd_LoadFamilySymbol")
                        t2.Start()
                        NeedFamily(0).Name = dllForm1.dgv1(0, i).Value.ToString & "_ZENMETRO"
                        t2.Commit()
                    Else
                        Dim t2 As Transaction = New Transaction(doc, "RvtCmd_LoadFamilySymbol")
                        t2.Start()
                        NeedFamily(0).Duplicate(dllForm1.dgv1(0, i).Value.ToString & "_ZENMETRO")
                        t2.Commit()
                    End If
loopt2:
                    iii = 939
                Next
            Else
                ' Without any "_ZENMETRO" type there is nothing to rename or duplicate, so the
                ' branch goes to cleanup before Make.
                MsgBox("Отсутствую типоразмеры в семействе.", MsgBoxStyle.Critical, "Семейство Zenmetro-geo_4")
                GoTo komp1
            End If

            ' Make receives the active document; any exception it throws is shown in a TaskDialog
            ' and the branch still reaches cleanup.
            Try
                ' Добавляем новую фигуру
                Make(commandData.Application.ActiveUIDocument.Document)
            Catch ex As Exception
                TaskDialog.Show("Ошибка!", ex.Message)
                Exit Try
            End Try


' Cleanup of the G/T branch: only the temporary copy is deleted and dllForm1 is closed. This
' branch returns here, so the *.rfa cleanup at the end of Execute does not run for it.
komp1:


            iii = 555
            'Удалить временный фаил
            Kill(sF)
            dllForm1.Close()
            Return Result.Succeeded

        Else
            iii = 42
            ' The progress bar starts at 1; its maximum is set once the code count has been read.
            dllForm.ProgressBar1.Minimum = 1
            dllForm.ProgressBar1.Value = 1

            dllForm.Show()


            'Находим все уровни (список уровней)
            Dim collector1 As FilteredElementCollector = New FilteredElementCollector(doc)
            ' Level names fill cmb1. With several levels the chosen index later picks from
            ' levelElements, which is filled only in that case; with exactly one, level1 is set
            ' here and no choice is needed; with none, the branch stops.
            Dim levelElements As List(Of Element) = New List(Of Element)
            level_count = collector1.OfClass(GetType(Level)).Count
            If level_count > 1 Then
                levelElements = collector1.OfClass(GetType(Level)).ToElements()

                For i_count = 0 To level_count - 1
                    dllForm.cmb1.Items.Add(levelElements(i_count).Name)
                Next
            End If
            If level_count = 1 Then
                level1 = CType(collector1.OfClass(GetType(Level)).First(), Level)
                dllForm.cmb1.Items.Add(level1.Name)
            End If
            If level_count = 0 Then
                MsgBox("В проекте не заданы уровни !", MsgBoxStyle.Exclamation, "Уровни")
                GoTo no_level
            End If

            ' Same wait as in the G/T branch: the form sets istatus, and -1 cancels.
            istatus = 0

            Do While istatus = 0
                System.Windows.Forms.Application.DoEvents()
            Loop
            If istatus = -1 Then GoTo no_level
            If level_count > 1 Then
                ' With several levels a selection is required; a negative index means none was
                ' chosen.
                If dllForm.cmb1.SelectedIndex < 0 Then
                    MsgBox("Не выбран уровень !", MsgBoxStyle.Exclamation, "Уровни")
                    GoTo no_level
                End If
                ' levelElements is in the order its names were added to cmb1, so the combo index
                ' picks the matching level.
                level1 = TryCast(levelElements(dllForm.cmb1.SelectedIndex), Level)
                If level1 Is Nothing Then
                    MsgBox("Ошибка преобразования к типу уровня !", MsgBoxStyle.Exclamation, "Уровни")
                    level1 = CType(levelElements(dllForm.cmb1.SelectedIndex), Level)
                End If
            End If

            '''''''''''''''''''''''''''''''''''''' подготовка справ. файла сечения арматуры
            Dim collector_1_1 As FilteredElementCollector = New FilteredElementCollector(doc)
            ' level_count is reused for the rebar bar type count, which the existence check inside
            ' the diameter loop reads.
            Dim elements_1_1 As List(Of Element) = New List(Of Element)
            level_count = collector_1_1.OfClass(GetType(RebarBarType)).Count
            elements_1_1 = collector_1_1.OfClass(GetType(RebarBarType)).ToElements
            ' This Try covers file reading, type creation, spiral shape loading and the MakeWork
            ' loop; an exception is shown in a TaskDialog and execution falls through to no_level
            ' and the cleanup.
            Try
            ' File number 1 is opened on the temporary copy, which here still holds the shifted
            ' text; it stays open through the MakeWork loop and is closed by FileClose(1) after
            ' no_level.
            FileOpen(1, sF, OpenMode.Input)      ' чтение из текстового файла

            ' The first four fields read with Input go to six, six_, sixs and sixs_, the suffixes
            ' of the rebar type names built below.
            Input(1, six)
            Input(1, six_)
            Input(1, sixs)
            Input(1, sixs_)


            ' Latin "A500" and "A400" in six and sixs become Cyrillic "А500" and "А400", so the
            ' names use one alphabet; six_ and sixs_ are used as read.
            If InStr(six, "A500") > 0 Then six = Replace(six, "A500", "А500")
            If InStr(six, "A400") > 0 Then six = Replace(six, "A400", "А400")
            If InStr(sixs, "A500") > 0 Then sixs = Replace(sixs, "A500", "А500")
            If InStr(sixs, "A400") > 0 Then sixs = Replace(sixs, "A400", "А400")
            ' With CheckBox3 checked a Cyrillic "С" is appended to those grades. Example: "А500"
            ' becomes "А500С".
            If dllForm.CheckBox3.Checked = True Then
                If InStr(six, "А500") > 0 Then six = Replace(six, "А500", "А500С")
                If InStr(six, "А400") > 0 Then six = Replace(six, "А400", "А400С")
                If InStr(sixs, "А500") > 0 Then sixs = Replace(sixs, "А500", "А500С")
                If InStr(sixs, "А400") > 0 Then sixs = Replace(sixs, "А400", "А400С")
            End If

            ' Only the 18 diameters listed in the condition are handled; every other value of i_t
            ' goes straight to loop_t.
            For i_t = 3 To 40

                If i_t = 3 Or i_t = 4 Or i_t = 5 Or i_t = 6 Or i_t = 7 Or i_t = 8 Or i_t = 10 Or i_t = 12 Or i_t = 14 Or i_t = 16 Or i_t = 18 Or i_t = 20 Or i_t = 22 Or i_t = 25 Or i_t = 28 Or i_t = 32 Or i_t = 36 Or i_t = 40 Then
                    If level_count >= 1 Then
                        For i_count = 0 To level_count - 1
                            ' Str puts a leading space before a positive number, so names look
                            ' like " 12-<suffix>". If any of the four names for this diameter
                            ' already exists, all four creations for it are skipped.
                            If Str(i_t) & "-" & six = elements_1_1(i_count).Name OrElse Str(i_t) & "-" & six_ = elements_1_1(i_count).Name OrElse Str(i_t) & "-" & sixs = elements_1_1(i_count).Name OrElse Str(i_t) & "-" & sixs_ = elements_1_1(i_count).Name Then
                                GoTo loop_t
                            End If
                        Next
                    End If
                    ' Each handled diameter gets one transaction that creates four types, one per
                    ' suffix, and commits them together.
                    Dim t5 As Transaction = New Transaction(doc, "RvtCmd_InsertFamily")

                    t5.Start()
                    ' From 3 to 18 the bend diameter is 2.5 times the bar diameter, and each
                    ' type's hook bend diameter copies the first type's standard bend diameter.
                    ' Example: i_t = 12 gives BarDiameter 12 / _foot_to_mm and
                    ' StandardBendDiameter 30 / _foot_to_mm. The class-level fields are assigned
                    ' only when their types are created in this run.
                    If i_t = 3 Then
                        rebarType3 = RebarBarType.Create(doc)
                        rebarType3.BarDiameter = i_t / _foot_to_mm
                        rebarType3.Name = Str(i_t) & "-" & six
                        rebarType3.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType3.StandardHookBendDiameter = rebarType3.StandardBendDiameter

                        rebarType_3 = RebarBarType.Create(doc)
                        rebarType_3.BarDiameter = i_t / _foot_to_mm
                        rebarType_3.Name = Str(i_t) & "-" & six_
                        rebarType_3.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType_3.StandardHookBendDiameter = rebarType3.StandardBendDiameter

                        rebarTypes3 = RebarBarType.Create(doc)
                        rebarTypes3.BarDiameter = i_t / _foot_to_mm
                        rebarTypes3.Name = Str(i_t) & "-" & sixs
                        rebarTypes3.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes3.StandardHookBendDiameter = rebarType3.StandardBendDiameter

                        rebarTypes_3 = RebarBarType.Create(doc)
                        rebarTypes_3.BarDiameter = i_t / _foot_to_mm
                        rebarTypes_3.Name = Str(i_t) & "-" & sixs_
                        rebarTypes_3.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes_3.StandardHookBendDiameter = rebarType3.StandardBendDiameter

                    End If
                    If i_t = 4 Then
                        rebarType4 = RebarBarType.Create(doc)
                        rebarType4.BarDiameter = i_t / _foot_to_mm
                        rebarType4.Name = Str(i_t) & "-" & six
                        rebarType4.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType4.StandardHookBendDiameter = rebarType4.StandardBendDiameter

                        rebarType_4 = RebarBarType.Create(doc)
                        rebarType_4.BarDiameter = i_t / _foot_to_mm
                        rebarType_4.Name = Str(i_t) & "-" & six_
                        rebarType_4.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType_4.StandardHookBendDiameter = rebarType4.StandardBendDiameter

                        rebarTypes4 = RebarBarType.Create(doc)
                        rebarTypes4.BarDiameter = i_t / _foot_to_mm
                        rebarTypes4.Name = Str(i_t) & "-" & sixs
                        rebarTypes4.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes4.StandardHookBendDiameter = rebarType4.StandardBendDiameter

                        rebarTypes_4 = RebarBarType.Create(doc)
                        rebarTypes_4.BarDiameter = i_t / _foot_to_mm
                        rebarTypes_4.Name = Str(i_t) & "-" & sixs_
                        rebarTypes_4.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes_4.StandardHookBendDiameter = rebarType4.StandardBendDiameter

                    End If

                    If i_t = 5 Then
                        rebarType5 = RebarBarType.Create(doc)
                        rebarType5.BarDiameter = i_t / _foot_to_mm
                        rebarType5.Name = Str(i_t) & "-" & six
                        rebarType5.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType5.StandardHookBendDiameter = rebarType5.StandardBendDiameter

                        rebarType_5 = RebarBarType.Create(doc)
                        rebarType_5.BarDiameter = i_t / _foot_to_mm
                        rebarType_5.Name = Str(i_t) & "-" & six_
                        rebarType_5.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType_5.StandardHookBendDiameter = rebarType5.StandardBendDiameter

                        rebarTypes5 = RebarBarType.Create(doc)
                        rebarTypes5.BarDiameter = i_t / _foot_to_mm
                        rebarTypes5.Name = Str(i_t) & "-" & sixs
                        rebarTypes5.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes5.StandardHookBendDiameter = rebarType5.StandardBendDiameter

                        rebarTypes_5 = RebarBarType.Create(doc)
                        rebarTypes_5.BarDiameter = i_t / _foot_to_mm
                        rebarTypes_5.Name = Str(i_t) & "-" & sixs_
                        rebarTypes_5.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes_5.StandardHookBendDiameter = rebarType5.StandardBendDiameter

                    End If
                    If i_t = 6 Then
                        rebarType6 = RebarBarType.Create(doc)
                        rebarType6.BarDiameter = i_t / _foot_to_mm
                        rebarType6.Name = Str(i_t) & "-" & six
                        rebarType6.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType6.StandardHookBendDiameter = rebarType6.StandardBendDiameter

                        rebarType_6 = RebarBarType.Create(doc)
                        rebarType_6.BarDiameter = i_t / _foot_to_mm
                        rebarType_6.Name = Str(i_t) & "-" & six_
                        rebarType_6.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType_6.StandardHookBendDiameter = rebarType6.StandardBendDiameter

                        rebarTypes6 = RebarBarType.Create(doc)
                        rebarTypes6.BarDiameter = i_t / _foot_to_mm
                        rebarTypes6.Name = Str(i_t) & "-" & sixs
                        rebarTypes6.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes6.StandardHookBendDiameter = rebarType6.StandardBendDiameter

                        rebarTypes_6 = RebarBarType.Create(doc)
                        rebarTypes_6.BarDiameter = i_t / _foot_to_mm
                        rebarTypes_6.Name = Str(i_t) & "-" & sixs_
                        rebarTypes_6.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes_6.StandardHookBendDiameter = rebarType6.StandardBendDiameter

                    End If
                    If i_t = 7 Then
                        rebarType7 = RebarBarType.Create(doc)
                        rebarType7.BarDiameter = i_t / _foot_to_mm
                        rebarType7.Name = Str(i_t) & "-" & six
                        rebarType7.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType7.StandardHookBendDiameter = rebarType7.StandardBendDiameter

                        rebarType_7 = RebarBarType.Create(doc)
                        rebarType_7.BarDiameter = i_t / _foot_to_mm
                        rebarType_7.Name = Str(i_t) & "-" & six_
                        rebarType_7.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType_7.StandardHookBendDiameter = rebarType7.StandardBendDiameter

                        rebarTypes7 = RebarBarType.Create(doc)
                        rebarTypes7.BarDiameter = i_t / _foot_to_mm
                        rebarTypes7.Name = Str(i_t) & "-" & sixs
                        rebarTypes7.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes7.StandardHookBendDiameter = rebarType7.StandardBendDiameter

                        rebarTypes_7 = RebarBarType.Create(doc)
                        rebarTypes_7.BarDiameter = i_t / _foot_to_mm
                        rebarTypes_7.Name = Str(i_t) & "-" & sixs_
                        rebarTypes_7.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes_7.StandardHookBendDiameter = rebarType7.StandardBendDiameter

                    End If

                    If i_t = 8 Then
                        rebarType8 = RebarBarType.Create(doc)
                        rebarType8.BarDiameter = i_t / _foot_to_mm
                        rebarType8.Name = Str(i_t) & "-" & six
                        rebarType8.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType8.StandardHookBendDiameter = rebarType8.StandardBendDiameter

                        rebarType_8 = RebarBarType.Create(doc)
                        rebarType_8.BarDiameter = i_t / _foot_to_mm
                        rebarType_8.Name = Str(i_t) & "-" & six_
                        rebarType_8.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType_8.StandardHookBendDiameter = rebarType8.StandardBendDiameter

                        rebarTypes8 = RebarBarType.Create(doc)
                        rebarTypes8.BarDiameter = i_t / _foot_to_mm
                        rebarTypes8.Name = Str(i_t) & "-" & sixs
                        rebarTypes8.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes8.StandardHookBendDiameter = rebarType8.StandardBendDiameter

                        rebarTypes_8 = RebarBarType.Create(doc)
                        rebarTypes_8.BarDiameter = i_t / _foot_to_mm
                        rebarTypes_8.Name = Str(i_t) & "-" & sixs_
                        rebarTypes_8.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes_8.StandardHookBendDiameter = rebarType8.StandardBendDiameter

                    End If

                    ' ''''''''''''''''''''''''''''''''''''''
                    If i_t = 10 Then
                        rebarType10 = RebarBarType.Create(doc)
                        rebarType10.BarDiameter = i_t / _foot_to_mm
                        rebarType10.Name = Str(i_t) & "-" & six
                        rebarType10.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType10.StandardHookBendDiameter = rebarType10.StandardBendDiameter

                        rebarType_10 = RebarBarType.Create(doc)
                        rebarType_10.BarDiameter = i_t / _foot_to_mm
                        rebarType_10.Name = Str(i_t) & "-" & six_
                        rebarType_10.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType_10.StandardHookBendDiameter = rebarType10.StandardBendDiameter

                        rebarTypes10 = RebarBarType.Create(doc)
                        rebarTypes10.BarDiameter = i_t / _foot_to_mm
                        rebarTypes10.Name = Str(i_t) & "-" & sixs
                        rebarTypes10.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes10.StandardHookBendDiameter = rebarType10.StandardBendDiameter

                        rebarTypes_10 = RebarBarType.Create(doc)
                        rebarTypes_10.BarDiameter = i_t / _foot_to_mm
                        rebarTypes_10.Name = Str(i_t) & "-" & sixs_
                        rebarTypes_10.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes_10.StandardHookBendDiameter = rebarType10.StandardBendDiameter

                    End If
                    If i_t = 12 Then
                        rebarType12 = RebarBarType.Create(doc)
                        rebarType12.BarDiameter = i_t / _foot_to_mm
                        rebarType12.Name = Str(i_t) & "-" & six
                        rebarType12.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType12.StandardHookBendDiameter = rebarType12.StandardBendDiameter

                        rebarType_12 = RebarBarType.Create(doc)
                        rebarType_12.BarDiameter = i_t / _foot_to_mm
                        rebarType_12.Name = Str(i_t) & "-" & six_
                        rebarType_12.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType_12.StandardHookBendDiameter = rebarType12.StandardBendDiameter

                        rebarTypes12 = RebarBarType.Create(doc)
                        rebarTypes12.BarDiameter = i_t / _foot_to_mm
                        rebarTypes12.Name = Str(i_t) & "-" & sixs
                        rebarTypes12.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes12.StandardHookBendDiameter = rebarType12.StandardBendDiameter

                        rebarTypes_12 = RebarBarType.Create(doc)
                        rebarTypes_12.BarDiameter = i_t / _foot_to_mm
                        rebarTypes_12.Name = Str(i_t) & "-" & sixs_
                        rebarTypes_12.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes_12.StandardHookBendDiameter = rebarType12.StandardBendDiameter

                    End If
                    If i_t = 14 Then
                        rebarType14 = RebarBarType.Create(doc)
                        rebarType14.BarDiameter = i_t / _foot_to_mm
                        rebarType14.Name = Str(i_t) & "-" & six
                        rebarType14.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType14.StandardHookBendDiameter = rebarType14.StandardBendDiameter

                        rebarType_14 = RebarBarType.Create(doc)
                        rebarType_14.BarDiameter = i_t / _foot_to_mm
                        rebarType_14.Name = Str(i_t) & "-" & six_
                        rebarType_14.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType_14.StandardHookBendDiameter = rebarType14.StandardBendDiameter

                        rebarTypes14 = RebarBarType.Create(doc)
                        rebarTypes14.BarDiameter = i_t / _foot_to_mm
                        rebarTypes14.Name = Str(i_t) & "-" & sixs
                        rebarTypes14.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes14.StandardHookBendDiameter = rebarType14.StandardBendDiameter

                        rebarTypes_14 = RebarBarType.Create(doc)
                        rebarTypes_14.BarDiameter = i_t / _foot_to_mm
                        rebarTypes_14.Name = Str(i_t) & "-" & sixs_
                        rebarTypes_14.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes_14.StandardHookBendDiameter = rebarType14.StandardBendDiameter

                    End If
                    If i_t = 16 Then
                        rebarType16 = RebarBarType.Create(doc)
                        rebarType16.BarDiameter = i_t / _foot_to_mm
                        rebarType16.Name = Str(i_t) & "-" & six
                        rebarType16.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType16.StandardHookBendDiameter = rebarType16.StandardBendDiameter

                        rebarType_16 = RebarBarType.Create(doc)
                        rebarType_16.BarDiameter = i_t / _foot_to_mm
                        rebarType_16.Name = Str(i_t) & "-" & six_
                        rebarType_16.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType_16.StandardHookBendDiameter = rebarType16.StandardBendDiameter

                        rebarTypes16 = RebarBarType.Create(doc)
                        rebarTypes16.BarDiameter = i_t / _foot_to_mm
                        rebarTypes16.Name = Str(i_t) & "-" & sixs
                        rebarTypes16.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes16.StandardHookBendDiameter = rebarType16.StandardBendDiameter

                        rebarTypes_16 = RebarBarType.Create(doc)
                        rebarTypes_16.BarDiameter = i_t / _foot_to_mm
                        rebarTypes_16.Name = Str(i_t) & "-" & sixs_
                        rebarTypes_16.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes_16.StandardHookBendDiameter = rebarType16.StandardBendDiameter

                    End If
                    If i_t = 18 Then
                        rebarType18 = RebarBarType.Create(doc)
                        rebarType18.BarDiameter = i_t / _foot_to_mm
                        rebarType18.Name = Str(i_t) & "-" & six
                        rebarType18.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType18.StandardHookBendDiameter = rebarType18.StandardBendDiameter

                        rebarType_18 = RebarBarType.Create(doc)
                        rebarType_18.BarDiameter = i_t / _foot_to_mm
                        rebarType_18.Name = Str(i_t) & "-" & six_
                        rebarType_18.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarType_18.StandardHookBendDiameter = rebarType18.StandardBendDiameter

                        rebarTypes18 = RebarBarType.Create(doc)
                        rebarTypes18.BarDiameter = i_t / _foot_to_mm
                        rebarTypes18.Name = Str(i_t) & "-" & sixs
                        rebarTypes18.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes18.StandardHookBendDiameter = rebarType18.StandardBendDiameter

                        rebarTypes_18 = RebarBarType.Create(doc)
                        rebarTypes_18.BarDiameter = i_t / _foot_to_mm
                        rebarTypes_18.Name = Str(i_t) & "-" & sixs_
                        rebarTypes_18.StandardBendDiameter = 2.5 * i_t / _foot_to_mm
                        rebarTypes_18.StandardHookBendDiameter = rebarType18.StandardBendDiameter

                    End If
                    ' From 20 upward the bend factor is 4 instead of 2.5. Example: i_t = 25 gives
                    ' StandardBendDiameter 100 / _foot_to_mm.
                    If i_t = 20 Then
                        rebarType20 = RebarBarType.Create(doc)
                        rebarType20.BarDiameter = i_t / _foot_to_mm
                        rebarType20.Name = Str(i_t) & "-" & six
                        rebarType20.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarType20.StandardHookBendDiameter = rebarType20.StandardBendDiameter

                        rebarType_20 = RebarBarType.Create(doc)
                        rebarType_20.BarDiameter = i_t / _foot_to_mm
                        rebarType_20.Name = Str(i_t) & "-" & six_
                        rebarType_20.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarType_20.StandardHookBendDiameter = rebarType20.StandardBendDiameter

                        rebarTypes20 = RebarBarType.Create(doc)
                        rebarTypes20.BarDiameter = i_t / _foot_to_mm
                        rebarTypes20.Name = Str(i_t) & "-" & sixs
                        rebarTypes20.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarTypes20.StandardHookBendDiameter = rebarType20.StandardBendDiameter

                        rebarTypes_20 = RebarBarType.Create(doc)
                        rebarTypes_20.BarDiameter = i_t / _foot_to_mm
                        rebarTypes_20.Name = Str(i_t) & "-" & sixs_
                        rebarTypes_20.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarTypes_20.StandardHookBendDiameter = rebarType20.StandardBendDiameter

                    End If
                    If i_t = 22 Then
                        rebarType22 = RebarBarType.Create(doc)
                        rebarType22.BarDiameter = i_t / _foot_to_mm
                        rebarType22.Name = Str(i_t) & "-" & six
                        rebarType22.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarType22.StandardHookBendDiameter = rebarType22.StandardBendDiameter

                        rebarType_22 = RebarBarType.Create(doc)
                        rebarType_22.BarDiameter = i_t / _foot_to_mm
                        rebarType_22.Name = Str(i_t) & "-" & six_
                        rebarType_22.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarType_22.StandardHookBendDiameter = rebarType22.StandardBendDiameter

                        rebarTypes22 = RebarBarType.Create(doc)
                        rebarTypes22.BarDiameter = i_t / _foot_to_mm
                        rebarTypes22.Name = Str(i_t) & "-" & sixs
                        rebarTypes22.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarTypes22.StandardHookBendDiameter = rebarType22.StandardBendDiameter

                        rebarTypes_22 = RebarBarType.Create(doc)
                        rebarTypes_22.BarDiameter = i_t / _foot_to_mm
                        rebarTypes_22.Name = Str(i_t) & "-" & sixs_
                        rebarTypes_22.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarTypes_22.StandardHookBendDiameter = rebarType22.StandardBendDiameter

                    End If
                    If i_t = 25 Then
                        rebarType25 = RebarBarType.Create(doc)
                        rebarType25.BarDiameter = i_t / _foot_to_mm
                        rebarType25.Name = Str(i_t) & "-" & six
                        rebarType25.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarType25.StandardHookBendDiameter = rebarType25.StandardBendDiameter

                        rebarType_25 = RebarBarType.Create(doc)
                        rebarType_25.BarDiameter = i_t / _foot_to_mm
                        rebarType_25.Name = Str(i_t) & "-" & six_
                        rebarType_25.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarType_25.StandardHookBendDiameter = rebarType25.StandardBendDiameter

                        rebarTypes25 = RebarBarType.Create(doc)
                        rebarTypes25.BarDiameter = i_t / _foot_to_mm
                        rebarTypes25.Name = Str(i_t) & "-" & sixs
                        rebarTypes25.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarTypes25.StandardHookBendDiameter = rebarType25.StandardBendDiameter

                        rebarTypes_25 = RebarBarType.Create(doc)
                        rebarTypes_25.BarDiameter = i_t / _foot_to_mm
                        rebarTypes_25.Name = Str(i_t) & "-" & sixs_
                        rebarTypes_25.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarTypes_25.StandardHookBendDiameter = rebarType25.StandardBendDiameter

                    End If
                    If i_t = 28 Then
                        rebarType28 = RebarBarType.Create(doc)
                        rebarType28.BarDiameter = i_t / _foot_to_mm
                        rebarType28.Name = Str(i_t) & "-" & six
                        rebarType28.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarType28.StandardHookBendDiameter = rebarType28.StandardBendDiameter

                        rebarType_28 = RebarBarType.Create(doc)
                        rebarType_28.BarDiameter = i_t / _foot_to_mm
                        rebarType_28.Name = Str(i_t) & "-" & six_
                        rebarType_28.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarType_28.StandardHookBendDiameter = rebarType28.StandardBendDiameter

                        rebarTypes28 = RebarBarType.Create(doc)
                        rebarTypes28.BarDiameter = i_t / _foot_to_mm
                        rebarTypes28.Name = Str(i_t) & "-" & sixs
                        rebarTypes28.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarTypes28.StandardHookBendDiameter = rebarType28.StandardBendDiameter

                        rebarTypes_28 = RebarBarType.Create(doc)
                        rebarTypes_28.BarDiameter = i_t / _foot_to_mm
                        rebarTypes_28.Name = Str(i_t) & "-" & sixs_
                        rebarTypes_28.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarTypes_28.StandardHookBendDiameter = rebarType28.StandardBendDiameter

                    End If
                    If i_t = 32 Then
                        rebarType32 = RebarBarType.Create(doc)
                        rebarType32.BarDiameter = i_t / _foot_to_mm
                        rebarType32.Name = Str(i_t) & "-" & six
                        rebarType32.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarType32.StandardHookBendDiameter = rebarType32.StandardBendDiameter

                        rebarType_32 = RebarBarType.Create(doc)
                        rebarType_32.BarDiameter = i_t / _foot_to_mm
                        rebarType_32.Name = Str(i_t) & "-" & six_
                        rebarType_32.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarType_32.StandardHookBendDiameter = rebarType32.StandardBendDiameter

                        rebarTypes32 = RebarBarType.Create(doc)
                        rebarTypes32.BarDiameter = i_t / _foot_to_mm
                        rebarTypes32.Name = Str(i_t) & "-" & sixs
                        rebarTypes32.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarTypes32.StandardHookBendDiameter = rebarType32.StandardBendDiameter

                        rebarTypes_32 = RebarBarType.Create(doc)
                        rebarTypes_32.BarDiameter = i_t / _foot_to_mm
                        rebarTypes_32.Name = Str(i_t) & "-" & sixs_
                        rebarTypes_32.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarTypes_32.StandardHookBendDiameter = rebarType32.StandardBendDiameter
                    End If
                    If i_t = 36 Then
                        rebarType36 = RebarBarType.Create(doc)
                        rebarType36.BarDiameter = i_t / _foot_to_mm
                        rebarType36.Name = Str(i_t) & "-" & six
                        rebarType36.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarType36.StandardHookBendDiameter = rebarType36.StandardBendDiameter

                        rebarType_36 = RebarBarType.Create(doc)
                        rebarType_36.BarDiameter = i_t / _foot_to_mm
                        rebarType_36.Name = Str(i_t) & "-" & six_
                        rebarType_36.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarType_36.StandardHookBendDiameter = rebarType36.StandardBendDiameter

                        rebarTypes36 = RebarBarType.Create(doc)
                        rebarTypes36.BarDiameter = i_t / _foot_to_mm
                        rebarTypes36.Name = Str(i_t) & "-" & sixs
                        rebarTypes36.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarTypes36.StandardHookBendDiameter = rebarType36.StandardBendDiameter

                        rebarTypes_36 = RebarBarType.Create(doc)
                        rebarTypes_36.BarDiameter = i_t / _foot_to_mm
                        rebarTypes_36.Name = Str(i_t) & "-" & sixs_
                        rebarTypes_36.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarTypes_36.StandardHookBendDiameter = rebarType36.StandardBendDiameter
                    End If
                    If i_t = 40 Then
                        rebarType40 = RebarBarType.Create(doc)
                        rebarType40.BarDiameter = i_t / _foot_to_mm
                        rebarType40.Name = Str(i_t) & "-" & six
                        rebarType40.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarType40.StandardHookBendDiameter = rebarType40.StandardBendDiameter

                        rebarType_40 = RebarBarType.Create(doc)
                        rebarType_40.BarDiameter = i_t / _foot_to_mm
                        rebarType_40.Name = Str(i_t) & "-" & six_
                        rebarType_40.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarType_40.StandardHookBendDiameter = rebarType40.StandardBendDiameter

                        rebarTypes40 = RebarBarType.Create(doc)
                        rebarTypes40.BarDiameter = i_t / _foot_to_mm
                        rebarTypes40.Name = Str(i_t) & "-" & sixs
                        rebarTypes40.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarTypes40.StandardHookBendDiameter = rebarType40.StandardBendDiameter

                        rebarTypes_40 = RebarBarType.Create(doc)
                        rebarTypes_40.BarDiameter = i_t / _foot_to_mm
                        rebarTypes_40.Name = Str(i_t) & "-" & sixs_
                        rebarTypes_40.StandardBendDiameter = 4 * i_t / _foot_to_mm
                        rebarTypes_40.StandardHookBendDiameter = rebarType40.StandardBendDiameter

                    End If

                    t5.Commit()
                End If
' Reached both after creating a diameter's types and when they already exist.
loop_t:
                iii = 87
            Next
            ' delev multiplies the elevation by _foot_to_mm, the inverse of the division used for
            ' diameters; level1 came either from the single level or from the combo selection.
            delev = level1.Elevation * _foot_to_mm

            ' число  кодов
            Input(1, ix)
            ' ix is the field after the four suffixes; it sets the progress maximum, with 2 used
            ' when it is 1 or less because Minimum is 1.
            If ix > 1 Then
                dllForm.ProgressBar1.Maximum = ix
            Else
                dllForm.ProgressBar1.Maximum = 2
            End If
            ' The offsets typed in the form are divided by _foot_to_mm, the same conversion as the
            ' bar diameters.
            dxgipro = Val(dllForm.TextBox1.Text) / _foot_to_mm
            dygipro = Val(dllForm.TextBox2.Text) / _foot_to_mm

            ' этап загрузки арматуры

            If dllForm.CheckBox2.Checked = True And dllForm.CheckBox1.Checked = True Then   ' контроль выбора спиральная арм  загрузка
                ' Spiral shapes are loaded only with both CheckBox1 and CheckBox2 checked; an
                ' existing RebarShape named "torevit_77" is reused and loading is skipped.
                Dim collector111 As FilteredElementCollector = New FilteredElementCollector(doc)
                Dim elements6 As List(Of Element) = New List(Of Element)
                level_count = collector111.OfClass(GetType(RebarShape)).Count

                elements6 = collector111.OfClass(GetType(RebarShape)).ToElements

                If level_count >= 1 Then

                    For i_count = 0 To level_count - 1
                        If elements6(i_count).Name = "torevit_77" Then
                            rShape1 = elements6(i_count)
                            GoTo loopf
                        End If
                    Next
                End If

                Dim t61 As Transaction = New Transaction(doc, "RvtCmd_LoadFamilySymbol")

                t61.Start()

                Dim fm1 As Family
                ' torevit_77.rfa is loaded from stempdir, and the id of its first dependent
                ' RebarShape goes into objId.
                doc.LoadFamily(stempdir & "torevit_77.rfa", fm1)
                If fm1 IsNot Nothing Then
                    Dim filter1 As Autodesk.Revit.DB.ElementClassFilter = New Autodesk.Revit.DB.ElementClassFilter(GetType(RebarShape))
                    objId = fm1.GetDependentElements(filter1).FirstOrDefault

                Else
                    ' A failed load unchecks CheckBox2, which the check below also reads.
                    MsgBox("Не загружено семейство спирали",,)
                    dllForm.CheckBox2.Checked = False
                End If
                doc.Regenerate()
                t61.Commit()
                ' rShape1 is cleared and set only when both the family and a dependent shape id
                ' are present; a missing shape also unchecks CheckBox2.
                rShape1 = Nothing
                If fm1 IsNot Nothing AndAlso objId IsNot Nothing Then rShape1 = doc.GetElement(objId)

                If rShape1 Is Nothing And dllForm.CheckBox2.Checked = True Then
                    MsgBox("Не загружено семейство спирали",,)
                    dllForm.CheckBox2.Checked = False
                End If

            End If

loopf:
            iii = 871

            ' MakeWork runs repeatedly with DoEvents between calls, so the form can set istatus to
            ' -1. The loop ends when skod is "end", on cancel, or after 100000 calls; srsm1 keeps
            ' srsm as it stood after the latest call.
            For i_count = 1 To 100000
                MakeWork()
                If skod = "end" Or istatus = -1 Then Exit For
                srsm1 = srsm
                System.Windows.Forms.Application.DoEvents()
            Next
            Catch ex As Exception
                ' Errors from reading, type creation or MakeWork end the work here, and cleanup
                ' still runs.
                TaskDialog.Show("Ошибка!", ex.Message)
            End Try
' Reached after a cancel, a missing level or a caught error, as well as after normal completion.
no_level:
        End If

        iii = 55
        ' The file number is closed before the temporary copy is deleted, since the file cannot be
        ' removed while it is still open; dllForm is closed next.
        FileClose(1)
        iii = 45
        dllForm.Close()
        'Удалить временный фаил
        Kill(sF)

        'Удаляем все лишние файлы из cPath
        Dim cPath1() As String = IO.Directory.GetFiles(IO.Path.GetDirectoryName(sFile), "*.rfa")  ' помещаем все фаилы *.rfa в массив
        ' Every *.rfa now in the chosen file's folder is compared by full path with the cPath
        ' snapshot, and one missing from the snapshot appeared during this run and is deleted.
        ' Example: a folder that held a.rfa before and holds a.rfa and b.rfa now loses b.rfa.
        For ia As Int16 = 0 To cPath1.Count - 1
            For i_count = 0 To cPath.Count - 1
                If cPath1(ia).ToString = cPath(i_count).ToString Then
                    GoTo loop_k
                End If
            Next
            Kill(cPath1(ia).ToString)

loop_k:
            iii = 33
        Next
        Return Result.Succeeded

    End Function
End Class
