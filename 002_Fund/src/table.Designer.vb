<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class table
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(table))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SecondGrid = New System.Windows.Forms.DataGridView()
        Me.FirstGrid = New System.Windows.Forms.DataGridView()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.BriefViewItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllRowsItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_copy_t = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SecondGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FirstGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SecondGrid)
        Me.GroupBox1.Controls.Add(Me.FirstGrid)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 68)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(773, 342)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'SecondGrid
        '
        Me.SecondGrid.AllowUserToAddRows = False
        Me.SecondGrid.AllowUserToDeleteRows = False
        Me.SecondGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.SecondGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SecondGrid.Location = New System.Drawing.Point(195, 90)
        Me.SecondGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.SecondGrid.Name = "SecondGrid"
        Me.SecondGrid.ReadOnly = True
        Me.SecondGrid.RowHeadersVisible = False
        Me.SecondGrid.RowHeadersWidth = 51
        Me.SecondGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SecondGrid.Size = New System.Drawing.Size(433, 208)
        Me.SecondGrid.TabIndex = 1
        Me.SecondGrid.Visible = False
        '
        'FirstGrid
        '
        Me.FirstGrid.AllowUserToAddRows = False
        Me.FirstGrid.AllowUserToDeleteRows = False
        Me.FirstGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.FirstGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FirstGrid.Location = New System.Drawing.Point(125, 63)
        Me.FirstGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.FirstGrid.Name = "FirstGrid"
        Me.FirstGrid.ReadOnly = True
        Me.FirstGrid.RowHeadersVisible = False
        Me.FirstGrid.RowHeadersWidth = 51
        Me.FirstGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.FirstGrid.Size = New System.Drawing.Size(433, 208)
        Me.FirstGrid.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BriefViewItem, Me.AllRowsItem, Me.m_copy_t})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(863, 28)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'BriefViewItem
        '
        Me.BriefViewItem.Name = "BriefViewItem"
        Me.BriefViewItem.Size = New System.Drawing.Size(109, 24)
        Me.BriefViewItem.Text = "Краткий вид"
        '
        'AllRowsItem
        '
        Me.AllRowsItem.Name = "AllRowsItem"
        Me.AllRowsItem.Size = New System.Drawing.Size(98, 24)
        Me.AllRowsItem.Text = "Все строки"
        '
        'm_copy_t
        '
        Me.m_copy_t.Name = "m_copy_t"
        Me.m_copy_t.Size = New System.Drawing.Size(167, 24)
        Me.m_copy_t.Text = "Копировать таблицу"
        '
        'table
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(863, 484)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "table"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form6"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.SecondGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FirstGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents FirstGrid As System.Windows.Forms.DataGridView
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents BriefViewItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllRowsItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondGrid As System.Windows.Forms.DataGridView
    Friend WithEvents m_copy_t As System.Windows.Forms.ToolStripMenuItem
End Class
