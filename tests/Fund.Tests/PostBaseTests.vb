''' <summary>"Расчет закрепления стоек" (stoyka) as a person uses it.</summary>
Public Class PostBaseTests
    <Fact>
    Public Sub UnbracedPost_AsksOnlyItsOwnFields_AndGivesAFiniteCapacity()
        Dim main = Ui.StartAnew()
        Ui.Run(Sub() main.m_stoyka.PerformClick())
        Dim st = Ui.Run(Function() Global.Fund.My.MyProject.Forms.stoyka)
        ' case 1: coarse sand, disturbed; post 300 x 300, d 2000; F 10, Mx 5, Qx 2 t; "Безригельное"
        Dim shown = Ui.Run(Function()
                               st.ItemsGrid.Rows.Clear()
                               st.ItemsGrid.Rows.Add("10", "5", "2", "0", "0")
                               st.PrimaryComboBox.SelectedIndex = 0
                               st.RadioButtonOne.Checked = True
                               st.SecondaryComboBox.SelectedIndex = 0
                               st.TextBoxFour.Text = "2000"
                               st.TextBoxFive.Text = "300"
                               st.TextBoxSix.Text = "300"
                               st.TextBoxOne.Text = "0"
                               st.TextBoxTwo.Text = "38"
                               st.TextBoxSeven.Text = "0"
                               st.TextBoxEight.Text = "40"
                               st.TextBoxThree.Text = "1.8"
                               st.ParameterTextBox28.Text = "3000"
                               st.TextBox3.Text = "0.01"
                               st.OptionCheckBox.Checked = False
                               st.ParameterComboBox3.SelectedIndex = 0
                               Return st.ParameterTextBox22.Visible OrElse st.TextBoxNine.Visible OrElse st.TextBoxTwelve.Visible
                           End Function)
        Dim seen = Ui.Messages.Count
        Ui.Run(Sub() st.Button4.PerformClick())
        Dim ratio = Ui.Run(Function() st.TextBox1.Text)
        Ui.Run(Sub() st.Close())
        Assert.False(shown)
        Assert.Empty(Ui.Messages.Skip(seen))
        Dim q As Double
        Assert.True(Double.TryParse(ratio, q) AndAlso q > 0 AndAlso Not Double.IsInfinity(q), ratio)
    End Sub
End Class
