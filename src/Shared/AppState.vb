Namespace [Shared]
    Friend Module AppState
        Public ThumbnailImages As ImageList = New ImageList
        Public BatchActive As Boolean
        Public Const AppName As String = "YouTube HD Transfer"
        Public DownloadFolder As String
        Public RetryCount As Integer
        Public DelaySeconds As Double
        ''' <summary>
        ''' New Double(10) gives eleven elements, indices 0 through 10.
        ''' </summary>
        Public ScaleFactors As Double() = New Double(10) {}
        Public MaxParallelDownloads As Integer
        Public TimeoutSeconds As Integer
        Public ProgressFraction As Double
        Public IsLoadingRelated As Boolean
        Public Const LoginRequiredMessage As String = "The YouTube community has flagged this video as 'inappropriate for some users'. " & vbCrLf & vbCrLf & "You need to be logged in to YouTube in order to view this video. " & vbCrLf & vbCrLf & "YouTube HD Transfer does not provide an option to enter your YouTube account " & vbCrLf & "details in order to log in. However, YouTube HD Transfer can still get the webpage " & vbCrLf & "with WinInet if you're logged in to YouTube with Internet Explorer. " & vbCrLf & vbCrLf & "Would you like to download the webpage with WinInet? "
        Public CurrentVideo As TB_VIDEOINFO
        Public HistoryItems As TB_HISTORY()
        Public Options As DownloadOptions

        ''' <summary>
        ''' The progress mode, set from My.Settings.UpdateRealTime: 0 redraws a download row only when
        ''' its percentage changes, any other value on every progress event.
        ''' </summary>
        Public UpdateRealTime As Integer
        ''' <summary>
        ''' The answer of frmOverwrite: 0 cancels, 1 replaces the file, 2 queues it anyway.
        ''' </summary>
        Public OverwriteChoice As Integer
        ''' <summary>
        ''' Ends the thumbnail address of a related video.
        ''' </summary>
        Public Const ImageParser As String = """"

        ''' <summary>
        ''' The folder that holds history.txt, DownloadList.txt and the binary history; it is created
        ''' when missing.
        ''' </summary>
        Public ReadOnly Property AppDataFolder() As String
            Get
                Return Directory.CreateDirectory(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), AppName)).FullName
            End Get
        End Property

        ''' <summary>
        ''' The binary history file without its ".txt" extension.
        ''' </summary>
        Public ReadOnly Property ProgrammerName() As String
            Get
                Return Path.Combine(AppDataFolder, AppName)
            End Get
        End Property

        ''' <summary>
        ''' Appends one line to the log tab in the given colour.
        ''' </summary>
        Public Sub WriteLog(ByVal Text As String, ByVal TextColor As Color, ByVal Bold As Boolean)
            Dim Log As RichTextBox = My.Forms.frmMain.RTBLog
            ' Mono drops the colours of text written before the box has a window handle (while its
            ' tab page was never shown), so reading Handle creates it first.
            Dim Created As IntPtr = Log.Handle
            Log.SelectionStart = Log.TextLength
            Log.SelectionLength = 0
            Log.SelectionColor = TextColor
            Log.SelectionFont = New Font(Log.Font, If(Bold, FontStyle.Bold, FontStyle.Regular))
            Log.SelectedText = Text & vbLf
        End Sub

        ''' <summary>
        ''' Logs the message in red and, when ShowBox is set, shows it too.
        ''' </summary>
        Public Sub CustomMessageBox(ByVal Message As String, ByVal Caption As String, ByVal ShowBox As Boolean)
            WriteLog(Message, Color.Red, False)
            If ShowBox Then MessageBox.Show(Message, Caption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Sub

        ''' <summary>
        ''' A byte count in the largest unit that keeps it at 1 or more, e.g. 1536 gives "1.5 KB".
        ''' </summary>
        Public Function FormatSize(ByVal Bytes As Double) As String
            Dim Units() As String = {"B", "KB", "MB", "GB", "TB"}
            Dim Unit As Integer = 0
            Do While Bytes >= 1024 AndAlso Unit < Units.Length - 1
                Bytes /= 1024
                Unit += 1
            Loop
            Return Bytes.ToString("0.##") & " " & Units(Unit)
        End Function

        ''' <summary>
        ''' The text between the first StartMarker at or after StartIndex and the next EndMarker, or
        ''' an empty string when either is missing.
        ''' </summary>
        Public Function GetSplitString(ByVal Text As String, ByVal StartMarker As String, ByVal EndMarker As String, ByVal StartIndex As Integer) As String
            Dim First As Integer = Text.IndexOf(StartMarker, StartIndex, StringComparison.Ordinal)
            If First = -1 Then Return String.Empty
            First += StartMarker.Length
            Dim Last As Integer = Text.IndexOf(EndMarker, First, StringComparison.Ordinal)
            If Last = -1 Then Return String.Empty
            Return Text.Substring(First, Last - First)
        End Function

        Public Function DecodeUrl(ByVal Text As String) As String
            Return Uri.UnescapeDataString(Text)
        End Function

        Public Function HtmlDecode(ByVal Text As String) As String
            Return WebUtility.HtmlDecode(Text)
        End Function

        Public Function StripHTML(ByVal Text As String) As String
            Return Regex.Replace(Text, "<[^>]*>", String.Empty)
        End Function

        ''' <summary>
        ''' The key of the saved proxy password: random bytes made once for this user and kept in the data
        ''' folder, protected for the user's account by the system, so the settings file alone does not
        ''' give the password away.
        ''' </summary>
        Public ReadOnly Property PasswordKey() As String
            Get
                Dim KeyFile As String = Path.Combine(AppDataFolder, "key.bin")
                If Not File.Exists(KeyFile) Then
                    Dim Bytes(31) As Byte
                    RandomNumberGenerator.Create().GetBytes(Bytes)
                    File.WriteAllBytes(KeyFile, ProtectedData.Protect(Bytes, Nothing, DataProtectionScope.CurrentUser))
                End If
                Return Convert.ToBase64String(ProtectedData.Unprotect(File.ReadAllBytes(KeyFile), Nothing, DataProtectionScope.CurrentUser))
            End Get
        End Property

        ''' <summary>
        ''' AES with a key made from the SHA-256 of Key; the random IV leads the Base64 result.
        ''' </summary>
        Public Function AESEncrypt(ByVal PlainText As String, ByVal Key As String) As String
            Using Cipher As Aes = Aes.Create()
                Cipher.Key = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(Key))
                Dim Data() As Byte = Encoding.UTF8.GetBytes(PlainText)
                Dim Encrypted() As Byte = Cipher.CreateEncryptor().TransformFinalBlock(Data, 0, Data.Length)
                Return Convert.ToBase64String(Cipher.IV.Concat(Encrypted).ToArray())
            End Using
        End Function

        ''' <summary>
        ''' Reverses AESEncrypt with the same Key; an empty text stays empty.
        ''' </summary>
        Public Function AESDecrypt(ByVal CipherText As String, ByVal Key As String) As String
            If String.IsNullOrEmpty(CipherText) Then Return String.Empty
            Dim Data() As Byte = Convert.FromBase64String(CipherText)
            Using Cipher As Aes = Aes.Create()
                Cipher.Key = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(Key))
                Cipher.IV = Data.Take(16).ToArray()
                Return Encoding.UTF8.GetString(Cipher.CreateDecryptor().TransformFinalBlock(Data, 16, Data.Length - 16))
            End Using
        End Function

        ''' <summary>
        ''' The proxy of the settings, with its decrypted credentials, or Nothing for a direct
        ''' connection.
        ''' </summary>
        Public Function CreateProxy() As WebProxy
            If Not My.Settings.EnableProxy Then Return Nothing
            Dim Proxy As New WebProxy(My.Settings.ProxyAddress & ":" & My.Settings.ProxyPort)
            If My.Settings.ProxyRequiresLogin Then
                Proxy.Credentials = New NetworkCredential(My.Settings.ProxyUsername, AESDecrypt(My.Settings.ProxyPassword, PasswordKey))
            End If
            Return Proxy
        End Function

        Public Function DirExists(ByVal FolderPath As String) As Boolean
            Return Directory.Exists(FolderPath)
        End Function

        Public Function GetSystemErrorMessage(ByVal ErrorCode As Integer) As String
            Return New ComponentModel.Win32Exception(ErrorCode).Message
        End Function

        ''' <summary>
        ''' Null or empty input is returned unchanged. Each invalid character becomes "_", so "a/b:c"
        ''' gives "a_b_c".
        ''' </summary>
        Public Function ToFileName(ByVal Name As String) As String
            If String.IsNullOrEmpty(Name) Then
                Return Name
            End If

            For Each InvalidChar As Char In Path.GetInvalidFileNameChars()
                Name = Name.Replace(InvalidChar, "_"c)
            Next

            Return Name
        End Function

        Public Function GetVideoId(ByVal PageSource As String) As String
            Return GetSplitString(PageSource, "<meta name=""video_id"" content=""", """", 0)
        End Function

        ''' <summary>
        ''' Reads the video's details from its watch page into CurrentVideo and shows its thumbnail.
        ''' A page without a title is logged and gives False.
        ''' </summary>
        Public Function ParseVideoPage(ByVal PageSource As String, ByVal Form As WindowsApplication1.frmMain) As Boolean
            Dim Video As New TB_VIDEOINFO
            Video.Title = HtmlDecode(GetSplitString(PageSource, "<TITLE>", "</TITLE>", 0))
            Video.VideoID = GetVideoId(PageSource)
            If Video.Title = String.Empty Or Video.VideoID = String.Empty Then
                WriteLog("The page holds no video details.", Color.Red, False)
                Return False
            End If
            Video.Author = HtmlDecode(GetSplitString(PageSource, "<span class=""author"">", "</span>", 0))
            Video.Published = HtmlDecode(GetSplitString(PageSource, "<span class=""published"">", "</span>", 0))
            Video.Views = HtmlDecode(GetSplitString(PageSource, "<span class=""views"">", "</span>", 0))
            Video.Rating = HtmlDecode(GetSplitString(PageSource, "<span class=""rating"">", "</span>", 0))
            Video.Description = HtmlDecode(GetSplitString(PageSource, "<div class=""description"">", "</div>", 0))
            Try
                Using Client As New WebClient()
                    Client.Proxy = CreateProxy()
                    Using Stream As New MemoryStream(Client.DownloadData(GetSplitString(PageSource, "<link rel=""image_src"" href=""", """", 0)))
                        ' A copy, as an image read from a stream needs the stream for as long as it lives.
                        Video.VideoImage = New Bitmap(Image.FromStream(Stream))
                    End Using
                End Using
            Catch ex As Exception
                WriteLog(ex.GetBaseException().Message, Color.Red, False)
            End Try
            Form.picVideo.Image = Video.VideoImage
            CurrentVideo = Video
            Return True
        End Function

        ''' <summary>
        ''' Adds a downloaded video to HistoryItems, which SaveHistoryBin keeps.
        ''' </summary>
        Public Sub AddHistoryEntry(ByVal Title As String, ByVal DateText As String, ByVal Url As String, ByVal Thumbnail As Image)
            Dim Entry As New TB_HISTORY
            Entry.strTitle = Title
            Entry.strDate = DateText
            Entry.strURL = Url
            Entry.stdImage = Thumbnail
            If HistoryItems Is Nothing Then HistoryItems = New TB_HISTORY() {}
            ReDim Preserve HistoryItems(HistoryItems.Length)
            HistoryItems(HistoryItems.Length - 1) = Entry
        End Sub

        Public Sub SaveHistoryBin(ByVal Form As WindowsApplication1.frmMain)
            If HistoryItems Is Nothing Then HistoryItems = New TB_HISTORY() {}
            Using Stream As FileStream = File.Create(ProgrammerName & ".txt")
                Dim Formatter As New BinaryFormatter()
                Formatter.Serialize(Stream, HistoryItems)
            End Using
        End Sub

        ''' <summary>
        ''' Reads HistoryItems from the binary history and lists them, newest first, on the History
        ''' tab; False when there is no file or it cannot be read.
        ''' </summary>
        Public Function LoadHistory() As Boolean
            If Not File.Exists(ProgrammerName & ".txt") Then Return False
            Try
                Using Stream As FileStream = File.OpenRead(ProgrammerName & ".txt")
                    Dim Formatter As New BinaryFormatter()
                    HistoryItems = DirectCast(Formatter.Deserialize(Stream), TB_HISTORY())
                End Using
            Catch ex As Exception
                WriteLog(ex.GetBaseException().Message, Color.Red, False)
                Return False
            End Try
            For Each Entry As TB_HISTORY In HistoryItems.Reverse()
                ThumbnailImages.Images.Add(If(Entry.stdImage, New Bitmap(1, 1)))
                Dim Item As ListViewItem = My.Forms.frmMain.lvwHistory.Items.Add("", ThumbnailImages.Images.Count - 1)
                Item.SubItems.Add(Entry.strTitle)
                Item.SubItems.Add(Entry.strDate)
                Item.Tag = Entry.strURL
            Next
            Return True
        End Function

        ''' <summary>
        ''' Appends one line to history.txt in the data folder.
        ''' </summary>
        Public Sub writeHist(ByVal Line As String)
            File.AppendAllText(Path.Combine(AppDataFolder, "history.txt"), Line & Environment.NewLine)
        End Sub

        ''' <summary>
        ''' Keeps the batch links in DownloadList.txt, one a line; an empty list deletes the file.
        ''' </summary>
        Public Sub SaveDownloadList(ByVal List As ListView)
            Dim FilePath As String = Path.Combine(AppDataFolder, "DownloadList.txt")
            If List.Items.Count = 0 Then
                File.Delete(FilePath)
                Exit Sub
            End If
            File.WriteAllLines(FilePath, List.Items.Cast(Of ListViewItem)().Select(Function(Item) Item.Text).ToArray())
        End Sub

        Public Structure DownloadOptions
            Public SavePath As String
            ''' <summary>
            ''' ListviewBatch reads this: 0 names the file from the watch?v= value, 1 from the page
            ''' title, and 2 joins both as "title--value". Any other value leaves the name empty.
            ''' </summary>
            Public NamingMode As Integer
            Public OverwriteExisting As Boolean
            Public CreateSubfolders As Boolean
            Public SaveThumbnails As Boolean
            Public ConvertToAudio As Boolean
            Public MaxRetries As Integer
            Public UseProxy As Boolean
            Public ProxyHost As String
            ''' <summary>
            ''' This is joined to ProxyHost as "host:port". ProxyPassword goes through DecryptString
            ''' before it is used as a credential.
            ''' </summary>
            Public ProxyPort As String
            Public UseProxyCredentials As Boolean
            Public ProxyUser As String
            Public ProxyPassword As String
        End Structure

        <Serializable()> _
        Public Structure TB_HISTORY
            Public stdImage As Image
            Public strTitle As String
            Public strDate As String
            Public strURL As String
        End Structure

        <Serializable()> _
        Public Structure TB_VIDEOINFO
            Public Title As String
            Public VideoID As String
            Public VideoImage As Image
            Public Author As String
            Public Published As String
            Public Views As String
            Public Rating As String
            Public Description As String
        End Structure
    End Module
End Namespace
