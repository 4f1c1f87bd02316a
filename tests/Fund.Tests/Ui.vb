Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the user for the tests: every message box the program opens is noted and closed, and
''' the message loop is pumped while the program's timers run. The forms live on one thread, so
''' every test runs its steps through Ui.Run on that thread.
''' </summary>
Friend Module Ui
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly thread As New Threading.Thread(AddressOf RunForms) With {.IsBackground = True}
    Private ReadOnly ready As New Threading.ManualResetEventSlim()
    Private context As Threading.SynchronizationContext

    Private Sub RunForms()
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub() CloseMessages()
        closer.Start()
        context = New WindowsFormsSynchronizationContext()
        Threading.SynchronizationContext.SetSynchronizationContext(context)
        ready.Set()
        Application.Run()
    End Sub

    Private Sub CloseMessages()
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
            Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
            f.Close()
        Next
    End Sub

    ''' <summary>Runs a step of a test on the forms' thread and returns its result.</summary>
    Public Function Run(Of T)(stepFunction As Func(Of T)) As T
        If Not thread.IsAlive Then thread.SetApartmentState(Threading.ApartmentState.STA) : thread.Start() : ready.Wait()
        Dim result As T, failure As Exception = Nothing
        context.Send(Sub()
                         Try
                             result = stepFunction()
                         Catch ex As Exception
                             failure = ex
                         End Try
                     End Sub, Nothing)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        Return result
    End Function

    Public Sub Run(stepAction As Action)
        Run(Function()
                stepAction()
                Return True
            End Function)
    End Sub

    ''' <summary>Lets the program's timers and messages run for the given time.</summary>
    Public Sub Pump(milliseconds As Integer)
        Threading.Thread.Sleep(milliseconds)
        Run(Sub() Application.DoEvents())
    End Sub

    ''' <summary>The main form as the program starts it: its default instance, shown, its countdown run out.</summary>
    Public Function Main() As Global.Fund.Fund
        Return Run(Function()
                       Dim f = Global.Fund.My.MyProject.Forms.Fund
                       If Not f.Visible Then f.Show()
                       Return f
                   End Function)
    End Function
End Module
