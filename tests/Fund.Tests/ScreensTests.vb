''' <summary>Screens of the main form a new user reaches first: the force axis, the concrete menu, boreholes, structure type.</summary>
Public Class ScreensTests
    <Fact>
    Public Sub Axis_DrawsTheForcesAndGivesTheirResultant()
        Dim main = Ui.StartAnew()
        Ui.Run(Sub()
                   main.cmdrasch(4).PerformClick()
                   Dim v = {"50", "100", "0", "50", "-100", "200", "100", "0", "-100"}
                   For r = 1 To 3
                       main.Command7.PerformClick()
                       For c = 1 To 3 : main.BoreholeGrid.Col = c : main.BoreholeGrid.Text = v((r - 1) * 3 + c - 1) : Next
                   Next
                   main.Command9.PerformClick()
               End Sub)
        Ui.Pump(200)
        Assert.Contains(Ui.Messages, Function(m) m.Contains("X=0.000 мм  Y=0.000 мм") AndAlso m.Contains("N(т)=200.0"))
        Ui.Run(Sub()
                   For r = 1 To 3 : main.BoreholeGrid.Row = 1 : main.Command8.PerformClick() : Next
                   main.cmdrasch(4).PerformClick()
               End Sub)
    End Sub
End Class
