<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form33
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents R1 As RtfReportBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Public WithEvents OpenReportItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents SaveReportItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents FontSize8Item As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents FontSize9Item As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents FontSize10Item As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents FontSize11Item As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents FontSize12Item As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents FontSize14Item As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents FontMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainCalcItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents erert As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents PileMinCalcItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents m_iuerr As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents PunchingCalcItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.R1 = New RtfReportBox()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenReportItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveReportItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontSize8Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontSize9Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontSize10Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontSize11Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontSize12Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontSize14Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainCalcItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.erert = New System.Windows.Forms.ToolStripMenuItem()
        Me.PileMinCalcItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_iuerr = New System.Windows.Forms.ToolStripMenuItem()
        Me.PunchingCalcItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Frame1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.R1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(6, 27)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(1118, 580)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Результаты"
        '
        'ReportText
        '
        Me.R1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.R1.Location = New System.Drawing.Point(12, 18)
        Me.R1.Name = "ReportText"
        Me.R1.Size = New System.Drawing.Size(1095, 550)
        Me.R1.TabIndex = 1
        Me.R1.Text = ""
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.FontMenuItem, Me.MainCalcItem, Me.erert, Me.PileMinCalcItem, Me.m_iuerr, Me.PunchingCalcItem})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1136, 24)
        Me.MainMenu1.TabIndex = 1
        '
        'FileMenuItem
        '
        Me.FileMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenReportItem, Me.SaveReportItem})
        Me.FileMenuItem.Name = "FileMenuItem"
        Me.FileMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.FileMenuItem.Text = "Файл"
        '
        'OpenReportItem
        '
        Me.OpenReportItem.Name = "OpenReportItem"
        Me.OpenReportItem.Size = New System.Drawing.Size(259, 22)
        Me.OpenReportItem.Text = "Открыть отчет системой (*.rtf)"
        '
        'SaveReportItem
        '
        Me.SaveReportItem.Name = "SaveReportItem"
        Me.SaveReportItem.Size = New System.Drawing.Size(259, 22)
        Me.SaveReportItem.Text = "Сохранить отчет"
        '
        'FontMenuItem
        '
        Me.FontMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FontSize8Item, Me.FontSize9Item, Me.FontSize10Item, Me.FontSize11Item, Me.FontSize12Item, Me.FontSize14Item})
        Me.FontMenuItem.Name = "FontMenuItem"
        Me.FontMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.FontMenuItem.Text = "Шрифт"
        '
        'FontSize8Item
        '
        Me.FontSize8Item.Checked = True
        Me.FontSize8Item.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FontSize8Item.Name = "FontSize8Item"
        Me.FontSize8Item.Size = New System.Drawing.Size(139, 22)
        Me.FontSize8Item.Text = "08 (высота)"
        '
        'FontSize9Item
        '
        Me.FontSize9Item.Name = "FontSize9Item"
        Me.FontSize9Item.Size = New System.Drawing.Size(139, 22)
        Me.FontSize9Item.Text = "09 (высота)"
        '
        'FontSize10Item
        '
        Me.FontSize10Item.Name = "FontSize10Item"
        Me.FontSize10Item.Size = New System.Drawing.Size(139, 22)
        Me.FontSize10Item.Text = "10 (высота)"
        '
        'FontSize11Item
        '
        Me.FontSize11Item.Name = "FontSize11Item"
        Me.FontSize11Item.Size = New System.Drawing.Size(139, 22)
        Me.FontSize11Item.Text = "11 (высота)"
        '
        'FontSize12Item
        '
        Me.FontSize12Item.Name = "FontSize12Item"
        Me.FontSize12Item.Size = New System.Drawing.Size(139, 22)
        Me.FontSize12Item.Text = "12 (высота)"
        '
        'FontSize14Item
        '
        Me.FontSize14Item.Name = "FontSize14Item"
        Me.FontSize14Item.Size = New System.Drawing.Size(139, 22)
        Me.FontSize14Item.Text = "14 (высота)"
        '
        'MainCalcItem
        '
        Me.MainCalcItem.Name = "MainCalcItem"
        Me.MainCalcItem.Size = New System.Drawing.Size(116, 20)
        Me.MainCalcItem.Text = "Основной расчет"
        '
        'erert
        '
        Me.erert.Name = "erert"
        Me.erert.Size = New System.Drawing.Size(138, 20)
        Me.erert.Text = "Подколонник - (НДМ)"
        '
        'PileMinCalcItem
        '
        Me.PileMinCalcItem.Name = "PileMinCalcItem"
        Me.PileMinCalcItem.Size = New System.Drawing.Size(170, 20)
        Me.PileMinCalcItem.Text = "Подколонник - Nmin (НДМ)"
        '
        'm_iuerr
        '
        Me.m_iuerr.Name = "m_iuerr"
        Me.m_iuerr.Size = New System.Drawing.Size(127, 20)
        Me.m_iuerr.Text = "Расчет стоимости"
        '
        'PunchingCalcItem
        '
        Me.PunchingCalcItem.Name = "PunchingCalcItem"
        Me.PunchingCalcItem.Size = New System.Drawing.Size(166, 20)
        Me.PunchingCalcItem.Text = "Расчет на продавливание"
        '
        'Form33
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1136, 619)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(10, 36)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form33"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Отчет"
        Me.Frame1.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
