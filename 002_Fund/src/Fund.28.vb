' Draws parts of a foundation on the shared Graff surface, both the stepped layers and the
' pedestal in plan and in elevation, using one row of the shared array f, the form offsets, and
' the pixel scale dmas. It also toggles the pedestal shape flag, fills sentinel values in two
' columns, and reports a failed file write. podpod and podpod1 form a save/shift/restore pair on
' columns 19–22 and 57 of the pedestal row. Each drawing routine first restores the original
' geometry with podpod1, draws with it, and then re-saves and re-shifts it through podpod. With
' Option Strict Off, Double results assigned to Integer or Short variables are rounded implicitly.
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Fund
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one negative value into both columns 13 and 14 of row _otvRow, chosen by _otvCode.
    ''' Codes 1, 3, 4 and 5 give -(30+code)*1000, for example 4 gives -34000. Codes 11–14 and 16–40
    ''' give -(code+25)*1000, for example 16 gives -41000 and 40 gives -65000. Codes with no
    ''' matching line leave the row unchanged.
    ''' </summary>
    Private Sub ApplyOtvLimits()
        If _otvCode = 1 Then f(_otvRow, 13) = -31000 : f(_otvRow, 14) = -31000
        If _otvCode = 3 Or _otvCode = 29 Then f(_otvRow, 13) = -33000 : f(_otvRow, 14) = -33000
        If _otvCode = 4 Then f(_otvRow, 13) = -34000 : f(_otvRow, 14) = -34000
        If _otvCode = 5 Then f(_otvRow, 13) = -35000 : f(_otvRow, 14) = -35000
        If _otvCode = 11 Then f(_otvRow, 13) = -36000 : f(_otvRow, 14) = -36000
        If _otvCode = 12 Then f(_otvRow, 13) = -37000 : f(_otvRow, 14) = -37000
        If _otvCode = 13 Then f(_otvRow, 13) = -38000 : f(_otvRow, 14) = -38000
        If _otvCode = 14 Then f(_otvRow, 13) = -39000 : f(_otvRow, 14) = -39000
        If _otvCode = 16 Then f(_otvRow, 13) = -41000 : f(_otvRow, 14) = -41000
        If _otvCode = 17 Then f(_otvRow, 13) = -42000 : f(_otvRow, 14) = -42000
        If _otvCode = 18 Then f(_otvRow, 13) = -43000 : f(_otvRow, 14) = -43000
        If _otvCode = 19 Then f(_otvRow, 13) = -44000 : f(_otvRow, 14) = -44000
        If _otvCode = 20 Then f(_otvRow, 13) = -45000 : f(_otvRow, 14) = -45000
        If _otvCode = 21 Then f(_otvRow, 13) = -46000 : f(_otvRow, 14) = -46000
        If _otvCode = 22 Then f(_otvRow, 13) = -47000 : f(_otvRow, 14) = -47000
        If _otvCode = 23 Then f(_otvRow, 13) = -48000 : f(_otvRow, 14) = -48000
        If _otvCode = 24 Then f(_otvRow, 13) = -49000 : f(_otvRow, 14) = -49000
        If _otvCode = 25 Then f(_otvRow, 13) = -50000 : f(_otvRow, 14) = -50000
        If _otvCode = 26 Then f(_otvRow, 13) = -51000 : f(_otvRow, 14) = -51000
        If _otvCode = 27 Then f(_otvRow, 13) = -52000 : f(_otvRow, 14) = -52000
        If _otvCode = 28 Then f(_otvRow, 13) = -53000 : f(_otvRow, 14) = -53000
        If _otvCode = 29 Then f(_otvRow, 13) = -54000 : f(_otvRow, 14) = -54000
        If _otvCode = 30 Then f(_otvRow, 13) = -55000 : f(_otvRow, 14) = -55000
        If _otvCode = 31 Then f(_otvRow, 13) = -56000 : f(_otvRow, 14) = -56000
        If _otvCode = 32 Then f(_otvRow, 13) = -57000 : f(_otvRow, 14) = -57000
        If _otvCode = 33 Then f(_otvRow, 13) = -58000 : f(_otvRow, 14) = -58000
        If _otvCode = 34 Then f(_otvRow, 13) = -59000 : f(_otvRow, 14) = -59000
        ' Code 35 writes only while column 13 is above -31000. A value already set to -31000 or
        ' lower is kept, and so is column 14.
        If _otvCode = 35 And f(_otvRow, 13) > -31000 Then f(_otvRow, 13) = -60000 : f(_otvRow, 14) = -60000
        If _otvCode = 36 Then f(_otvRow, 13) = -61000 : f(_otvRow, 14) = -61000
        If _otvCode = 37 Then f(_otvRow, 13) = -62000 : f(_otvRow, 14) = -62000
        If _otvCode = 38 Then f(_otvRow, 13) = -63000 : f(_otvRow, 14) = -63000
        If _otvCode = 39 Then f(_otvRow, 13) = -64000 : f(_otvRow, 14) = -64000
        If _otvCode = 40 Then f(_otvRow, 13) = -65000 : f(_otvRow, 14) = -65000
    End Sub
    ''' <summary>
    ''' Warns the user that the file could not be written and that the report will lack the punching
    ''' graphics.
    ''' </summary>
    Private Sub ShowWriteError()
        MsgBox("Не могу записать файл ! В отчете будет отсутствовать графика по продавливанию !", MsgBoxStyle.Exclamation, "Отчет")
        ' Only iris values 11, 12 and 13 clear a flag, at index iris-4 (ipic(7) to ipic(9)). Any
        ' other iris leaves ipic unchanged.
        If iris = 11 Then ipic(7) = 0
        If iris = 12 Then ipic(8) = 0
        If iris = 13 Then ipic(9) = 0
    End Sub
    ''' <summary>
    ''' Outlines layers 2 and 3 in plan for row SavedRow, skipping any layer whose height is zero.
    ''' Column 89 selects a rectangle (0) or a circle (nonzero).
    ''' </summary>
    Private Sub DrawLayers2And3()
        If _layerHeight2 <> 0 Then
            If f(SavedRow, 89) = 0 Then
                ' The four Ifs are mutually exclusive. Along each axis they compare the layer's
                ' far edge (BaseWidth - OffsetA1) with the pedestal's far edge, which is half of
                ' BaseWidth plus column 19/1000, plus |column 21|/1000. The layer stays symmetric
                ' when its edge reaches the pedestal's edge. Otherwise the layer is stretched so
                ' its far side meets the pedestal's edge.
                If BaseWidth - OffsetA1 >= (BaseWidth + f(SavedRow, 19) / 1000) / 2 + Math.Abs(f(SavedRow, 21)) / 1000 And FoundationWidth - OffsetB1 >= FoundationWidth / 2 + f(SavedRow, 20) / 1000 / 2 + Math.Abs(f(SavedRow, 22)) / 1000 Then
                    ' Example with BaseWidth 3, OffsetA1 0.6, column 19 = 1200 and column 21 =
                    ' 300: the pedestal edge is 2.1+0.3 = 2.4, which is not beyond 2.4. The layer
                    ' therefore keeps the symmetric width 3-1.2 = 1.8.
                    Graff.DrawRectangle(LinePen, CInt(OffsetA1 * dmas), CInt(OffsetB1 * dmas), CInt((BaseWidth - OffsetA1 * 2) * dmas), CInt((FoundationWidth - OffsetB1 * 2) * dmas))
                End If
                If BaseWidth - OffsetA1 >= (BaseWidth + f(SavedRow, 19) / 1000) / 2 + Math.Abs(f(SavedRow, 21)) / 1000 And FoundationWidth - OffsetB1 < FoundationWidth / 2 + f(SavedRow, 20) / 1000 / 2 + Math.Abs(f(SavedRow, 22)) / 1000 Then
                    Graff.DrawRectangle(LinePen, CInt(OffsetA1 * dmas), CInt(OffsetB1 * dmas), CInt((BaseWidth - OffsetA1 * 2) * dmas), CInt((FoundationWidth / 2 + f(SavedRow, 20) / 1000 / 2 + Math.Abs(f(SavedRow, 22)) / 1000 - OffsetB1) * dmas))
                End If
                If BaseWidth - OffsetA1 < (BaseWidth + f(SavedRow, 19) / 1000) / 2 + Math.Abs(f(SavedRow, 21)) / 1000 And FoundationWidth - OffsetB1 >= FoundationWidth / 2 + f(SavedRow, 20) / 1000 / 2 + Math.Abs(f(SavedRow, 22)) / 1000 Then
                    ' With column 21 = 500 the pedestal edge moves to 2.6, so the width becomes
                    ' 1.5+0.6+0.5-0.6 = 2.0. The outline then ends at 2.6 instead of 2.4.
                    Graff.DrawRectangle(LinePen, CInt(OffsetA1 * dmas), CInt(OffsetB1 * dmas), CInt((BaseWidth / 2 + f(SavedRow, 19) / 1000 / 2 + Math.Abs(f(SavedRow, 21)) / 1000 - OffsetA1) * dmas), CInt((FoundationWidth - OffsetB1 * 2) * dmas))
                End If
                If BaseWidth - OffsetA1 < (BaseWidth + f(SavedRow, 19) / 1000) / 2 + Math.Abs(f(SavedRow, 21)) / 1000 And FoundationWidth - OffsetB1 < FoundationWidth / 2 + f(SavedRow, 20) / 1000 / 2 + Math.Abs(f(SavedRow, 22)) / 1000 Then
                    Graff.DrawRectangle(LinePen, CInt(OffsetA1 * dmas), CInt(OffsetB1 * dmas), CInt((BaseWidth / 2 + f(SavedRow, 19) / 1000 / 2 + Math.Abs(f(SavedRow, 21)) / 1000 - OffsetA1) * dmas), CInt((FoundationWidth / 2 + f(SavedRow, 20) / 1000 / 2 + Math.Abs(f(SavedRow, 22)) / 1000 - OffsetB1) * dmas))
                End If
            Else
                ' Draws a circle centred at BaseWidth/2 on both axes, with radius BaseWidth/2 -
                ' OffsetA1. FoundationWidth and the pedestal shift are not used here.
                Graff.DrawEllipse(LinePen, CInt(BaseWidth / 2 * dmas - (BaseWidth / 2 - OffsetA1) * dmas), CInt(BaseWidth / 2 * dmas - (BaseWidth / 2 - OffsetA1) * dmas), CInt((BaseWidth / 2 - OffsetA1) * dmas * 2), CInt((BaseWidth / 2 - OffsetA1) * dmas * 2))
            End If
        End If
        ' Layer 3 uses the same four cases as layer 2, but its offsets are cumulative. Its inset
        ' is OffsetA1+OffsetA2 on x and OffsetB1+OffsetB2 on y.
        If _layerHeight3 <> 0 Then
            If f(SavedRow, 89) = 0 Then
                If BaseWidth - OffsetA1 - OffsetA2 >= (BaseWidth + f(SavedRow, 19) / 1000) / 2 + Math.Abs(f(SavedRow, 21)) / 1000 And FoundationWidth - OffsetB1 - OffsetB2 >= FoundationWidth / 2 + f(SavedRow, 20) / 1000 / 2 + Math.Abs(f(SavedRow, 22)) / 1000 Then
                    Graff.DrawRectangle(LinePen, CInt((OffsetA1 + OffsetA2) * dmas), CInt((OffsetB1 + OffsetB2) * dmas), CInt((BaseWidth - OffsetA1 * 2 - OffsetA2 * 2) * dmas), CInt((FoundationWidth - OffsetB1 * 2 - OffsetB2 * 2) * dmas))
                End If
                If BaseWidth - OffsetA1 - OffsetA2 >= (BaseWidth + f(SavedRow, 19) / 1000) / 2 + Math.Abs(f(SavedRow, 21)) / 1000 And FoundationWidth - OffsetB1 - OffsetB2 < FoundationWidth / 2 + f(SavedRow, 20) / 1000 / 2 + Math.Abs(f(SavedRow, 22)) / 1000 Then
                    Graff.DrawRectangle(LinePen, CInt((OffsetA1 + OffsetA2) * dmas), CInt((OffsetB1 + OffsetB2) * dmas), CInt((BaseWidth - OffsetA1 * 2 - OffsetA2 * 2) * dmas), CInt((FoundationWidth / 2 + f(SavedRow, 20) / 1000 / 2 + Math.Abs(f(SavedRow, 22)) / 1000 - OffsetB1 - OffsetB2) * dmas))
                End If
                If BaseWidth - OffsetA1 - OffsetA2 < (BaseWidth + f(SavedRow, 19) / 1000) / 2 + Math.Abs(f(SavedRow, 21)) / 1000 And FoundationWidth - OffsetB1 - OffsetB2 >= FoundationWidth / 2 + f(SavedRow, 20) / 1000 / 2 + Math.Abs(f(SavedRow, 22)) / 1000 Then
                    Graff.DrawRectangle(LinePen, CInt((OffsetA1 + OffsetA2) * dmas), CInt((OffsetB1 + OffsetB2) * dmas), CInt((BaseWidth / 2 + f(SavedRow, 19) / 1000 / 2 + Math.Abs(f(SavedRow, 21)) / 1000 - (OffsetA1 + OffsetA2)) * dmas), CInt((FoundationWidth - OffsetB1 * 2 - OffsetB2 * 2) * dmas))
                End If
                If BaseWidth - OffsetA1 - OffsetA2 < (BaseWidth + f(SavedRow, 19) / 1000) / 2 + Math.Abs(f(SavedRow, 21)) / 1000 And FoundationWidth - OffsetB1 - OffsetB2 < FoundationWidth / 2 + f(SavedRow, 20) / 1000 / 2 + Math.Abs(f(SavedRow, 22)) / 1000 Then
                    Graff.DrawRectangle(LinePen, CInt((OffsetA1 + OffsetA2) * dmas), CInt((OffsetB1 + OffsetB2) * dmas), CInt((BaseWidth / 2 + f(SavedRow, 19) / 1000 / 2 + Math.Abs(f(SavedRow, 21)) / 1000 - (OffsetA1 + OffsetA2)) * dmas), CInt((FoundationWidth / 2 + f(SavedRow, 20) / 1000 / 2 + Math.Abs(f(SavedRow, 22)) / 1000 - (OffsetB1 + OffsetB2)) * dmas))
                End If
            Else
                ' Circle for layer 3, with the radius shrunk by both offsets, OffsetA1+OffsetA2.
                Graff.DrawEllipse(LinePen, CInt(BaseWidth / 2 * dmas - (BaseWidth / 2 - OffsetA1 - OffsetA2) * dmas), CInt(BaseWidth / 2 * dmas - (BaseWidth / 2 - OffsetA1 - OffsetA2) * dmas), CInt((BaseWidth / 2 - OffsetA1 - OffsetA2) * 2 * dmas), CInt((BaseWidth / 2 - OffsetA1 - OffsetA2) * 2 * dmas))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the pedestal arrangement of row _selectedIndex, taken from column 75, on the
    ''' Command20(0) caption and in Image1. Values 1, 2 and 3 select captions a, b and 4 and images
    ''' Image3, Image4 and Image5 from kolpod.
    ''' </summary>
    Private Sub UpdateModeDisplay()
        If f(_selectedIndex, 75) = 0 Then
            Command20(0).Text = "1"
            ' When column 75 is 0, each call flips column 89 between 0 and 1. The drawing routines
            ' read column 89 as the rectangle-or-ellipse choice. Command3(2)'s click handler is
            ' then run with _command3Flag set to 1 only for the duration of that call.
            If f(_selectedIndex, 89) = 0 Then
                f(_selectedIndex, 89) = 1
                _command3Flag = 1 : Command3_Click(Command3(2), New System.EventArgs()) : _command3Flag = 0
                ' Stops right after the 0→1 flip. The 1→0 branch instead falls through to the
                ' checks for 75 = 1–3, and those do not match while column 75 is still 0.
                Exit Sub
            ElseIf f(_selectedIndex, 89) = 1 Then
                f(_selectedIndex, 89) = 0
                _command3Flag = 1 : Command3_Click(Command3(2), New System.EventArgs()) : _command3Flag = 0
            End If
        End If
        If f(_selectedIndex, 75) = 1 Then
            Command20(0).Text = "a"
            Image1.Image = kolpod.Image3.Image
        End If
        If f(_selectedIndex, 75) = 2 Then
            Command20(0).Text = "b"
            Image1.Image = kolpod.Image4.Image
        End If
        If f(_selectedIndex, 75) = 3 Then
            Command20(0).Text = "4"
            Image1.Image = kolpod.Image5.Image
        End If
    End Sub
    ''' <summary>
    ''' Saves the pedestal row's columns 19–22 and 57, plus LabelMenu's text, into the ipod fields
    ''' for podpod1 to restore. It then moves columns 21/22 by half of columns 76/77 for the doubled
    ''' arrangements and computes nhmin_.
    ''' </summary>
    Private Sub podpod()
        ipoda = f(PedestalIndex, 19)
        ipodb = f(PedestalIndex, 20)
        ipoda_s = f(PedestalIndex, 21)
        ipodb_s = f(PedestalIndex, 22)
        ipodh = f(PedestalIndex, 57)
        sipodh = LabelMenu.Text
        ' These are Short variables, so the halved differences are rounded on assignment and would
        ' overflow beyond the Short range.
        Dim excessB As Short
        Dim maxExcess As Short
        Dim excessA As Short = 0
        excessB = 0
        ' Modes 1 and 3 double the pedestal along x. excessA is half of how much column 76 exceeds
        ' column 19, and column 21 grows by column 76/2. Column 21 is changed in place, so a
        ' second podpod without podpod1 in between would add the shift twice and save the shifted
        ' value.
        If f(PedestalIndex, 75) = 1 Or f(PedestalIndex, 75) = 3 Then excessA = (f(PedestalIndex, 76) - f(PedestalIndex, 19)) / 2 : f(PedestalIndex, 21) = f(PedestalIndex, 21) + f(PedestalIndex, 76) / 2
        If f(PedestalIndex, 75) = 2 Or f(PedestalIndex, 75) = 3 Then excessB = (f(PedestalIndex, 77) - f(PedestalIndex, 20)) / 2 : f(PedestalIndex, 22) = f(PedestalIndex, 22) + f(PedestalIndex, 77) / 2
        ' maxExcess is the larger of the two excesses. An axis that is not doubled contributes 0.
        maxExcess = excessA : If excessB > maxExcess Then maxExcess = excessB
        If Not f(PedestalIndex, 75) = 0 Then
            ' Starting from column 57, adds 150 until nhmin_ reaches maxExcess+100. Example: 300
            ' with maxExcess 500 needs at least 600, giving 300→450→600. Mode 0 leaves nhmin_
            ' untouched.
            nhmin_ = f(PedestalIndex, 57) : Do Until nhmin_ >= maxExcess + 100
                nhmin_ = nhmin_ + 150 : Loop
        End If
    End Sub
    ''' <summary>
    ''' Puts back the values podpod saved, which undoes its shift of columns 21/22 before geometry
    ''' is drawn from them.
    ''' </summary>
    Private Sub podpod1()
        f(PedestalIndex, 19) = ipoda
        f(PedestalIndex, 20) = ipodb
        f(PedestalIndex, 57) = ipodh
        LabelMenu.Text = sipodh
        f(PedestalIndex, 21) = ipoda_s
        f(PedestalIndex, 22) = ipodb_s
    End Sub
    ''' <summary>
    ''' Draws the pedestal in plan. Columns 19/20 divided by 1000 give its size, and |columns
    ''' 21/22|/1000 give its shift from the centred position; all are scaled by dmas. The Integer
    ''' rectangle variables round each pixel value.
    ''' </summary>
    Private Sub pod_plan()
        Dim rectX, rectWidth, rectY, rectHeight As Integer
        PedestalIndex = SavedRow
        ' Restores the unshifted columns before drawing. PedestalIndex has to point at SavedRow
        ' first because podpod1 writes to that row.
        podpod1()
        If f(SavedRow, 75) = 0 Then
            If f(SavedRow, 89) = 0 Then
                rectX = ((BaseWidth - f(SavedRow, 19) / 1000) / 2 + Math.Abs(f(SavedRow, 21)) / 1000) * dmas
                rectWidth = f(SavedRow, 19) / 1000 * dmas
                rectY = ((FoundationWidth - f(SavedRow, 20) / 1000) / 2 + Math.Abs(f(SavedRow, 22)) / 1000) * dmas
                rectHeight = f(SavedRow, 20) / 1000 * dmas
                Graff.DrawRectangle(LinePen, rectX, rectY, rectWidth, rectHeight)
            End If
            If f(SavedRow, 89) = 1 Then
                ' The ellipse is centred at FoundationWidth/2 on both axes and ignores columns
                ' 21/22. Its axes are columns 19 and 20.
                Graff.DrawEllipse(LinePen, CInt(FoundationWidth / 2 * dmas - (f(SavedRow, 19) / 1000 / 2) * dmas), CInt(FoundationWidth / 2 * dmas - (f(SavedRow, 20) / 1000 / 2) * dmas), CInt(f(SavedRow, 19) / 1000 * dmas), CInt(f(SavedRow, 20) / 1000 * dmas))
            End If

        End If
        If f(SavedRow, 75) = 1 Then
            ' Mode 1 draws two copies whose centres lie column 76/2000 either side of the
            ' single-pedestal position, so they are column 76/1000 apart. Example: BaseWidth 3,
            ' column 19 = 400, column 76 = 1000, no shift and dmas 100 give x = 80 and x = 180,
            ' each 40 pixels wide.
            rectX = ((BaseWidth - f(SavedRow, 19) / 1000) / 2 - f(SavedRow, 76) / 2000 + Math.Abs(f(SavedRow, 21)) / 1000) * dmas
            rectWidth = f(SavedRow, 19) / 1000 * dmas
            rectY = ((FoundationWidth - f(SavedRow, 20) / 1000) / 2 + Math.Abs(f(SavedRow, 22)) / 1000) * dmas
            rectHeight = f(SavedRow, 20) / 1000 * dmas
            Graff.DrawRectangle(LinePen, rectX, rectY, rectWidth, rectHeight)
            rectX = ((BaseWidth - f(SavedRow, 19) / 1000) / 2 + f(SavedRow, 76) / 2000 + Math.Abs(f(SavedRow, 21)) / 1000) * dmas
            Graff.DrawRectangle(LinePen, rectX, rectY, rectWidth, rectHeight)
        End If
        If f(SavedRow, 75) = 2 Then
            rectX = ((BaseWidth - f(SavedRow, 19) / 1000) / 2 + Math.Abs(f(SavedRow, 21)) / 1000) * dmas
            rectWidth = f(SavedRow, 19) / 1000 * dmas
            ' Mode 2 draws the same pair along y, split by column 77/2000.
            rectY = ((FoundationWidth - f(SavedRow, 20) / 1000) / 2 - f(SavedRow, 77) / 2000 + Math.Abs(f(SavedRow, 22)) / 1000) * dmas
            rectHeight = f(SavedRow, 20) / 1000 * dmas
            Graff.DrawRectangle(LinePen, rectX, rectY, rectWidth, rectHeight)
            rectY = ((FoundationWidth - f(SavedRow, 20) / 1000) / 2 + f(SavedRow, 77) / 2000 + Math.Abs(f(SavedRow, 22)) / 1000) * dmas
            Graff.DrawRectangle(LinePen, rectX, rectY, rectWidth, rectHeight)
        End If
        ' Mode 3 draws four copies at the corners of a column 76 by column 77 grid, in the order
        ' left-top, right-top, right-bottom, left-bottom. Each step changes only the coordinate
        ' that differs.
        If f(SavedRow, 75) = 3 Then
            rectX = ((BaseWidth - f(SavedRow, 19) / 1000) / 2 - f(SavedRow, 76) / 2000 + Math.Abs(f(SavedRow, 21)) / 1000) * dmas
            rectWidth = f(SavedRow, 19) / 1000 * dmas
            rectY = ((FoundationWidth - f(SavedRow, 20) / 1000) / 2 - f(SavedRow, 77) / 2000 + Math.Abs(f(SavedRow, 22)) / 1000) * dmas
            rectHeight = f(SavedRow, 20) / 1000 * dmas
            Graff.DrawRectangle(LinePen, rectX, rectY, rectWidth, rectHeight)
            rectX = ((BaseWidth - f(SavedRow, 19) / 1000) / 2 + f(SavedRow, 76) / 2000 + Math.Abs(f(SavedRow, 21)) / 1000) * dmas
            Graff.DrawRectangle(LinePen, rectX, rectY, rectWidth, rectHeight)
            rectY = ((FoundationWidth - f(SavedRow, 20) / 1000) / 2 + f(SavedRow, 77) / 2000 + Math.Abs(f(SavedRow, 22)) / 1000) * dmas
            Graff.DrawRectangle(LinePen, rectX, rectY, rectWidth, rectHeight)
            rectX = ((BaseWidth - f(SavedRow, 19) / 1000) / 2 - f(SavedRow, 76) / 2000 + Math.Abs(f(SavedRow, 21)) / 1000) * dmas
            Graff.DrawRectangle(LinePen, rectX, rectY, rectWidth, rectHeight)
        End If
        ' Re-saves and re-applies the shift, so the row leaves this routine in the same shifted
        ' state podpod produced before.
        PedestalIndex = SavedRow
        podpod()
    End Sub
    ''' <summary>
    ''' Draws the pedestal in elevation, from its top at column 3 down to the top of the three
    ''' layers. The y coordinate is measured from a baseline 625 twips above the panel bottom.
    ''' Example: column 3 = 2, layer heights 0.5+0.3+0.2 and dmas 100 give a rectangle 100 pixels
    ''' tall.
    ''' </summary>
    Private Sub DrawPodFill()
        PedestalIndex = SavedRow
        podpod1()
        If f(SavedRow, 75) = 0 Or f(SavedRow, 75) = 2 Then
            ' The fill happens only when iris is below 4, but the outline is always drawn. In
            ' elevation, mode 2 is seen end-on, so only one rectangle is drawn for it, as in mode
            ' 0.
            If iris < 4 Then Graff.FillRectangle(_fillBrush, CInt(((BaseWidth - f(SavedRow, 19) / 1000) / 2 + Math.Abs(f(SavedRow, 21)) / 1000) * dmas), CInt(DrawPanel.ClientRectangle.Height - f(SavedRow, 3) * dmas - VB6.TwipsToPixelsY(625)), CInt(f(SavedRow, 19) / 1000 * dmas), CInt((f(SavedRow, 3) - (_layerHeight1 + _layerHeight2 + _layerHeight3)) * dmas))
            Graff.DrawRectangle(LinePen, CInt(((BaseWidth - f(SavedRow, 19) / 1000) / 2 + Math.Abs(f(SavedRow, 21)) / 1000) * dmas), CInt(DrawPanel.ClientRectangle.Height - f(SavedRow, 3) * dmas - VB6.TwipsToPixelsY(625)), CInt(f(SavedRow, 19) / 1000 * dmas), CInt((f(SavedRow, 3) - (_layerHeight1 + _layerHeight2 + _layerHeight3)) * dmas))
            ' _centerX is the x of the pedestal's right edge, not its middle, and _centerY is the
            ' y of its top edge.
            _centerX = (BaseWidth / 2 + f(SavedRow, 19) / 1000 / 2 + Math.Abs(f(SavedRow, 21)) / 1000) * dmas
            _centerY = DrawPanel.ClientRectangle.Height - VB6.TwipsToPixelsY(625) - f(SavedRow, 3) * dmas
        End If
        ' Modes 1 and 3 show the two copies offset by ±column 76/2000 along x.
        If f(SavedRow, 75) = 1 Or f(SavedRow, 75) = 3 Then
            If iris < 4 Then Graff.FillRectangle(_fillBrush, CInt(((BaseWidth - f(SavedRow, 19) / 1000) / 2 - f(SavedRow, 76) / 2000 + Math.Abs(f(SavedRow, 21)) / 1000) * dmas), CInt(DrawPanel.ClientRectangle.Height - f(SavedRow, 3) * dmas - VB6.TwipsToPixelsY(625)), CInt(f(SavedRow, 19) / 1000 * dmas), CInt((f(SavedRow, 3) - (_layerHeight1 + _layerHeight2 + _layerHeight3)) * dmas))
            Graff.DrawRectangle(LinePen, CInt(((BaseWidth - f(SavedRow, 19) / 1000) / 2 - f(SavedRow, 76) / 2000 + Math.Abs(f(SavedRow, 21)) / 1000) * dmas), CInt(DrawPanel.ClientRectangle.Height - f(SavedRow, 3) * dmas - VB6.TwipsToPixelsY(625)), CInt(f(SavedRow, 19) / 1000 * dmas), CInt((f(SavedRow, 3) - (_layerHeight1 + _layerHeight2 + _layerHeight3)) * dmas))
            If iris < 4 Then Graff.FillRectangle(_fillBrush, CInt(((BaseWidth - f(SavedRow, 19) / 1000) / 2 + f(SavedRow, 76) / 2000 + Math.Abs(f(SavedRow, 21)) / 1000) * dmas), CInt(DrawPanel.ClientRectangle.Height - f(SavedRow, 3) * dmas - VB6.TwipsToPixelsY(625)), CInt(f(SavedRow, 19) / 1000 * dmas), CInt((f(SavedRow, 3) - (_layerHeight1 + _layerHeight2 + _layerHeight3)) * dmas))
            Graff.DrawRectangle(LinePen, CInt(((BaseWidth - f(SavedRow, 19) / 1000) / 2 + f(SavedRow, 76) / 2000 + Math.Abs(f(SavedRow, 21)) / 1000) * dmas), CInt(DrawPanel.ClientRectangle.Height - f(SavedRow, 3) * dmas - VB6.TwipsToPixelsY(625)), CInt(f(SavedRow, 19) / 1000 * dmas), CInt((f(SavedRow, 3) - (_layerHeight1 + _layerHeight2 + _layerHeight3)) * dmas))
            ' Here _centerX takes the right edge of the right-hand copy.
            _centerX = (BaseWidth / 2 + f(SavedRow, 19) / 1000 / 2 + f(SavedRow, 76) / 2000 + Math.Abs(f(SavedRow, 21)) / 1000) * dmas
            _centerY = DrawPanel.ClientRectangle.Height - VB6.TwipsToPixelsY(625) - f(SavedRow, 3) * dmas
        End If
        ' Leaves the row shifted again, matching the state at the end of pod_plan.
        PedestalIndex = SavedRow
        podpod()
    End Sub
End Class
