Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("YouTubeHDTransfer.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ImageBusy() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImageBusy", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ImageStatusbar() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImageStatusbar", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property YTB() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("YTB", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _Start() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_Start", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _Stop() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_Stop", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _Finished() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_Finished", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _Error() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_Error", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _Remove() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_Remove", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _DownErr() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_DownErr", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _BatchIdle() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_BatchIdle", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _BatchAdd() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_BatchAdd", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property TabYouTube() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TabYouTube", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property TabPreview() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TabPreview", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property TabSearch() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TabSearch", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property TabHistory() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TabHistory", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property TabBatch() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TabBatch", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property TabLog() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TabLog", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property NotificationImage() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NotificationImage", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property NoPreview() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NoPreview", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to http://www.youtube.com/results?search....
        '''</summary>
        Friend ReadOnly Property resSearchUrl() As String
            Get
                Return ResourceManager.GetString("resSearchUrl", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to  .
        '''</summary>
        Friend ReadOnly Property resSearchSeparator() As String
            Get
                Return ResourceManager.GetString("resSearchSeparator", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to +.
        '''</summary>
        Friend ReadOnly Property resSearchJoiner() As String
            Get
                Return ResourceManager.GetString("resSearchJoiner", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &amp;duration=short.
        '''</summary>
        Friend ReadOnly Property resResultsLengthShort() As String
            Get
                Return ResourceManager.GetString("resResultsLengthShort", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &amp;duration=medium.
        '''</summary>
        Friend ReadOnly Property resResultsLengthMedium() As String
            Get
                Return ResourceManager.GetString("resResultsLengthMedium", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &amp;duration=long.
        '''</summary>
        Friend ReadOnly Property resResultsLengthLong() As String
            Get
                Return ResourceManager.GetString("resResultsLengthLong", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &amp;definition=standard.
        '''</summary>
        Friend ReadOnly Property resDefStandard() As String
            Get
                Return ResourceManager.GetString("resDefStandard", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &amp;definition=high.
        '''</summary>
        Friend ReadOnly Property resDefHigh() As String
            Get
                Return ResourceManager.GetString("resDefHigh", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &amp;definition=hd.
        '''</summary>
        Friend ReadOnly Property resDefHD() As String
            Get
                Return ResourceManager.GetString("resDefHD", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &amp;source=hq.
        '''</summary>
        Friend ReadOnly Property resSourceHQ() As String
            Get
                Return ResourceManager.GetString("resSourceHQ", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &amp;source=std.
        '''</summary>
        Friend ReadOnly Property resSourceStd() As String
            Get
                Return ResourceManager.GetString("resSourceStd", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &amp;search_sort=relevance.
        '''</summary>
        Friend ReadOnly Property resRelevance() As String
            Get
                Return ResourceManager.GetString("resRelevance", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &amp;search_sort=video_date_uploaded.
        '''</summary>
        Friend ReadOnly Property resUpldDate() As String
            Get
                Return ResourceManager.GetString("resUpldDate", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &amp;search_sort=video_view_count.
        '''</summary>
        Friend ReadOnly Property resViewCount() As String
            Get
                Return ResourceManager.GetString("resViewCount", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &amp;search_sort=video_avg_rating.
        '''</summary>
        Friend ReadOnly Property resRating() As String
            Get
                Return ResourceManager.GetString("resRating", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &amp;lang=en.
        '''</summary>
        Friend ReadOnly Property resRestr2Engl() As String
            Get
                Return ResourceManager.GetString("resRestr2Engl", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &amp;safe=on.
        '''</summary>
        Friend ReadOnly Property resRestrSafe() As String
            Get
                Return ResourceManager.GetString("resRestrSafe", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to http://www.youtube.com/watch?v=.
        '''</summary>
        Friend ReadOnly Property resUrlPrefix() As String
            Get
                Return ResourceManager.GetString("resUrlPrefix", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to explorer.exe.
        '''</summary>
        Friend ReadOnly Property resDirProcess() As String
            Get
                Return ResourceManager.GetString("resDirProcess", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to http://www.youtube.com/get_video?vide....
        '''</summary>
        Friend ReadOnly Property ClickConvertCaption() As String
            Get
                Return ResourceManager.GetString("ClickConvertCaption", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to _240p.flv.
        '''</summary>
        Friend ReadOnly Property ClickConvertCaption240p() As String
            Get
                Return ResourceManager.GetString("ClickConvertCaption240p", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to _360p.flv.
        '''</summary>
        Friend ReadOnly Property ClickConvertCaption360p() As String
            Get
                Return ResourceManager.GetString("ClickConvertCaption360p", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to _720p.mp4.
        '''</summary>
        Friend ReadOnly Property ClickConvertCaption720p() As String
            Get
                Return ResourceManager.GetString("ClickConvertCaption720p", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to .mp4.
        '''</summary>
        Friend ReadOnly Property ClickConvertCaptionMP4() As String
            Get
                Return ResourceManager.GetString("ClickConvertCaptionMP4", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to .3gp.
        '''</summary>
        Friend ReadOnly Property ClickConvertCaption3GP() As String
            Get
                Return ResourceManager.GetString("ClickConvertCaption3GP", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to .mp3.
        '''</summary>
        Friend ReadOnly Property ClickConvertCaption128mp3() As String
            Get
                Return ResourceManager.GetString("ClickConvertCaption128mp3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Text files (*.txt)|*.txt|All files (*....
        '''</summary>
        Friend ReadOnly Property IMPORT_FILTER() As String
            Get
                Return ResourceManager.GetString("IMPORT_FILTER", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to {0} link(s) added to the download list..
        '''</summary>
        Friend ReadOnly Property ImportDownloads() As String
            Get
                Return ResourceManager.GetString("ImportDownloads", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Import download list.
        '''</summary>
        Friend ReadOnly Property OPEN_IMP_LAB() As String
            Get
                Return ResourceManager.GetString("OPEN_IMP_LAB", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to YouTube URL.
        '''</summary>
        Friend ReadOnly Property ColHeaderStatusText() As String
            Get
                Return ResourceManager.GetString("ColHeaderStatusText", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Log in.
        '''</summary>
        Friend ReadOnly Property BatchFileText() As String
            Get
                Return ResourceManager.GetString("BatchFileText", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Download complete..
        '''</summary>
        Friend ReadOnly Property DL_COMPLETE_NODUP() As String
            Get
                Return ResourceManager.GetString("DL_COMPLETE_NODUP", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Please enter a search phrase..
        '''</summary>
        Friend ReadOnly Property resNoSearchStringMsg() As String
            Get
                Return ResourceManager.GetString("resNoSearchStringMsg", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to YouTube HD Transfer.
        '''</summary>
        Friend ReadOnly Property resExclamation() As String
            Get
                Return ResourceManager.GetString("resExclamation", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to YouTube HD Transfer - Searching....
        '''</summary>
        Friend ReadOnly Property resSearching() As String
            Get
                Return ResourceManager.GetString("resSearching", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Searching for: .
        '''</summary>
        Friend ReadOnly Property resSearchingFor() As String
            Get
                Return ResourceManager.GetString("resSearchingFor", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Select the folder to save videos in.
        '''</summary>
        Friend ReadOnly Property resSelectDVDsDir() As String
            Get
                Return ResourceManager.GetString("resSelectDVDsDir", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Free space: .
        '''</summary>
        Friend ReadOnly Property resDirFreeSpc() As String
            Get
                Return ResourceManager.GetString("resDirFreeSpc", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The selected folder cannot be found..
        '''</summary>
        Friend ReadOnly Property resCantFindDir() As String
            Get
                Return ResourceManager.GetString("resCantFindDir", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Batch finished - the download list is....
        '''</summary>
        Friend ReadOnly Property BatchDone2() As String
            Get
                Return ResourceManager.GetString("BatchDone2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Could not get a download link for [.
        '''</summary>
        Friend ReadOnly Property CouldNotRetrieve() As String
            Get
                Return ResourceManager.GetString("CouldNotRetrieve", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Could not find the page title..
        '''</summary>
        Friend ReadOnly Property CouldNotFindName2() As String
            Get
                Return ResourceManager.GetString("CouldNotFindName2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Could not find the video name..
        '''</summary>
        Friend ReadOnly Property CouldNotRetrieveVideoName() As String
            Get
                Return ResourceManager.GetString("CouldNotRetrieveVideoName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Already in the download list: .
        '''</summary>
        Friend ReadOnly Property FileIsDownload() As String
            Get
                Return ResourceManager.GetString("FileIsDownload", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error fetching page: .
        '''</summary>
        Friend ReadOnly Property FindDownloadError() As String
            Get
                Return ResourceManager.GetString("FindDownloadError", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Found download link..
        '''</summary>
        Friend ReadOnly Property FoundDownloadLink() As String
            Get
                Return ResourceManager.GetString("FoundDownloadLink", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Found page title..
        '''</summary>
        Friend ReadOnly Property FoundNAME2() As String
            Get
                Return ResourceManager.GetString("FoundNAME2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Found video name..
        '''</summary>
        Friend ReadOnly Property FoundVideoNAME() As String
            Get
                Return ResourceManager.GetString("FoundVideoNAME", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File already exists: .
        '''</summary>
        Friend ReadOnly Property VideoPreviouslyConverted() As String
            Get
                Return ResourceManager.GetString("VideoPreviouslyConverted", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to  - skipped..
        '''</summary>
        Friend ReadOnly Property VideoPreviouslyConverted2() As String
            Get
                Return ResourceManager.GetString("VideoPreviouslyConverted2", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
