' Lets the user pick one of the rows in sh_f's FoundationGrid whose first column matches s_ss1,
' and returns the pick through ivibor. Load copies the matching rows into PositionGrid; with at
' most one match it sets ivibor to 1 and hides itself, so Activated closes it without user input.
' Command1 stores the chosen row and re-enables Fund.
Option Strict Off
Option Explicit On
Friend Class PositionPickerForm
	Inherits System.Windows.Forms.Form
	
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' With two or more matches, row 0 is the header, so a data row must be chosen first.
        If PositionGrid.Rows > 2 And PositionGrid.Row = 0 Then '...............................№18 - 4/3/2021
            MsgBox("Выберите позицию в таблице.", MsgBoxStyle.Exclamation, "Позиция")
            Exit Sub
        End If
        ivibor = PositionGrid.Row
        My.Forms.Fund.Enabled = True
        Me.Close()
    End Sub
	
    Private Sub PositionPickerForm_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        If ivibor = 1 Then
            My.Forms.Fund.Enabled = True
            Me.Close()
        End If
    End Sub
	
    Private Sub PositionPickerForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        PositionGrid.Rows = 1 : Dim i As Short
        ' The scan moves FoundationGrid's current row, so the row is saved here and restored at
        ' the end.
        Dim k As Short = My.Forms.sh_f.FoundationGrid.Row

        My.Forms.sh_f.FoundationGrid.Col = 0
        For i = 1 To My.Forms.sh_f.FoundationGrid.Rows - 1
            My.Forms.sh_f.FoundationGrid.Row = i
            If s_ss1 = My.Forms.sh_f.FoundationGrid.Text Then
                PositionGrid.Rows = PositionGrid.Rows + 1 : PositionGrid.Row = PositionGrid.Rows - 1 : Dim j As Short
                For j = 0 To 3
                    My.Forms.sh_f.FoundationGrid.Col = j : PositionGrid.Col = j : PositionGrid.Text = My.Forms.sh_f.FoundationGrid.Text
                Next j
                My.Forms.sh_f.FoundationGrid.Col = 0
            End If
        Next i
        My.Forms.sh_f.FoundationGrid.Row = k : PositionGrid.Row = 0
        If PositionGrid.Rows <= 2 Then ivibor = 1 : My.Forms.Fund.Enabled = True : Me.Visible = False
    End Sub
End Class
