<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tipso
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(tipso))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cb2 = New System.Windows.Forms.ComboBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.cb1 = New System.Windows.Forms.ComboBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me._Op1_3 = New System.Windows.Forms.RadioButton()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._Op1_2 = New System.Windows.Forms.RadioButton()
        Me._Op1_1 = New System.Windows.Forms.RadioButton()
        Me._Op1_0 = New System.Windows.Forms.RadioButton()
        Me.Op1 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.Option1 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.Op1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Option1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.cb2)
        Me.Frame1.Controls.Add(Me.RadioButton4)
        Me.Frame1.Controls.Add(Me.RadioButton3)
        Me.Frame1.Controls.Add(Me.Command1)
        Me.Frame1.Controls.Add(Me.RadioButton2)
        Me.Frame1.Controls.Add(Me.cb1)
        Me.Frame1.Controls.Add(Me.RadioButton1)
        Me.Frame1.Controls.Add(Me._Op1_3)
        Me.Frame1.Controls.Add(Me.Frame2)
        Me.Frame1.Controls.Add(Me._Op1_2)
        Me.Frame1.Controls.Add(Me._Op1_1)
        Me.Frame1.Controls.Add(Me._Op1_0)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame1.ForeColor = System.Drawing.Color.Black
        Me.Frame1.Location = New System.Drawing.Point(9, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(564, 501)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Тип сооружения"
        '
        'cb2
        '
        Me.cb2.BackColor = System.Drawing.Color.SandyBrown
        Me.cb2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb2.FormattingEnabled = True
        Me.cb2.Items.AddRange(New Object() {"Фундаменты машин с вращающимися частями"})
        Me.cb2.Location = New System.Drawing.Point(9, 315)
        Me.cb2.Name = "cb2"
        Me.cb2.Size = New System.Drawing.Size(524, 22)
        Me.cb2.TabIndex = 15
        '
        'RadioButton4
        '
        Me.RadioButton4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.RadioButton4.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButton4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton4.Location = New System.Drawing.Point(15, 289)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton4.Size = New System.Drawing.Size(397, 20)
        Me.RadioButton4.TabIndex = 14
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Фундаменты оборудования [ тип 12 ]"
        Me.RadioButton4.UseVisualStyleBackColor = False
        '
        'RadioButton3
        '
        Me.RadioButton3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.RadioButton3.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton3.Location = New System.Drawing.Point(15, 266)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton3.Size = New System.Drawing.Size(421, 26)
        Me.RadioButton3.TabIndex = 13
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Фундаменты опор канатных дорог [ тип 11 ]"
        Me.RadioButton3.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(230, 463)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(121, 22)
        Me.Command1.TabIndex = 12
        Me.Command1.Text = "Применить"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.RadioButton2.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton2.Location = New System.Drawing.Point(15, 243)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton2.Size = New System.Drawing.Size(506, 26)
        Me.RadioButton2.TabIndex = 11
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Фундаменты дымовых и вентиляционных труб высотой более 15 метров [ тип 10 ]"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'cb1
        '
        Me.cb1.BackColor = System.Drawing.Color.SandyBrown
        Me.cb1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb1.FormattingEnabled = True
        Me.cb1.Items.AddRange(New Object() {"Опора промежуточная прямая (Yn=1)", "Опора анкерная прямая без разности тяжений (Yn=1.2)", "Опора угловая (промежуточная и анкерная),опора портала ОРУ (Yn=1.3)", "Опора анкерная прямая и концевая с разностью тяжений (Yn=1.3)", "Опора специальная (Yn=1.7)"})
        Me.cb1.Location = New System.Drawing.Point(9, 217)
        Me.cb1.Name = "cb1"
        Me.cb1.Size = New System.Drawing.Size(524, 22)
        Me.cb1.TabIndex = 10
        '
        'RadioButton1
        '
        Me.RadioButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.RadioButton1.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton1.Location = New System.Drawing.Point(15, 170)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton1.Size = New System.Drawing.Size(518, 41)
        Me.RadioButton1.TabIndex = 9
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Фундаменты опор воздушных линий электропередачи и опор открытых распределительны" & _
    "х подстанций напряжением от 1кВ и выше  [ тип 5...9 ]"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        '_Op1_3
        '
        Me._Op1_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Op1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Op1_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Op1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Op1.SetIndex(Me._Op1_3, CType(3, Short))
        Me._Op1_3.Location = New System.Drawing.Point(15, 148)
        Me._Op1_3.Name = "_Op1_3"
        Me._Op1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Op1_3.Size = New System.Drawing.Size(518, 28)
        Me._Op1_3.TabIndex = 7
        Me._Op1_3.TabStop = True
        Me._Op1_3.Text = "Фундаменты отдельно стоящих опор и эстакад под технологические трубопроводы [ тип" & _
    " 4 ]"
        Me._Op1_3.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 365)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(550, 82)
        Me.Frame2.TabIndex = 4
        Me.Frame2.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(6, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(532, 61)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Внимание! Фундамент текущей марки будет рассчитан для указанного типа сооружения." & _
    " При учете сейсмического воздействия программа также автоматически контролирует" & _
    " допустимый отрыв подошвы фундамента."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Op1_2
        '
        Me._Op1_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Op1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Op1_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Op1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Op1.SetIndex(Me._Op1_2, CType(2, Short))
        Me._Op1_2.Location = New System.Drawing.Point(15, 118)
        Me._Op1_2.Name = "_Op1_2"
        Me._Op1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Op1_2.Size = New System.Drawing.Size(274, 31)
        Me._Op1_2.TabIndex = 3
        Me._Op1_2.TabStop = True
        Me._Op1_2.Text = "Фундаменты других сооружений [ тип 3 ]"
        Me._Op1_2.UseVisualStyleBackColor = False
        '
        '_Op1_1
        '
        Me._Op1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Op1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Op1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Op1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Op1.SetIndex(Me._Op1_1, CType(1, Short))
        Me._Op1_1.Location = New System.Drawing.Point(15, 93)
        Me._Op1_1.Name = "_Op1_1"
        Me._Op1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Op1_1.Size = New System.Drawing.Size(506, 33)
        Me._Op1_1.TabIndex = 2
        Me._Op1_1.TabStop = True
        Me._Op1_1.Text = "Остальные случаи фундаментов зданий с мостовыми кранами [ тип 2 ]"
        Me._Op1_1.UseVisualStyleBackColor = False
        '
        '_Op1_0
        '
        Me._Op1_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Op1_0.Checked = True
        Me._Op1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Op1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Op1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Op1.SetIndex(Me._Op1_0, CType(0, Short))
        Me._Op1_0.Location = New System.Drawing.Point(15, 18)
        Me._Op1_0.Name = "_Op1_0"
        Me._Op1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Op1_0.Size = New System.Drawing.Size(531, 82)
        Me._Op1_0.TabIndex = 1
        Me._Op1_0.TabStop = True
        Me._Op1_0.Text = resources.GetString("_Op1_0.Text")
        Me._Op1_0.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(369, 441)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 43)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Название не менять -смотри на fund.bv процедуру ishod_dannye" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label2.Visible = False
        '
        'tipso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(587, 516)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "tipso"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Тип сооружения"
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        CType(Me.Op1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Option1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _Op1_3 As System.Windows.Forms.RadioButton
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents _Op1_2 As System.Windows.Forms.RadioButton
    Public WithEvents _Op1_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Op1_0 As System.Windows.Forms.RadioButton
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Op1 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents Option1 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents cb1 As System.Windows.Forms.ComboBox
    Public WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents cb2 As System.Windows.Forms.ComboBox
    Public WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
