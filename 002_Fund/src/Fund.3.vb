' Gathers machine details and draws dashed inner outlines on the form's drawing surface. Two WMI
' queries read the board serial number and the processor id, a shared check tests the current
' Windows user for the Administrator role, and a button handler reads one registry value through
' native registry calls and shows it on vzv. risprod draws up to three inset outlines, each a
' rectangle with 45-degree corner lines or a circle, through the shared Graff and LinePen at scale
' dmas. It sets _flipSign and the pen itself first, but Graff must already be ready when it is
' called.
Imports System.Security.Principal
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic.FileIO
Imports System.Management
Imports System.Math
Imports The3DRemakeAlpha
Partial Class Fund
    Inherits System.Windows.Forms.Form

#Region "Функции для идентификации процессора"
    ''' <summary>
    ''' Runs a WMI query over Win32_BaseBoard and returns the trimmed SerialNumber text, or an empty
    ''' string when the query yields no instance.
    ''' </summary>
    Function GetMotherBoardID() As String
        Dim strMotherBoardID As String = String.Empty
        Dim query As SelectQuery = New SelectQuery("Win32_BaseBoard")
        Dim search As ManagementObjectSearcher = New ManagementObjectSearcher(query)
        ' Each pass overwrites the result, so with several instances the last one enumerated wins.
        For Each info As Management.ManagementObject In search.Get()
            strMotherBoardID = info("SerialNumber").ToString()
        Next
        ' Trim strips leading and trailing spaces so that callers comparing identifiers are not
        ' thrown off by padding.
        strMotherBoardID = Trim(strMotherBoardID)
        Return strMotherBoardID
    End Function

    ''' <summary>
    ''' Same pattern as GetMotherBoardID, but over Win32_processor and its processorId property; on
    ''' a machine with several processors the last one enumerated supplies the value.
    ''' </summary>
    Function GetProcessorID() As String
        Dim strMotherBoardID As String = String.Empty
        Dim query As SelectQuery = New SelectQuery("Win32_processor")
        Dim search As ManagementObjectSearcher = New ManagementObjectSearcher(query)
        For Each info As Management.ManagementObject In search.Get()
            strMotherBoardID = info("processorId").ToString()
        Next
        strMotherBoardID = Trim(strMotherBoardID)
        Return strMotherBoardID
    End Function
#End Region
#Region "Прочие функции"
    ''' <summary>
    ''' Tests the current Windows identity for the built-in Administrator role; being Shared, it
    ''' needs no form instance.
    ''' </summary>
    Public Shared Function IsAdministrator() As Boolean
        Dim identity As WindowsIdentity = WindowsIdentity.GetCurrent()
        ' Returns False rather than building a principal from a null identity.
        If identity Is Nothing Then Return False
        Dim principal As WindowsPrincipal = New WindowsPrincipal(identity)
        Return principal.IsInRole(WindowsBuiltInRole.Administrator)
    End Function
