' Declares a set of controls for the aut form, and a helper that turns the background color of
' acad.Label1(4) into a LISP-style command string stored in usselt4. The helper recognises only
' seven colors. It writes no other state and returns nothing, so callers must read usselt4 after
' calling it.
Imports Microsoft.Win32
Imports System.Math
Imports AxMSFlexGridLib
Imports System.Drawing.Imaging

Partial Class aut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets event handlers in the class attach to these controls through a Handles
    ''' clause. Public exposes them to other code that holds the form.
    ''' </summary>
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command13 As System.Windows.Forms.Button
    Public WithEvents Command19 As System.Windows.Forms.Button
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Public WithEvents TextBox4 As System.Windows.Forms.TextBox
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents TextBox3 As System.Windows.Forms.TextBox
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents TextBox6 As System.Windows.Forms.TextBox
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents TextBox5 As System.Windows.Forms.TextBox
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents Label40 As System.Windows.Forms.Label
    Public WithEvents Combo8 As System.Windows.Forms.ComboBox

    Public WithEvents Check5 As System.Windows.Forms.CheckBox
    Public WithEvents TextBox7 As System.Windows.Forms.TextBox
    Public WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Public WithEvents Option255MenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Option355MenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Option245MenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Button2 As System.Windows.Forms.Button

    ''' <summary>
    ''' Picks the color number by comparing OLE color values, so a label color built from the same
    ''' RGB as a named color still matches; comparing the Color structures directly would not. If
    ''' the color is none of the seven, usselt4 keeps whatever value it already had.
    ''' </summary>
    Private Sub usss1()
        ' Chr(34) supplies the double quotes, so for white the result reads (command "_color"
        ' "7"). Each test runs independently, and because the seven colors differ, at most one
        ' assignment happens. Red gives 1, yellow 2, lime 3, cyan 4, blue 5 and magenta 6.
        If ColorTranslator.ToOle(acad.Label1(4).BackColor) = ColorTranslator.ToOle(Color.White) Then usselt4 = ("(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "7" & Chr(34) & ")")
        If ColorTranslator.ToOle(acad.Label1(4).BackColor) = ColorTranslator.ToOle(Color.Red) Then usselt4 = ("(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "1" & Chr(34) & ")")
        If ColorTranslator.ToOle(acad.Label1(4).BackColor) = ColorTranslator.ToOle(Color.Lime) Then usselt4 = ("(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "3" & Chr(34) & ")")
        If ColorTranslator.ToOle(acad.Label1(4).BackColor) = ColorTranslator.ToOle(Color.Yellow) Then usselt4 = ("(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "2" & Chr(34) & ")")
        If ColorTranslator.ToOle(acad.Label1(4).BackColor) = ColorTranslator.ToOle(Color.Blue) Then usselt4 = ("(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "5" & Chr(34) & ")")
        If ColorTranslator.ToOle(acad.Label1(4).BackColor) = ColorTranslator.ToOle(Color.Magenta) Then usselt4 = ("(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "6" & Chr(34) & ")")
        If ColorTranslator.ToOle(acad.Label1(4).BackColor) = ColorTranslator.ToOle(Color.Cyan) Then usselt4 = ("(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "4" & Chr(34) & ")")

    End Sub

End Class
