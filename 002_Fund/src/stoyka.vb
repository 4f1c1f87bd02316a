' Declares one part of a Windows Forms window class whose fields hold its controls: labels, text
' boxes, two combo boxes, one check box, seven buttons, two group boxes, a grid and eleven grid
' column fields, plus a flag and two Single values. Because the class is Partial, these fields are
' shared with its other parts, which must create the controls before use; until then every field
' is Nothing.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class stoyka
    Inherits System.Windows.Forms.Form

    'Обязательно для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from any code in the same assembly, and WithEvents turns
    ''' the field into a property, so reassigning it moves any Handles-bound event handlers to the
    ''' new object.
    ''' </summary>
    Friend WithEvents Label21 As Label
    Friend WithEvents ParameterTextBox17 As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents ParameterTextBox15 As TextBox
    Friend WithEvents ParameterComboBox3 As ComboBox
    Friend WithEvents Label25 As Label
    Friend WithEvents ParameterTextBox21 As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents ParameterTextBox23 As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents ParameterTextBox22 As TextBox
    Friend WithEvents Button6 As Button
    Friend WithEvents ParameterTextBox27 As TextBox
    Friend WithEvents ParameterTextBox26 As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents ParameterTextBox25 As TextBox
    Friend WithEvents ParameterTextBox24 As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents ParameterComboBox4 As ComboBox
    Friend WithEvents Label30 As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents OptionCheckBox2 As CheckBox
    Friend WithEvents Label32 As Label
    Friend WithEvents TextBox32 As TextBox
    Friend WithEvents Button7 As Button
    Friend WithEvents Label33 As Label
    Friend WithEvents ParameterTextBox28 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Button8 As Button
    Friend WithEvents Button9 As Button
    ''' <summary>
    ''' The column fields below are kept separately so code can refer to one column directly instead
    ''' of looking it up by index or name.
    ''' </summary>
    Friend WithEvents LoadDataGrid2 As DataGridView
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents Button11 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Button12 As Button
    ''' <summary>
    ''' The declared type, not the name, sets the cell kind: this column, the one named
    ''' DataGridViewTextBoxColumn2 and Column10 are combo box columns whose cells offer a drop-down
    ''' list, while the other eight hold text.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewComboBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewComboBoxColumn

    ''' <summary>
    ''' A class-level Dim is private, and this Boolean starts as False until some code sets it.
    ''' </summary>
    Dim _isInitialized As Boolean
    ''' <summary>
    ''' Both Single fields start at 0 until some code assigns them.
    ''' </summary>
    Dim _scaleY, _scaleX As Single
End Class
