' Replaces the ActiveX control MSFlexGrid and its interop wrapper (AxMSFlexGridLib.AxMSFlexGrid):
' a plain Windows Forms grid that keeps a matrix of cell texts and back colours, reached through
' the current cell (Row, Col, Text, CellBackColor), and shows, selects and scrolls it.
' The layout the designers kept in OcxState (row and column counts) is not here, so addressing a
' row or column past the end enlarges the grid; there is no fixed column unless FixedCols is set.
Imports System.ComponentModel

Namespace AxMSFlexGridLib

    Public Delegate Sub DMSFlexGridEvents_KeyPressEventHandler(ByVal sender As Object, ByVal e As DMSFlexGridEvents_KeyPressEvent)

    ''' <summary>Arguments of KeyPressEvent: the character code of the key.</summary>
    Public Class DMSFlexGridEvents_KeyPressEvent
        Public keyAscii As Short

        Public Sub New(ByVal keyAscii As Short)
            Me.keyAscii = keyAscii
        End Sub
    End Class

    Public Class AxMSFlexGrid
        Inherits Control
        Implements ISupportInitialize

        Private Const DefaultColWidth As Integer = 64
        Private Const MaxColWidth As Integer = 300

        Private ReadOnly _text As New List(Of String())
        Private ReadOnly _back As New List(Of Color())
        Private _cols As Integer
        Private _row, _col As Integer
        Private _topRow As Integer = 1
        Private _fixedRows As Integer = 1
        ''' <summary>
        ''' The ActiveX MSFlexGrid starts with one fixed column (FixedCols = 1); this stub starts
        ''' with none, so column 0 is an ordinary cell that a click or arrow key can select.
        ''' </summary>
        Private _fixedCols As Integer = 0
        Private _formatString As String = ""
        Private _align() As HorizontalAlignment = New HorizontalAlignment() {}
        Private _widths() As Integer
        Private _backColorBkg As Color = SystemColors.AppWorkspace
        Private _backColorFixed As Color = SystemColors.Control
        Private _backColorSel As Color = SystemColors.Highlight
        Private ReadOnly _vs As New VScrollBar()

        Public Event ClickEvent As EventHandler
        Public Event DblClick As EventHandler
        Public Event KeyPressEvent As DMSFlexGridEvents_KeyPressEventHandler

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable Or ControlStyles.StandardClick Or ControlStyles.StandardDoubleClick, True)
            MyBase.BackColor = SystemColors.Window
            _cols = 2
            Rows = 2
            _row = 1
            _vs.Dock = DockStyle.Right
            _vs.Visible = False
            AddHandler _vs.ValueChanged, Sub() If _topRow <> _fixedRows + _vs.Value Then _topRow = _fixedRows + _vs.Value : Invalidate()
            Controls.Add(_vs)
        End Sub

        ''' <summary>Design-time state of the ActiveX control; accepted and not read.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property Rows As Integer
            Get
                Return _text.Count
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Err.Raise(30009, , "Invalid Row value")
                While _text.Count < value
                    _text.Add(New String(_cols - 1) {})
                    _back.Add(New Color(_cols - 1) {})
                End While
                If _text.Count > value Then
                    _text.RemoveRange(value, _text.Count - value)
                    _back.RemoveRange(value, _back.Count - value)
                End If
                If _row > value - 1 Then _row = Math.Max(0, value - 1)
                If _topRow > value - 1 Then _topRow = Math.Max(_fixedRows, value - 1)
                Changed()
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return _cols
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Err.Raise(30010, , "Invalid Col value")
                _cols = value
                For i As Integer = 0 To _text.Count - 1
                    Dim t As String() = _text(i), b As Color() = _back(i)
                    ReDim Preserve t(value - 1)
                    ReDim Preserve b(value - 1)
                    _text(i) = t
                    _back(i) = b
                Next
                If _col > value - 1 Then _col = Math.Max(0, value - 1)
                Changed()
            End Set
        End Property

        Public Property FixedRows As Integer
            Get
                Return _fixedRows
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Err.Raise(30009, , "Invalid Row value")
                If value > Rows Then Rows = value
                _fixedRows = value
                _topRow = value
                Changed()
            End Set
        End Property

        Public Property FixedCols As Integer
            Get
                Return _fixedCols
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Err.Raise(30010, , "Invalid Col value")
                If value > _cols Then Cols = value
                _fixedCols = value
                Changed()
            End Set
        End Property

        ''' <summary>The current row; a row past the end enlarges the grid.</summary>
        Public Property Row As Integer
            Get
                Return _row
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Err.Raise(30009, , "Invalid Row value")
                ' A value at or past Rows adds rows here so the assignment succeeds; the ActiveX
                ' grid raises error 30009, Invalid Row value, instead of growing.
                If value >= Rows Then Rows = value + 1
                _row = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The current column; a column past the end enlarges the grid.</summary>
        Public Property Col As Integer
            Get
                Return _col
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Err.Raise(30010, , "Invalid Col value")
                ' A value at or past Cols widens every row here; the ActiveX grid raises error
                ' 30010, Invalid Col value, instead of growing.
                If value >= _cols Then Cols = value + 1
                _col = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Text of the current cell.</summary>
        Public Overrides Property Text As String
            Get
                If _text Is Nothing OrElse _row >= _text.Count OrElse _col >= _cols Then Return ""
                Return If(_text(_row)(_col), "")
            End Get
            Set(ByVal value As String)
                If _text Is Nothing Then Return
                If _row >= _text.Count OrElse _col >= _cols Then Err.Raise(30009, , "Invalid Row value")
                _text(_row)(_col) = value
                Changed()
            End Set
        End Property

        ''' <summary>Back colour of the current cell; black (0) means the default colour.</summary>
        Public Property CellBackColor As Color
            Get
                If _row >= _back.Count OrElse _col >= _cols Then Return Color.Empty
                Return _back(_row)(_col)
            End Get
            Set(ByVal value As Color)
                If _row >= _back.Count OrElse _col >= _cols Then Err.Raise(30009, , "Invalid Row value")
                _back(_row)(_col) = If(ColorTranslator.ToOle(value) = 0, Color.Empty, value)
                Invalidate()
            End Set
        End Property

        ''' <summary>The first non-fixed row shown.</summary>
        Public Property TopRow As Integer
            Get
                Return Math.Min(_topRow, MaxTopRow())
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Err.Raise(30009, , "Invalid Row value")
                _topRow = Math.Max(_fixedRows, Math.Min(value, MaxTopRow()))
                Invalidate()
            End Set
        End Property

        ''' <summary>Whether row index is shown: a fixed row, or one of the rows from TopRow that fit.</summary>
        Public ReadOnly Property RowIsVisible(ByVal index As Integer) As Boolean
            Get
                Return index < _fixedRows OrElse (index >= TopRow AndAlso index < TopRow + VisibleRows())
            End Get
        End Property

        ''' <summary>Column headers separated by "|", then ";" and row headers; "&lt;", "^", "&gt;" align a column.</summary>
        Public Property FormatString As String
            Get
                Return _formatString
            End Get
            Set(ByVal value As String)
                _formatString = value
                Dim parts As String() = value.Split(";"c)
                If parts(0) <> "" Then
                    Dim heads As String() = parts(0).Split("|"c)
                    Cols = heads.Length
                    If Rows = 0 Then Rows = 1
                    ReDim _align(heads.Length - 1)
                    For c As Integer = 0 To heads.Length - 1
                        _align(c) = TakeAlignment(heads(c))
                        _text(0)(c) = heads(c)
                    Next
                End If
                If parts.Length > 1 Then
                    Dim heads As String() = parts(1).Split("|"c)
                    If Rows < heads.Length Then Rows = heads.Length
                    If _cols = 0 Then Cols = 1
                    For r As Integer = 0 To heads.Length - 1
                        TakeAlignment(heads(r))
                        If r > 0 OrElse parts(0) = "" Then _text(r)(0) = heads(r)
                    Next
                End If
                Changed()
            End Set
        End Property

        Public Property BackColorBkg As Color
            Get
                Return _backColorBkg
            End Get
            Set(ByVal value As Color)
                _backColorBkg = value
                Invalidate()
            End Set
        End Property

        Public Property BackColorFixed As Color
            Get
                Return _backColorFixed
            End Get
            Set(ByVal value As Color)
                _backColorFixed = value
                Invalidate()
            End Set
        End Property

        Public Property BackColorSel As Color
            Get
                Return _backColorSel
            End Get
            Set(ByVal value As Color)
                _backColorSel = value
                Invalidate()
            End Set
        End Property

        ''' <summary>An image of the whole grid, every row and column, as it is drawn.</summary>
        Public ReadOnly Property Picture As Image
            Get
                Dim w As Integer = 1, h As Integer = Math.Max(1, Rows * RowHeight())
                For Each cw As Integer In ColWidths()
                    w += cw
                Next
                Dim bmp As New Bitmap(w, h)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(_backColorBkg)
                    DrawCells(g, _fixedRows, w, h)
                End Using
                Return bmp
            End Get
        End Property

        Private Shared Function TakeAlignment(ByRef head As String) As HorizontalAlignment
            If head.Length > 0 Then
                Select Case head(0)
                    Case "<"c : head = head.Substring(1) : Return HorizontalAlignment.Left
                    Case "^"c : head = head.Substring(1) : Return HorizontalAlignment.Center
                    Case ">"c : head = head.Substring(1) : Return HorizontalAlignment.Right
                End Select
            End If
            Return CType(-1, HorizontalAlignment)
        End Function

        Private Sub Changed()
            _widths = Nothing
            Invalidate()
        End Sub

        Private Function RowHeight() As Integer
            Return Font.Height + 3
        End Function

        ''' <summary>Each column as wide as its widest text, within the default and the widest width.</summary>
        Private Function ColWidths() As Integer()
            If _widths Is Nothing OrElse _widths.Length <> _cols Then
                Dim ws(_cols - 1) As Integer
                For c As Integer = 0 To _cols - 1
                    ws(c) = DefaultColWidth
                Next
                For Each t As String() In _text
                    For c As Integer = 0 To _cols - 1
                        If Not String.IsNullOrEmpty(t(c)) Then ws(c) = Math.Max(ws(c), Math.Min(MaxColWidth, TextRenderer.MeasureText(t(c), Font).Width + 4))
                    Next
                Next
                _widths = ws
            End If
            Return _widths
        End Function

        Private Function VisibleRows() As Integer
            Return Math.Max(1, ClientSize.Height \ RowHeight() - _fixedRows)
        End Function

        Private Function MaxTopRow() As Integer
            Return Math.Max(_fixedRows, Rows - VisibleRows())
        End Function

        Private Sub UpdateScrollBar()
            Dim scrollable As Integer = Rows - _fixedRows
            Dim show As Boolean = scrollable > VisibleRows()
            If show Then
                _vs.Maximum = scrollable - 1
                _vs.LargeChange = VisibleRows()
                _vs.Value = Math.Max(0, Math.Min(TopRow - _fixedRows, scrollable - VisibleRows()))
            End If
            If _vs.Visible <> show Then _vs.Visible = show
        End Sub

        ''' <summary>Rows shown: the fixed rows, then the rows from top on.</summary>
        Private Iterator Function ShownRows(ByVal top As Integer) As IEnumerable(Of Integer)
            For r As Integer = 0 To Math.Min(_fixedRows, Rows) - 1
                Yield r
            Next
            For r As Integer = Math.Max(top, _fixedRows) To Rows - 1
                Yield r
            Next
        End Function

        Private Sub DrawCells(ByVal g As Graphics, ByVal top As Integer, ByVal width As Integer, ByVal height As Integer)
            Dim ws As Integer() = ColWidths()
            Dim rh As Integer = RowHeight()
            Dim y As Integer = 0
            Using gridPen As New Pen(Color.FromArgb(192, 192, 192)), fixedPen As New Pen(SystemColors.ControlDark)
                For Each r As Integer In ShownRows(top)
                    If y > height Then Exit For
                    Dim x As Integer = 0
                    For c As Integer = 0 To _cols - 1
                        If x > width Then Exit For
                        Dim cell As New Rectangle(x, y, ws(c), rh)
                        Dim isFixed As Boolean = r < _fixedRows OrElse c < _fixedCols
                        Dim isSel As Boolean = Not isFixed AndAlso r = _row AndAlso c = _col
                        Dim back As Color = _back(r)(c)
                        If back.IsEmpty Then back = If(isFixed, _backColorFixed, BackColor)
                        If isSel Then back = _backColorSel
                        Using b As New SolidBrush(back)
                            g.FillRectangle(b, cell)
                        End Using
                        g.DrawRectangle(If(isFixed, fixedPen, gridPen), cell.X, cell.Y, cell.Width, cell.Height)
                        Dim t As String = _text(r)(c)
                        If Not String.IsNullOrEmpty(t) Then
                            Dim al As HorizontalAlignment = If(c < _align.Length, _align(c), CType(-1, HorizontalAlignment))
                            If al = -1 Then al = If(Not isFixed AndAlso IsNumeric(t), HorizontalAlignment.Right, HorizontalAlignment.Left)
                            Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis Or
                                If(al = HorizontalAlignment.Right, TextFormatFlags.Right, If(al = HorizontalAlignment.Center, TextFormatFlags.HorizontalCenter, TextFormatFlags.Left))
                            cell.Inflate(-2, 0)
                            TextRenderer.DrawText(g, t, Font, cell, If(isSel, SystemColors.HighlightText, If(isFixed, SystemColors.ControlText, ForeColor)), flags)
                        End If
                        x += ws(c)
                    Next
                    y += rh
                Next
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            UpdateScrollBar()
            e.Graphics.Clear(_backColorBkg)
            DrawCells(e.Graphics, TopRow, ClientSize.Width, ClientSize.Height)
        End Sub

        ''' <summary>Cell under a point of the client area, or False outside the cells.</summary>
        Private Function HitTest(ByVal p As Point, ByRef r As Integer, ByRef c As Integer) As Boolean
            Dim ws As Integer() = ColWidths()
            Dim rh As Integer = RowHeight()
            Dim y As Integer = 0
            r = -1
            For Each rr As Integer In ShownRows(TopRow)
                If p.Y >= y AndAlso p.Y < y + rh Then r = rr : Exit For
                y += rh
            Next
            Dim x As Integer = 0
            c = -1
            For cc As Integer = 0 To _cols - 1
                If p.X >= x AndAlso p.X < x + ws(cc) Then c = cc : Exit For
                x += ws(cc)
            Next
            Return r >= 0 AndAlso c >= 0
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Focus()
            Dim r, c As Integer
            If e.Button = MouseButtons.Left AndAlso HitTest(e.Location, r, c) AndAlso r >= _fixedRows AndAlso c >= _fixedCols Then
                _row = r
                _col = c
                Invalidate()
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            RaiseEvent ClickEvent(Me, e)
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick(Me, e)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            RaiseEvent KeyPressEvent(Me, New DMSFlexGridEvents_KeyPressEvent(CShort(AscW(e.KeyChar))))
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>Arrow and page keys move the current cell and keep it in view.</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim r As Integer = _row, c As Integer = _col
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Keys.PageUp : r -= VisibleRows()
                Case Keys.PageDown : r += VisibleRows()
                Case Keys.Home : r = _fixedRows
                Case Keys.End : r = Rows - 1
                Case Else : Return
            End Select
            If Rows <= _fixedRows OrElse _cols <= _fixedCols Then Return
            _row = Math.Max(_fixedRows, Math.Min(Rows - 1, r))
            _col = Math.Max(_fixedCols, Math.Min(_cols - 1, c))
            If _row < TopRow Then _topRow = _row
            If _row >= TopRow + VisibleRows() Then _topRow = _row - VisibleRows() + 1
            e.Handled = True
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            _topRow = Math.Max(_fixedRows, Math.Min(MaxTopRow(), TopRow - e.Delta \ 40))
            Invalidate()
        End Sub
    End Class

End Namespace
