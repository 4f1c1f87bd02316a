' Holds the form's drawing resources, a numeric buffer and the designer-declared control fields
' for a Windows Forms window. The constructor calls InitializeComponent to build the controls, and
' Dispose releases the designer's component container before the base form cleans up. Option
' Strict Off allows implicit narrowing conversions and late binding throughout the class, while
' Option Explicit On still requires every variable to be declared.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Partial Friend Class aut
	Inherits System.Windows.Forms.Form
	Dim IsInitializing As Boolean = False
	Dim IsInitializing1 As Boolean = False
	''' <summary>
	''' One white pen kept for the form's lifetime; the Pen(Color) constructor gives it a width of
	''' 1, so it draws single-pixel lines.
	''' </summary>
	Dim _pen1 As New Pen(Color.White)
	''' <summary>
	''' Font sizes default to points, so both fonts render as 7 pt Arial; drawFont2 differs only in
	''' being bold.
	''' </summary>
	Dim drawFont1 As New Font("Arial", 7, FontStyle.Regular)
	Dim drawFont2 As New Font("Arial", 7, FontStyle.Bold)
	''' <summary>
	''' As a field initializer, this value of 10 is assigned right after MyBase.New and before
	''' InitializeComponent runs.
	''' </summary>
	Dim RoundingStep As Integer = 10
	''' <summary>
	''' The upper bound is 18, so the array holds 19 Doubles at indices 0 through 18, all starting
	''' at 0.
	''' </summary>
	Dim _valuesQvrs(18) As Double
#Region "Windows Form Designer generated code "
	''' <summary>
	''' VB runs field initializers after MyBase.New returns, so the pen, fonts and array already
	''' exist when InitializeComponent creates the controls.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Managed components are released only when Disposing is True, which is an explicit
		' Dispose call; on the finalizer path, other managed objects may already be gone.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' This runs on both paths, so the base Form always gets to release its window handle and
		' child controls.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	''' <summary>
	''' WithEvents lets handlers attach through Handles clauses; assigning a new control to one of
	''' these fields moves those handlers to it.
	''' </summary>
	Public WithEvents _Text2_4 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_3 As System.Windows.Forms.TextBox
	Public WithEvents Command27 As System.Windows.Forms.Button
	''' <summary>
	''' A rich text box, so text written here can carry its own fonts and colors for each range,
	''' unlike the plain TextBox fields.
	''' </summary>
	Public WithEvents ResultBox As System.Windows.Forms.RichTextBox
	Public WithEvents _Text2_2 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_1 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_0 As System.Windows.Forms.TextBox
	''' <summary>
	''' In WinForms, radio buttons that share a parent container are mutually exclusive, so checking
	''' one clears the others in that container.
	''' </summary>
	Public WithEvents Option5 As System.Windows.Forms.RadioButton
	Public WithEvents Option6 As System.Windows.Forms.RadioButton
	Public WithEvents Image2 As System.Windows.Forms.PictureBox
	Public WithEvents Image3 As System.Windows.Forms.PictureBox
	Public WithEvents Frame9 As System.Windows.Forms.GroupBox
	Public WithEvents _Label27_4 As System.Windows.Forms.Label
	Public WithEvents _Label27_3 As System.Windows.Forms.Label
	Public WithEvents _Label27_2 As System.Windows.Forms.Label
	Public WithEvents _Label27_1 As System.Windows.Forms.Label
	Public WithEvents _Label27_0 As System.Windows.Forms.Label
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents _Text1_21 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_20 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_19 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_18 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_17 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_16 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_15 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_11 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_10 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_9 As System.Windows.Forms.TextBox
	Public WithEvents Command26 As System.Windows.Forms.Button
	Public WithEvents _Text1_22 As System.Windows.Forms.TextBox
	''' <summary>
	''' An ActiveX progress bar hosted through an AxHost wrapper, so its members follow the COM
	''' control's interface rather than the native WinForms ProgressBar.
	''' </summary>
	Public WithEvents ProgressBar1 As AxComctlLib.AxProgressBar
	Public WithEvents Check4 As System.Windows.Forms.CheckBox
	Public WithEvents Command25 As System.Windows.Forms.Button
	Public WithEvents Check3 As System.Windows.Forms.CheckBox
	Public WithEvents Command24 As System.Windows.Forms.Button
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Command14 As System.Windows.Forms.Button
	Public WithEvents Option4 As System.Windows.Forms.RadioButton
	Public WithEvents Option3 As System.Windows.Forms.RadioButton
	Public WithEvents Command12 As System.Windows.Forms.Button
	Public WithEvents Command6 As System.Windows.Forms.Button
	Public WithEvents Label26 As System.Windows.Forms.Label
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents _Text1_8 As System.Windows.Forms.TextBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents Picture1 As System.Windows.Forms.PictureBox
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents _Command200_0 As System.Windows.Forms.Button
	Public WithEvents _Command200_2 As System.Windows.Forms.Button
	Public WithEvents _Command200_1 As System.Windows.Forms.Button
	Public WithEvents Combo3 As System.Windows.Forms.ComboBox
	Public WithEvents _Text1_14 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_13 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_12 As System.Windows.Forms.TextBox
	Public WithEvents Command20 As System.Windows.Forms.Button
	Public WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents Option1 As System.Windows.Forms.RadioButton
	Public WithEvents Command18 As System.Windows.Forms.Button
	Public WithEvents Command17 As System.Windows.Forms.Button
	Public WithEvents Command16 As System.Windows.Forms.Button
	Public WithEvents Command15 As System.Windows.Forms.Button
	Public WithEvents Label25 As System.Windows.Forms.Label
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
#End Region 
End Class
