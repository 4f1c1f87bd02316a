' Builds three lookup tables of bearing factors and handles a group of Fund form events. load1
' writes fixed values into _bearingNgamma, _bearingNq and _bearingNc, and those arrays hold the
' values only after it has run. The mouse-move handler records the pointer's vertical position in
' twips in _lastTwipsY and resets three labels to blue. The resize handler acts only while
' IsInitializing is True, and sets a fixed form size unless the primary screen is 800 pixels wide
' or 600 pixels high. The menu handlers flip check marks, and two of them copy sys8 into sys9 when
' a check is cleared.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class Fund
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Fills rows 1 to 22 and columns 1 to 10 of the three parallel tables. A (row, column) pair
    ''' picks one matching triple of Ngamma, Nq and Nc values. Each row holds real values in a
    ''' left-hand run of columns, and -1 fills every cell after that run. Because the run has the
    ''' same length in all three tables, a cell is -1 in one table exactly where it is -1 in the
    ''' other two. Column 10 is -1 in every row.
    ''' </summary>
    Private Sub load1()
        ' Row 1 has a single valid column: Ngamma 0, Nq 1, Nc 5.14. Columns 2 to 10 of row 1 are
        ' -1.
        _bearingNgamma(1, 1) = 0 : _bearingNgamma(1, 2) = -1 : _bearingNgamma(1, 3) = -1 : _bearingNgamma(1, 4) = -1 : _bearingNgamma(1, 5) = -1 : _bearingNgamma(1, 6) = -1 : _bearingNgamma(1, 7) = -1 : _bearingNgamma(1, 8) = -1 : _bearingNgamma(1, 9) = -1 : _bearingNgamma(1, 10) = -1
        _bearingNq(1, 1) = 1 : _bearingNq(1, 2) = -1 : _bearingNq(1, 3) = -1 : _bearingNq(1, 4) = -1 : _bearingNq(1, 5) = -1 : _bearingNq(1, 6) = -1 : _bearingNq(1, 7) = -1 : _bearingNq(1, 8) = -1 : _bearingNq(1, 9) = -1 : _bearingNq(1, 10) = -1
        _bearingNc(1, 1) = 5.14 : _bearingNc(1, 2) = -1 : _bearingNc(1, 3) = -1 : _bearingNc(1, 4) = -1 : _bearingNc(1, 5) = -1 : _bearingNc(1, 6) = -1 : _bearingNc(1, 7) = -1 : _bearingNc(1, 8) = -1 : _bearingNc(1, 9) = -1 : _bearingNc(1, 10) = -1
        ' The valid run grows by one column per row through row 4, reaching four columns. Within a
        ' row, values never increase from left to right; for example, row 2 has Nc 6.49 and then
        ' 2.93.
        _bearingNgamma(2, 1) = 0.2 : _bearingNgamma(2, 2) = 0.05 : _bearingNgamma(2, 3) = -1 : _bearingNgamma(2, 4) = -1 : _bearingNgamma(2, 5) = -1 : _bearingNgamma(2, 6) = -1 : _bearingNgamma(2, 7) = -1 : _bearingNgamma(2, 8) = -1 : _bearingNgamma(2, 9) = -1 : _bearingNgamma(2, 10) = -1
        _bearingNq(2, 1) = 1.57 : _bearingNq(2, 2) = 1.26 : _bearingNq(2, 3) = -1 : _bearingNq(2, 4) = -1 : _bearingNq(2, 5) = -1 : _bearingNq(2, 6) = -1 : _bearingNq(2, 7) = -1 : _bearingNq(2, 8) = -1 : _bearingNq(2, 9) = -1 : _bearingNq(2, 10) = -1
        _bearingNc(2, 1) = 6.49 : _bearingNc(2, 2) = 2.93 : _bearingNc(2, 3) = -1 : _bearingNc(2, 4) = -1 : _bearingNc(2, 5) = -1 : _bearingNc(2, 6) = -1 : _bearingNc(2, 7) = -1 : _bearingNc(2, 8) = -1 : _bearingNc(2, 9) = -1 : _bearingNc(2, 10) = -1
        _bearingNgamma(3, 1) = 0.6 : _bearingNgamma(3, 2) = 0.42 : _bearingNgamma(3, 3) = 0.12 : _bearingNgamma(3, 4) = -1 : _bearingNgamma(3, 5) = -1 : _bearingNgamma(3, 6) = -1 : _bearingNgamma(3, 7) = -1 : _bearingNgamma(3, 8) = -1 : _bearingNgamma(3, 9) = -1 : _bearingNgamma(3, 10) = -1
        _bearingNq(3, 1) = 2.47 : _bearingNq(3, 2) = 2.16 : _bearingNq(3, 3) = 1.6 : _bearingNq(3, 4) = -1 : _bearingNq(3, 5) = -1 : _bearingNq(3, 6) = -1 : _bearingNq(3, 7) = -1 : _bearingNq(3, 8) = -1 : _bearingNq(3, 9) = -1 : _bearingNq(3, 10) = -1
        _bearingNc(3, 1) = 8.34 : _bearingNc(3, 2) = 6.57 : _bearingNc(3, 3) = 3.38 : _bearingNc(3, 4) = -1 : _bearingNc(3, 5) = -1 : _bearingNc(3, 6) = -1 : _bearingNc(3, 7) = -1 : _bearingNc(3, 8) = -1 : _bearingNc(3, 9) = -1 : _bearingNc(3, 10) = -1
        _bearingNgamma(4, 1) = 1.35 : _bearingNgamma(4, 2) = 1.02 : _bearingNgamma(4, 3) = 0.61 : _bearingNgamma(4, 4) = 0.21 : _bearingNgamma(4, 5) = -1 : _bearingNgamma(4, 6) = -1 : _bearingNgamma(4, 7) = -1 : _bearingNgamma(4, 8) = -1 : _bearingNgamma(4, 9) = -1 : _bearingNgamma(4, 10) = -1
        _bearingNq(4, 1) = 3.94 : _bearingNq(4, 2) = 3.45 : _bearingNq(4, 3) = 2.84 : _bearingNq(4, 4) = 2.06 : _bearingNq(4, 5) = -1 : _bearingNq(4, 6) = -1 : _bearingNq(4, 7) = -1 : _bearingNq(4, 8) = -1 : _bearingNq(4, 9) = -1 : _bearingNq(4, 10) = -1
        _bearingNc(4, 1) = 10.98 : _bearingNc(4, 2) = 9.13 : _bearingNc(4, 3) = 6.88 : _bearingNc(4, 4) = 3.94 : _bearingNc(4, 5) = -1 : _bearingNc(4, 6) = -1 : _bearingNc(4, 7) = -1 : _bearingNc(4, 8) = -1 : _bearingNc(4, 9) = -1 : _bearingNc(4, 10) = -1
        ' Rows 5 to 9 each have five valid columns. For example, row 5, column 3 gives the triple
        ' Ngamma 0.78, Nq 3.2, Nc 7.51, while row 5, column 6 is -1 in all three tables.
        _bearingNgamma(5, 1) = 1.66 : _bearingNgamma(5, 2) = 1.25 : _bearingNgamma(5, 3) = 0.78 : _bearingNgamma(5, 4) = 0.33 : _bearingNgamma(5, 5) = 0.07 : _bearingNgamma(5, 6) = -1 : _bearingNgamma(5, 7) = -1 : _bearingNgamma(5, 8) = -1 : _bearingNgamma(5, 9) = -1 : _bearingNgamma(5, 10) = -1
        _bearingNq(5, 1) = 4.43 : _bearingNq(5, 2) = 3.87 : _bearingNq(5, 3) = 3.2 : _bearingNq(5, 4) = 2.38 : _bearingNq(5, 5) = 0.54 : _bearingNq(5, 6) = -1 : _bearingNq(5, 7) = -1 : _bearingNq(5, 8) = -1 : _bearingNq(5, 9) = -1 : _bearingNq(5, 10) = -1
        _bearingNc(5, 1) = 11.75 : _bearingNc(5, 2) = 9.81 : _bearingNc(5, 3) = 7.51 : _bearingNc(5, 4) = 4.61 : _bearingNc(5, 5) = 0.93 : _bearingNc(5, 6) = -1 : _bearingNc(5, 7) = -1 : _bearingNc(5, 8) = -1 : _bearingNc(5, 9) = -1 : _bearingNc(5, 10) = -1
        _bearingNgamma(6, 1) = 1.96 : _bearingNgamma(6, 2) = 1.48 : _bearingNgamma(6, 3) = 0.95 : _bearingNgamma(6, 4) = 0.45 : _bearingNgamma(6, 5) = 0.14 : _bearingNgamma(6, 6) = -1 : _bearingNgamma(6, 7) = -1 : _bearingNgamma(6, 8) = -1 : _bearingNgamma(6, 9) = -1 : _bearingNgamma(6, 10) = -1
        _bearingNq(6, 1) = 4.92 : _bearingNq(6, 2) = 4.29 : _bearingNq(6, 3) = 3.56 : _bearingNq(6, 4) = 2.69 : _bearingNq(6, 5) = 1.08 : _bearingNq(6, 6) = -1 : _bearingNq(6, 7) = -1 : _bearingNq(6, 8) = -1 : _bearingNq(6, 9) = -1 : _bearingNq(6, 10) = -1
        _bearingNc(6, 1) = 12.52 : _bearingNc(6, 2) = 10.49 : _bearingNc(6, 3) = 8.14 : _bearingNc(6, 4) = 5.27 : _bearingNc(6, 5) = 1.86 : _bearingNc(6, 6) = -1 : _bearingNc(6, 7) = -1 : _bearingNc(6, 8) = -1 : _bearingNc(6, 9) = -1 : _bearingNc(6, 10) = -1
        _bearingNgamma(7, 1) = 2.27 : _bearingNgamma(7, 2) = 1.72 : _bearingNgamma(7, 3) = 1.13 : _bearingNgamma(7, 4) = 0.58 : _bearingNgamma(7, 5) = 0.22 : _bearingNgamma(7, 6) = -1 : _bearingNgamma(7, 7) = -1 : _bearingNgamma(7, 8) = -1 : _bearingNgamma(7, 9) = -1 : _bearingNgamma(7, 10) = -1
        _bearingNq(7, 1) = 5.42 : _bearingNq(7, 2) = 4.72 : _bearingNq(7, 3) = 3.92 : _bearingNq(7, 4) = 3.01 : _bearingNq(7, 5) = 1.61 : _bearingNq(7, 6) = -1 : _bearingNq(7, 7) = -1 : _bearingNq(7, 8) = -1 : _bearingNq(7, 9) = -1 : _bearingNq(7, 10) = -1
        _bearingNc(7, 1) = 13.3 : _bearingNc(7, 2) = 11.17 : _bearingNc(7, 3) = 8.76 : _bearingNc(7, 4) = 5.93 : _bearingNc(7, 5) = 2.79 : _bearingNc(7, 6) = -1 : _bearingNc(7, 7) = -1 : _bearingNc(7, 8) = -1 : _bearingNc(7, 9) = -1 : _bearingNc(7, 10) = -1
        _bearingNgamma(8, 1) = 2.57 : _bearingNgamma(8, 2) = 1.95 : _bearingNgamma(8, 3) = 1.3 : _bearingNgamma(8, 4) = 0.7 : _bearingNgamma(8, 5) = 0.29 : _bearingNgamma(8, 6) = -1 : _bearingNgamma(8, 7) = -1 : _bearingNgamma(8, 8) = -1 : _bearingNgamma(8, 9) = -1 : _bearingNgamma(8, 10) = -1
        _bearingNq(8, 1) = 5.91 : _bearingNq(8, 2) = 5.14 : _bearingNq(8, 3) = 4.28 : _bearingNq(8, 4) = 3.32 : _bearingNq(8, 5) = 2.15 : _bearingNq(8, 6) = -1 : _bearingNq(8, 7) = -1 : _bearingNq(8, 8) = -1 : _bearingNq(8, 9) = -1 : _bearingNq(8, 10) = -1
        _bearingNc(8, 1) = 14.07 : _bearingNc(8, 2) = 11.85 : _bearingNc(8, 3) = 9.39 : _bearingNc(8, 4) = 6.6 : _bearingNc(8, 5) = 3.72 : _bearingNc(8, 6) = -1 : _bearingNc(8, 7) = -1 : _bearingNc(8, 8) = -1 : _bearingNc(8, 9) = -1 : _bearingNc(8, 10) = -1
        _bearingNgamma(9, 1) = 2.88 : _bearingNgamma(9, 2) = 2.18 : _bearingNgamma(9, 3) = 1.47 : _bearingNgamma(9, 4) = 0.82 : _bearingNgamma(9, 5) = 0.36 : _bearingNgamma(9, 6) = -1 : _bearingNgamma(9, 7) = -1 : _bearingNgamma(9, 8) = -1 : _bearingNgamma(9, 9) = -1 : _bearingNgamma(9, 10) = -1
        _bearingNq(9, 1) = 6.4 : _bearingNq(9, 2) = 5.56 : _bearingNq(9, 3) = 4.64 : _bearingNq(9, 4) = 3.64 : _bearingNq(9, 5) = 2.69 : _bearingNq(9, 6) = -1 : _bearingNq(9, 7) = -1 : _bearingNq(9, 8) = -1 : _bearingNq(9, 9) = -1 : _bearingNq(9, 10) = -1
        _bearingNc(9, 1) = 14.84 : _bearingNc(9, 2) = 12.53 : _bearingNc(9, 3) = 10.02 : _bearingNc(9, 4) = 7.26 : _bearingNc(9, 5) = 4.65 : _bearingNc(9, 6) = -1 : _bearingNc(9, 7) = -1 : _bearingNc(9, 8) = -1 : _bearingNc(9, 9) = -1 : _bearingNc(9, 10) = -1
        ' Rows 10 to 14 each have six valid columns, with the last value in the sixth column. For
        ' example, row 10, column 6 holds 0.12, 0.72 and 1.12.
        _bearingNgamma(10, 1) = 3.48 : _bearingNgamma(10, 2) = 2.64 : _bearingNgamma(10, 3) = 1.81 : _bearingNgamma(10, 4) = 1.06 : _bearingNgamma(10, 5) = 0.5 : _bearingNgamma(10, 6) = 0.12 : _bearingNgamma(10, 7) = -1 : _bearingNgamma(10, 8) = -1 : _bearingNgamma(10, 9) = -1 : _bearingNgamma(10, 10) = -1
        _bearingNq(10, 1) = 7.25 : _bearingNq(10, 2) = 6.28 : _bearingNq(10, 3) = 5.24 : _bearingNq(10, 4) = 4.14 : _bearingNq(10, 5) = 3.07 : _bearingNq(10, 6) = 0.72 : _bearingNq(10, 7) = -1 : _bearingNq(10, 8) = -1 : _bearingNq(10, 9) = -1 : _bearingNq(10, 10) = -1
        _bearingNc(10, 1) = 16.02 : _bearingNc(10, 2) = 13.53 : _bearingNc(10, 3) = 10.87 : _bearingNc(10, 4) = 8.01 : _bearingNc(10, 5) = 5.26 : _bearingNc(10, 6) = 1.12 : _bearingNc(10, 7) = -1 : _bearingNc(10, 8) = -1 : _bearingNc(10, 9) = -1 : _bearingNc(10, 10) = -1
        _bearingNgamma(11, 1) = 4.08 : _bearingNgamma(11, 2) = 3.11 : _bearingNgamma(11, 3) = 2.15 : _bearingNgamma(11, 4) = 1.29 : _bearingNgamma(11, 5) = 0.64 : _bearingNgamma(11, 6) = 0.23 : _bearingNgamma(11, 7) = -1 : _bearingNgamma(11, 8) = -1 : _bearingNgamma(11, 9) = -1 : _bearingNgamma(11, 10) = -1
        _bearingNq(11, 1) = 8.11 : _bearingNq(11, 2) = 7.01 : _bearingNq(11, 3) = 5.85 : _bearingNq(11, 4) = 4.64 : _bearingNq(11, 5) = 3.45 : _bearingNq(11, 6) = 1.44 : _bearingNq(11, 7) = -1 : _bearingNq(11, 8) = -1 : _bearingNq(11, 9) = -1 : _bearingNq(11, 10) = -1
        _bearingNc(11, 1) = 17.19 : _bearingNc(11, 2) = 14.53 : _bearingNc(11, 3) = 11.72 : _bearingNc(11, 4) = 8.75 : _bearingNc(11, 5) = 5.86 : _bearingNc(11, 6) = 2.23 : _bearingNc(11, 7) = -1 : _bearingNc(11, 8) = -1 : _bearingNc(11, 9) = -1 : _bearingNc(11, 10) = -1
        _bearingNgamma(12, 1) = 4.67 : _bearingNgamma(12, 2) = 3.57 : _bearingNgamma(12, 3) = 2.5 : _bearingNgamma(12, 4) = 1.53 : _bearingNgamma(12, 5) = 0.77 : _bearingNgamma(12, 6) = 0.35 : _bearingNgamma(12, 7) = -1 : _bearingNgamma(12, 8) = -1 : _bearingNgamma(12, 9) = -1 : _bearingNgamma(12, 10) = -1
        _bearingNq(12, 1) = 8.96 : _bearingNq(12, 2) = 7.73 : _bearingNq(12, 3) = 6.45 : _bearingNq(12, 4) = 5.13 : _bearingNq(12, 5) = 3.83 : _bearingNq(12, 6) = 2.16 : _bearingNq(12, 7) = -1 : _bearingNq(12, 8) = -1 : _bearingNq(12, 9) = -1 : _bearingNq(12, 10) = -1
        _bearingNc(12, 1) = 18.37 : _bearingNc(12, 2) = 15.53 : _bearingNc(12, 3) = 12.56 : _bearingNc(12, 4) = 9.5 : _bearingNc(12, 5) = 6.47 : _bearingNc(12, 6) = 3.35 : _bearingNc(12, 7) = -1 : _bearingNc(12, 8) = -1 : _bearingNc(12, 9) = -1 : _bearingNc(12, 10) = -1
        _bearingNgamma(13, 1) = 5.27 : _bearingNgamma(13, 2) = 4.04 : _bearingNgamma(13, 3) = 2.84 : _bearingNgamma(13, 4) = 1.77 : _bearingNgamma(13, 5) = 0.91 : _bearingNgamma(13, 6) = 0.46 : _bearingNgamma(13, 7) = -1 : _bearingNgamma(13, 8) = -1 : _bearingNgamma(13, 9) = -1 : _bearingNgamma(13, 10) = -1
        _bearingNq(13, 1) = 9.81 : _bearingNq(13, 2) = 8.45 : _bearingNq(13, 3) = 7.05 : _bearingNq(13, 4) = 5.63 : _bearingNq(13, 5) = 4.2 : _bearingNq(13, 6) = 2.88 : _bearingNq(13, 7) = -1 : _bearingNq(13, 8) = -1 : _bearingNq(13, 9) = -1 : _bearingNq(13, 10) = -1
        _bearingNc(13, 1) = 19.54 : _bearingNc(13, 2) = 16.53 : _bearingNc(13, 3) = 13.41 : _bearingNc(13, 4) = 10.24 : _bearingNc(13, 5) = 7.07 : _bearingNc(13, 6) = 4.46 : _bearingNc(13, 7) = -1 : _bearingNc(13, 8) = -1 : _bearingNc(13, 9) = -1 : _bearingNc(13, 10) = -1
        _bearingNgamma(14, 1) = 5.87 : _bearingNgamma(14, 2) = 4.5 : _bearingNgamma(14, 3) = 3.18 : _bearingNgamma(14, 4) = 2 : _bearingNgamma(14, 5) = 1.05 : _bearingNgamma(14, 6) = 0.58 : _bearingNgamma(14, 7) = -1 : _bearingNgamma(14, 8) = -1 : _bearingNgamma(14, 9) = -1 : _bearingNgamma(14, 10) = -1
        _bearingNq(14, 1) = 10.66 : _bearingNq(14, 2) = 9.17 : _bearingNq(14, 3) = 7.65 : _bearingNq(14, 4) = 6.13 : _bearingNq(14, 5) = 4.58 : _bearingNq(14, 6) = 3.6 : _bearingNq(14, 7) = -1 : _bearingNq(14, 8) = -1 : _bearingNq(14, 9) = -1 : _bearingNq(14, 10) = -1
        _bearingNc(14, 1) = 20.72 : _bearingNc(14, 2) = 17.53 : _bearingNc(14, 3) = 14.26 : _bearingNc(14, 4) = 10.99 : _bearingNc(14, 5) = 7.68 : _bearingNc(14, 6) = 5.58 : _bearingNc(14, 7) = -1 : _bearingNc(14, 8) = -1 : _bearingNc(14, 9) = -1 : _bearingNc(14, 10) = -1
        ' Rows 15 to 20 each have seven valid columns. Down the rows, column 1 keeps growing in
        ' all three tables; Ngamma's column 1 runs from 0 in row 1 to 7.17 here.
        _bearingNgamma(15, 1) = 7.17 : _bearingNgamma(15, 2) = 5.49 : _bearingNgamma(15, 3) = 3.89 : _bearingNgamma(15, 4) = 2.49 : _bearingNgamma(15, 5) = 1.37 : _bearingNgamma(15, 6) = 0.72 : _bearingNgamma(15, 7) = 0.19 : _bearingNgamma(15, 8) = -1 : _bearingNgamma(15, 9) = -1 : _bearingNgamma(15, 10) = -1
        _bearingNq(15, 1) = 12.21 : _bearingNq(15, 2) = 10.46 : _bearingNq(15, 3) = 8.71 : _bearingNq(15, 4) = 6.98 : _bearingNq(15, 5) = 5.26 : _bearingNq(15, 6) = 4.01 : _bearingNq(15, 7) = 0.99 : _bearingNq(15, 8) = -1 : _bearingNq(15, 9) = -1 : _bearingNq(15, 10) = -1
        _bearingNc(15, 1) = 22.61 : _bearingNc(15, 2) = 19.09 : _bearingNc(15, 3) = 15.54 : _bearingNc(15, 4) = 12.04 : _bearingNc(15, 5) = 8.55 : _bearingNc(15, 6) = 6.08 : _bearingNc(15, 7) = 1.37 : _bearingNc(15, 8) = -1 : _bearingNc(15, 9) = -1 : _bearingNc(15, 10) = -1
        _bearingNgamma(16, 1) = 8.48 : _bearingNgamma(16, 2) = 6.47 : _bearingNgamma(16, 3) = 4.59 : _bearingNgamma(16, 4) = 2.98 : _bearingNgamma(16, 5) = 1.68 : _bearingNgamma(16, 6) = 0.86 : _bearingNgamma(16, 7) = 0.38 : _bearingNgamma(16, 8) = -1 : _bearingNgamma(16, 9) = -1 : _bearingNgamma(16, 10) = -1
        _bearingNq(16, 1) = 13.76 : _bearingNq(16, 2) = 11.75 : _bearingNq(16, 3) = 9.77 : _bearingNq(16, 4) = 7.83 : _bearingNq(16, 5) = 5.93 : _bearingNq(16, 6) = 4.43 : _bearingNq(16, 7) = 1.98 : _bearingNq(16, 8) = -1 : _bearingNq(16, 9) = -1 : _bearingNq(16, 10) = -1
        _bearingNc(16, 1) = 24.49 : _bearingNc(16, 2) = 20.65 : _bearingNc(16, 3) = 16.83 : _bearingNc(16, 4) = 13.09 : _bearingNc(16, 5) = 9.43 : _bearingNc(16, 6) = 6.58 : _bearingNc(16, 7) = 2.74 : _bearingNc(16, 8) = -1 : _bearingNc(16, 9) = -1 : _bearingNc(16, 10) = -1
        _bearingNgamma(17, 1) = 9.78 : _bearingNgamma(17, 2) = 7.46 : _bearingNgamma(17, 3) = 5.3 : _bearingNgamma(17, 4) = 3.46 : _bearingNgamma(17, 5) = 2 : _bearingNgamma(17, 6) = 1.01 : _bearingNgamma(17, 7) = 0.57 : _bearingNgamma(17, 8) = -1 : _bearingNgamma(17, 9) = -1 : _bearingNgamma(17, 10) = -1
        _bearingNq(17, 1) = 15.3 : _bearingNq(17, 2) = 13.05 : _bearingNq(17, 3) = 10.82 : _bearingNq(17, 4) = 8.67 : _bearingNq(17, 5) = 6.61 : _bearingNq(17, 6) = 4.84 : _bearingNq(17, 7) = 2.97 : _bearingNq(17, 8) = -1 : _bearingNq(17, 9) = -1 : _bearingNq(17, 10) = -1
        _bearingNc(17, 1) = 26.37 : _bearingNc(17, 2) = 22.22 : _bearingNc(17, 3) = 18.11 : _bearingNc(17, 4) = 14.13 : _bearingNc(17, 5) = 10.3 : _bearingNc(17, 6) = 7.09 : _bearingNc(17, 7) = 4.11 : _bearingNc(17, 8) = -1 : _bearingNc(17, 9) = -1 : _bearingNc(17, 10) = -1
        _bearingNgamma(18, 1) = 11.09 : _bearingNgamma(18, 2) = 8.44 : _bearingNgamma(18, 3) = 6 : _bearingNgamma(18, 4) = 3.95 : _bearingNgamma(18, 5) = 2.31 : _bearingNgamma(18, 6) = 1.15 : _bearingNgamma(18, 7) = 0.76 : _bearingNgamma(18, 8) = -1 : _bearingNgamma(18, 9) = -1 : _bearingNgamma(18, 10) = -1
        _bearingNq(18, 1) = 16.85 : _bearingNq(18, 2) = 14.34 : _bearingNq(18, 3) = 11.88 : _bearingNq(18, 4) = 9.52 : _bearingNq(18, 5) = 7.28 : _bearingNq(18, 6) = 5.26 : _bearingNq(18, 7) = 3.96 : _bearingNq(18, 8) = -1 : _bearingNq(18, 9) = -1 : _bearingNq(18, 10) = -1
        _bearingNc(18, 1) = 28.26 : _bearingNc(18, 2) = 23.78 : _bearingNc(18, 3) = 19.4 : _bearingNc(18, 4) = 15.18 : _bearingNc(18, 5) = 11.18 : _bearingNc(18, 6) = 7.59 : _bearingNc(18, 7) = 5.48 : _bearingNc(18, 8) = -1 : _bearingNc(18, 9) = -1 : _bearingNc(18, 10) = -1
        _bearingNgamma(19, 1) = 12.39 : _bearingNgamma(19, 2) = 9.43 : _bearingNgamma(19, 3) = 6.71 : _bearingNgamma(19, 4) = 4.44 : _bearingNgamma(19, 5) = 2.63 : _bearingNgamma(19, 6) = 1.3 : _bearingNgamma(19, 7) = 0.95 : _bearingNgamma(19, 8) = -1 : _bearingNgamma(19, 9) = -1 : _bearingNgamma(19, 10) = -1
        _bearingNq(19, 1) = 18.4 : _bearingNq(19, 2) = 15.63 : _bearingNq(19, 3) = 12.94 : _bearingNq(19, 4) = 10.37 : _bearingNq(19, 5) = 7.96 : _bearingNq(19, 6) = 5.67 : _bearingNq(19, 7) = 4.95 : _bearingNq(19, 8) = -1 : _bearingNq(19, 9) = -1 : _bearingNq(19, 10) = -1
        _bearingNc(19, 1) = 30.14 : _bearingNc(19, 2) = 25.34 : _bearingNc(19, 3) = 20.68 : _bearingNc(19, 4) = 16.23 : _bearingNc(19, 5) = 12.05 : _bearingNc(19, 6) = 8.09 : _bearingNc(19, 7) = 6.85 : _bearingNc(19, 8) = -1 : _bearingNc(19, 9) = -1 : _bearingNc(19, 10) = -1
        ' Row 20 is where values in column 1 jump sharply: Ngamma goes from 12.39 in row 19 to
        ' 27.5, and Nc goes from 30.14 to 46.12.
        _bearingNgamma(20, 1) = 27.5 : _bearingNgamma(20, 2) = 20.58 : _bearingNgamma(20, 3) = 14.63 : _bearingNgamma(20, 4) = 9.79 : _bearingNgamma(20, 5) = 6.08 : _bearingNgamma(20, 6) = 3.38 : _bearingNgamma(20, 7) = 1.6 : _bearingNgamma(20, 8) = -1 : _bearingNgamma(20, 9) = -1 : _bearingNgamma(20, 10) = -1
        _bearingNq(20, 1) = 33.3 : _bearingNq(20, 2) = 27.86 : _bearingNq(20, 3) = 22.77 : _bearingNq(20, 4) = 18.12 : _bearingNq(20, 5) = 13.94 : _bearingNq(20, 6) = 10.24 : _bearingNq(20, 7) = 7.04 : _bearingNq(20, 8) = -1 : _bearingNq(20, 9) = -1 : _bearingNq(20, 10) = -1
        _bearingNc(20, 1) = 46.12 : _bearingNc(20, 2) = 38.36 : _bearingNc(20, 3) = 31.09 : _bearingNc(20, 4) = 24.45 : _bearingNc(20, 5) = 18.48 : _bearingNc(20, 6) = 13.19 : _bearingNc(20, 7) = 8.63 : _bearingNc(20, 8) = -1 : _bearingNc(20, 9) = -1 : _bearingNc(20, 10) = -1
        ' Row 21 is the first row with eight valid columns, and its column 1 values rise again, to
        ' 66.01, 64.19 and 75.31.
        _bearingNgamma(21, 1) = 66.01 : _bearingNgamma(21, 2) = 48.3 : _bearingNgamma(21, 3) = 33.84 : _bearingNgamma(21, 4) = 22.56 : _bearingNgamma(21, 5) = 14.18 : _bearingNgamma(21, 6) = 8.26 : _bearingNgamma(21, 7) = 4.3 : _bearingNgamma(21, 8) = 2.79 : _bearingNgamma(21, 9) = -1 : _bearingNgamma(21, 10) = -1
        _bearingNq(21, 1) = 64.19 : _bearingNq(21, 2) = 52.71 : _bearingNq(21, 3) = 42.37 : _bearingNq(21, 4) = 33.26 : _bearingNq(21, 5) = 25.39 : _bearingNq(21, 6) = 18.7 : _bearingNq(21, 7) = 13.11 : _bearingNq(21, 8) = 10.46 : _bearingNq(21, 9) = -1 : _bearingNq(21, 10) = -1
        _bearingNc(21, 1) = 75.31 : _bearingNc(21, 2) = 61.63 : _bearingNc(21, 3) = 49.31 : _bearingNc(21, 4) = 38.45 : _bearingNc(21, 5) = 29.07 : _bearingNc(21, 6) = 21.1 : _bearingNc(21, 7) = 14.43 : _bearingNc(21, 8) = 11.27 : _bearingNc(21, 9) = -1 : _bearingNc(21, 10) = -1
        ' Row 22 is the last row filled and the only one with nine valid columns. Only column 10
        ' stays -1 in this row.
        _bearingNgamma(22, 1) = 177.61 : _bearingNgamma(22, 2) = 126.09 : _bearingNgamma(22, 3) = 86.2 : _bearingNgamma(22, 4) = 56.5 : _bearingNgamma(22, 5) = 32.26 : _bearingNgamma(22, 6) = 20.73 : _bearingNgamma(22, 7) = 11.26 : _bearingNgamma(22, 8) = 5.45 : _bearingNgamma(22, 9) = 5.22 : _bearingNgamma(22, 10) = -1
        _bearingNq(22, 1) = 134.87 : _bearingNq(22, 2) = 108.24 : _bearingNq(22, 3) = 85.16 : _bearingNq(22, 4) = 65.58 : _bearingNq(22, 5) = 49.26 : _bearingNq(22, 6) = 35.93 : _bearingNq(22, 7) = 25.24 : _bearingNq(22, 8) = 16.82 : _bearingNq(22, 9) = 16.42 : _bearingNq(22, 10) = -1
        ' In row 22, Nc repeats 15.82 in columns 8 and 9. So the values in this row are
        ' non-increasing from left to right rather than strictly falling.
        _bearingNc(22, 1) = 133.87 : _bearingNc(22, 2) = 107.23 : _bearingNc(22, 3) = 84.16 : _bearingNc(22, 4) = 64.58 : _bearingNc(22, 5) = 48.26 : _bearingNc(22, 6) = 34.93 : _bearingNc(22, 7) = 24.24 : _bearingNc(22, 8) = 15.82 : _bearingNc(22, 9) = 15.82 : _bearingNc(22, 10) = -1
    End Sub

	Private Sub Fund_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged

	End Sub

	Private Sub Fund_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate

	End Sub

	''' <summary>
	''' Runs on every mouse move over the form's own surface. It converts the pointer position from
	''' pixels to twips so that _lastTwipsY is in the same unit as VB6-style form coordinates.
	''' </summary>
	Private Sub Fund_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
		' Button is the MouseButtons flag value integer-divided by SYNCHRONIZE. The result is kept
		' in a local variable that is not used later in this handler.
		Dim Button As Short = eventArgs.Button \ SYNCHRONIZE
		' Keys.Shift, Keys.Control and Keys.Alt are &H10000, &H20000 and &H40000. Integer-dividing
		' ModifierKeys by &H10000 therefore yields a VB6-style mask of 1, 2 and 4; for example,
		' Ctrl+Shift gives 3.
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		' The X conversion is kept in a local variable and is not stored, unlike Y.
		Dim x As Single = VB6.PixelsToTwipsX(eventArgs.X)
		Dim y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
		' Overwritten on each mouse move, so _lastTwipsY always holds the most recent vertical
		' position seen over the form, in twips.
		_lastTwipsY = y
		' An OLE color is laid out as &HBBGGRR, so &HFF0000 is pure blue. Each mouse move resets
		' Label9, Label10 and Label13 to that color, whatever color they held before.
		Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
		Label10.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
		Label13.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
	End Sub

	Private Sub Fund_QueryAccessibilityHelp(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryAccessibilityHelpEventArgs) Handles Me.QueryAccessibilityHelp

	End Sub

    ''' <summary>
    ''' Sets the form's size from the primary screen resolution, but only while the form is still
    ''' initializing.
    ''' </summary>
    Private Sub Fund_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        ' The guard exits as soon as IsInitializing is False. After initialization ends, resizing
        ' the form leaves its size as the user sets it.
        If Not IsInitializing Then Exit Sub
        ' Any runtime error in the steps below jumps to ErrHandler, which is the end of the Sub.
        ' The error is dropped silently, and the form keeps whatever size it had at that point.
        On Error GoTo ErrHandler
        ' Dim w, v As String makes both variables String. Str() gives a non-negative number a
        ' leading space, which is why the comparisons below use " 800" and " 600".
        Dim w, v As String
        'UPGRADE_WARNING: Screen property Screen.Width has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="3EE2B3D2-D2ED-476C-80F4-4E0F5BC09D27"'
        'UPGRADE_WARNING: Screen property Screen.TwipsPerPixelX has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="3EE2B3D2-D2ED-476C-80F4-4E0F5BC09D27"'
        w = Str(VB6.PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) \ VB6.TwipsPerPixelX())
        'UPGRADE_WARNING: Screen property Screen.Height has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="3EE2B3D2-D2ED-476C-80F4-4E0F5BC09D27"'
        'UPGRADE_WARNING: Screen property Screen.TwipsPerPixelY has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="3EE2B3D2-D2ED-476C-80F4-4E0F5BC09D27"'
        v = Str(VB6.PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) \ VB6.TwipsPerPixelY())
        ' Converting pixels to twips and then integer-dividing by twips per pixel gives back the
        ' screen size in whole pixels. Because the test uses And, the resize happens only when the
        ' width is not 800 and the height is not 600. For example, 1024x768 resizes, while 800x768
        ' and 1024x600 do not.
        If w <> " 800" And v <> " 600" Then
            ' 11385 twips are converted to pixels for the current DPI. At 15 twips per pixel (96
            ' DPI), that is 759 pixels.
            Me.Height = CInt(VB6.TwipsToPixelsY(11385))
            ' Unlike Height, Width is assigned directly in pixels with no twips conversion, so it
            ' stays 1122 pixels at any DPI.
            Me.Width = 1122
        End If
' The normal path falls through to this label as well, so the label is reached both with and
' without an error.
ErrHandler:
    End Sub
	Private Sub Frame7_DragDrop(ByRef Source As System.Windows.Forms.Control, ByRef x As Single, ByRef y As Single)

    End Sub
    ''' <summary>
    ''' Toggles MenuItem17 and keeps Label23(0) visible exactly when the item is unchecked.
    ''' </summary>
    Sub MenuItem17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem17.Click
        ' Clearing the check makes Label23(0) visible again.
        If MenuItem17.Checked Then
            MenuItem17.Checked = False
            Label23(0).Visible = True
        Else
            ' When Frame6 is hidden, the message warns that a calculation by the underlying layer
            ' is possible only for foundations whose ground resistance is computed from a
            ' borehole. The message box is only a warning: execution continues, and the item is
            ' still checked.
            If Frame6.Visible = False Then
                MsgBox("Расчет по подстилающему слою возможен только для фундаментов при расчете Rгр по скважине.", MsgBoxStyle.Exclamation, "Расчет по подстилающему слою")
            End If
            ' Checking the item hides Label23(0), whether or not the warning above was shown.
            MenuItem17.Checked = True
            Label23(0).Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Toggles ModeMenuItems(5) and then calls nnhh on both paths. This Sub has no Handles clause,
    ''' so it runs only where it is called directly.
    ''' </summary>
    Private Sub ModeMenuItem5_Click()
        ' When item 5 is checked, clearing it also copies sys8 into sys9 and clears
        ' ModeMenuItems(7). Checking item 5 leaves item 7 as it was.
        If ModeMenuItems(5).Checked Then
            sys9 = sys8
            ModeMenuItems(5).Checked = False
            ModeMenuItems(7).Checked = False
        Else
            ModeMenuItems(5).Checked = True
        End If
        ' nnhh runs after the check state has already changed, so it sees the new state of items 5
        ' and 7 and the updated sys9.
        Call nnhh()
    End Sub
    ''' <summary>
    ''' Works like the mode toggle above, but without touching any other menu item and without
    ''' calling nnhh afterwards.
    ''' </summary>
    Sub SettingsToggleItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SettingsToggleItem.Click
        If SettingsToggleItem.Checked Then
            ' sys9 is copied from sys8 only on the path that clears the check. Checking the item
            ' leaves sys9 unchanged.
            sys9 = sys8
            SettingsToggleItem.Checked = False
        Else
            SettingsToggleItem.Checked = True
        End If
    End Sub
End Class
