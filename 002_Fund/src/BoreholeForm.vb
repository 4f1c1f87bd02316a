' Declares a Windows Forms form holding a flex grid, group boxes, text, check and radio controls,
' picture boxes, buttons, a timer, a color dialog and a tooltip, plus form-level drawing objects
' and state fields. The constructor runs the base constructor and then InitializeComponent, so
' every control field is Nothing until that call returns. Dispose releases the component container
' before the base form's own resources. Option Strict Off permits late binding and implicit
' narrowing conversions throughout the class, including assignments to the Short fields below.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Collections.Generic
Imports System.Management
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class skvaj
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
        ''' <summary>
        ''' Field initializers in this class run after MyBase.New and before InitializeComponent, so
        ''' the pens, fonts and brush already exist when the controls are built.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
            MyBase.New()
            'This call is required by the Windows Form Designer.
            InitializeComponent()
        End Sub
        'Form overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
            If Disposing Then
                ' The container can be Nothing when no component was registered with it, so the
                ' check guards against a null reference.
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
            ' The base Dispose runs whether Disposing is True or False, so the form's own handles
            ' are released on both the explicit and finalizer paths.
            MyBase.Dispose(Disposing)
        End Sub
        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer
        Public ToolTip1 As System.Windows.Forms.ToolTip
        ''' <summary>
        ''' WithEvents lets Handles clauses in this class bind to the grid's events, and assigning a
        ''' new object to the field moves those handlers to it.
        ''' </summary>
        Public WithEvents BaseGrid As AxMSFlexGridLib.AxMSFlexGrid
        Public WithEvents Label20 As System.Windows.Forms.Label
        Public WithEvents Frame10 As System.Windows.Forms.GroupBox
        ''' <summary>
        ''' Declared without WithEvents, so no Handles clause can bind to this dialog's events.
        ''' </summary>
        Public Cdia1Color As System.Windows.Forms.ColorDialog
        Public WithEvents Command4 As System.Windows.Forms.Button
        Public WithEvents Command3 As System.Windows.Forms.Button
        Public WithEvents Command2 As System.Windows.Forms.Button
        Friend WithEvents Image9 As System.Windows.Forms.PictureBox
        Friend WithEvents Image8 As System.Windows.Forms.PictureBox
        Friend WithEvents Image7 As System.Windows.Forms.PictureBox
        Friend WithEvents Label11 As System.Windows.Forms.Label
        Friend WithEvents Check1 As System.Windows.Forms.CheckBox
        Friend WithEvents Check2 As System.Windows.Forms.CheckBox
        Friend WithEvents Command1 As System.Windows.Forms.Button
        Friend WithEvents Frame13 As System.Windows.Forms.GroupBox
        Friend WithEvents Label18 As System.Windows.Forms.Label
        Friend WithEvents Label17 As System.Windows.Forms.Label
        Friend WithEvents Label16 As System.Windows.Forms.Label
        Friend WithEvents Label12 As System.Windows.Forms.Label
        Friend WithEvents Image4 As System.Windows.Forms.PictureBox
        Friend WithEvents Image3 As System.Windows.Forms.PictureBox
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Label25 As System.Windows.Forms.Label
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents Label31 As System.Windows.Forms.Label
        Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
        Friend WithEvents Text5 As System.Windows.Forms.TextBox
        Friend WithEvents Command10 As System.Windows.Forms.Button
        Friend WithEvents Timer1 As System.Windows.Forms.Timer
        Friend WithEvents Text2 As System.Windows.Forms.TextBox
        Friend WithEvents Image2 As System.Windows.Forms.PictureBox
        Friend WithEvents Image1 As System.Windows.Forms.PictureBox
        Friend WithEvents Label8 As System.Windows.Forms.Label
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents Option5 As System.Windows.Forms.RadioButton
        Friend WithEvents Option3 As System.Windows.Forms.RadioButton
        Friend WithEvents Label15 As System.Windows.Forms.Label
        Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
        Friend WithEvents Text6 As System.Windows.Forms.TextBox
        Friend WithEvents Text9 As System.Windows.Forms.TextBox
        Friend WithEvents Text8 As System.Windows.Forms.TextBox
        Friend WithEvents Text7 As System.Windows.Forms.TextBox
        Friend WithEvents Image6 As System.Windows.Forms.PictureBox
        Friend WithEvents Image5 As System.Windows.Forms.PictureBox
        Friend WithEvents Label14 As System.Windows.Forms.Label
        Friend WithEvents Label10 As System.Windows.Forms.Label
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents Check4 As System.Windows.Forms.CheckBox
        Friend WithEvents Text1 As System.Windows.Forms.TextBox
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
        Friend WithEvents ContentFrame As System.Windows.Forms.GroupBox
#End Region 
    Dim i_act As Boolean = False
    ''' <summary>
    ''' These drawing objects are created once per form instance and reused by every drawing routine
    ''' in the class.
    ''' </summary>
    Dim _borderPen As New Pen(Color.White)
    Dim drawFont1 As New Font("Arial", 8, FontStyle.Regular)
    Dim drawFont As New Font("Times New Roman", 7, FontStyle.Regular)
    Dim IsInitializing As Boolean = False
    ''' <summary>
    ''' Single fields start at 0, so dividing by them before assignment yields Infinity or NaN
    ''' instead of throwing.
    ''' </summary>
    Dim _zoomWidth As Single
    Dim _zoomHeight As Single
    Dim _zoomWidthAlt As Single
    Dim _zoomHeightAlt As Single
    Dim _highlightBrush As New SolidBrush(Color.AliceBlue)
    ''' <summary>
    ''' Under Option Strict Off, an implicit assignment outside -32768 to 32767 throws
    ''' OverflowException at run time rather than failing to compile.
    ''' </summary>
    Dim ims1row As Short
    Dim ims3row As Short
    Dim ims5row As Short
    Dim ims4row As Short
    ''' <summary>
    ''' In VB.NET, both names in this declaration get the type Short.
    ''' </summary>
    Dim _selectedOption4, ichec As Short

    ''' <summary>
    ''' The upper bound 20 gives 21 elements, indexed 0 through 20, and each element is Nothing
    ''' until it is assigned.
    ''' </summary>
    Dim _pageKeys(20) As String
    Dim sipmort As String = ""

End Class
