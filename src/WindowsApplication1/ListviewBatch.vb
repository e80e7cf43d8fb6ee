' Works through a queue of page URLs held as the rows of a details-view list, one row at a time
' from the top. NextCheck fetches the head row's page asynchronously, and PageCompleted reads a
' link, a name and a title out of the returned HTML and hands a new entry to the main form's
' download list. PageCompleted then removes the head row and calls NextCheck again. The chain
' stops when the list empties, when BatchActive is false, or when the download list holds more
' than 14 items. GetfLink and PageCompleted share the Extension field, so a link has to be chosen
' before the file name is built.
Imports System.Net
Imports System.IO

Namespace WindowsApplication1
Public NotInheritable Class ListviewBatch
    Inherits ListView
    ''' <summary>
    ''' Holds two 16x16 icons. Their keys "BatchIdle" and "BatchAdd" are the values rows use as
    ''' ImageKey, and NextCheck switches the head row to "BatchAdd".
    ''' </summary>
    Dim Images As New System.Windows.Forms.ImageList
    ''' <summary>
    ''' Set as a side effect of GetfLink and read afterwards by PageCompleted when building the
    ''' file name, so GetfLink must run first.
    ''' </summary>
    Dim Extension As String
    ''' <summary>
    ''' Sets up double-buffered painting, a details view with a single 627-pixel status column,
    ''' full-row selection and the icon list, and hooks the click handler that opens the context
    ''' menu.
    ''' </summary>
    Public Sub New()
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        MyBase.View = System.Windows.Forms.View.Details
        Me.Columns.Add(My.Resources.ColHeaderStatusText, 627)
        Me.FullRowSelect = True
        Images.ColorDepth = ColorDepth.Depth32Bit
        Images.ImageSize = New System.Drawing.Size(16, 16)
        Images.Images.Add("BatchIdle", My.Resources._BatchIdle)
        Images.Images.Add("BatchAdd", My.Resources._BatchAdd)
        Me.SmallImageList = Images
        AddHandler Me.MouseClick, AddressOf ListviewBatch_MouseClick
    End Sub
    ''' <summary>
    ''' Starts at most one fetch per call. The next fetch is started only from PageCompleted, so
    ''' pages in this chain never overlap. When frm's download list has 15 or more entries it
    ''' returns without fetching and leaves the queue as it is.
    ''' </summary>
    Sub NextCheck(ByVal frm As frmMain)
        If BatchActive = False Then Exit Sub
        If Frm.lvwDownloads.Items.Count > 14 Then Exit Sub
        If Me.Items.Count >= 1 Then
            ' Marks the head item as the one being fetched. PageCompleted always works on item
            ' 0.
            Me.Items.Item(0).ImageKey = "BatchAdd"
            WriteLog("Fetching page: " & Me.Items.Item(0).Text, Color.Green, False)
            Dim WC As New WebClient()
            AddHandler WC.DownloadStringCompleted, AddressOf Me.PageCompleted
            If My.Settings.EnableProxy = True Then
                ' The proxy URI is the address and port joined by a colon. The stored password is
                ' kept encrypted and is decrypted with PasswordKey only when the credential is
                ' built.
                Dim WProxy As New WebProxy(My.Settings.ProxyAddress & ":" & My.Settings.ProxyPort)
                If My.Settings.ProxyRequiresLogin = True Then
                    WProxy.Credentials = New NetworkCredential(My.Settings.ProxyUsername, AESDecrypt(My.Settings.ProxyPassword, PasswordKey))
                End If
                WC.Proxy = WProxy
            End If
            ' UTF-8, so that non-ASCII characters of the title keep their place in the name.
            WC.Encoding = System.Text.Encoding.UTF8
            ' The head row's text must be an absolute URI, otherwise the Uri constructor throws
            ' here. The completed string is delivered to PageCompleted.
            WC.DownloadStringAsync(New Uri(Me.Items.Item(0).Text))
        End If
    End Sub
    ''' <summary>
    ''' Every path, whether the fetch failed, no link was found or a name was missing, ends at
    ''' NextItem. That step removes the head row, so a failed page is dropped and not retried.
    ''' </summary>
    Private Sub PageCompleted(ByVal sender As Object, ByVal e As DownloadStringCompletedEventArgs)
        Dim FileName As String = ""
        Dim Title As String = ""
        Dim DownloadLink As String = ""
        Dim Result As String
        Dim FLink As String = ""
        If e.Error IsNot Nothing Then
            WriteLog(My.Resources.FindDownloadError & e.Error.GetBaseException.Message, Color.Red, False)
            GoTo NextItem
        End If
        WriteLog("Reading download page...", Color.Green, False)
        Result = e.Result
        WriteLog("Download Page Results: ", Color.Green, False)
        ' Select Case True idiom: the first checked radio button in this order wins. If none is
        ' checked, DownloadLink stays empty and the item is skipped.
        Select Case True
            Case frmMain.BatchOpt1.Checked
                DownloadLink = GetfLink(Result, 0)
            Case frmMain.BatchOpt2.Checked
                DownloadLink = GetfLink(Result, 1)
            Case frmMain.BatchOpt3.Checked
                DownloadLink = GetfLink(Result, 2)
            Case frmMain.BatchOpt4.Checked
                DownloadLink = GetfLink(Result, 3)
            Case frmMain.BatchOpt5.Checked
                DownloadLink = GetfLink(Result, 4)
            Case frmMain.BatchOpt6.Checked
                DownloadLink = GetfLink(Result, 5)
        End Select
        ' GetfLink returns an empty string when no quality row matched, so this check catches that
        ' case as well as any too-short link.
        If DownloadLink.Length <= 10 Then
            If Me.Items.Count > 0 Then WriteLog(My.Resources.CouldNotRetrieve & Me.Items.Item(0).Text & "]", Color.Red, False)
            GoTo NextItem
        End If
        WriteLog(My.Resources.FoundDownloadLink, Color.Green, False)
        FLink = GetName(Result)
        ' Comparing a string with Nothing in VB treats Nothing as the empty string, so both the
        ' name and the title must contain something other than spaces before a download is queued.
        If Trim(FLink) <> Nothing Then
            WriteLog(My.Resources.FoundVideoNAME, Color.Green, False)
            Title = GetTitle(Result)
            If Trim(Title) <> Nothing Then
                WriteLog(My.Resources.FoundNAME2, Color.Green, False)
                GoTo GoodEnough
            Else
                WriteLog(My.Resources.CouldNotFindName2, Color.Red, False)
            End If
        Else
            WriteLog(My.Resources.CouldNotRetrieveVideoName, Color.Red, False)
        End If
        GoTo NextItem
