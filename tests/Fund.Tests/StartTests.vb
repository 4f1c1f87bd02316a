Imports System.Reflection

Public Class StartTests
    <Fact>
    Public Sub MainForm_LoadsShowsAndOpensItsMenusAfterTheCountdown()
        Dim main = Ui.Main()
        Assert.True(Ui.Run(Function() main.Visible AndAlso main.Text.StartsWith("ZENMETRO - фундамент")))
        Assert.True(Directory.Exists(Global.Fund.Module1.stempdir_))
        ' Private two-dimensional array read by reflection; its element (1, 1) must be 5.14 to two
        ' decimals.
        Dim nc = CType(GetType(Global.Fund.Fund).GetField("_bearingNc", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main), Array)
        Assert.Equal(5.14, CDbl(nc.GetValue(1, 1)), 2)
        Ui.Pump(4500)
        Assert.True(Ui.Run(Function() main.mnufile.Enabled AndAlso main.FlexGrid.Enabled))
        ' The warning is found among the texts noted by Ui's message-box closer.
        Assert.Contains("Не удалось подключить модуль по расчету осадки!", Ui.Messages)
    End Sub
End Class
