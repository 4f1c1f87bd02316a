' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6.Support):
' the conversion and list helpers the upgraded code calls as VB6.X(...).
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        Private Const TwipsPerInch As Double = 1440

        ''' <summary>Screen resolution (dots per inch) in x and y, read from the screen on first use.</summary>
        Private ReadOnly _dpi As New Lazy(Of SizeF)(AddressOf ReadScreenDpi)

        Private Function ReadScreenDpi() As SizeF
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return New SizeF(g.DpiX, g.DpiY)
            End Using
        End Function

        Public Function TwipsPerPixelX() As Single
            Return CSng(TwipsPerInch / _dpi.Value.Width)
        End Function

        Public Function TwipsPerPixelY() As Single
            Return CSng(TwipsPerInch / _dpi.Value.Height)
        End Function

        Public Function TwipsToPixelsX(ByVal x As Double) As Double
            Return x / TwipsPerPixelX()
        End Function

        Public Function TwipsToPixelsY(ByVal y As Double) As Double
            Return y / TwipsPerPixelY()
        End Function

        Public Function PixelsToTwipsX(ByVal x As Double) As Double
            Return x * TwipsPerPixelX()
        End Function

        Public Function PixelsToTwipsY(ByVal y As Double) As Double
            Return y * TwipsPerPixelY()
        End Function

        ''' <summary>VB6 Format: a numeric string is formatted as the number it holds, any other string comes back as it is.</summary>
        Public Function Format(ByVal expression As Object, Optional ByVal style As String = "") As String
            If TypeOf expression Is String Then
                Dim d As Double
                If style = "" OrElse Not Double.TryParse(CStr(expression), d) Then Return CStr(expression)
                expression = d
            End If
            Return Strings.Format(expression, style)
        End Function

        ''' <summary>VB6 List(index): an index past the list gives an empty string.</summary>
        Public Function GetItemString(ByVal list As ComboBox, ByVal index As Integer) As String
            Return If(index < list.Items.Count, list.GetItemText(list.Items(index)), "")
        End Function

        Public Function GetItemString(ByVal list As ListBox, ByVal index As Integer) As String
            Return If(index < list.Items.Count, list.GetItemText(list.Items(index)), "")
        End Function

        Public Sub SetItemString(ByVal list As ComboBox, ByVal index As Integer, ByVal value As String)
            list.Items(index) = value
        End Sub

        Public Function FontChangeSize(ByVal current As Font, ByVal size As Single) As Font
            Return New Font(current.FontFamily, size, current.Style, current.Unit, current.GdiCharSet, current.GdiVerticalFont)
        End Function

        Public Function FontChangeBold(ByVal current As Font, ByVal bold As Boolean) As Font
            Dim style As FontStyle = If(bold, current.Style Or FontStyle.Bold, current.Style And Not FontStyle.Bold)
            Return New Font(current, style)
        End Function

    End Module

End Namespace
