<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sh_f
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents FoundationGrid As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents BufferGrid As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents HiddenGrid As AxMSFlexGridLib.AxMSFlexGrid
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sh_f))
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.FoundationGrid = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.BufferGrid = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.HiddenGrid = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Cdia1Color = New System.Windows.Forms.ColorDialog()
        Me.Frame1.SuspendLayout()
        CType(Me.FoundationGrid,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.BufferGrid,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.HiddenGrid,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(660, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(49, 16)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Copy"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Button2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Button1)
        Me.Frame1.Controls.Add(Me.TextBox1)
        Me.Frame1.Controls.Add(Me.label2)
        Me.Frame1.Controls.Add(Me.Command3)
        Me.Frame1.Controls.Add(Me.Command2)
        Me.Frame1.Controls.Add(Me.Command1)
        Me.Frame1.Controls.Add(Me.FoundationGrid)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(6, 0)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(718, 592)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = false
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(603, 563)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(109, 23)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Экспорт"
        Me.Button1.UseVisualStyleBackColor = false
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(504, 565)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(93, 20)
        Me.TextBox1.TabIndex = 13
        Me.TextBox1.Text = "123"
        '
        'label2
        '
        Me.label2.AutoSize = true
        Me.label2.Location = New System.Drawing.Point(235, 568)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(263, 13)
        Me.label2.TabIndex = 12
        Me.label2.Text = "Имя файла для экспорта / импорта фундаментов:"
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.Color.FromArgb(CType(CType(211,Byte),Integer), CType(CType(167,Byte),Integer), CType(CType(167,Byte),Integer))
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(8, 534)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(222, 25)
        Me.Command3.TabIndex = 5
        Me.Command3.Text = "Удалить позицию"
        Me.Command3.UseVisualStyleBackColor = false
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.Color.FromArgb(CType(CType(211,Byte),Integer), CType(CType(167,Byte),Integer), CType(CType(167,Byte),Integer))
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(228, 534)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(222, 25)
        Me.Command2.TabIndex = 4
        Me.Command2.Text = "Копировать позицию"
        Me.Command2.UseVisualStyleBackColor = false
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(211,Byte),Integer), CType(CType(167,Byte),Integer), CType(CType(167,Byte),Integer))
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline),System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(449, 534)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(263, 25)
        Me.Command1.TabIndex = 2
        Me.Command1.Text = "Применить"
        Me.Command1.UseVisualStyleBackColor = false
        '
        'FoundationGrid
        '
        Me.FoundationGrid.Location = New System.Drawing.Point(6, 21)
        Me.FoundationGrid.Name = "FoundationGrid"
        Me.FoundationGrid.OcxState = CType(resources.GetObject("MS1.OcxState"),System.Windows.Forms.AxHost.State)
        Me.FoundationGrid.Size = New System.Drawing.Size(704, 507)
        Me.FoundationGrid.TabIndex = 1
        '
        'BufferGrid
        '
        Me.BufferGrid.Location = New System.Drawing.Point(231, 600)
        Me.BufferGrid.Name = "BufferGrid"
        Me.BufferGrid.OcxState = CType(resources.GetObject("MS2.OcxState"),System.Windows.Forms.AxHost.State)
        Me.BufferGrid.Size = New System.Drawing.Size(799, 178)
        Me.BufferGrid.TabIndex = 3
        Me.BufferGrid.Visible = false
        '
        'HiddenGrid
        '
        Me.HiddenGrid.Location = New System.Drawing.Point(799, 87)
        Me.HiddenGrid.Name = "HiddenGrid"
        Me.HiddenGrid.OcxState = CType(resources.GetObject("MS3.OcxState"),System.Windows.Forms.AxHost.State)
        Me.HiddenGrid.Size = New System.Drawing.Size(145, 283)
        Me.HiddenGrid.TabIndex = 6
        Me.HiddenGrid.Visible = false
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(6, 568)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(181, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Цвет импортируемых ростверков:"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.MistyRose
        Me.Button2.Location = New System.Drawing.Point(186, 563)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(35, 26)
        Me.Button2.TabIndex = 16
        Me.Button2.UseVisualStyleBackColor = false
        '
        'FoundationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(734, 602)
        Me.Controls.Add(Me.HiddenGrid)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.BufferGrid)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "FoundationForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Фундаменты"
        Me.Frame1.ResumeLayout(false)
        Me.Frame1.PerformLayout
        CType(Me.FoundationGrid,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.BufferGrid,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.HiddenGrid,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Public WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Cdia1Color As System.Windows.Forms.ColorDialog
End Class
