''' <summary>
''' Runs the tests' steps on one thread of their own, the program's UI thread (events of web requests
''' are posted back to it). Each test's main form is disposed afterwards, so the next test gets a
''' fresh default instance of it.
''' </summary>
Friend Module Ui
    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly Watchers As New List(Of Windows.Forms.Timer)
    Private Worker As Thread

    Public Sub Run(ByVal Steps As Action)
        SyncLock Work
            If Worker Is Nothing Then
                Worker = New Thread(Sub()
                                        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                        For Each Item As Action In Work.GetConsumingEnumerable()
                                            Item()
                                        Next
                                    End Sub)
                Worker.IsBackground = True
                Worker.SetApartmentState(ApartmentState.STA)
                Worker.Start()
            End If
        End SyncLock
        Dim Failure As Exception = Nothing
        Dim Done As New ManualResetEventSlim()
        Work.Add(Sub()
                     Try
                         Steps()
                     Catch ex As Exception
                         Failure = ex
                     Finally
                         ' Downloads still running are stopped and the requests under way are let
                         ' finish (late messages answered), so that none ends in a later test.
                         AnswerDialogs(DialogResult.OK)
                         For Each Main As frmMain In Application.OpenForms.OfType(Of frmMain)()
                             For Each Row As ListViewItem In Main.lvwDownloads.Items
                                 If TypeOf Row.Tag Is FileDownloader Then DirectCast(Row.Tag, FileDownloader).CancelAsync()
                             Next
                             WaitFor(Function() Main.lvwDownloads.Items.Cast(Of ListViewItem)().All(Function(Row) Row.Tag Is Nothing), 10)
                         Next
                         WaitFor(Function() Not IsLoadingRelated, 10)
                         Dim Quiet As Date = Now.AddMilliseconds(500)
                         WaitFor(Function() Now > Quiet)
                         For Each Watcher As Windows.Forms.Timer In Watchers
                             Watcher.Dispose()
                         Next
                         Watchers.Clear()
                         For Each Open As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                             Open.Dispose()
                         Next
                         Done.Set()
                     End Try
                 End Sub)
        Done.Wait()
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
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
    ''' during this test; the handler answers it, e.g. by setting its DialogResult.
    ''' </summary>
    Public Sub OnDialog(ByVal Handler As Action(Of Form))
        Dim Sightings As New Dictionary(Of Form, Integer)
        Dim Watcher As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler Watcher.Tick, Sub()
                                     Dim Open() As Form = Application.OpenForms.Cast(Of Form)().Where(Function(Item) Item.Modal AndAlso Item.Visible).ToArray()
                                     For Each Gone As Form In Sightings.Keys.Except(Open).ToArray()
                                         Sightings.Remove(Gone)
                                     Next
                                     For Each Dialog As Form In Open
                                         ' A dialog is answered once, on the tick after it first shows, when its Load
                                         ' has run; Mono keeps a reused dialog's last result, so that is cleared first,
                                         ' and a dialog whose answer did not end its modal loop is closed with it.
                                         Sightings(Dialog) = If(Sightings.ContainsKey(Dialog), Sightings(Dialog), 0) + 1
                                         If Sightings(Dialog) = 1 Then
                                             AddHandler Dialog.VisibleChanged, Sub() Sightings.Remove(Dialog)
                                         ElseIf Sightings(Dialog) = 2 Then
                                             If Dialog.DialogResult <> DialogResult.None Then Dialog.DialogResult = DialogResult.None
                                             Handler(Dialog)
                                         ElseIf Dialog.DialogResult <> DialogResult.None Then
                                             Dialog.Close()
                                         End If
                                     Next
                                 End Sub
        Watchers.Add(Watcher)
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