GoodEnough:
        'LETS DOWNLOAD THIS FILE
        Select Case My.Settings.FileName
            Case 0
                FileName = FLink
            Case 1
                FileName = Title
            Case 2
                FileName = Title & " - " & FLink
        End Select
        ' The save path text is joined directly to the name with no separator added. The same
        ' name-plus-extension string is used for the disk check, for the key check in the download
        ' list, and as AddDownload's last argument.
        If File.Exists(frmMain.txtSavePath.Text & FileName & Extension) Then
            WriteLog(My.Resources.VideoPreviouslyConverted & FileName & Extension & My.Resources.VideoPreviouslyConverted2, Color.Orange, False)
        ElseIf frmMain.lvwDownloads.Items.ContainsKey(FileName & Extension) Then
            WriteLog(My.Resources.FileIsDownload & FileName & Extension & My.Resources.VideoPreviouslyConverted2, Color.Orange, False)
        Else
            WriteLog("Adding download: " & FileName & Extension, Color.Green, False)
            frmMain.lvwDownloads.AddDownload(DownloadLink, frmMain.txtSavePath.Text & FileName & Extension, FileName & Extension)
        End If
NextItem:
        If Me.Items.Count > 0 Then
            Me.Items.Item(0).Remove()
        End If
        ' Once the last row is removed, the batch flag is cleared and the batch button's caption
        ' is restored.
        If Me.Items.Count = 0 Then ' Batch done
            BatchActive = False
            frmMain.cmdBatchMode.Text = My.Resources.BatchFileText
            WriteLog(My.Resources.BatchDone2, Color.Green, False)
        Else
            NextCheck(frmMain)
        End If
    End Sub
    ''' <summary>
    ''' Returns the text between "&lt;TITLE&gt;" and the next "&lt;", passed through ToFileName. Any
    ''' exception becomes an empty string, which PageCompleted treats as "no title".
    ''' </summary>
    Private Function GetTitle(ByVal WebPage As String) As String
        Try
            Dim WHAT As String = "<TITLE>" 'we are starting with '
            Dim UNTILL As String = "<" 'untill '
            Dim START As Integer = 0
            Dim RESULT As String = ToFileName(GetSplitString(WebPage, WHAT, UNTILL, START))
            If RESULT = String.Empty Then Return String.Empty ' gets the name2
            Return ((RESULT))
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function ' name2
    ''' <summary>
    ''' Takes the text after "GetDownloadLink~" up to the next "&lt;" and passes it through
    ''' ToFileName. It returns an empty string on failure, like GetTitle.
    ''' </summary>
    Private Function GetName(ByVal Webpage As String) As String
        Try
            Dim WHAT As String = "GetDownloadLink~" 'we are starting with '
            Dim UNTILL As String = "<" 'untill '
            Dim START As Integer = 0
            Dim RESULT As String = ToFileName(GetSplitString(WebPage, WHAT, UNTILL, START))
            If RESULT = String.Empty Then Return String.Empty
            Return ((RESULT))
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function
    ''' <summary>
    ''' Cuts the block between "&lt;FORM TARGET=" and "&lt;PARAM NAME=", decodes it and splits it
    ''' into rows on "&lt;BR&gt;". Each row's leading number marks one of six slots. Every slot
    ''' holds the same caption-plus-video-id string, so the slot chosen only decides the Extension.
    ''' </summary>
    Private Function GetfLink(ByVal Webpage As String, ByVal Who As Integer) As String
        Dim Link(5) As String ' (6)
        Dim LinkFound As Boolean
        Dim Flink As String
        Dim i As Integer
        Dim Pos As String
        Dim Href As String = ""
        Dim SplitString() As String = Nothing ' Splits the string
        Dim VideoId As String = GetVideoId(Webpage)
        Dim Quality As Integer
        Href = GetSplitString(Webpage, "<FORM TARGET=", "<PARAM NAME=", 0) 'transferring the main form to a variable to work with
        Href = DecodeUrl(Href)
        If Href <> Nothing Then SplitString = Split(Href, "<BR>") ' SPLIT ALL THE ROWS
        LinkFound = False
        If SplitString Is Nothing OrElse SplitString.Length <= 1 Then GoTo NoMoreLinks
        ' A row without "|", such as the empty one after a trailing break, is passed over; any
        ' other row must begin with a number, or the Integer conversion throws.
        For i = 0 To UBound(SplitString)
            Pos = InStr(SplitString(i), "|")
            If Pos = 0 Then Continue For
            ' The text before "|" is converted to Integer. The Case strings below are then
            ' compared as numbers, so "0240" would also match 240.
            Quality = Mid(SplitString(i), 1, Pos - 1)
            'The general link search
            Select Case Quality
                Case "240"
                    Link(0) = My.Resources.ClickConvertCaption & VideoId
                    LinkFound = True
                Case "360"
                    Link(1) = My.Resources.ClickConvertCaption & VideoId
                    LinkFound = True
                Case "720"
                    Link(2) = My.Resources.ClickConvertCaption & VideoId
                    LinkFound = True
                Case "4"
                    Link(3) = My.Resources.ClickConvertCaption & VideoId
                    LinkFound = True
                Case "3"
                    Link(4) = My.Resources.ClickConvertCaption & VideoId
                    LinkFound = True
                Case "128" 'MUST BE LAST AUDIO ONLY ITEM
                    Link(5) = My.Resources.ClickConvertCaption & VideoId
                    LinkFound = True
            End Select
        Next
NoMoreLinks: ' When nothing found above.
        If LinkFound = False Then
            Flink = Nothing
        Else
            ' Searches down from the requested slot to the first filled one. For example, if Who
            ' is 2 (720) and the page lists only 240 and 360, slot 2 is empty, slot 1 is used, and
            ' Extension gets the 360p value. A slot above Who is never chosen.
            For i = Who To 0 Step -1
                If Link(i) <> Nothing Then
                    Flink = Link(i)
                    Select Case i
                        Case 0
                            Extension = My.Resources.ClickConvertCaption240p
                        Case 1
                            Extension = My.Resources.ClickConvertCaption360p
                        Case 2
                            Extension = My.Resources.ClickConvertCaption720p
                        Case 3
                            Extension = My.Resources.ClickConvertCaptionMP4
                        Case 4
                            Extension = My.Resources.ClickConvertCaption3GP
                        Case 5
                            Extension = My.Resources.ClickConvertCaption128mp3
                    End Select
                    Return Flink
                End If
            Next
        End If
        Return String.Empty
    End Function
    ''' <summary>
    ''' Left clicks are ignored. For any other button, the batch context menu opens at the click
    ''' point, but only when the pointer is over a row.
    ''' </summary>
    Private Sub ListviewBatch_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then Exit Sub
        Dim P1 As Point = PointToClient(Control.MousePosition)
        If IsNothing(P1) = False Then
            Dim MM As ListViewItem = GetItemAt(P1.X, P1.Y)
            If IsNothing(MM) = False Then
                Dim menu As ContextMenuStrip = frmMain.MenuBatch
                menu.Show(Me, New Point(e.X, e.Y))
            End If
        End If
    End Sub
End Class
End Namespace
