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
        End Structure
    End Module
End Namespace
