' Declares the controls of a Windows Forms window and the private state that its methods share.
' The controls include labels, text boxes, buttons, combo boxes, a check box, a picture box, open
' and save dialogs, menu items, two timers and a hosted ActiveX system-info control. Because most
' controls are declared WithEvents, handlers bound with Handles clauses are re-attached whenever a
' field is reassigned. The fields below the controls keep their values between event calls for the
' life of each form instance. Option Strict Off permits late binding and implicit narrowing, such
' as storing a Single into a Short field.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class aut
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' This is not WithEvents, so no Handles clause can bind to it. The class is Friend, so Public
	''' here reaches no further than the assembly.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' Assigning any WithEvents field unhooks the old control's Handles-bound handlers and hooks
	''' the new one's.
	''' </summary>
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
	''' <summary>
	''' There are eight text boxes in total, _Text1_0 through _Text1_7, each held in its own field
	''' rather than an array.
	''' </summary>
	Friend WithEvents _Text1_7 As System.Windows.Forms.TextBox
	Friend WithEvents _Text1_6 As System.Windows.Forms.TextBox
	Friend WithEvents Command10 As System.Windows.Forms.Button
	Friend WithEvents Command8 As System.Windows.Forms.Button
	Friend WithEvents Command7 As System.Windows.Forms.Button
	Friend WithEvents _Text1_5 As System.Windows.Forms.TextBox
	Friend WithEvents _Text1_4 As System.Windows.Forms.TextBox
	Friend WithEvents _Text1_3 As System.Windows.Forms.TextBox
	Friend WithEvents _Text1_2 As System.Windows.Forms.TextBox
	Friend WithEvents Command4 As System.Windows.Forms.Button
	Friend WithEvents Command2 As System.Windows.Forms.Button
	Friend WithEvents _Text1_1 As System.Windows.Forms.TextBox
	Friend WithEvents Combo7 As System.Windows.Forms.ComboBox
	''' <summary>
	''' This wraps an ActiveX control, so creating the form depends on that COM component being
	''' registered on the machine.
	''' </summary>
	Friend WithEvents SysInfo1 As AxSysInfoLib.AxSysInfo
	''' <summary>
	''' Both dialogs are Public and not WithEvents, so code calls ShowDialog on them directly and
	''' reads the chosen path afterwards.
	''' </summary>
	Public getfileOpen As System.Windows.Forms.OpenFileDialog
	Public getfileSave As System.Windows.Forms.SaveFileDialog
	Friend WithEvents Image1 As System.Windows.Forms.PictureBox
	Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
	Friend WithEvents Check1 As System.Windows.Forms.CheckBox
	Friend WithEvents Command23 As System.Windows.Forms.Button
	Friend WithEvents Command22 As System.Windows.Forms.Button
	Friend WithEvents Command21 As System.Windows.Forms.Button
	Friend WithEvents _Text1_0 As System.Windows.Forms.TextBox
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Command5 As System.Windows.Forms.Button
	Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
	''' <summary>
	''' A VB6 compatibility ButtonArray lets one handler serve several buttons, telling them apart
	''' through GetIndex.
	''' </summary>
	Friend WithEvents Command200 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Friend WithEvents Label27 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	''' <summary>
	''' The six menu arrays work the same way, routing one Click handler per array across indexed
	''' items.
	''' </summary>
	Friend WithEvents MenuItemsPrimary As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Friend WithEvents MenuItemsSecondary As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Friend WithEvents MenuArrayOne As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Friend WithEvents MenuItemsExtra As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Friend WithEvents MenuItemsSpecial As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Friend WithEvents MenuItemsExit As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Friend WithEvents MenuItemNo As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents SeparatorOne As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents MenuItemOt As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItemSo As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuItemSok As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents SeparatorTwo As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents m_loadbolt As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents Separator8 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents AuxMenuItem As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' Windows Forms timers raise Tick on the UI thread, so tick handlers can touch controls
	''' without marshaling.
	''' </summary>
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
	Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
	Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents Timer2 As System.Windows.Forms.Timer
	Friend WithEvents HomeMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents m_podg_tol As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents m_kategor As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents m_podl_30 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents m_podl_35 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents m_podl_40 As System.Windows.Forms.ToolStripMenuItem

	'Объявляем переменные
	Dim _tableValue As Short
	''' <summary>
	''' Every name in one Dim statement takes the single As type at its end, so both of these are
	''' Short.
	''' </summary>
	Dim _shiftedTableValue, _valueIvbm24 As Short

	Dim _valueIkjj, icmb As Short
	Dim _valueIvbtt, _steelGradeCode As Short
	''' <summary>
	''' String fields start as Nothing. VB's = operator treats Nothing as equal to "", but calling a
	''' member such as Length on Nothing throws.
	''' </summary>
	Dim _textUfs, ScriptBuffer, sivbtt As String
	''' <summary>
	''' Single fields start at 0 and keep about seven significant digits.
	''' </summary>
	Dim vsho, TextScale As Single
	Dim MirrorFlag, _hasExtraDimensions, _valueCgr2, _valueCgr, _valueCgrr As Short
	Dim _valueCgr1, _valueCgr3 As Short
	Dim usselt4, usselt2, usselt1 As String
	Dim usselt3, usselt5 As String
	Dim iobm As Short
	Dim ipoi, irty As Short
	Dim sselt As String
	Dim itrp1, itrp2, irisg As Short
	''' <summary>
	''' These two are Integer, 32-bit, unlike the Short fields around them.
	''' </summary>
	Dim PlateWidth, PlateHeight As Integer
	Dim _valueIiTr, ii_trans1, ii_trans As Short
	''' <summary>
	''' Short counters overflow and raise an exception past 32767 while integer overflow checks are
	''' on.
	''' </summary>
	Dim TopBoltCount, BottomBoltCount As Short
	Dim _valueIch As Short
	Dim i1_trans As Short
	''' <summary>
	''' All seven names here are Single, including those without their own As clause.
	''' </summary>
	Dim BoltDiameter, _floatQdx, WidthA, EdgeOffset, WidthB, _floatQdy, PlateThickness As Single
	Dim SpacingA, SpacingB As Single
	Dim udpop As String
	Dim _valueIi50, _valueIi75 As Short
	Dim _boltLabel As String
End Class
