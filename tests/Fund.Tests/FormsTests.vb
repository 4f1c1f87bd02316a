Imports System.Reflection

Public Class FormsTests
    <Fact>
    Public Sub EveryForm_OpensAndHidesAsItsDefaultInstanceWithoutFault()
        Ui.Ready()
        Dim before = Ui.Messages.Count, faults As New List(Of String)
        ' The list holds every Form subclass in the program's assembly except the main form, which
        ' the other tests drive.
        Dim names = GetType(Global.Fund.Fund).Assembly.GetTypes().Where(Function(t) t.IsSubclassOf(GetType(Form)) AndAlso t IsNot GetType(Global.Fund.Fund)).Select(Function(t) t.Name).ToList()
        ' WinForms catches exceptions raised in UI event handlers and passes them to
        ' ThreadException instead of throwing them through Show. This handler collects them
        ' alongside the ones the Try catches.
        Dim onThread As Threading.ThreadExceptionEventHandler = Sub(s, e) faults.Add(e.Exception.ToString())
        Ui.Run(Sub() AddHandler Application.ThreadException, onThread)
        For Each name In names
            Try
                Ui.Run(Sub()
                           Dim forms = Global.Fund.My.MyProject.Forms
                           ' Each form is read through the My.Forms property of the same name, so
                           ' the test gets the default instance the program itself uses.
                           Dim f = CType(forms.GetType().GetProperty(name).GetValue(forms), Form)
                           Dim components = CType(f.GetType().GetField("components", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f), ComponentModel.IContainer)
                           ' Only timers that are off before Show are recorded, so the test
                           ' switches off just those the showing turned on and leaves the others
                           ' as they were.
                           Dim idle = If(components?.Components.OfType(Of Timer)().Where(Function(t) Not t.Enabled).ToList(), New List(Of Timer))
                           f.Show()
                           ' What a desktop does on showing: the form is activated.
                           Activated(f)
                           Application.DoEvents()
                           f.Visible = False
                           ' Timers the showing started (keyhttp's update check) do not outlive the test.
                           idle.ForEach(Sub(t) t.Enabled = False)
                       End Sub)
            Catch ex As Exception
                faults.Add(name & ": " & ex.InnerException.ToString())
            End Try
        Next
        Ui.Run(Sub() RemoveHandler Application.ThreadException, onThread)
        ' The count pins the number of forms: adding or removing a form fails here until the 39 is
        ' changed. The message lists the names found.
        Assert.True(names.Count = 39, String.Join(", ", names))
        Assert.True(faults.Count = 0, String.Join(vbLf, faults))
        ' Opening and hiding any form must not show a message.
        Assert.True(Ui.Messages.Count = before, String.Join(vbLf, Ui.Messages.Skip(before)))
    End Sub
End Class
