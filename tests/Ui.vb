''' <summary>
''' Runs a test's steps on a thread of its own, as the program's UI thread: the main form's default
''' instance and its event posting belong to that thread, so each test starts a fresh program.
''' </summary>
Friend Module Ui
    Public Sub Run(ByVal Steps As Action)
        Dim Failure As Exception = Nothing
        Dim Worker As New Thread(Sub()
                                     SynchronizationContext.SetSynchronizationContext(Nothing)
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
End Module
