' Appends the Russian heading of the pedestal shear-and-moment calculation to the accumulated
' report text, with a marker and a round-section note added only when their conditions hold.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Friend Class Fund
	Inherits System.Windows.Forms.Form

    Private Sub BuildCalculationText()
        sys9 = sys8

        ' The marker is placed ahead of the heading, and only when wr_p is 3.
        If wr_p = 3 Then _reportText = _reportText + "$m_pro3$"
        _reportText = _reportText + "{ Расчет подколонника на поперечную силу и момент" & vbCrLf
        _reportText = _reportText + "согласно требований СП63.13330.2018 }" & vbCrLf & vbCrLf

        ' Only when this equals 1 is the note added that a round pedestal is calculated as a
        ' square of side 0.89d.
        If f(PedestalIndex, 89) = 1 Then
            _reportText = _reportText + "При круглом сечении подколонника расчет выполняем как для" & vbCrLf
            _reportText = _reportText + "подколонника с квадратной формой сечения с размером стороны," & vbCrLf
            _reportText = _reportText + "равной 0.89d, где d - диаметр круглого подколонника." & vbCrLf & vbCrLf
        End If

        _reportText = _reportText + "*** Расчет на поперечную силу и момент от действия Tа и Mа ***" & vbCrLf
    End Sub

End Class
