Namespace WindowsApplication1
''' <summary>
''' Downloads one link into its partial file beside the target (DownloadState.TemporaryPath),
''' continuing a partial file left by an earlier try with a Range request, and moves it to the
''' target once complete. Events are raised on the thread that started the download.
''' </summary>
Public NotInheritable Class FileDownloader
    Public Event DownloadFileProgressChanged As EventHandler(Of DownloadFileProgressChangedEventArgs)
    Public Event DownloadFileCompleted As EventHandler(Of DownloadFileCompletedEventArgs)

    Private canceled As Boolean
    Private operation As AsyncOperation

    Public Sub DownloadFileAsync(ByVal url As String, ByVal destinationPath As String)
        ' The partial file's current length becomes the resume offset. A DownloadState built with
        ' offset 0 is used only to get TemporaryPath. For example, a 1,048,576-byte partial file
        ' requests bytes from 1,048,576 onward, and with no partial file the whole file is
        ' requested.
        Dim rangeStart As Long = 0
        Dim tempPath As String = New DownloadState(url, destinationPath, 0).TemporaryPath
        If File.Exists(tempPath) Then rangeStart = New FileInfo(tempPath).Length

        Dim state As New DownloadState(url, destinationPath, rangeStart)
        ' This must run on the calling thread before the worker starts, because the operation
        ' captures that thread's context, and every Post and PostOperationCompleted runs its
        ' handler there.
        operation = AsyncOperationManager.CreateOperation(state)
        Dim worker As New Thread(AddressOf Download)
        ' A background thread does not keep the process alive once the forms close.
        worker.IsBackground = True
        worker.Start(state)
    End Sub

    Public Sub CancelAsync()
        canceled = True
    End Sub

    Private Sub Download(ByVal argument As Object)
        Dim state As DownloadState = DirectCast(argument, DownloadState)
        Dim failure As Exception = Nothing

        Try
            Dim request As HttpWebRequest = DirectCast(WebRequest.Create(state.Url), HttpWebRequest)
            request.Proxy = CreateProxy()
            If state.RangeStart > 0 Then request.AddRange(state.RangeStart)

            Using response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
                ' A server that ignores the range sends the whole file, which then starts over.
                Dim resuming As Boolean = (response.StatusCode = HttpStatusCode.PartialContent)
                ' Resuming at RangeStart 1000 with a ContentLength of 500 gives CurrentBytes 1000
                ' and TotalBytes 1500. A 200 reply resets CurrentBytes to 0, and the file is
                ' recreated below.
                state.CurrentBytes = If(resuming, state.RangeStart, 0)
                state.TotalBytes = state.CurrentBytes + response.ContentLength

                Using input As Stream = response.GetResponseStream(), _
                      output As New FileStream(state.TemporaryPath, If(resuming, FileMode.Append, FileMode.Create))
                    Dim buffer(65535) As Byte
                    Dim count As Integer = input.Read(buffer, 0, buffer.Length)
                    ' Reads go in 64 KiB chunks (upper bound 65535, so 65536 bytes), and Read
                    ' returns 0 at the end of the stream. Cancellation is checked once per chunk,
                    ' so up to one more chunk is written after CancelAsync.
                    Do While count > 0 AndAlso Not canceled
                        output.Write(buffer, 0, count)
                        state.CurrentBytes += count
                        operation.Post(AddressOf ReportProgress, state)
                        count = input.Read(buffer, 0, buffer.Length)
                    Loop
                End Using
            End Using

            ' A cancelled download keeps its partial file, so a later DownloadFileAsync for the
            ' same target resumes from it.
            If Not canceled Then
                ' File.Move throws when the destination exists, so any older target is deleted
                ' first.
                If File.Exists(state.DestinationPath) Then File.Delete(state.DestinationPath)
                File.Move(state.TemporaryPath, state.DestinationPath)
            End If
        Catch ex As Exception
            ' Any failure, including one in the final move, is handed to the completed event
            ' instead of ending the thread.
            failure = ex
        End Try

        ' Cancelled is reported only when no exception occurred. PostOperationCompleted also ends
        ' the operation, so nothing may be posted on it afterwards.
        operation.PostOperationCompleted(AddressOf ReportCompleted, New DownloadFileCompletedEventArgs(canceled AndAlso failure Is Nothing, failure, state))
    End Sub

    Private Sub ReportProgress(ByVal argument As Object)
        Dim state As DownloadState = DirectCast(argument, DownloadState)
        RaiseEvent DownloadFileProgressChanged(Me, New DownloadFileProgressChangedEventArgs(state.ProgressPercentage, state))
    End Sub

    Private Sub ReportCompleted(ByVal argument As Object)
        RaiseEvent DownloadFileCompleted(Me, DirectCast(argument, DownloadFileCompletedEventArgs))
    End Sub
End Class
End Namespace
