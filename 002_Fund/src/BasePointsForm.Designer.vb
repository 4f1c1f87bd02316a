<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sh_bt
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
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents MS1 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents ProgressIndicator As System.Windows.Forms.ProgressBar
    Public WithEvents Image7 As System.Windows.Forms.PictureBox
    Public WithEvents Image8 As System.Windows.Forms.PictureBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sh_bt))
        Me.Image7 = New System.Windows.Forms.PictureBox()
        Me.Image8 = New System.Windows.Forms.PictureBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.MS1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.ProgressIndicator = New System.Windows.Forms.ProgressBar()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.Image7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        CType(Me.MS1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Image7
        '
        Me.Image7.Image = CType(resources.GetObject("Image7.Image"), System.Drawing.Image)
        Me.Image7.Location = New System.Drawing.Point(327, 3)
        Me.Image7.Name = "Image7"
        Me.Image7.Size = New System.Drawing.Size(19, 16)
        Me.Image7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image7.TabIndex = 5
        Me.Image7.TabStop = False
        '
        'Image8
        '
        Me.Image8.Image = CType(resources.GetObject("Image8.Image"), System.Drawing.Image)
        Me.Image8.Location = New System.Drawing.Point(306, 3)
        Me.Image8.Name = "Image8"
        Me.Image8.Size = New System.Drawing.Size(19, 16)
        Me.Image8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image8.TabIndex = 6
        Me.Image8.TabStop = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Button1)
        Me.Frame1.Controls.Add(Me.Command2)
        Me.Frame1.Controls.Add(Me.Command1)
        Me.Frame1.Controls.Add(Me.MS1)
        Me.Frame1.Controls.Add(Me.ProgressIndicator)
        Me.Frame1.Controls.Add(Me.Image7)
        Me.Frame1.Controls.Add(Me.Image8)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(6, 0)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(435, 524)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(60, 414)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(323, 40)
        Me.Command2.TabIndex = 4
        Me.Command2.Text = "           Поворот базовых точек, скважин и высотных                отметок на " &
    "заданный угол"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(60, 387)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(323, 25)
        Me.Command1.TabIndex = 2
        Me.Command1.Text = "Применить"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'PointGrid
        '
        Me.MS1.Location = New System.Drawing.Point(6, 21)
        Me.MS1.Name = "PointGrid"
        Me.MS1.OcxState = CType(resources.GetObject("MS1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MS1.Size = New System.Drawing.Size(421, 361)
        Me.MS1.TabIndex = 1
        '
        'ProgressIndicator
        '
        Me.ProgressIndicator.Location = New System.Drawing.Point(9, 497)
        Me.ProgressIndicator.Name = "ProgressIndicator"
        Me.ProgressIndicator.Size = New System.Drawing.Size(418, 17)
        Me.ProgressIndicator.TabIndex = 3
        Me.ProgressIndicator.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(9, 460)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(418, 31)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Корректировка координат X и Y всех базовых точек  на заданное значение"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'BasePointsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(451, 536)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BasePointsForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Базовые точки"
        CType(Me.Image7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        CType(Me.MS1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Button1 As System.Windows.Forms.Button
End Class
