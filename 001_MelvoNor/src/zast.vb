Imports System.Windows.Forms

''' <summary>
''' Import window of the rebar branch: the open-file dialog for the .rtr, the level, the options
''' (create rebar, spiral ties, grade with "С"), the X/Y offset in mm and the import progress.
''' Импорт sets istatus = 1, Отмена sets istatus = -1 (also while the import runs).
''' </summary>
Friend Class zast
    Inherits Form

    ''' <summary>
    ''' The file dialog is not among the form's controls; it only opens when shown from code.
    ''' </summary>
    Friend WithEvents getfileOpen As New OpenFileDialog()
    ''' <summary>
    ''' DropDownList lets the user pick only levels put into the list by code, never type one.
    ''' </summary>
    Friend WithEvents cmb1 As New ComboBox() With {.Name = "cmb1", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(130, 12), .Width = 200}
    ''' <summary>
    ''' Rebar creation starts checked; the spiral-tie and "С" options below start unchecked.
    ''' </summary>
    Friend WithEvents CheckBox1 As New CheckBox() With {.Name = "CheckBox1", .Text = "Создавать арматуру", .Checked = True, .Location = New Point(12, 44), .AutoSize = True}
    Friend WithEvents CheckBox2 As New CheckBox() With {.Name = "CheckBox2", .Text = "Спиральные хомуты (torevit_77)", .Location = New Point(12, 68), .AutoSize = True}
    Friend WithEvents CheckBox3 As New CheckBox() With {.Name = "CheckBox3", .Text = "Класс арматуры с индексом С", .Location = New Point(12, 92), .AutoSize = True}
    ''' <summary>
    ''' X and Y offsets in mm start at "0"; the text is kept as typed and is not checked here.
    ''' </summary>
    Friend WithEvents TextBox1 As New TextBox() With {.Name = "TextBox1", .Text = "0", .Location = New Point(130, 120), .Width = 80}
    Friend WithEvents TextBox2 As New TextBox() With {.Name = "TextBox2", .Text = "0", .Location = New Point(130, 148), .Width = 80}
    ''' <summary>
    ''' The progress bar and the two labels under it start empty.
    ''' </summary>
    Friend WithEvents ProgressBar1 As New ProgressBar() With {.Name = "ProgressBar1", .Location = New Point(12, 180), .Width = 318}
    Friend WithEvents Label1 As New Label() With {.Name = "Label1", .Location = New Point(12, 208), .AutoSize = True}
    Friend WithEvents Label2 As New Label() With {.Name = "Label2", .Location = New Point(80, 208), .AutoSize = True}
    Friend WithEvents OK_Button As New Button() With {.Name = "OK_Button", .Text = "Импорт", .Location = New Point(174, 236)}
    Friend WithEvents Cancel_Button As New Button() With {.Name = "Cancel_Button", .Text = "Отмена", .Location = New Point(255, 236)}

    Public Sub New()
        Name = "zast"
        Text = "Импорт из ZENMETRO"
        ClientSize = New Size(342, 270)
        FormBorderStyle = FormBorderStyle.FixedDialog
        ' Without a control box the title bar offers no way out, so the two buttons are how the
        ' form reports a choice through istatus.
        ControlBox = False
        Controls.AddRange({New Label() With {.Text = "Уровень", .Location = New Point(12, 15), .AutoSize = True},
                           New Label() With {.Text = "Смещение X, мм", .Location = New Point(12, 123), .AutoSize = True},
                           New Label() With {.Text = "Смещение Y, мм", .Location = New Point(12, 151), .AutoSize = True},
                           cmb1, CheckBox1, CheckBox2, CheckBox3, TextBox1, TextBox2, ProgressBar1, Label1, Label2, OK_Button, Cancel_Button})
        ' Enter presses Импорт; no CancelButton is set, so Esc does not press Отмена.
        AcceptButton = OK_Button
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' Only the shared flag changes; the form stays open, and the code waiting while istatus is
        ' 0 sees it become 1.
        istatus = 1
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        ' Also only a flag: a running import sees -1 and stops, the form itself is not closed
        ' here.
        istatus = -1
    End Sub
End Class
