Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the user for the tests: every message box the program opens is noted and closed (or
''' answered, where a test has set the answer to its title), and
''' the message loop is pumped while the program's timers run. The forms live on one thread, so
''' every test runs its steps through Ui.Run on that thread.
''' </summary>
Friend Module Ui
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Answers As New Dictionary(Of String, DialogResult)
    Private ReadOnly thread As New Threading.Thread(AddressOf RunForms) With {.IsBackground = True}
    Private ReadOnly loopReady As New Threading.ManualResetEventSlim()
    Private context As Threading.SynchronizationContext
    Private countedDown As Boolean
    ''' <summary>
    ''' The folder of this run for the files typed into file dialogs. It holds no pictures and stays
    ''' to the end: Mono's dialog makes thumbnails of the pictures in the folder it opens, and its
    ''' OK can then hang.
    ''' </summary>
    Public ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "fundtests-" & Guid.NewGuid().ToString("N"))).FullName

    Private Sub RunForms()
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub() CloseMessages()
        closer.Start()
        context = New WindowsFormsSynchronizationContext()
        Threading.SynchronizationContext.SetSynchronizationContext(context)
        AddHandler AppDomain.CurrentDomain.DomainUnload, AddressOf Park
        loopReady.Set()
        Application.Run()
    End Sub

    ' The runner aborts this thread when the tests are done; an abort inside an X or GDI+ call can
    ' stall the test host, so the thread is parked in a managed wait first.
    Private Sub Park(sender As Object, e As EventArgs)
        Dim parked As New Threading.ManualResetEventSlim()
        context.Post(Sub(state)
                         parked.Set()
                         Threading.Thread.Sleep(Threading.Timeout.Infinite)
                     End Sub, Nothing)
        parked.Wait(5000)
        Directory.Delete(Folder, True)
    End Sub

    Private Sub CloseMessages()
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
            Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
            If Answers.ContainsKey(f.Text) Then f.DialogResult = Answers(f.Text) Else f.Close()
        Next
    End Sub

    ''' <summary>Runs a step of a test on the forms' thread and returns its result.</summary>
    Public Function Run(Of T)(stepFunction As Func(Of T)) As T
        If Not thread.IsAlive Then thread.SetApartmentState(Threading.ApartmentState.STA) : thread.Start() : loopReady.Wait()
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

    ''' <summary>The main form once its countdown has opened the menus and told which modules are missing.</summary>
    Public Function Ready() As Global.Fund.Fund
        Dim f = Main()
        For i = 1 To 80
            If Run(Function() f.mnufile.Enabled) Then Exit For
            Pump(100)
        Next
        If Not countedDown Then Pump(1000) : countedDown = True
        Return f
    End Function

    ''' <summary>The main form with a new project: an edit left open is left with "Отмена", then "Новый"; to "Cохранить данные ?" the user answers "Нет".</summary>
    Public Function StartAnew() As Global.Fund.Fund
        Dim f = Ready()
        Answers("Новый проект") = DialogResult.No
        Run(Sub()
                If f.Text1(1).Visible Then f.InputCommand1.PerformClick()
                f.Nfi1Item0.PerformClick()
            End Sub)
        Return f
    End Function

    ''' <summary>
    ''' A mark typed in the main form: "Применить" opens the fields; R is given (Frame2, Text1(10));
    ''' "Применить" again stores the mark.
    ''' </summary>
    Public Sub EnterMark(f As Global.Fund.Fund, name As String, p As String, Optional ma As String = "4")
        Run(Sub()
                f.Text1(0).Text = name
                f.InputCommand0.PerformClick()
                If f.Command16.Text = "R по скважине" Then f.Command16.PerformClick()
                Dim v = {name, "1.2", "1.2", "1.5/1.8/0", "2/0", p, ma, "3", "1", "1", "30", "0", "0", "0", "0", "0", "0", "0"}
                For i = 1 To 17 : f.Text1(i).Text = v(i) : Next
                f.InputCommand0.PerformClick()
            End Sub)
    End Sub

    ''' <summary>Runs a step on the forms' thread; each file dialog titled `title` it opens gets `file` typed into its name box and OK.</summary>
    Public Sub WithFile(title As String, file As String, stepAction As Action)
        Answering(Function(w) w.Text = title, Sub(w) w.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file, stepAction)
    End Sub

    ''' <summary>An event of a control as the mouse, the keyboard or the window system gives it: its On... method run with e.</summary>
    Public Sub Raise(c As Control, onEvent As String, e As EventArgs)
        c.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>A click of a label, picture or grid cell, as the mouse gives it.</summary>
    Public Sub Click(c As Control)
        Raise(c, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>A window made active, as a click on it does (without a window manager none is made active by itself).</summary>
    Public Sub Activated(w As Form)
        Raise(w, "OnActivated", EventArgs.Empty)
    End Sub

    Public Function Cell(g As AxMSFlexGridLib.AxMSFlexGrid, r As Integer, c As Integer) As String
        g.Row = r : g.Col = c
        Return g.Text
    End Function

    Public Sub SetRow(g As AxMSFlexGridLib.AxMSFlexGrid, r As Integer, ParamArray texts As String())
        g.Row = r
        For c = 0 To texts.Length - 1
            g.Col = c : g.Text = texts(c)
        Next
    End Sub

    ''' <summary>Runs a step on the forms' thread; each input box (a window with an OK button) titled as a key of `typed` gets that text and OK.</summary>
    Public Sub Typing(typed As Dictionary(Of String, String), stepAction As Action)
        Answering(Function(w) typed.ContainsKey(w.Text) AndAlso w.AcceptButton IsNot Nothing, Sub(w) w.Controls.OfType(Of TextBox)().First().Text = typed(w.Text), stepAction)
    End Sub

    ''' <summary>Runs a step on the forms' thread; each dialog it opens that `isFor` picks is filled in by `fill` and accepted.</summary>
    Private Sub Answering(isFor As Func(Of Form, Boolean), fill As Action(Of Form), stepAction As Action)
        Run(Sub()
                Using timer As New Timer With {.Interval = 50}
                    AddHandler timer.Tick,
                        Sub()
                            For Each w In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso isFor(x)).ToList()
                                fill(w)
                                CType(w.AcceptButton, Button).PerformClick()
                            Next
                        End Sub
                    timer.Start()
                    stepAction()
                End Using
            End Sub)
    End Sub
End Module
