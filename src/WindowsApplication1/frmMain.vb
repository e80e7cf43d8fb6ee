Namespace WindowsApplication1
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates and wires every control below. Until it returns, those
    ''' WithEvents fields are Nothing and their Handles methods receive no events.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' ConnectHandlers has to run after InitializeComponent, because AddHandler on a control
        ' field that is still Nothing throws. The field initializers that create the three dialogs
        ' have already run by this point, so the dialogs are ready to hand on.
        ConnectHandlers()
    End Sub

    ''' <summary>
    ''' Tells the debugger to step over this method rather than into it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base class still releases the form when disposing a component
        ' throws.
        Try
            ' False means the call comes from the finalizer, where other managed objects may
            ' already be finalized and must not be touched.
            If disposing Then
                ' The container can stay Nothing when no component was ever added to it, so it is
                ' checked before use.
                If Not (components Is Nothing) Then
                    ' Every component built with Me.components is released here: the two context
                    ' menus, the tray icon, the timer and the tab image list. Releasing the tray
                    ' icon removes it from the notification area along with the form.
                    components.Dispose()
                End If
            End If
        Finally
            ' Runs last so the components above are released before the form and its window handle
            ' go away.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Dispose releases only what this container holds. Objects created outside it are not released
    ''' by that call.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents picBanner As System.Windows.Forms.PictureBox
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusVersion As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' InitializeComponent sets Spring on this label, so it takes whatever width StatusVersion and
    ''' StatusDiskSize leave and pushes StatusDiskSize to the right edge.
    ''' </summary>
    Friend WithEvents StatusAverage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusDiskSize As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' MenuLog is the context menu of RTBLog. All six commands arrive through the single
    ''' ItemClicked handler, which gets the clicked item from the event arguments.
    ''' </summary>
    Friend WithEvents MenuLog As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FullRTBtoClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectedRTBtoClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErrorsRTBtoClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FullRTBtoDisk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectedRTBtoDisk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErrorsRTBtoDisk As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The tray icon is visible from construction and uses the form's icon. ShowNotification raises
    ''' balloons on it, and a double-click goes to NotifyIcon_MouseDoubleClick.
    ''' </summary>
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can update controls
    ''' without marshalling.
    ''' </summary>
    Friend WithEvents tmrSpeed As System.Windows.Forms.Timer
    ''' <summary>
    ''' The tab pages are added in this order: YouTube, Preview, Search, History, Batch, Log. That
    ''' order gives each page its position in TabPages.
    ''' </summary>
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TYouTube As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents picVideo As System.Windows.Forms.PictureBox
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents txtSavePath As System.Windows.Forms.TextBox
    Friend WithEvents lblSavePath As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    ''' <summary>
    ''' opt1 to opt6 start disabled. ParseVideoFormats enables the ones the fetched page offers and
    ''' stores each one's download link in its Tag.
    ''' </summary>
    Friend WithEvents opt6 As System.Windows.Forms.RadioButton
    Friend WithEvents opt5 As System.Windows.Forms.RadioButton
    Friend WithEvents opt4 As System.Windows.Forms.RadioButton
    Friend WithEvents opt3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt1 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdClipboard As System.Windows.Forms.Button
    ''' <summary>
    ''' Every text change calls GetVideoPage. Once the address qualifies, each further keystroke
    ''' starts another fetch.
    ''' </summary>
    Friend WithEvents txtYouTube As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TPreview As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents TSearch As System.Windows.Forms.TabPage
    Friend WithEvents SearchPanel As System.Windows.Forms.Panel
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents cmdMostViewed As System.Windows.Forms.Button
    ''' <summary>
    ''' Each of these drop-down lists gets fixed items and SelectedIndex 0 in InitializeComponent.
    ''' DropDownList style blocks free typing, so every list always holds one of its own entries.
    ''' </summary>
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents cboDuration As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Although the name suggests a text box, this is a ComboBox. Its KeyDown goes to
    ''' txtSearch_KeyDown, and StartSearch runs from cmdSearch.
    ''' </summary>
    Friend WithEvents txtSearch As System.Windows.Forms.ComboBox
    Friend WithEvents chkCC As System.Windows.Forms.CheckBox
    Friend WithEvents chkHD As System.Windows.Forms.CheckBox
    Friend WithEvents cboUploadDate As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboSortBy As System.Windows.Forms.ComboBox
    Friend WithEvents THistory As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The history list uses Details view with three columns: an untitled one 124 pixels wide,
    ''' Title and Date.
    ''' </summary>
    Friend WithEvents lvwHistory As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TBatch As System.Windows.Forms.TabPage
    Friend WithEvents cmdBatchMode As System.Windows.Forms.Button
    Friend WithEvents cmdLoadList As System.Windows.Forms.Button
    Friend WithEvents txtBatch As System.Windows.Forms.TextBox
    Friend WithEvents lblYouTubeURL As System.Windows.Forms.Label
    Friend WithEvents GroupBoxBatch As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Unlike opt1 to opt6, the batch options are enabled from the start and get no Tag here.
    ''' BatchOpt3 is checked by default.
    ''' </summary>
    Friend WithEvents BatchOpt6 As System.Windows.Forms.RadioButton
    Friend WithEvents BatchOpt5 As System.Windows.Forms.RadioButton
    Friend WithEvents BatchOpt4 As System.Windows.Forms.RadioButton
    Friend WithEvents BatchOpt3 As System.Windows.Forms.RadioButton
    Friend WithEvents BatchOpt2 As System.Windows.Forms.RadioButton
    Friend WithEvents BatchOpt1 As System.Windows.Forms.RadioButton
    Friend WithEvents TLog As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The log box is read-only and docked to fill its panel. Its right-click menu is MenuLog.
    ''' </summary>
    Friend WithEvents RTBLog As System.Windows.Forms.RichTextBox

    ''' <summary>
    ''' Field initializers run before the rest of the constructor, so this list and the dialogs
    ''' below already exist when InitializeComponent runs.
    ''' </summary>
    Dim imageList1 As ImageList = New ImageList()
    ''' <summary>
    ''' DownloadCompleted is an event of this list type, not of ListView, and is handled by
    ''' lvwDownloads_DownloadCompleted.
    ''' </summary>
    Friend WithEvents lvwDownloads As DownloadStatusListView
    Friend WithEvents lvwSearch As ListviewSearch
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkHold As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Double-clicking a related video goes to lvwSuggestions_MouseDoubleClick.
    ''' </summary>
    Friend WithEvents lvwSuggestions As ListviewSuggestions

    ''' <summary>
    ''' Each dialog is a single instance reused for every call, so properties such as the selected
    ''' path or file name carry over from one use to the next.
    ''' </summary>
    Dim FolderDialog As New FolderBrowserDialog
    ''' <summary>
    ''' ConnectHandlers assigns these dialog objects to fd, openDialogFile and dlgFolderBrowser. The
    ''' old and new names then refer to the same instances, so settings made through either name are
    ''' shared.
    ''' </summary>
    Dim SaveDialog As New SaveFileDialog
    Dim OpenDialog As New OpenFileDialog
    Friend WithEvents lblDescription As LabelEx
    Friend WithEvents lblRating As LabelEx
    Friend WithEvents lblViews As LabelEx
    Friend WithEvents lblPublished As LabelEx
    Friend WithEvents lblAuthor As LabelEx
    Friend WithEvents lblTitle As LabelEx
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewHistoryLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutYouTubeHDTransferToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VisitOnlineHelpPageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgTabs As System.Windows.Forms.ImageList
    ''' <summary>
    ''' This ActiveX wrapper sits on the Preview tab and is anchored on all four sides, so it grows
    ''' with the form.
    ''' </summary>
    Friend WithEvents SF As AxShockwaveFlashObjects.AxShockwaveFlash
    Friend WithEvents lblHyperlink As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' CheckBoxes is on. The "Remove checked" command of MenuBatch works on the ticked rows, and
    ''' clicks go to lvwBatch_MouseClick.
    ''' </summary>
    Friend WithEvents lvwBatch As ListviewBatch
    ''' <summary>
    ''' InitializeComponent attaches MenuBatch to no control, unlike MenuLog with RTBLog. It
    ''' therefore appears only where code calls Show on it.
    ''' </summary>
    Friend WithEvents MenuBatch As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveSelectedYouTubeURLsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RemoveAllYouTubeURLsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This field is not declared WithEvents, so its progress and completion events only reach code
    ''' attached with AddHandler.
    ''' </summary>
    Private WebClient As System.Net.WebClient

    ''' <summary>
    ''' Joins the handlers of the other partial files to the controls above, and hands the dialogs
    ''' on to the fields those handlers use.
    ''' </summary>
    Private Sub ConnectHandlers()
        ' Hands the form's dialog instances to the fields the handlers in the other partial files
        ' use, so those handlers need no dialogs of their own.
        fd = SaveDialog
        openDialogFile = OpenDialog
        dlgFolderBrowser = FolderDialog
        ' Each AddHandler here runs once, from the constructor. Running ConnectHandlers a second
        ' time would attach every handler again and make it fire twice per event.
        AddHandler Me.Load, AddressOf frmMain_Load
        AddHandler Me.FormClosing, AddressOf frmMain_FormClosing
        AddHandler Me.Resize, AddressOf frmMain_Resize
        AddHandler NotifyIcon.MouseDoubleClick, AddressOf NotifyIcon_MouseDoubleClick
        AddHandler txtYouTube.TextChanged, AddressOf GetVideoPage
        AddHandler cmdClipboard.Click, AddressOf cmdClipboard_Click
        AddHandler cmdDownload.Click, AddressOf cmdDownload_Click
        AddHandler lvwDownloads.DownloadCompleted, AddressOf lvwDownloads_DownloadCompleted
        AddHandler cmdPreview.Click, AddressOf cmdPreview_Click
        AddHandler cmdRemove.Click, AddressOf cmdRemove_Click
        AddHandler picVideo.Click, AddressOf picVideo_Click
        AddHandler lvwSuggestions.MouseDoubleClick, AddressOf lvwSuggestions_MouseDoubleClick
        AddHandler cmdBrowse.Click, AddressOf cmdBrowse_Click
        AddHandler cmdOpen.Click, AddressOf cmdOpen_Click
        ' The lambda takes no parameters, which Visual Basic's relaxed delegate conversion allows,
        ' and simply runs StartSearch.
        AddHandler cmdSearch.Click, Sub() StartSearch()
        AddHandler txtSearch.KeyDown, AddressOf txtSearch_KeyDown
        AddHandler cmdMostViewed.Click, AddressOf cmdMostViewed_Click
        AddHandler lvwSearch.DoubleClick, AddressOf lvwSearch_DoubleClick
        AddHandler lvwHistory.DoubleClick, AddressOf lvwHistory_DoubleClick
        AddHandler lvwBatch.MouseClick, AddressOf lvwBatch_MouseClick
        AddHandler txtBatch.TextChanged, AddressOf txtBatch_TextChanged
        AddHandler cmdBatchMode.Click, AddressOf cmdBatchMode_Click
        AddHandler cmdLoadList.Click, AddressOf cmdLoadList_Click
        AddHandler RemoveSelectedYouTubeURLsToolStripMenuItem.Click, AddressOf RemoveSelectedYouTubeURLsToolStripMenuItem_Click
        AddHandler RemoveAllYouTubeURLsToolStripMenuItem.Click, AddressOf RemoveAllYouTubeURLsToolStripMenuItem_Click
        AddHandler MenuLog.ItemClicked, AddressOf MenuLog_ItemClicked
        ' Close raises FormClosing, so frmMain_FormClosing also runs when the user leaves through
        ' File > Exit.
        AddHandler ExitToolStripMenuItem.Click, Sub() Close()
        AddHandler SettingsToolStripMenuItem.Click, AddressOf SettingsToolStripMenuItem_Click
        AddHandler ViewHistoryLogToolStripMenuItem.Click, AddressOf ViewHistoryLogToolStripMenuItem_Click
        AddHandler AboutYouTubeHDTransferToolStripMenuItem.Click, AddressOf AboutYouTubeHDTransferToolStripMenuItem_Click
        AddHandler VisitOnlineHelpPageToolStripMenuItem.Click, AddressOf VisitOnlineHelpPageToolStripMenuItem_Click
        AddHandler lblHyperlink.LinkClicked, AddressOf lblHyperlink_LinkClicked
    End Sub

    ''' <summary>
    ''' Fetches the watch page once txtYouTube holds a watch address (the 31-character prefix and at
    ''' least 11 more); GetVideoPageCompleted reads it.
    ''' </summary>
    Private Sub GetVideoPage(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Trim removes spaces around a pasted address, so they do not defeat the length and prefix
        ' tests.
        Dim Url As String = Trim(txtYouTube.Text)
        ' Both tests must pass. OrElse skips the prefix test when the text is too short.
        If Len(Url) < 42 OrElse Not Url.StartsWith(My.Resources.resUrlPrefix) Then Exit Sub

        ' The button is disabled before the request goes out, so it cannot be used while the new
        ' page is loading.
        cmdDownload.Enabled = False
        ' Each fetch gets a new client, and the field now points to the newest one.
        WebClient = New System.Net.WebClient()
        WebClient.Proxy = CreateProxy()
        ' DownloadString decodes the response with this encoding, so non-ASCII titles and links
        ' come through intact.
        WebClient.Encoding = System.Text.Encoding.UTF8
        ' The handler is attached before the call so the completion cannot be missed.
        ' DownloadStringAsync started on the UI thread raises DownloadStringCompleted on that
        ' thread, so GetVideoPageCompleted may update controls directly.
        AddHandler WebClient.DownloadStringCompleted, AddressOf GetVideoPageCompleted
        WriteLog("Fetching " & Url, Color.Black, False)
        WebClient.DownloadStringAsync(New Uri(Url))
    End Sub

    ''' <summary>
    ''' Fills opt1 to opt6 from the format rows of the watch page ("quality|link" rows between
    ''' the FORM TARGET and PARAM NAME markers): each found format is enabled with its link as
    ''' Tag, and the first one is chosen. A page without formats is logged and gives False.
    ''' </summary>
    Private Function ParseVideoFormats(ByVal PageSource As String) As Boolean
        ' The two arrays line up by index. For example, "720" at index 2 selects opt3, whose
        ' caption is 720p (MP4).
        Dim Choices() As RadioButton = {opt1, opt2, opt3, opt4, opt5, opt6}
        Dim Qualities() As String = {"240", "360", "720", "4", "3", "128"}
        ' All six options are cleared first, so a link or selection left from the previous video
        ' cannot survive into this one.
        For Each Choice As RadioButton In Choices
            Choice.Enabled = False
            Choice.Checked = False
            Choice.Tag = Nothing
        Next
        ' After decoding, the block is cut at each "<BR>". For example, "240|a<BR>720|b" gives the
        ' rows "240|a" and "720|b".
        For Each Row As String In Split(DecodeUrl(GetSplitString(PageSource, "<FORM TARGET=", "<PARAM NAME=", 0)), "<BR>")
            ' Split("|")(0) is the text before the first bar. A row without a bar, such as "720",
            ' is returned whole and would still match.
            Dim Index As Integer = Array.IndexOf(Qualities, Row.Split("|"c)(0))
            ' The Contains test drops rows that have no bar. Labels outside the list, such as
            ' "1080", give -1 and are ignored.
            If Index <> -1 AndAlso Row.Contains("|") Then
                ' The link is everything after the first bar, so a link may itself contain bars.
                ' When a label appears twice, the later row replaces the earlier Tag.
                Choices(Index).Tag = Row.Substring(Row.IndexOf("|") + 1)
                Choices(Index).Enabled = True
            End If
        Next
        ' The search follows the array order, so opt1 is preferred. If only 720 and 128 were
        ' found, opt3 is checked.
        Dim Found As RadioButton = Choices.FirstOrDefault(Function(Choice) Choice.Enabled)
        ' On this path every option stays disabled and unchecked after the reset above.
        If Found Is Nothing Then
            WriteLog("The page holds no download formats.", Color.Red, False)
            Return False
        End If
        ' Checking one option unchecks its siblings in GroupBox2, but all of them were already
        ' cleared.
        Found.Checked = True
        Return True
    End Function

    ''' <summary>
    ''' Shows the text in a balloon of the tray icon.
    ''' </summary>
    Private Sub ShowNotification(ByVal Text As String, ByVal Picture As Image, ByVal Important As Boolean)
        NotifyIcon.BalloonTipTitle = AppName
        NotifyIcon.BalloonTipText = Text
        ' Important changes only the balloon icon, from Info to Warning.
        NotifyIcon.BalloonTipIcon = If(Important, ToolTipIcon.Warning, ToolTipIcon.Info)
        NotifyIcon.ShowBalloonTip(3000)
    End Sub

    ''' <summary>
    ''' Shows the picture in the video's thumbnail box.
    ''' </summary>
    Private Sub ShowPreview(ByVal Picture As Image)
        ' picVideo uses StretchImage, so a picture of any size fills the 120 by 90 box.
        picVideo.Image = Picture
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewHistoryLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutYouTubeHDTransferToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisitOnlineHelpPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FullRTBtoClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectedRTBtoClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErrorsRTBtoClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.FullRTBtoDisk = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectedRTBtoDisk = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErrorsRTBtoDisk = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveSelectedYouTubeURLsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveAllYouTubeURLsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuLog = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuBatch = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        ' Mono's NotifyIcon does not add itself to the container it is given; Dispose releases it with the form.
        Me.components.Add(Me.NotifyIcon)
        Me.tmrSpeed = New System.Windows.Forms.Timer(Me.components)
        Me.imgTabs = New System.Windows.Forms.ImageList(Me.components)
        Me.picBanner = New System.Windows.Forms.PictureBox()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StatusVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusAverage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusDiskSize = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblHyperlink = New System.Windows.Forms.LinkLabel()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TYouTube = New System.Windows.Forms.TabPage()
        Me.TPreview = New System.Windows.Forms.TabPage()
        Me.TSearch = New System.Windows.Forms.TabPage()
        Me.THistory = New System.Windows.Forms.TabPage()
        Me.TBatch = New System.Windows.Forms.TabPage()
        Me.TLog = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtYouTube = New System.Windows.Forms.TextBox()
        Me.cmdClipboard = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.picVideo = New System.Windows.Forms.PictureBox()
        Me.cmdPreview = New System.Windows.Forms.Button()
        Me.lblTitle = New LabelEx()
        Me.lblAuthor = New LabelEx()
        Me.lblPublished = New LabelEx()
        Me.lblViews = New LabelEx()
        Me.lblRating = New LabelEx()
        Me.lblDescription = New LabelEx()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.opt1 = New System.Windows.Forms.RadioButton()
        Me.opt2 = New System.Windows.Forms.RadioButton()
        Me.opt3 = New System.Windows.Forms.RadioButton()
        Me.opt4 = New System.Windows.Forms.RadioButton()
        Me.opt5 = New System.Windows.Forms.RadioButton()
        Me.opt6 = New System.Windows.Forms.RadioButton()
        Me.cmdDownload = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkHold = New System.Windows.Forms.CheckBox()
        Me.lvwSuggestions = New ListviewSuggestions()
        Me.lvwDownloads = New DownloadStatusListView()
        Me.lblSavePath = New System.Windows.Forms.Label()
        Me.txtSavePath = New System.Windows.Forms.TextBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SF = New AxShockwaveFlashObjects.AxShockwaveFlash()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.lvwSearch = New ListviewSearch()
        Me.SearchPanel = New System.Windows.Forms.Panel()
        Me.txtSearch = New System.Windows.Forms.ComboBox()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.cmdMostViewed = New System.Windows.Forms.Button()
        Me.chkCC = New System.Windows.Forms.CheckBox()
        Me.chkHD = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboDuration = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboCategory = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboUploadDate = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboSortBy = New System.Windows.Forms.ComboBox()
        Me.lvwHistory = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.lvwBatch = New ListviewBatch()
        Me.GroupBoxBatch = New System.Windows.Forms.GroupBox()
        Me.BatchOpt1 = New System.Windows.Forms.RadioButton()
        Me.BatchOpt2 = New System.Windows.Forms.RadioButton()
        Me.BatchOpt3 = New System.Windows.Forms.RadioButton()
        Me.BatchOpt4 = New System.Windows.Forms.RadioButton()
        Me.BatchOpt5 = New System.Windows.Forms.RadioButton()
        Me.BatchOpt6 = New System.Windows.Forms.RadioButton()
        Me.cmdBatchMode = New System.Windows.Forms.Button()
        Me.lblYouTubeURL = New System.Windows.Forms.Label()
        Me.txtBatch = New System.Windows.Forms.TextBox()
        Me.cmdLoadList = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RTBLog = New System.Windows.Forms.RichTextBox()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TYouTube.SuspendLayout()
        Me.TPreview.SuspendLayout()
        Me.TSearch.SuspendLayout()
        Me.THistory.SuspendLayout()
        Me.TBatch.SuspendLayout()
        Me.TLog.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SearchPanel.SuspendLayout()
        Me.GroupBoxBatch.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.MenuLog.SuspendLayout()
        Me.MenuBatch.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Size = New System.Drawing.Size(800, 24)
        Me.MenuStrip.TabIndex = 0
        Me.MenuStrip.Name = "MenuStrip"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Text = "&File"
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Text = "E&xit"
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.ToolStripMenuItem1, Me.ViewHistoryLogToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Text = "&Settings"
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        '
        'ViewHistoryLogToolStripMenuItem
        '
        Me.ViewHistoryLogToolStripMenuItem.Text = "View &history log"
        Me.ViewHistoryLogToolStripMenuItem.Name = "ViewHistoryLogToolStripMenuItem"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutYouTubeHDTransferToolStripMenuItem, Me.ToolStripMenuItem2, Me.VisitOnlineHelpPageToolStripMenuItem})
        Me.AboutToolStripMenuItem.Text = "&About"
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        '
        'AboutYouTubeHDTransferToolStripMenuItem
        '
        Me.AboutYouTubeHDTransferToolStripMenuItem.Text = "&About YouTube HD Transfer"
        Me.AboutYouTubeHDTransferToolStripMenuItem.Name = "AboutYouTubeHDTransferToolStripMenuItem"
        '
        'VisitOnlineHelpPageToolStripMenuItem
        '
        Me.VisitOnlineHelpPageToolStripMenuItem.Text = "Visit online &help page"
        Me.VisitOnlineHelpPageToolStripMenuItem.Name = "VisitOnlineHelpPageToolStripMenuItem"
        '
        'FullRTBtoClipboard
        '
        Me.FullRTBtoClipboard.Text = "Copy all to clipboard"
        Me.FullRTBtoClipboard.Name = "FullRTBtoClipboard"
        '
        'SelectedRTBtoClipboard
        '
        Me.SelectedRTBtoClipboard.Text = "Copy selected to clipboard"
        Me.SelectedRTBtoClipboard.Name = "SelectedRTBtoClipboard"
        '
        'ErrorsRTBtoClipboard
        '
        Me.ErrorsRTBtoClipboard.Text = "Copy error lines to clipboard"
        Me.ErrorsRTBtoClipboard.Name = "ErrorsRTBtoClipboard"
        '
        'FullRTBtoDisk
        '
        Me.FullRTBtoDisk.Text = "Save all to file..."
        Me.FullRTBtoDisk.Name = "FullRTBtoDisk"
        '
        'SelectedRTBtoDisk
        '
        Me.SelectedRTBtoDisk.Text = "Save selected to file..."
        Me.SelectedRTBtoDisk.Name = "SelectedRTBtoDisk"
        '
        'ErrorsRTBtoDisk
        '
        Me.ErrorsRTBtoDisk.Text = "Save error lines to file..."
        Me.ErrorsRTBtoDisk.Name = "ErrorsRTBtoDisk"
        '
        'RemoveSelectedYouTubeURLsToolStripMenuItem
        '
        Me.RemoveSelectedYouTubeURLsToolStripMenuItem.Text = "Remove checked YouTube URLs"
        Me.RemoveSelectedYouTubeURLsToolStripMenuItem.Name = "RemoveSelectedYouTubeURLsToolStripMenuItem"
        '
        'RemoveAllYouTubeURLsToolStripMenuItem
        '
        Me.RemoveAllYouTubeURLsToolStripMenuItem.Text = "Remove all YouTube URLs"
        Me.RemoveAllYouTubeURLsToolStripMenuItem.Name = "RemoveAllYouTubeURLsToolStripMenuItem"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        '
        'MenuLog
        '
        Me.MenuLog.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FullRTBtoClipboard, Me.SelectedRTBtoClipboard, Me.ErrorsRTBtoClipboard, Me.ToolStripMenuItem4, Me.FullRTBtoDisk, Me.SelectedRTBtoDisk, Me.ErrorsRTBtoDisk})
        Me.MenuLog.Name = "MenuLog"
        '
        'MenuBatch
        '
        Me.MenuBatch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveSelectedYouTubeURLsToolStripMenuItem, Me.ToolStripMenuItem3, Me.RemoveAllYouTubeURLsToolStripMenuItem})
        Me.MenuBatch.Name = "MenuBatch"
        '
        'NotifyIcon
        '
        Me.NotifyIcon.Icon = Me.Icon
        Me.NotifyIcon.Text = "YouTube HD Transfer"
        Me.NotifyIcon.Visible = True
        '
        'tmrSpeed
        '
        Me.tmrSpeed.Interval = 1000
        '
        'imgTabs
        '
        '
        'picBanner
        '
        Me.picBanner.Image = My.Resources.YTB
        Me.picBanner.Location = New System.Drawing.Point(0, 24)
        Me.picBanner.Size = New System.Drawing.Size(800, 60)
        Me.picBanner.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBanner.TabStop = False
        Me.picBanner.Name = "picBanner"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusVersion, Me.StatusAverage, Me.StatusDiskSize})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip.Size = New System.Drawing.Size(800, 22)
        Me.StatusStrip.TabIndex = 3
        Me.StatusStrip.Name = "StatusStrip"
        '
        'StatusVersion
        '
        Me.StatusVersion.Name = "StatusVersion"
        '
        'StatusAverage
        '
        Me.StatusAverage.Spring = True
        Me.StatusAverage.Name = "StatusAverage"
        '
        'StatusDiskSize
        '
        Me.StatusDiskSize.Name = "StatusDiskSize"
        '
        'lblHyperlink
        '
        Me.lblHyperlink.AutoSize = True
        Me.lblHyperlink.Location = New System.Drawing.Point(476, 579)
        Me.lblHyperlink.TabIndex = 4
        Me.lblHyperlink.TabStop = True
        Me.lblHyperlink.Text = "Visit the website"
        Me.lblHyperlink.Name = "lblHyperlink"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TYouTube)
        Me.TabControl.Controls.Add(Me.TPreview)
        Me.TabControl.Controls.Add(Me.TSearch)
        Me.TabControl.Controls.Add(Me.THistory)
        Me.TabControl.Controls.Add(Me.TBatch)
        Me.TabControl.Controls.Add(Me.TLog)
        Me.TabControl.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl.Location = New System.Drawing.Point(0, 84)
        Me.TabControl.Size = New System.Drawing.Size(800, 470)
        Me.TabControl.TabIndex = 2
        Me.TabControl.ImageList = Me.imgTabs
        Me.TabControl.Name = "TabControl"
        '
        'TYouTube
        '
        Me.TYouTube.Controls.Add(Me.Label1)
        Me.TYouTube.Controls.Add(Me.txtYouTube)
        Me.TYouTube.Controls.Add(Me.cmdClipboard)
        Me.TYouTube.Controls.Add(Me.GroupBox3)
        Me.TYouTube.Controls.Add(Me.GroupBox2)
        Me.TYouTube.Controls.Add(Me.GroupBox1)
        Me.TYouTube.Controls.Add(Me.lvwDownloads)
        Me.TYouTube.Controls.Add(Me.lblSavePath)
        Me.TYouTube.Controls.Add(Me.txtSavePath)
        Me.TYouTube.Controls.Add(Me.cmdBrowse)
        Me.TYouTube.Controls.Add(Me.cmdOpen)
        Me.TYouTube.Location = New System.Drawing.Point(4, 22)
        Me.TYouTube.Size = New System.Drawing.Size(792, 444)
        Me.TYouTube.Text = "YouTube"
        Me.TYouTube.TabIndex = 0
        Me.TYouTube.UseVisualStyleBackColor = True
        Me.TYouTube.Name = "TYouTube"
        '
        'TPreview
        '
        Me.TPreview.Controls.Add(Me.Panel1)
        Me.TPreview.Location = New System.Drawing.Point(4, 22)
        Me.TPreview.Size = New System.Drawing.Size(792, 444)
        Me.TPreview.Text = "Preview"
        Me.TPreview.TabIndex = 1
        Me.TPreview.UseVisualStyleBackColor = True
        Me.TPreview.Name = "TPreview"
        '
        'TSearch
        '
        Me.TSearch.Controls.Add(Me.lvwSearch)
        Me.TSearch.Controls.Add(Me.SearchPanel)
        Me.TSearch.Location = New System.Drawing.Point(4, 22)
        Me.TSearch.Size = New System.Drawing.Size(792, 444)
        Me.TSearch.Text = "Search"
        Me.TSearch.TabIndex = 2
        Me.TSearch.UseVisualStyleBackColor = True
        Me.TSearch.Name = "TSearch"
        '
        'THistory
        '
        Me.THistory.Controls.Add(Me.lvwHistory)
        Me.THistory.Location = New System.Drawing.Point(4, 22)
        Me.THistory.Size = New System.Drawing.Size(792, 444)
        Me.THistory.Text = "History"
        Me.THistory.TabIndex = 3
        Me.THistory.UseVisualStyleBackColor = True
        Me.THistory.Name = "THistory"
        '
        'TBatch
        '
        Me.TBatch.Controls.Add(Me.lvwBatch)
        Me.TBatch.Controls.Add(Me.GroupBoxBatch)
        Me.TBatch.Controls.Add(Me.lblYouTubeURL)
        Me.TBatch.Controls.Add(Me.txtBatch)
        Me.TBatch.Controls.Add(Me.cmdLoadList)
        Me.TBatch.Location = New System.Drawing.Point(4, 22)
        Me.TBatch.Size = New System.Drawing.Size(792, 444)
        Me.TBatch.Text = "Batch"
        Me.TBatch.TabIndex = 4
        Me.TBatch.UseVisualStyleBackColor = True
        Me.TBatch.Name = "TBatch"
        '
        'TLog
        '
        Me.TLog.Controls.Add(Me.Panel2)
        Me.TLog.Location = New System.Drawing.Point(4, 22)
        Me.TLog.Size = New System.Drawing.Size(792, 444)
        Me.TLog.Text = "Log"
        Me.TLog.TabIndex = 5
        Me.TLog.UseVisualStyleBackColor = True
        Me.TLog.Name = "TLog"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Text = "YouTube URL:"
        Me.Label1.Name = "Label1"
        '
        'txtYouTube
        '
        Me.txtYouTube.Location = New System.Drawing.Point(76, 6)
        Me.txtYouTube.Size = New System.Drawing.Size(414, 20)
        Me.txtYouTube.TabIndex = 0
        Me.txtYouTube.Name = "txtYouTube"
        '
        'cmdClipboard
        '
        Me.cmdClipboard.Location = New System.Drawing.Point(496, 4)
        Me.cmdClipboard.Size = New System.Drawing.Size(75, 23)
        Me.cmdClipboard.TabIndex = 1
        Me.cmdClipboard.Text = "Paste"
        Me.cmdClipboard.UseVisualStyleBackColor = True
        Me.cmdClipboard.Name = "cmdClipboard"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.picVideo)
        Me.GroupBox3.Controls.Add(Me.cmdPreview)
        Me.GroupBox3.Controls.Add(Me.lblTitle)
        Me.GroupBox3.Controls.Add(Me.lblAuthor)
        Me.GroupBox3.Controls.Add(Me.lblPublished)
        Me.GroupBox3.Controls.Add(Me.lblViews)
        Me.GroupBox3.Controls.Add(Me.lblRating)
        Me.GroupBox3.Controls.Add(Me.lblDescription)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 32)
        Me.GroupBox3.Size = New System.Drawing.Size(380, 194)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Video"
        Me.GroupBox3.Name = "GroupBox3"
        '
        'picVideo
        '
        Me.picVideo.Location = New System.Drawing.Point(8, 18)
        Me.picVideo.Size = New System.Drawing.Size(120, 90)
        Me.picVideo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVideo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picVideo.TabStop = False
        Me.picVideo.Name = "picVideo"
        '
        'cmdPreview
        '
        Me.cmdPreview.Location = New System.Drawing.Point(8, 112)
        Me.cmdPreview.Size = New System.Drawing.Size(120, 23)
        Me.cmdPreview.Text = "Preview"
        Me.cmdPreview.UseVisualStyleBackColor = True
        Me.cmdPreview.Name = "cmdPreview"
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(136, 18)
        Me.lblTitle.Size = New System.Drawing.Size(236, 20)
        Me.lblTitle.Name = "lblTitle"
        '
        'lblAuthor
        '
        Me.lblAuthor.Location = New System.Drawing.Point(136, 40)
        Me.lblAuthor.Size = New System.Drawing.Size(236, 20)
        Me.lblAuthor.Name = "lblAuthor"
        '
        'lblPublished
        '
        Me.lblPublished.Location = New System.Drawing.Point(136, 62)
        Me.lblPublished.Size = New System.Drawing.Size(236, 20)
        Me.lblPublished.Name = "lblPublished"
        '
        'lblViews
        '
        Me.lblViews.Location = New System.Drawing.Point(136, 84)
        Me.lblViews.Size = New System.Drawing.Size(236, 20)
        Me.lblViews.Name = "lblViews"
        '
        'lblRating
        '
        Me.lblRating.Location = New System.Drawing.Point(136, 106)
        Me.lblRating.Size = New System.Drawing.Size(236, 20)
        Me.lblRating.Name = "lblRating"
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(8, 140)
        Me.lblDescription.Size = New System.Drawing.Size(364, 48)
        Me.lblDescription.Name = "lblDescription"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.opt1)
        Me.GroupBox2.Controls.Add(Me.opt2)
        Me.GroupBox2.Controls.Add(Me.opt3)
        Me.GroupBox2.Controls.Add(Me.opt4)
        Me.GroupBox2.Controls.Add(Me.opt5)
        Me.GroupBox2.Controls.Add(Me.opt6)
        Me.GroupBox2.Controls.Add(Me.cmdDownload)
        Me.GroupBox2.Location = New System.Drawing.Point(389, 32)
        Me.GroupBox2.Size = New System.Drawing.Size(182, 194)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Format"
        Me.GroupBox2.Name = "GroupBox2"
        '
        'opt1
        '
        Me.opt1.AutoSize = True
        Me.opt1.Enabled = False
        Me.opt1.Location = New System.Drawing.Point(10, 18)
        Me.opt1.Text = "240p (FLV)"
        Me.opt1.UseVisualStyleBackColor = True
        Me.opt1.Name = "opt1"
        '
        'opt2
        '
        Me.opt2.AutoSize = True
        Me.opt2.Enabled = False
        Me.opt2.Location = New System.Drawing.Point(10, 40)
        Me.opt2.Text = "360p (FLV)"
        Me.opt2.UseVisualStyleBackColor = True
        Me.opt2.Name = "opt2"
        '
        'opt3
        '
        Me.opt3.AutoSize = True
        Me.opt3.Enabled = False
        Me.opt3.Location = New System.Drawing.Point(10, 62)
        Me.opt3.Text = "720p (MP4)"
        Me.opt3.UseVisualStyleBackColor = True
        Me.opt3.Name = "opt3"
        '
        'opt4
        '
        Me.opt4.AutoSize = True
        Me.opt4.Enabled = False
        Me.opt4.Location = New System.Drawing.Point(10, 84)
        Me.opt4.Text = "MP4"
        Me.opt4.UseVisualStyleBackColor = True
        Me.opt4.Name = "opt4"
        '
        'opt5
        '
        Me.opt5.AutoSize = True
        Me.opt5.Enabled = False
        Me.opt5.Location = New System.Drawing.Point(10, 106)
        Me.opt5.Text = "3GP"
        Me.opt5.UseVisualStyleBackColor = True
        Me.opt5.Name = "opt5"
        '
        'opt6
        '
        Me.opt6.AutoSize = True
        Me.opt6.Enabled = False
        Me.opt6.Location = New System.Drawing.Point(10, 128)
        Me.opt6.Text = "MP3 (128 kbit/s)"
        Me.opt6.UseVisualStyleBackColor = True
        Me.opt6.Name = "opt6"
        '
        'cmdDownload
        '
        Me.cmdDownload.Enabled = False
        Me.cmdDownload.Location = New System.Drawing.Point(8, 160)
        Me.cmdDownload.Size = New System.Drawing.Size(166, 25)
        Me.cmdDownload.Text = "Download"
        Me.cmdDownload.UseVisualStyleBackColor = True
        Me.cmdDownload.Name = "cmdDownload"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkHold)
        Me.GroupBox1.Controls.Add(Me.lvwSuggestions)
        Me.GroupBox1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(577, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(212, 222)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Related videos"
        Me.GroupBox1.Name = "GroupBox1"
        '
        'chkHold
        '
        Me.chkHold.AutoSize = True
        Me.chkHold.Location = New System.Drawing.Point(8, 16)
        Me.chkHold.Text = "Don't load related videos"
        Me.chkHold.UseVisualStyleBackColor = True
        Me.chkHold.Name = "chkHold"
        '
        'lvwSuggestions
        '
        Me.lvwSuggestions.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwSuggestions.Location = New System.Drawing.Point(6, 38)
        Me.lvwSuggestions.Size = New System.Drawing.Size(200, 178)
        Me.lvwSuggestions.Name = "lvwSuggestions"
        '
        'lvwDownloads
        '
        Me.lvwDownloads.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwDownloads.Location = New System.Drawing.Point(3, 232)
        Me.lvwDownloads.Size = New System.Drawing.Size(786, 176)
        Me.lvwDownloads.TabIndex = 5
        Me.lvwDownloads.Name = "lvwDownloads"
        '
        'lblSavePath
        '
        Me.lblSavePath.AutoSize = True
        Me.lblSavePath.Location = New System.Drawing.Point(3, 419)
        Me.lblSavePath.Size = New System.Drawing.Size(60, 13)
        Me.lblSavePath.Text = "Save to:"
        Me.lblSavePath.Name = "lblSavePath"
        '
        'txtSavePath
        '
        Me.txtSavePath.Location = New System.Drawing.Point(76, 416)
        Me.txtSavePath.Size = New System.Drawing.Size(414, 20)
        Me.txtSavePath.TabIndex = 6
        Me.txtSavePath.Name = "txtSavePath"
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(496, 415)
        Me.cmdBrowse.Size = New System.Drawing.Size(75, 23)
        Me.cmdBrowse.TabIndex = 7
        Me.cmdBrowse.Text = "Browse..."
        Me.cmdBrowse.UseVisualStyleBackColor = True
        Me.cmdBrowse.Name = "cmdBrowse"
        '
        'cmdOpen
        '
        Me.cmdOpen.Location = New System.Drawing.Point(578, 415)
        Me.cmdOpen.Size = New System.Drawing.Size(75, 23)
        Me.cmdOpen.TabIndex = 8
        Me.cmdOpen.Text = "Open"
        Me.cmdOpen.UseVisualStyleBackColor = True
        Me.cmdOpen.Name = "cmdOpen"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.SF)
        Me.Panel1.Controls.Add(Me.cmdRemove)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        '
        'SF
        '
        Me.SF.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SF.Location = New System.Drawing.Point(6, 6)
        Me.SF.Size = New System.Drawing.Size(776, 400)
        Me.SF.Name = "SF"
        '
        'cmdRemove
        '
        Me.cmdRemove.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.cmdRemove.Enabled = False
        Me.cmdRemove.Location = New System.Drawing.Point(6, 412)
        Me.cmdRemove.Size = New System.Drawing.Size(120, 23)
        Me.cmdRemove.Text = "Stop preview"
        Me.cmdRemove.UseVisualStyleBackColor = True
        Me.cmdRemove.Name = "cmdRemove"
        '
        'lvwSearch
        '
        Me.lvwSearch.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwSearch.FullRowSelect = True
        Me.lvwSearch.Location = New System.Drawing.Point(3, 3)
        Me.lvwSearch.Size = New System.Drawing.Size(786, 338)
        Me.lvwSearch.Name = "lvwSearch"
        '
        'SearchPanel
        '
        Me.SearchPanel.Controls.Add(Me.txtSearch)
        Me.SearchPanel.Controls.Add(Me.cmdSearch)
        Me.SearchPanel.Controls.Add(Me.cmdMostViewed)
        Me.SearchPanel.Controls.Add(Me.chkCC)
        Me.SearchPanel.Controls.Add(Me.chkHD)
        Me.SearchPanel.Controls.Add(Me.Label3)
        Me.SearchPanel.Controls.Add(Me.cboDuration)
        Me.SearchPanel.Controls.Add(Me.Label5)
        Me.SearchPanel.Controls.Add(Me.cboCategory)
        Me.SearchPanel.Controls.Add(Me.Label6)
        Me.SearchPanel.Controls.Add(Me.cboUploadDate)
        Me.SearchPanel.Controls.Add(Me.Label2)
        Me.SearchPanel.Controls.Add(Me.cboSortBy)
        Me.SearchPanel.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SearchPanel.Location = New System.Drawing.Point(3, 347)
        Me.SearchPanel.Size = New System.Drawing.Size(786, 60)
        Me.SearchPanel.Name = "SearchPanel"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(3, 4)
        Me.txtSearch.Size = New System.Drawing.Size(414, 21)
        Me.txtSearch.TabIndex = 0
        Me.txtSearch.Name = "txtSearch"
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(423, 3)
        Me.cmdSearch.Size = New System.Drawing.Size(75, 23)
        Me.cmdSearch.TabIndex = 1
        Me.cmdSearch.Text = "Search"
        Me.cmdSearch.UseVisualStyleBackColor = True
        Me.cmdSearch.Name = "cmdSearch"
        '
        'cmdMostViewed
        '
        Me.cmdMostViewed.Location = New System.Drawing.Point(504, 3)
        Me.cmdMostViewed.Size = New System.Drawing.Size(90, 23)
        Me.cmdMostViewed.TabIndex = 2
        Me.cmdMostViewed.Text = "Most viewed"
        Me.cmdMostViewed.UseVisualStyleBackColor = True
        Me.cmdMostViewed.Name = "cmdMostViewed"
        '
        'chkCC
        '
        Me.chkCC.AutoSize = True
        Me.chkCC.Location = New System.Drawing.Point(604, 6)
        Me.chkCC.Text = "English only"
        Me.chkCC.UseVisualStyleBackColor = True
        Me.chkCC.Name = "chkCC"
        '
        'chkHD
        '
        Me.chkHD.AutoSize = True
        Me.chkHD.Location = New System.Drawing.Point(694, 6)
        Me.chkHD.Text = "Safe search"
        Me.chkHD.UseVisualStyleBackColor = True
        Me.chkHD.Name = "chkHD"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 37)
        Me.Label3.Text = "Length:"
        Me.Label3.Name = "Label3"
        '
        'cboDuration
        '
        Me.cboDuration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDuration.Location = New System.Drawing.Point(70, 33)
        Me.cboDuration.Size = New System.Drawing.Size(120, 21)
        Me.cboDuration.Items.AddRange(New Object() {"Any length", "Short", "Medium", "Long"})
        Me.cboDuration.SelectedIndex = 0
        Me.cboDuration.Name = "cboDuration"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(199, 37)
        Me.Label5.Text = "Definition:"
        Me.Label5.Name = "Label5"
        '
        'cboCategory
        '
        Me.cboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategory.Location = New System.Drawing.Point(266, 33)
        Me.cboCategory.Size = New System.Drawing.Size(120, 21)
        Me.cboCategory.Items.AddRange(New Object() {"Any definition", "Standard", "High", "HD"})
        Me.cboCategory.SelectedIndex = 0
        Me.cboCategory.Name = "cboCategory"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(395, 37)
        Me.Label6.Text = "Source:"
        Me.Label6.Name = "Label6"
        '
        'cboUploadDate
        '
        Me.cboUploadDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUploadDate.Location = New System.Drawing.Point(462, 33)
        Me.cboUploadDate.Size = New System.Drawing.Size(120, 21)
        Me.cboUploadDate.Items.AddRange(New Object() {"Any source", "High quality", "Standard"})
        Me.cboUploadDate.SelectedIndex = 0
        Me.cboUploadDate.Name = "cboUploadDate"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(591, 37)
        Me.Label2.Text = "Sort by:"
        Me.Label2.Name = "Label2"
        '
        'cboSortBy
        '
        Me.cboSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSortBy.Location = New System.Drawing.Point(658, 33)
        Me.cboSortBy.Size = New System.Drawing.Size(120, 21)
        Me.cboSortBy.Items.AddRange(New Object() {"Default", "Relevance", "Upload date", "View count", "Rating"})
        Me.cboSortBy.SelectedIndex = 0
        Me.cboSortBy.Name = "cboSortBy"
        '
        'lvwHistory
        '
        Me.lvwHistory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.lvwHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwHistory.FullRowSelect = True
        Me.lvwHistory.View = System.Windows.Forms.View.Details
        Me.lvwHistory.Name = "lvwHistory"
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = ""
        Me.ColumnHeader7.Width = 124
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Title"
        Me.ColumnHeader8.Width = 450
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Date"
        Me.ColumnHeader9.Width = 180
        '
        'lvwBatch
        '
        Me.lvwBatch.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwBatch.CheckBoxes = True
        Me.lvwBatch.Location = New System.Drawing.Point(3, 3)
        Me.lvwBatch.Size = New System.Drawing.Size(596, 384)
        Me.lvwBatch.Name = "lvwBatch"
        '
        'GroupBoxBatch
        '
        Me.GroupBoxBatch.Controls.Add(Me.BatchOpt1)
        Me.GroupBoxBatch.Controls.Add(Me.BatchOpt2)
        Me.GroupBoxBatch.Controls.Add(Me.BatchOpt3)
        Me.GroupBoxBatch.Controls.Add(Me.BatchOpt4)
        Me.GroupBoxBatch.Controls.Add(Me.BatchOpt5)
        Me.GroupBoxBatch.Controls.Add(Me.BatchOpt6)
        Me.GroupBoxBatch.Controls.Add(Me.cmdBatchMode)
        Me.GroupBoxBatch.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBoxBatch.Location = New System.Drawing.Point(605, 3)
        Me.GroupBoxBatch.Size = New System.Drawing.Size(184, 210)
        Me.GroupBoxBatch.TabStop = False
        Me.GroupBoxBatch.Text = "Quality"
        Me.GroupBoxBatch.Name = "GroupBoxBatch"
        '
        'BatchOpt1
        '
        Me.BatchOpt1.AutoSize = True
        Me.BatchOpt1.Location = New System.Drawing.Point(10, 18)
        Me.BatchOpt1.Text = "240p (FLV)"
        Me.BatchOpt1.UseVisualStyleBackColor = True
        Me.BatchOpt1.Name = "BatchOpt1"
        '
        'BatchOpt2
        '
        Me.BatchOpt2.AutoSize = True
        Me.BatchOpt2.Location = New System.Drawing.Point(10, 40)
        Me.BatchOpt2.Text = "360p (FLV)"
        Me.BatchOpt2.UseVisualStyleBackColor = True
        Me.BatchOpt2.Name = "BatchOpt2"
        '
        'BatchOpt3
        '
        Me.BatchOpt3.AutoSize = True
        Me.BatchOpt3.Location = New System.Drawing.Point(10, 62)
        Me.BatchOpt3.Text = "720p (MP4)"
        Me.BatchOpt3.UseVisualStyleBackColor = True
        Me.BatchOpt3.Checked = True
        Me.BatchOpt3.Name = "BatchOpt3"
        '
        'BatchOpt4
        '
        Me.BatchOpt4.AutoSize = True
        Me.BatchOpt4.Location = New System.Drawing.Point(10, 84)
        Me.BatchOpt4.Text = "MP4"
        Me.BatchOpt4.UseVisualStyleBackColor = True
        Me.BatchOpt4.Name = "BatchOpt4"
        '
        'BatchOpt5
        '
        Me.BatchOpt5.AutoSize = True
        Me.BatchOpt5.Location = New System.Drawing.Point(10, 106)
        Me.BatchOpt5.Text = "3GP"
        Me.BatchOpt5.UseVisualStyleBackColor = True
        Me.BatchOpt5.Name = "BatchOpt5"
        '
        'BatchOpt6
        '
        Me.BatchOpt6.AutoSize = True
        Me.BatchOpt6.Location = New System.Drawing.Point(10, 128)
        Me.BatchOpt6.Text = "MP3 (128 kbit/s)"
        Me.BatchOpt6.UseVisualStyleBackColor = True
        Me.BatchOpt6.Name = "BatchOpt6"
        '
        'cmdBatchMode
        '
        Me.cmdBatchMode.Location = New System.Drawing.Point(8, 158)
        Me.cmdBatchMode.Size = New System.Drawing.Size(166, 25)
        Me.cmdBatchMode.Text = "Log in"
        Me.cmdBatchMode.UseVisualStyleBackColor = True
        Me.cmdBatchMode.Name = "cmdBatchMode"
        '
        'lblYouTubeURL
        '
        Me.lblYouTubeURL.AutoSize = True
        Me.lblYouTubeURL.Location = New System.Drawing.Point(3, 419)
        Me.lblYouTubeURL.Size = New System.Drawing.Size(88, 13)
        Me.lblYouTubeURL.Text = "YouTube URL:"
        Me.lblYouTubeURL.Name = "lblYouTubeURL"
        '
        'txtBatch
        '
        Me.txtBatch.Location = New System.Drawing.Point(97, 415)
        Me.txtBatch.Size = New System.Drawing.Size(466, 20)
        Me.txtBatch.Name = "txtBatch"
        '
        'cmdLoadList
        '
        Me.cmdLoadList.Location = New System.Drawing.Point(569, 415)
        Me.cmdLoadList.Size = New System.Drawing.Size(75, 23)
        Me.cmdLoadList.Text = "Load list..."
        Me.cmdLoadList.UseVisualStyleBackColor = True
        Me.cmdLoadList.Name = "cmdLoadList"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RTBLog)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Name = "Panel2"
        '
        'RTBLog
        '
        Me.RTBLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RTBLog.ReadOnly = True
        Me.RTBLog.ContextMenuStrip = Me.MenuLog
        Me.RTBLog.BackColor = System.Drawing.Color.White
        Me.RTBLog.Name = "RTBLog"
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.lblHyperlink)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.picBanner)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.MainMenuStrip = Me.MenuStrip
        Me.MinimumSize = New System.Drawing.Size(816, 639)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "YouTube HD Transfer"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabControl.PerformLayout()
        Me.TYouTube.ResumeLayout(False)
        Me.TYouTube.PerformLayout()
        Me.TPreview.ResumeLayout(False)
        Me.TPreview.PerformLayout()
        Me.TSearch.ResumeLayout(False)
        Me.TSearch.PerformLayout()
        Me.THistory.ResumeLayout(False)
        Me.THistory.PerformLayout()
        Me.TBatch.ResumeLayout(False)
        Me.TBatch.PerformLayout()
        Me.TLog.ResumeLayout(False)
        Me.TLog.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SearchPanel.ResumeLayout(False)
        Me.SearchPanel.PerformLayout()
        Me.GroupBoxBatch.ResumeLayout(False)
        Me.GroupBoxBatch.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.MenuLog.ResumeLayout(False)
        Me.MenuBatch.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub







End Class
End Namespace
