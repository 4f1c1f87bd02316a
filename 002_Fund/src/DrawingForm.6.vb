' Cycles an arrow button through four directions and turns swatch colours on the acad form into
' AutoLISP _color commands. Command11_Click steps the last decimal digit of the shared cpl counter
' through 1 to 4, shows the matching icon from the sdir_ folder, then sets vc3 and runs
' Command9_Click. Each colour routine compares a swatch label's BackColor with seven standard
' colours and writes the command text to the shared sselt field; only the swatch-5 routine also
' copies it to usselt3.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class aut
	Inherits System.Windows.Forms.Form
	
	Public WithEvents Label1 As System.Windows.Forms.Label
	
	Private Sub Command11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command11.Click
		
		' The expression yields the last decimal digit of cpl. For example, cpl = 24 gives 24 - 20
		' = 4, which shows the right arrow and sets cpl to 21. Digits 0 and 5 to 9, and negative
		' values (Fix truncates toward zero), match no case and leave cpl unchanged.
		Select Case cpl - Fix(cpl / 10) * 10
			Case 4
				Command11.Image = System.Drawing.Image.FromFile(sdir_ & "arw05rt.ico")
				' Subtracting 3 wraps digit 4 back to 1 without touching the higher digits.
				cpl = cpl - 3
			Case 1
				Command11.Image = System.Drawing.Image.FromFile(sdir_ & "arw05dn.ico")
				cpl = cpl + 1
			Case 2
				Command11.Image = System.Drawing.Image.FromFile(sdir_ & "arw05lt.ico")
				cpl = cpl + 1
			Case 3
				Command11.Image = System.Drawing.Image.FromFile(sdir_ & "arw05up.ico")
				cpl = cpl + 1
		End Select
		' This runs whether or not a case matched, so Command9_Click always follows.
		vc3 = 555
		Command9_Click(Command9, New System.EventArgs())
		
	End Sub
	
	Private Sub SetCommandFromSwatch5()
		' If no colour matches, sselt keeps its previous value and usselt3 receives that value.
		If System.Drawing.ColorTranslator.ToOle(My.Forms.acad.Label1(5).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White) Then sselt = "(command ""_color"" ""7"")"
		If System.Drawing.ColorTranslator.ToOle(My.Forms.acad.Label1(5).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Red) Then sselt = "(command ""_color"" ""1"")"
		If System.Drawing.ColorTranslator.ToOle(My.Forms.acad.Label1(5).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Lime) Then sselt = "(command ""_color"" ""3"")"
		If System.Drawing.ColorTranslator.ToOle(My.Forms.acad.Label1(5).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Yellow) Then sselt = "(command ""_color"" ""2"")"
		If System.Drawing.ColorTranslator.ToOle(My.Forms.acad.Label1(5).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Blue) Then sselt = "(command ""_color"" ""5"")"
		If System.Drawing.ColorTranslator.ToOle(My.Forms.acad.Label1(5).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Magenta) Then sselt = "(command ""_color"" ""6"")"
		If System.Drawing.ColorTranslator.ToOle(My.Forms.acad.Label1(5).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Cyan) Then sselt = "(command ""_color"" ""4"")"
		usselt3 = sselt
	End Sub
	
	Private Sub rere1()
		' Same mapping for swatch 1, but the result stays only in sselt.
		If System.Drawing.ColorTranslator.ToOle(My.Forms.acad.Label1(1).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White) Then sselt = "(command ""_color"" ""7"")"
		If System.Drawing.ColorTranslator.ToOle(My.Forms.acad.Label1(1).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Red) Then sselt = "(command ""_color"" ""1"")"
		If System.Drawing.ColorTranslator.ToOle(My.Forms.acad.Label1(1).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Lime) Then sselt = "(command ""_color"" ""3"")"
		If System.Drawing.ColorTranslator.ToOle(My.Forms.acad.Label1(1).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Yellow) Then sselt = "(command ""_color"" ""2"")"
		If System.Drawing.ColorTranslator.ToOle(My.Forms.acad.Label1(1).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Blue) Then sselt = "(command ""_color"" ""5"")"
		If System.Drawing.ColorTranslator.ToOle(My.Forms.acad.Label1(1).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Magenta) Then sselt = "(command ""_color"" ""6"")"
		If System.Drawing.ColorTranslator.ToOle(My.Forms.acad.Label1(1).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Cyan) Then sselt = "(command ""_color"" ""4"")"
	End Sub
End Class
