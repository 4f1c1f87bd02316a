<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vzv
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
    Public WithEvents Text10 As System.Windows.Forms.TextBox
    Public WithEvents txtKey As System.Windows.Forms.TextBox
    Public WithEvents cboHKey As System.Windows.Forms.ComboBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents _Image5_1 As System.Windows.Forms.PictureBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents _Image5_0 As System.Windows.Forms.PictureBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents File1 As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Public WithEvents txtSubkey As System.Windows.Forms.TextBox
    Public WithEvents LayerGrid2 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents LayerGrid1 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents lblValue As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Image5 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(vzv))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Text10 = New System.Windows.Forms.TextBox()
        Me.txtKey = New System.Windows.Forms.TextBox()
        Me.cboHKey = New System.Windows.Forms.ComboBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me._Image5_1 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me._Image5_0 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.File1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.txtSubkey = New System.Windows.Forms.TextBox()
        Me.LayerGrid2 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.LayerGrid1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.lblValue = New System.Windows.Forms.Label()
        Me.Image5 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.Frame1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        CType(Me._Image5_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame3.SuspendLayout()
        CType(Me._Image5_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        CType(Me.LayerGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayerGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Text10
        '
        Me.Text10.AcceptsReturn = True
        Me.Text10.BackColor = System.Drawing.Color.Red
        Me.Text10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text10.Location = New System.Drawing.Point(18, 15)
        Me.Text10.MaxLength = 0
        Me.Text10.Name = "Text10"
        Me.Text10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text10.Size = New System.Drawing.Size(181, 22)
        Me.Text10.TabIndex = 17
        Me.Text10.Text = "DDE"
        Me.Text10.Visible = False
        '
        'txtKey
        '
        Me.txtKey.AcceptsReturn = True
        Me.txtKey.BackColor = System.Drawing.SystemColors.Window
        Me.txtKey.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKey.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKey.Location = New System.Drawing.Point(249, 111)
        Me.txtKey.MaxLength = 0
        Me.txtKey.Name = "txtKey"
        Me.txtKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKey.Size = New System.Drawing.Size(433, 19)
        Me.txtKey.TabIndex = 13
        Me.txtKey.Text = "SOFTWARE\Microsoft\Visual Basic\6.0\External Tools"
        Me.txtKey.Visible = False
        '
        'cboHKey
        '
        Me.cboHKey.BackColor = System.Drawing.SystemColors.Window
        Me.cboHKey.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboHKey.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboHKey.Items.AddRange(New Object() {"EHBV\IL@>I\J>@EFKB"})
        Me.cboHKey.Location = New System.Drawing.Point(429, 9)
        Me.cboHKey.Name = "cboHKey"
        Me.cboHKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboHKey.Size = New System.Drawing.Size(193, 22)
        Me.cboHKey.TabIndex = 12
        Me.cboHKey.Text = "EHBV\IL@>I\J>@EFKB"
        Me.cboHKey.Visible = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Frame4)
        Me.Frame1.Controls.Add(Me.Frame3)
        Me.Frame1.Controls.Add(Me.Frame2)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(754, 382)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Command1)
        Me.Frame4.Controls.Add(Me._Image5_1)
        Me.Frame4.Controls.Add(Me.Label4)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(12, 303)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(730, 67)
        Me.Frame4.TabIndex = 6
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Результат"
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(549, 21)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(160, 28)
        Me.Command1.TabIndex = 8
        Me.Command1.Text = "Принять в расчет"
        Me.Command1.UseVisualStyleBackColor = False
        '
        '_Image5_1
        '
        Me._Image5_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image5_1.Image = CType(resources.GetObject("_Image5_1.Image"), System.Drawing.Image)
        Me.Image5.SetIndex(Me._Image5_1, CType(1, Short))
        Me._Image5_1.Location = New System.Drawing.Point(75, -18)
        Me._Image5_1.Name = "_Image5_1"
        Me._Image5_1.Size = New System.Drawing.Size(67, 58)
        Me._Image5_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._Image5_1.TabIndex = 9
        Me._Image5_1.TabStop = False
        Me._Image5_1.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(21, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(514, 28)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "    Y' = "
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me._Image5_0)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(12, 231)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(730, 67)
        Me.Frame3.TabIndex = 3
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Заданные параметры"
        '
        '_Image5_0
        '
        Me._Image5_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image5_0.Image = CType(resources.GetObject("_Image5_0.Image"), System.Drawing.Image)
        Me.Image5.SetIndex(Me._Image5_0, CType(0, Short))
        Me._Image5_0.Location = New System.Drawing.Point(42, -15)
        Me._Image5_0.Name = "_Image5_0"
        Me._Image5_0.Size = New System.Drawing.Size(67, 64)
        Me._Image5_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._Image5_0.TabIndex = 0
        Me._Image5_0.TabStop = False
        Me._Image5_0.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(480, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(235, 19)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "-"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(291, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(61, 19)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = " 0 м"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(354, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(124, 19)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "    Грунтовые воды :"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(277, 19)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = " От отметки подошвы до черновой отметки hч :"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.File1)
        Me.Frame2.Controls.Add(Me.txtSubkey)
        Me.Frame2.Controls.Add(Me.LayerGrid2)
        Me.Frame2.Controls.Add(Me.LayerGrid1)
        Me.Frame2.Controls.Add(Me.lblValue)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 12)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(730, 214)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Грунтовые слои от планировки до отметки подошвы"
        '
        'File1
        '
        Me.File1.BackColor = System.Drawing.SystemColors.Window
        Me.File1.Cursor = System.Windows.Forms.Cursors.Default
        Me.File1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.File1.FormattingEnabled = True
        Me.File1.Location = New System.Drawing.Point(48, 69)
        Me.File1.Name = "File1"
        Me.File1.Pattern = "*.*"
        Me.File1.Size = New System.Drawing.Size(103, 49)
        Me.File1.TabIndex = 16
        Me.File1.Visible = False
        '
        'txtSubkey
        '
        Me.txtSubkey.AcceptsReturn = True
        Me.txtSubkey.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubkey.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSubkey.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSubkey.Location = New System.Drawing.Point(63, 144)
        Me.txtSubkey.MaxLength = 0
        Me.txtSubkey.Name = "txtSubkey"
        Me.txtSubkey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSubkey.Size = New System.Drawing.Size(433, 19)
        Me.txtSubkey.TabIndex = 15
        Me.txtSubkey.Text = "HTML Editor"
        Me.txtSubkey.Visible = False
        '
        'LayerGrid2
        '
        Me.LayerGrid2.Location = New System.Drawing.Point(12, 24)
        Me.LayerGrid2.Name = "LayerGrid2"
        Me.LayerGrid2.OcxState = CType(resources.GetObject("MS2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.LayerGrid2.Size = New System.Drawing.Size(709, 178)
        Me.LayerGrid2.TabIndex = 11
        '
        'LayerGrid1
        '
        Me.LayerGrid1.Location = New System.Drawing.Point(12, 21)
        Me.LayerGrid1.Name = "LayerGrid1"
        Me.LayerGrid1.OcxState = CType(resources.GetObject("MS1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.LayerGrid1.Size = New System.Drawing.Size(709, 181)
        Me.LayerGrid1.TabIndex = 2
        '
        'lblValue
        '
        Me.lblValue.BackColor = System.Drawing.SystemColors.Control
        Me.lblValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValue.Location = New System.Drawing.Point(60, 135)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValue.Size = New System.Drawing.Size(433, 17)
        Me.lblValue.TabIndex = 14
        Me.lblValue.Visible = False
        '
        'SoilUnitWeightForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(775, 395)
        Me.Controls.Add(Me.Text10)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.cboHKey)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 33)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SoilUnitWeightForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Подсчет средневзвешенного значения удельного веса грунта"
        Me.Frame1.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        CType(Me._Image5_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        CType(Me._Image5_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        CType(Me.LayerGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayerGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
