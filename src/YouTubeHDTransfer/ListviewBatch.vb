' Keeps a queue of watch-page links and turns them, one at a time, into entries of the download
' list. NextCheck marks the first item busy and fetches its page asynchronously.
' Wc_DownloadStringCompleted then reads the format data, video id and title, fetches the thumbnail
' and builds a file name, and hands it to AddNewDown unless that file is already on disk or
' queued. Every path then removes the first item, so the first item is always the one being worked
' on. An empty queue ends the batch, clearing BatchActive and the Temp folder; otherwise
' RunListAsynChronously carries on with the next item.
Option Explicit On

Imports System.Net
Imports System.IO
Imports [Shared]

Namespace YouTubeHDTransfer
    Partial Public NotInheritable Class ListviewBatch : Inherits ListView
        ''' <summary>
        ''' Holds the two row icons under the keys "YouTube" and "ImageStatusbar"; the second marks
        ''' the row whose page is being fetched.
        ''' </summary>
        Private Li As ImageList = New ImageList
        ''' <summary>
        ''' Appended to every file name, both for the duplicate checks and for the path given to
        ''' AddNewDown.
        ''' </summary>
        Private fileExtension As String
        ''' <summary>
        ''' Overwritten by each completed page, so it only holds the thumbnail of the latest item.
        ''' </summary>
        Private thumbnail As Image

        ''' <summary>
        ''' One column 629 pixels wide in details view; double buffering with all painting done in
        ''' WM_PAINT cuts flicker while rows change.
        ''' </summary>
        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
            SetStyle(ControlStyles.AllPaintingInWmPaint, True)
            View = View.Details
            Columns.Add("", 629)
            FullRowSelect = True
            Li.ColorDepth = ColorDepth.Depth32Bit
            Li.ImageSize = New Size(16, 16)
            Li.Images.Add("YouTube", My.Resources.YTB)
            Li.Images.Add("ImageStatusbar", My.Resources.ImageBusy)
            SmallImageList = Li
        End Sub
        Public Sub NextCheck(ByVal frm As FormMain)
            ' Starts nothing unless a batch is running, and nothing while the download list
            ' already holds ten or more entries; the queue then waits untouched.
            If BatchActive = False Then Exit Sub
            If frm.LvVideosDownloaded.Items.Count >= 10 Then Exit Sub
            If Me.Items.Count >= 1 Then
                Me.Items(0).ImageKey = "ImageStatusbar"
                WriteToStatusTimer("Requesting data from " & Me.Items(0).Text, My.Resources.ImageStatusbar, False)
                ' A new client per item; its completion handler reads the page and moves the queue
                ' on.
                Dim webc As WebClient = New WebClient
                AddHandler webc.DownloadStringCompleted, AddressOf Wc_DownloadStringCompleted
                ' The proxy, and its credentials when they are set, come from Options.
                If Options.UseProxy = True Then
                    Dim alddres As WebProxy = New WebProxy(Options.ProxyHost & ":" & Options.ProxyPort)
                    If Options.UseProxyCredentials = True Then
                        alddres.Credentials = New NetworkCredential(Options.ProxyUser, DecryptString(Options.ProxyPassword, ""))
                    End If
                    webc.Proxy = alddres
                End If
                webc.Encoding = System.Text.Encoding.UTF8
                ' Only the first item is fetched; it stays first until the handler removes it at
                ' Jump.
                webc.DownloadStringAsync(New Uri(Me.Items(0).Text))
            End If
        End Sub

        ''' <summary>
        ''' Runs when the page request ends, whether it succeeded or not, and every path ends at
        ''' Jump.
        ''' </summary>
        Private Sub Wc_DownloadStringCompleted(ByVal sender As Object, ByVal e As DownloadStringCompletedEventArgs)
            Dim strEntire As String = ""
            Dim strTitle As String = ""
            Dim fileName As String = ""
            Dim strReturn As String = ""
            Dim strCheck As String = ""
            ' On a failed request the item is dropped at Jump like any other, and the next one starts.
            If e.Error IsNot Nothing Then
                WriteToStatusTimer("Error on : " & GetMainHost(e.Error.Message), ImageStatus, False)
                GoTo Jump
            End If
            WriteToStatusTimer("Checking for Restriction", My.Resources.ImageStatusbar, False)
            strEntire = e.Result
            WriteToStatusTimer("Checking for VideoId", My.Resources.ImageStatusbar, False)
            ' The first checked format button picks the index 0 to 5 given to GetUrlsAndTitles;
            ' with none checked, strReturn stays empty.
            Select Case True
                Case FormMain.RadioFormat0.Checked
                    strReturn = GetUrlsAndTitles(strEntire, 0)
                Case FormMain.RadioFormat1.Checked
                    strReturn = GetUrlsAndTitles(strEntire, 1)
                Case FormMain.RadioFormat2.Checked
                    strReturn = GetUrlsAndTitles(strEntire, 2)
                Case FormMain.RadioFormat3.Checked
                    strReturn = GetUrlsAndTitles(strEntire, 3)
                Case FormMain.RadioFormat4.Checked
                    strReturn = GetUrlsAndTitles(strEntire, 4)
                Case FormMain.RadioFormat5.Checked
                    strReturn = GetUrlsAndTitles(strEntire, 5)
            End Select
            ' Ten characters or fewer count as a failed parse; for example, an empty result of
            ' length 0 logs a parsing error and the item is dropped.
            If strReturn.Length <= 10 Then
                If Me.Items.Count > 0 Then
                    WriteToStatusTimer("Parsing Error '" & Me.Items(0).Text & "', try again.", ImageStatus, False)
                End If
            Else
                WriteToStatusTimer("Getting 'fullscreen=1', if any.", My.Resources.ImageStatusbar, False)
                ' The text after the first "/watch?v=" serves as the video id, both for the
                ' thumbnail address and for the file name.
                strCheck = GetVideoInformation(strEntire)
                ' Visual Basic treats Nothing as an empty string in this comparison, so the test
                ' holds only for text that isn't blank after trimming.
                If Trim(strCheck) <> Nothing Then
                    WriteToStatusTimer("Found it !", My.Resources.ImageStatusbar, False)
                Else
                    WriteToStatusTimer("Didn't find it !", ImageStatus, False)
                    GoTo Jump
                End If
                strTitle = GetTitle(strEntire)
                If Trim(strTitle) <> Nothing Then
                    WriteToStatusTimer("Found it !", My.Resources.ImageStatusbar, False)
                Else
                    WriteToStatusTimer("Didn't find it !", ImageStatus, False)
                    GoTo Jump
                End If

                ' The thumbnail comes from a fixed image address built from the id.
                thumbnail = Image.FromStream(New MemoryStream((New WebClient).DownloadData("http://img.youtube.com/vi/" & strCheck & "/default.jpg")))

                ' 0 names the file by id, 1 by title and 2 by both; for example, title "Clip" and
                ' id "abc1" give "Clip--abc1". Any other value leaves the name empty.
                Select Case Options.NamingMode
                    Case 0
                        fileName = strCheck
                    Case 1
                        fileName = strTitle
                    Case 2
                        fileName = strTitle & "--" & strCheck
                End Select
                fileName = ToFileName(fileName)
                ' The folder text is joined to the name without a separator, so it must end with
                ' one for the path to land inside the folder.
                If FileExist(FormMain.TxtDownloadLocation.Text & fileName & fileExtension) = True Then
                    WriteToStatusTimer("This file is already in your download folder : " & fileName & fileExtension & "", GetRef, False)
                ElseIf FormMain.LvVideosDownloaded.Items.ContainsKey(fileName & fileExtension) = True Then
                    WriteToStatusTimer("This file is already in your download list : " & fileName & fileExtension & "", GetRef, False)
                Else
                    WriteToStatusTimer("Adding '" & fileName & fileExtension, My.Resources.ImageStatusbar, False)

                    AddNewDown(FormMain.LvVideosDownloaded, strReturn, FormMain.TxtDownloadLocation.Text & fileName & fileExtension, fileName & fileExtension, thumbnail, 0)
                End If
            End If
' Reached on every path. The item is dropped whether it was added, skipped as a duplicate, not
' parsed or not fetched.
Jump:
            ' Removing the first item here is what lets the next call work on a new one.
            If Me.Items.Count > 0 Then
                Me.Items(0).Remove()
            End If
            ' An empty queue ends the batch; the Temp folder is then deleted, and any error while
            ' doing so is ignored.
            If Me.Items.Count = 0 Then
                BatchActive = False
                FormMain.Suggestion_button.ToolTipText = ""
                WriteToStatusTimer("If the download has started, nothing will happen, otherwise the download is completed !", My.Resources.ImageStatusbar, False)
                Try
                    If FileExist(DownloadFolder & "\Temp") = True Then
                        DeleteFolderWithFiles(DownloadFolder & "\Temp")
                    End If
                Catch ex As Exception
                End Try
            Else
                ' Otherwise RunListAsynChronously goes on with the item that is now first.
                RunListAsynChronously(Me, FormMain)
            End If
        End Sub
        ''' <summary>
        ''' Replaces each character that can't appear in a file name with "_", so "a:b" becomes
        ''' "a_b". Inside this class it hides the module's ToFileName.
        ''' </summary>
        Private Shared Function ToFileName(ByVal name As String) As String
            Dim chars As Char() = name.ToCharArray()
            Dim invalid As Char() = Path.GetInvalidFileNameChars()
            For n As Integer = 0 To chars.Length - 1
                If Array.IndexOf(invalid, chars(n)) >= 0 Then chars(n) = "_"c
            Next
            Dim result As String = New String(chars)
            ' A name made only of dots and spaces, such as "..", would name the current or parent
            ' folder, so its dots become underscores: ". ." gives "_ _".
            If result.Trim("."c, " "c).Length = 0 Then result = result.Replace("."c, "_"c)
            Return result
        End Function

        ''' <summary>
        ''' The content of the page's title meta tag as GetBetween finds it, or an empty string when
        ''' it is missing or reading it throws.
        ''' </summary>
        Private Function GetTitle(ByVal msend As String) As String
            Dim strReturn As String
            Dim test As String
            Try
                Dim s1 As String = "<meta name=" & ControlChars.Quote & "title" & ControlChars.Quote & " content=" & ControlChars.Quote
                Dim s2 As String = ControlChars.Quote
                Dim i As Integer = 0

                test = GetBetween(msend, s1, s2, i)
                If test = String.Empty Then
                    Return String.Empty
                Else
                    strReturn = test
                End If
            Catch ex As Exception
                Return String.Empty
            End Try
            Return strReturn
        End Function

        ''' <summary>
        ''' Works like GetTitle but reads the text after the first "/watch?v=" up to a quote, with
        ''' HTML entities decoded.
        ''' </summary>
        Private Function GetVideoInformation(ByVal msend As String) As String
            Dim strReturn As String
            Dim test As String
            Try
                Dim s1 As String = "/watch?v="
                Dim s2 As String = ControlChars.Quote
                Dim i As Integer = 0

                test = DecodeHtml(GetBetween(msend, s1, s2, i))
                If test = String.Empty Then
                    Return String.Empty
                Else
                    strReturn = test
                End If
            Catch ex As Exception
                Return String.Empty
            End Try
            Return strReturn
        End Function

        ''' <summary>
        ''' Any button but the left one opens listcontext at the click point, and only when the
        ''' pointer is over an item.
        ''' </summary>
        Private Sub Lv_ContextMenu(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseClick
            If e.Button = Windows.Forms.MouseButtons.Left Then Exit Sub
            Dim thislocation As Point = Me.PointToClient(MousePosition)
            Dim requestloc As Point
            If IsNothing(thislocation) Then
                Exit Sub
            End If
            Dim item As ListViewItem = GetItemAt(thislocation.X, thislocation.Y)
            If IsNothing(item) Then
                Exit Sub
            End If
            requestloc = New Point(e.X, e.Y)
            FormMain.listcontext.Show(Me, requestloc)
        End Sub
    End Class
End Namespace
