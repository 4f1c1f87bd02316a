' Declares the Fund form's control fields: buttons, text boxes, picture boxes, labels and one
' timer, each held so that the class's Handles clauses can receive its events.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility.VB6.BaseLayout
Imports Microsoft.VisualBasic.Compatibility.VB6.TabLayout
Partial Friend Class Fund
    Inherits System.Windows.Forms.Form
#Region "Kontur"

    ''' <summary>
    ''' Each control sits in a WithEvents field, so a method of this class whose Handles clause
    ''' names the field receives that control's events, and assigning a new control to the field
    ''' moves those handlers to the new control.
    ''' </summary>
    Public WithEvents Command13 As System.Windows.Forms.Button
    Public WithEvents Command10 As System.Windows.Forms.Button
    Public WithEvents Command8 As System.Windows.Forms.Button
    Public WithEvents Command9 As System.Windows.Forms.Button
    Public WithEvents Command7 As System.Windows.Forms.Button
    Public WithEvents T3TextBox0 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The three picture boxes share one name stem and differ only in their suffixes, 11 down to 9.
    ''' </summary>
    Public WithEvents _Image3_11 As System.Windows.Forms.PictureBox
    Public WithEvents _Image3_10 As System.Windows.Forms.PictureBox
    Public WithEvents _Image3_9 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The ten text boxes below share one name stem with suffixes running from 9 down to 0.
    ''' </summary>
    Public WithEvents _Text7_9 As System.Windows.Forms.TextBox
    Public WithEvents _Text7_8 As System.Windows.Forms.TextBox
    Public WithEvents _Text7_7 As System.Windows.Forms.TextBox
    Public WithEvents _Text7_6 As System.Windows.Forms.TextBox
    Public WithEvents _Text7_5 As System.Windows.Forms.TextBox
    Public WithEvents _Text7_4 As System.Windows.Forms.TextBox
    Public WithEvents _Text7_3 As System.Windows.Forms.TextBox
    Public WithEvents _Text7_2 As System.Windows.Forms.TextBox
    Public WithEvents _Text7_1 As System.Windows.Forms.TextBox
    Public WithEvents _Text7_0 As System.Windows.Forms.TextBox
    Public WithEvents _Label12_1 As System.Windows.Forms.Label
    Public WithEvents _Label23_1 As System.Windows.Forms.Label
    Public WithEvents _Label12_0 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label29 As Label
    Public WithEvents FirstTextBox As TextBox
    Public WithEvents Label28 As Label
    Public WithEvents SecondTextBox As TextBox
    Public WithEvents ThirdTextBox As TextBox
    Public WithEvents Button2 As Button
    Public WithEvents FourthTextBox As TextBox
    Public WithEvents FifthTextBox As TextBox
    Public WithEvents Timer17 As Timer
    Public WithEvents Button3 As Button
#End Region
End Class