#Region "Чтение из реестра "
    '  constants to specify the rootkey to be used
    ''' <summary>
    ''' Reads one registry value as a string. On any failure the result is Nothing. The first query
    ''' passes no buffer so that ValueLength returns the size; the second query fills a buffer of
    ''' that size. The size counts the trailing null, so the last character is dropped: a stored
    ''' "abc" reports 4 and returns "abc".
    ''' </summary>
    Private Function GetRegKeyValue(ByVal root As Integer, key_name As String, subkey_name As String) As String

        ' get the value of the subkey
        Dim keyHand As Integer
        Dim value As String
        Dim ValueLength As Integer
        Dim ret As Integer
        Dim valueType As Integer

        '  open the registry key, and retrieve a handle to it
        On Error GoTo errhandler1
        ' The access mask 1 asks only for query-value rights; a nonzero ret is a Win32 error code,
        ' and keyHand receives the open handle.
        ret = RegOpenKeyEx(root, key_name, 0&, 1&, keyHand)

        '  check for an error
        If Not ret = 0 Then
            ' Nothing was opened, so the function returns Nothing with no handle to close.
            MsgBox("Error opening key.")
            Exit Function
        End If

        '  query the registry for the value specified
        ret = RegQueryValueEx(keyHand, subkey_name, 0&, valueType, 0&, ValueLength)

        '  check for an error
        If Not ret = 0 Then
            ' Only reported: execution still goes on to the second query with whatever ValueLength
            ' holds.
            MsgBox("Error getting subkey length.")
        End If

        '  reserve space to hold the returned value
        value = Space(ValueLength)

        '  re-query for the returned value
        ret = RegQueryValueEx(keyHand, subkey_name, 0&, valueType, value, ValueLength)

        '  check for an error
        If Not ret = 0 Then
            ' The result stays Nothing here, but the handle is still closed below.
            MsgBox("Error getting subkey value.")
        Else
            '  return the value to the caller
            GetRegKeyValue = Strings.Left(value, ValueLength - 1)
        End If

        '  close the registry key
        ret = RegCloseKey(keyHand)

        '  check for an error
        If Not ret = 0 Then
            MsgBox("Error closing key.")
        End If

        ' Keeps the normal path from falling through into the error handler.
        Exit Function
' Any runtime error after On Error lands here, including one from Strings.Left when ValueLength is
' below 1; the function then returns Nothing.
errhandler1:
        ' Releases the handle only when RegOpenKeyEx had already filled keyHand, so an error after
        ' opening does not leave the key open.
        If keyHand <> 0 Then RegCloseKey(keyHand)
    End Function

    ''' <summary>
    ''' Turns the hive name chosen in vzv.cboHKey into the matching root constant and shows the
    ''' value at vzv.txtKey and vzv.txtSubkey in vzv.lblValue.
    ''' </summary>
    Private Sub cmdGetValue_Click()
        Dim key_name As String
        ' Any error ends the handler quietly at m1, leaving the label as it was.
        On Error GoTo m1
        key_name = vzv.cboHKey.Text
        ' A name matching no Case skips every call, so the label keeps its old text.
        Select Case key_name
            Case "HKEY_CLASSES_ROOT"
                vzv.lblValue.Text = GetRegKeyValue(HKEY_CLASSES_ROOT, vzv.txtKey.Text, vzv.txtSubkey.Text)

            Case "HKEY_CURRENT_CONFIG"
                vzv.lblValue.Text = GetRegKeyValue(HKEY_CURRENT_CONFIG, vzv.txtKey.Text, vzv.txtSubkey.Text)

            Case "HKEY_CURRENT_USER"
                vzv.lblValue.Text = GetRegKeyValue(HKEY_CURRENT_USER, vzv.txtKey.Text, vzv.txtSubkey.Text)

            Case "HKEY_LOCAL_MACHINE"
                vzv.lblValue.Text = GetRegKeyValue(HKEY_LOCAL_MACHINE, vzv.txtKey.Text, vzv.txtSubkey.Text)

            Case "HKEY_USERS"
                vzv.lblValue.Text = GetRegKeyValue(HKEY_USERS, vzv.txtKey.Text, vzv.txtSubkey.Text)

        End Select
m1:
    End Sub
