''' <summary>
''' Runs a test's steps on a thread of its own, as the program's UI thread: the main form's default
''' instance and its event posting belong to that thread, so each test starts a fresh program.
''' </summary>
Friend Module Ui
    Public Sub Run(ByVal Steps As Action)
        Dim Failure As Exception = Nothing
        Dim Worker As New Thread(Sub()
                                     SynchronizationContext.SetSynchronizationContext(Nothing)
                                     OwnPostingControl()
                                     Try
                                         Steps()
                                     Catch ex As Exception
                                         Failure = ex
                                     End Try
                                 End Sub)
        Worker.SetApartmentState(ApartmentState.STA)
        Worker.Start()
        Worker.Join()
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    ''' <summary>
    ''' Mono's WindowsFormsSynchronizationContext posts through one shared control, made on the first
    ''' thread that used it; a later test thread would post completions (e.g. of WebClient requests)
    ''' to that finished thread, where they never run. This gives the control to the current thread.
    ''' </summary>
    Private Sub OwnPostingControl()
        Dim Context As Type = GetType(WindowsFormsSynchronizationContext)
        Dim Field As Reflection.FieldInfo = Context.GetField("invoke_control", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        If Field Is Nothing Then Exit Sub
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(Context.TypeHandle)
        Dim Poster As New Control()
        Poster.CreateControl()
        Field.SetValue(Nothing, Poster)
    End Sub

    ''' <summary>
    ''' Pumps the message loop until the condition holds; False after the timeout.
    ''' </summary>
    Public Function WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 30) As Boolean
        Dim Deadline As Date = Now.AddSeconds(Seconds)
        Do Until Condition()
            If Now > Deadline Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Calls Handler for each modal dialog (a MessageBox or a form shown with ShowDialog) that opens
    ''' on this thread from now on; the handler answers it, e.g. by setting its DialogResult.
    ''' </summary>
    Public Sub OnDialog(ByVal Handler As Action(Of Form))
        Dim Watcher As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler Watcher.Tick, Sub()
                                     For Each Open As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                         If Open.Modal AndAlso Open.Visible AndAlso Open.DialogResult = DialogResult.None Then Handler(Open)
                                     Next
                                 End Sub
        Watcher.Start()
    End Sub

    ''' <summary>
    ''' Answers every modal dialog with Answer and collects what each one said (title and text).
    ''' </summary>
    Public Function AnswerDialogs(ByVal Answer As DialogResult) As List(Of String)
        Dim Seen As New List(Of String)
        OnDialog(Sub(Dialog)
                     Seen.Add(Dialog.Text & vbLf & DialogText(Dialog))
                     Dialog.DialogResult = Answer
                 End Sub)
        Return Seen
    End Function

    ''' <summary>
    ''' The message of a MessageBox (held in a field of Mono's message box form), or the texts of a
    ''' dialog's labels.
    ''' </summary>
    Public Function DialogText(ByVal Dialog As Form) As String
        Dim Field As Reflection.FieldInfo = Dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If Field IsNot Nothing Then Return CStr(Field.GetValue(Dialog))
        Return String.Join(vbLf, Dialog.Controls.OfType(Of Label)().Select(Function(Item) Item.Text))
    End Function
End Module
