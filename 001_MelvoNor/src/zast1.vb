Imports System.Windows.Forms

''' <summary>
''' Import window of the ground/trench branch: one grid row per code of the export (code, material
''' chosen from the project's materials, colour), the X/Y offset in mm, whether the materials take
''' the codes' colours, whether bodies of one code are joined, and the progress.
''' Импорт sets istatus = 1, Отмена sets istatus = -1.
''' </summary>
Friend Class zast1
    Inherits Form

    Friend WithEvents dgv1 As New CellGrid() With {.Name = "dgv1", .Location = New Point(12, 12), .Size = New Size(420, 160), .AllowUserToAddRows = False, .RowHeadersVisible = False}
    Friend WithEvents TextBox1 As New TextBox() With {.Name = "TextBox1", .Text = "0", .Location = New Point(130, 182), .Width = 80}
    Friend WithEvents TextBox2 As New TextBox() With {.Name = "TextBox2", .Text = "0", .Location = New Point(130, 210), .Width = 80}
    Friend WithEvents RadioButton1 As New RadioButton() With {.Name = "RadioButton1", .Text = "Оставить цвета материалов", .Checked = True, .Location = New Point(230, 182), .AutoSize = True}
    Friend WithEvents RadioButton2 As New RadioButton() With {.Name = "RadioButton2", .Text = "Цвета материалов по кодам", .Location = New Point(230, 206), .AutoSize = True}
    Friend WithEvents CheckBox2 As New CheckBox() With {.Name = "CheckBox2", .Text = "Соединить элементы одного кода", .Location = New Point(12, 240), .AutoSize = True}
    Friend WithEvents ProgressBar1 As New ProgressBar() With {.Name = "ProgressBar1", .Location = New Point(12, 268), .Width = 420}
    Friend WithEvents Label1 As New Label() With {.Name = "Label1", .Location = New Point(12, 296), .AutoSize = True}
    Friend WithEvents Label3 As New Label() With {.Name = "Label3", .Text = "Элементов:", .Location = New Point(80, 296), .AutoSize = True}
    Friend WithEvents OK_Button As New Button() With {.Name = "OK_Button", .Text = "Импорт", .Location = New Point(276, 322)}
    Friend WithEvents Cancel_Button As New Button() With {.Name = "Cancel_Button", .Text = "Отмена", .Location = New Point(357, 322)}

    Public Sub New()
        Name = "zast1"
        Text = "Импорт грунтов из ZENMETRO"
        ClientSize = New Size(444, 356)
        FormBorderStyle = FormBorderStyle.FixedDialog
        ControlBox = False
        dgv1.Columns.Add("Код", "Код")
        dgv1.Columns.Add("Материал", "Материал")
        dgv1.Columns.Add("", "")
        dgv1.Columns.Add("Цвет", "Цвет")
        dgv1.Columns(0).ReadOnly = True
        dgv1.Columns(1).Width = 200
        dgv1.Columns(2).Width = 20
        Controls.AddRange({New Label() With {.Text = "Смещение X, мм", .Location = New Point(12, 185), .AutoSize = True},
                           New Label() With {.Text = "Смещение Y, мм", .Location = New Point(12, 213), .AutoSize = True},
                           dgv1, TextBox1, TextBox2, RadioButton1, RadioButton2, CheckBox2, ProgressBar1, Label1, Label3, OK_Button, Cancel_Button})
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        istatus = 1
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        istatus = -1
    End Sub
End Class

''' <summary>
''' The grid of zast1. Setting a cell replaces the cell at that place; Mono's DataGridView inserts
''' the new cell beside the old one, which moves the row's later cells one column on.
''' </summary>
Friend Class CellGrid
    Inherits DataGridView

    Default Public Shadows Property Item(columnIndex As Integer, rowIndex As Integer) As DataGridViewCell
        Get
            Return MyBase.Item(columnIndex, rowIndex)
        End Get
        Set(value As DataGridViewCell)
            Rows(rowIndex).Cells.RemoveAt(columnIndex)
            Rows(rowIndex).Cells.Insert(columnIndex, value)
        End Set
    End Property
End Class