#End Region
#End Region
#Region "Вывод графической информации"

    ''' <summary>
    ''' Draws the dashed outlines for up to three offset sets
    ''' (nsva1/nsva11/_rebarOffset1/_rebarOffset11, then the sets ending in 2 and 3). All three
    ''' blocks share the same geometry and differ only in the fields they read and the iris value
    ''' that forces them.
    ''' </summary>
    Private Sub risprod()
        ' Vertical positions use y = _baseY * _flipVertical - d * dmas * _flipSign. With _baseY =
        ' 400, d = 10, dmas = 2: for _flipVertical = 0 this gives 20 (measured down from the top),
        ' and for _flipVertical = 1 it gives 380 (measured up from _baseY).
        If _flipVertical = 0 Then
            _flipSign = -1
        Else '_flipVertical = 1
            _flipSign = 1
        End If

        '1 - прямоугольник, 2-Окружность ----------------------------
        If iris < 4 Then
            DrawPanel.ForeColor = Color.Lime 'присвоения цвета контуру
            LinePen.Color = Color.Lime
        Else
            DrawPanel.ForeColor = Color.Black 'присвоения цвета контуру
            LinePen.Color = Color.Black
        End If

        ' Width and dash style are reset on every call, so settings left on the shared pen by
        ' other drawing code do not carry over.
        LinePen.Width = 1 'задания толщины линий = 1
        LinePen.DashStyle = DashStyle.Dash 'тип линий = пунктир

        ' And binds tighter than Or, so this reads (Option1(0) checked and iris = 1) or iris = 5,
        ' and in either case at least one of the four offsets must be nonzero; with all four at
        ' zero nothing is drawn.
        If ((Option1(0).Checked And iris = 1 Or iris = 5) And
            (nsva1 <> 0 Or nsva11 <> 0 Or _rebarOffset1 <> 0 Or _rebarOffset11 <> 0)) Then
            ' A zero in column 89 of f for SavedRow picks the rectangle with corner lines; any
            ' other value picks the circle.
            If f(SavedRow, 89) = 0 Then
                If _flipVertical = 0 Then '2 диапазо
                    ' The rectangle is inset by nsva1 on the left, nsva11 on the right,
                    ' _rebarOffset1 at the top and _rebarOffset11 at the bottom. With BaseWidth =
                    ' 100, FoundationWidth = 60, all four at 5 and dmas = 2: position (10, 10),
                    ' size 180 by 100.
                    Graff.DrawRectangle(LinePen, CInt(Abs(nsva1) * dmas), CInt(Abs(_rebarOffset1) * dmas),
                     CInt((BaseWidth - Abs(nsva11) - Abs(nsva1)) * dmas), CInt((FoundationWidth - Abs(_rebarOffset11) - Abs(_rebarOffset1)) * dmas))
                Else '3 диапазон
                    ' Mirrors the same rectangle about _baseY: the top edge is _baseY minus the
                    ' far inset depth. With _baseY = 400 and the numbers above: top at 400 - 110 =
                    ' 290, so it spans 290 to 390, 10 above _baseY.
                    Graff.DrawRectangle(LinePen, CInt(Abs(nsva1) * dmas), _baseY - CInt((FoundationWidth - Abs(_rebarOffset11)) * dmas),
                    CInt((BaseWidth - Abs(nsva11) - Abs(nsva1)) * dmas), CInt((FoundationWidth - Abs(_rebarOffset11) - Abs(_rebarOffset1)) * dmas))
                End If
                '"И"
                If Abs(nsva1) <= Abs(_rebarOffset1) Then
                    ' Top-left corner line from the inner corner to the outer left edge x = 0. It
                    ' rises by nsva1 over a run of nsva1, so it is at 45 degrees and meets x = 0
                    ' at depth _rebarOffset1 - nsva1.
                    Graff.DrawLine(LinePen, CInt(Abs(nsva1) * dmas), _baseY * _flipVertical - CInt(Abs(_rebarOffset1) * dmas * _flipSign), 0, _baseY * _flipVertical -
                    CInt((Abs(_rebarOffset1) - Abs(nsva1)) * dmas * _flipSign))
                End If
                If Abs(nsva1) > Abs(_rebarOffset1) Then 'добавление "ИЛИ"
                    ' When nsva1 is larger, the 45-degree line hits y = 0 first, at x = nsva1 -
                    ' _rebarOffset1. For example, nsva1 = 5 and _rebarOffset1 = 4 end it at x = 1.
                    ' The end y is the literal 0 and not scaled by _flipSign.
                    Graff.DrawLine(LinePen, CInt(Abs(nsva1) * dmas), _baseY * _flipVertical - CInt(Abs(_rebarOffset1) * dmas * _flipSign),
                     CInt((Abs(nsva1) - Abs(_rebarOffset1)) * dmas), 0)
                End If

                ' Top-right corner: the same test with nsva11, running from BaseWidth - |nsva11|
                ' out to the right edge x = BaseWidth.
                If Abs(nsva11) <= Abs(_rebarOffset1) Then
                    Graff.DrawLine(LinePen, CInt((BaseWidth - Abs(nsva11)) * dmas), _baseY * _flipVertical - CInt(Abs(_rebarOffset1) * dmas * _flipSign), CInt(BaseWidth * dmas),
                     _baseY * _flipVertical - CInt((Abs(_rebarOffset1) - Abs(nsva11)) * dmas * _flipSign))
                End If
                ' Right-side counterpart of the "ИЛИ" case: the line ends on y = 0 at x =
                ' BaseWidth - |nsva11| + |_rebarOffset1|.
                If Abs(nsva11) > Abs(_rebarOffset1) Then 'добавление "ИЛИ"
                    Graff.DrawLine(LinePen, CInt((BaseWidth - Abs(nsva11)) * dmas), _baseY * _flipVertical - CInt(Abs(_rebarOffset1) * dmas * _flipSign),
                     CInt((BaseWidth - Abs(nsva11) + Abs(_rebarOffset1)) * dmas), 0)
                End If

                ' Bottom-left corner: starts at the inner bottom edge FoundationWidth -
                ' |_rebarOffset11| and runs 45 degrees outward to x = 0.
                If Abs(nsva1) <= Abs(_rebarOffset11) Then
                    Graff.DrawLine(LinePen, CInt(Abs(nsva1) * dmas), _baseY * _flipVertical - CInt((FoundationWidth - Abs(_rebarOffset11)) * dmas * _flipSign), 0, _baseY * _flipVertical -
                     CInt((FoundationWidth - Abs(_rebarOffset11) + Abs(nsva1)) * dmas * _flipSign))
                End If
                If Abs(nsva1) > Abs(_rebarOffset11) Then 'добавление "ИЛИ"
                    ' When nsva1 exceeds the bottom inset, the line ends on the far edge
                    ' FoundationWidth instead, at x = nsva1 - _rebarOffset11.
                    Graff.DrawLine(LinePen, CInt(Abs(nsva1) * dmas), _baseY * _flipVertical - CInt((FoundationWidth - Abs(_rebarOffset11)) * dmas * _flipSign),
                     CInt((Abs(nsva1) - Abs(_rebarOffset11)) * dmas), _baseY * _flipVertical - CInt(FoundationWidth * dmas * _flipSign))
                End If

                ' Bottom-right corner, comparing nsva11 with the bottom inset _rebarOffset11.
                If Abs(nsva11) <= Abs(_rebarOffset11) Then
                    Graff.DrawLine(LinePen, CInt((BaseWidth - Abs(nsva11)) * dmas), _baseY * _flipVertical - CInt((FoundationWidth - Abs(_rebarOffset11)) * dmas * _flipSign),
                      CInt(BaseWidth * dmas), _baseY * _flipVertical - CInt((FoundationWidth - Abs(_rebarOffset11) + Abs(nsva11)) * dmas * _flipSign))
                End If
                ' Ends on the far edge FoundationWidth at x = BaseWidth - |nsva11| +
                ' |_rebarOffset11|.
                If Abs(nsva11) > Abs(_rebarOffset11) Then 'добавление "ИЛИ"
                    Graff.DrawLine(LinePen, CInt((BaseWidth - Abs(nsva11)) * dmas), _baseY * _flipVertical - CInt((FoundationWidth - Abs(_rebarOffset11)) * dmas * _flipSign),
                     CInt((BaseWidth - Abs(nsva11) + Abs(_rebarOffset11)) * dmas), _baseY * _flipVertical - CInt(FoundationWidth * dmas * _flipSign))
                End If
            Else ' окружность
                ' The circle is inset by |nsva1| on every side of a BaseWidth square, so its
                ' diameter is BaseWidth - 2*|nsva1|. With BaseWidth = 100, nsva1 = 10 and dmas = 2,
                ' it is drawn at (20, 20) with size 160.
                Graff.DrawEllipse(LinePen, Abs(CInt(nsva1 * dmas)), Abs(CInt(nsva1 * dmas)), CInt(2 * (BaseWidth / 2 - Abs(nsva1)) * dmas), CInt(2 * (BaseWidth / 2 - Abs(nsva1)) * dmas))
            End If
        End If


        ' Second outline: forced by iris = 6 or chosen through Option1(1) with iris = 1; same
        ' geometry as the first, using nsva2, nsva12, _rebarOffset2 and _rebarOffset12.
        If ((Option1(1).Checked And iris = 1 Or iris = 6) And
            (nsva2 <> 0 Or nsva12 <> 0 Or _rebarOffset2 <> 0 Or _rebarOffset12 <> 0)) Then
            ' Same column-89 shape choice as the first outline.
            If f(SavedRow, 89) = 0 Then
                If _flipVertical = 0 Then '2 диапазо
                    Graff.DrawRectangle(LinePen, CInt(Abs(nsva2) * dmas), CInt(Abs(_rebarOffset2) * dmas),
                     CInt((BaseWidth - Abs(nsva12) - Abs(nsva2)) * dmas), CInt((FoundationWidth - Abs(_rebarOffset12) - Abs(_rebarOffset2)) * dmas))
                Else '3 диапазон
                    ' Mirrored placement about _baseY, as for the first outline.
                    Graff.DrawRectangle(LinePen, CInt(Abs(nsva2) * dmas), _baseY - CInt((FoundationWidth - Abs(_rebarOffset12)) * dmas),
                    CInt((BaseWidth - Abs(nsva12) - Abs(nsva2)) * dmas), CInt((FoundationWidth - Abs(_rebarOffset12) - Abs(_rebarOffset2)) * dmas))
                End If
                '"И"
                If Abs(nsva2) <= Abs(_rebarOffset2) Then
                    Graff.DrawLine(LinePen, CInt(Abs(nsva2) * dmas), _baseY * _flipVertical - CInt(Abs(_rebarOffset2) * dmas * _flipSign), 0, _baseY * _flipVertical -
                    CInt((Abs(_rebarOffset2) - Abs(nsva2)) * dmas * _flipSign))
                End If
                If Abs(nsva2) > Abs(_rebarOffset2) Then 'добавление "ИЛИ"
                    Graff.DrawLine(LinePen, CInt(Abs(nsva2) * dmas), _baseY * _flipVertical - CInt(Abs(_rebarOffset2) * dmas * _flipSign),
                     CInt((Abs(nsva2) - Abs(_rebarOffset2)) * dmas), 0)
                End If

                If Abs(nsva12) <= Abs(_rebarOffset2) Then
                    Graff.DrawLine(LinePen, CInt((BaseWidth - Abs(nsva12)) * dmas), _baseY * _flipVertical - CInt(Abs(_rebarOffset2) * dmas * _flipSign), CInt(BaseWidth * dmas),
                     _baseY * _flipVertical - CInt((Abs(_rebarOffset2) - Abs(nsva12)) * dmas * _flipSign))
                End If
                If Abs(nsva12) > Abs(_rebarOffset2) Then 'добавление "ИЛИ"
                    Graff.DrawLine(LinePen, CInt((BaseWidth - Abs(nsva12)) * dmas), _baseY * _flipVertical - CInt(Abs(_rebarOffset2) * dmas * _flipSign),
                     CInt((BaseWidth - Abs(nsva12) + Abs(_rebarOffset2)) * dmas), 0)
                End If

                If Abs(nsva2) <= Abs(_rebarOffset12) Then
                    Graff.DrawLine(LinePen, CInt(Abs(nsva2) * dmas), _baseY * _flipVertical - CInt((FoundationWidth - Abs(_rebarOffset12)) * dmas * _flipSign), 0, _baseY * _flipVertical -
                     CInt((FoundationWidth - Abs(_rebarOffset12) + Abs(nsva2)) * dmas * _flipSign))
                End If
                If Abs(nsva2) > Abs(_rebarOffset12) Then 'добавление "ИЛИ"
                    Graff.DrawLine(LinePen, CInt(Abs(nsva2) * dmas), _baseY * _flipVertical - CInt((FoundationWidth - Abs(_rebarOffset12)) * dmas * _flipSign),
                     CInt((Abs(nsva2) - Abs(_rebarOffset12)) * dmas), _baseY * _flipVertical - CInt(FoundationWidth * dmas * _flipSign))
                End If

                If Abs(nsva12) <= Abs(_rebarOffset12) Then
                    Graff.DrawLine(LinePen, CInt((BaseWidth - Abs(nsva12)) * dmas), _baseY * _flipVertical - CInt((FoundationWidth - Abs(_rebarOffset12)) * dmas * _flipSign),
                      CInt(BaseWidth * dmas), _baseY * _flipVertical - CInt((FoundationWidth - Abs(_rebarOffset12) + Abs(nsva12)) * dmas * _flipSign))
                End If
                If Abs(nsva12) > Abs(_rebarOffset12) Then 'добавление "ИЛИ"
                    Graff.DrawLine(LinePen, CInt((BaseWidth - Abs(nsva12)) * dmas), _baseY * _flipVertical - CInt((FoundationWidth - Abs(_rebarOffset12)) * dmas * _flipSign),
                     CInt((BaseWidth - Abs(nsva12) + Abs(_rebarOffset12)) * dmas), _baseY * _flipVertical - CInt(FoundationWidth * dmas * _flipSign))
                End If
            Else
                ' окружность
                Graff.DrawEllipse(LinePen, Abs(CInt(nsva2 * dmas)), Abs(CInt(nsva2 * dmas)), CInt(2 * (BaseWidth / 2 - Abs(nsva2)) * dmas), CInt(2 * (BaseWidth / 2 - Abs(nsva2)) * dmas))
            End If
        End If

        ' Third outline: forced by iris = 7 or chosen through Option1(2) with iris = 1; same
        ' geometry again, with nsva3, nsva13, _rebarOffset3 and _rebarOffset13.
        If ((Option1(2).Checked And iris = 1 Or iris = 7) And
          (nsva3 <> 0 Or nsva13 <> 0 Or _rebarOffset3 <> 0 Or _rebarOffset13 <> 0)) Then
            ' Same column-89 shape choice, read again for this outline.
            If f(SavedRow, 89) = 0 Then
                If _flipVertical = 0 Then '2 диапазо
                    Graff.DrawRectangle(LinePen, CInt(Abs(nsva3) * dmas), CInt(Abs(_rebarOffset3) * dmas),
                     CInt((BaseWidth - Abs(nsva13) - Abs(nsva3)) * dmas), CInt((FoundationWidth - Abs(_rebarOffset13) - Abs(_rebarOffset3)) * dmas))
                Else '3 диапазон
                    Graff.DrawRectangle(LinePen, CInt(Abs(nsva3) * dmas), _baseY - CInt((FoundationWidth - Abs(_rebarOffset13)) * dmas),
                    CInt((BaseWidth - Abs(nsva13) - Abs(nsva3)) * dmas), CInt((FoundationWidth - Abs(_rebarOffset13) - Abs(_rebarOffset3)) * dmas))
                End If
                '"И"
                If Abs(nsva3) <= Abs(_rebarOffset3) Then
                    Graff.DrawLine(LinePen, CInt(Abs(nsva3) * dmas), _baseY * _flipVertical - CInt(Abs(_rebarOffset3) * dmas * _flipSign), 0, _baseY * _flipVertical -
                    CInt((Abs(_rebarOffset3) - Abs(nsva3)) * dmas * _flipSign))
                End If
                If Abs(nsva3) > Abs(_rebarOffset3) Then 'добавление "ИЛИ"
                    Graff.DrawLine(LinePen, CInt(Abs(nsva3) * dmas), _baseY * _flipVertical - CInt(Abs(_rebarOffset3) * dmas * _flipSign),
                     CInt((Abs(nsva3) - Abs(_rebarOffset3)) * dmas), 0)
                End If

                If Abs(nsva13) <= Abs(_rebarOffset3) Then
                    Graff.DrawLine(LinePen, CInt((BaseWidth - Abs(nsva13)) * dmas), _baseY * _flipVertical - CInt(Abs(_rebarOffset3) * dmas * _flipSign), CInt(BaseWidth * dmas),
                     _baseY * _flipVertical - CInt((Abs(_rebarOffset3) - Abs(nsva13)) * dmas * _flipSign))
                End If
                If Abs(nsva13) > Abs(_rebarOffset3) Then 'добавление "ИЛИ"
                    Graff.DrawLine(LinePen, CInt((BaseWidth - Abs(nsva13)) * dmas), _baseY * _flipVertical - CInt(Abs(_rebarOffset3) * dmas * _flipSign),
                     CInt((BaseWidth - Abs(nsva13) + Abs(_rebarOffset3)) * dmas), 0)
                End If

                If Abs(nsva3) <= Abs(_rebarOffset13) Then
                    Graff.DrawLine(LinePen, CInt(Abs(nsva3) * dmas), _baseY * _flipVertical - CInt((FoundationWidth - Abs(_rebarOffset13)) * dmas * _flipSign), 0, _baseY * _flipVertical -
                     CInt((FoundationWidth - Abs(_rebarOffset13) + Abs(nsva3)) * dmas * _flipSign))
                End If
                If Abs(nsva3) > Abs(_rebarOffset13) Then 'добавление "ИЛИ"
                    Graff.DrawLine(LinePen, CInt(Abs(nsva3) * dmas), _baseY * _flipVertical - CInt((FoundationWidth - Abs(_rebarOffset13)) * dmas * _flipSign),
                     CInt((Abs(nsva3) - Abs(_rebarOffset13)) * dmas), _baseY * _flipVertical - CInt(FoundationWidth * dmas * _flipSign))
                End If

                If Abs(nsva13) <= Abs(_rebarOffset13) Then
                    Graff.DrawLine(LinePen, CInt((BaseWidth - Abs(nsva13)) * dmas), _baseY * _flipVertical - CInt((FoundationWidth - Abs(_rebarOffset13)) * dmas * _flipSign),
                      CInt(BaseWidth * dmas), _baseY * _flipVertical - CInt((FoundationWidth - Abs(_rebarOffset13) + Abs(nsva13)) * dmas * _flipSign))
                End If
                If Abs(nsva13) > Abs(_rebarOffset13) Then 'добавление "ИЛИ"
                    Graff.DrawLine(LinePen, CInt((BaseWidth - Abs(nsva13)) * dmas), _baseY * _flipVertical - CInt((FoundationWidth - Abs(_rebarOffset13)) * dmas * _flipSign),
                     CInt((BaseWidth - Abs(nsva13) + Abs(_rebarOffset13)) * dmas), _baseY * _flipVertical - CInt(FoundationWidth * dmas * _flipSign))
                End If
            Else
                ' окружность
                Graff.DrawEllipse(LinePen, Abs(CInt(nsva3 * dmas)), Abs(CInt(nsva3 * dmas)), CInt(2 * (BaseWidth / 2 - Abs(nsva3)) * dmas), CInt(2 * (BaseWidth / 2 - Abs(nsva3)) * dmas))
            End If
        End If
    End Sub

#End Region
End Class
