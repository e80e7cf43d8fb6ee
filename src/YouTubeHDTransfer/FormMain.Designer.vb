Namespace YouTubeHDTransfer
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.TabControlMain = New System.Windows.Forms.TabControl
        Me.TabPageDownload = New System.Windows.Forms.TabPage
        Me.ButtonDownloadClearAllStreams = New System.Windows.Forms.Button
        Me.GroupBoxDownloadOptions = New System.Windows.Forms.GroupBox
        Me.PictureBoxDownloadDRO = New System.Windows.Forms.PictureBox
        Me.ButtonDownloadGo = New System.Windows.Forms.Button
        Me.ButtonDownloadOpen = New System.Windows.Forms.Button
        Me.TextBoxDownloadYouTubeURL = New System.Windows.Forms.TextBox
        Me.LabelDownloadYouTubeURL = New System.Windows.Forms.Label
        Me.ButtonDownloadRemove = New System.Windows.Forms.Button
        Me.GroupBoxListViewDownloadedStreams = New System.Windows.Forms.GroupBox
        Me.ButtonDownloadAllStreams = New System.Windows.Forms.Button
        Me.RadioButtonDownloadCopy = New System.Windows.Forms.RadioButton
        Me.RadioButtonDownloadOther2 = New System.Windows.Forms.RadioButton
        Me.RadioButtonDownloadWMA = New System.Windows.Forms.RadioButton
        Me.RadioButtonDownloadMP3 = New System.Windows.Forms.RadioButton
        Me.RadioButtonDownloadOther1 = New System.Windows.Forms.RadioButton
        Me.RadioButtonDownloadAAC = New System.Windows.Forms.RadioButton
        Me.TextBoxDownloadTitle = New System.Windows.Forms.TextBox
        Me.LabelDownloadTitle = New System.Windows.Forms.Label
        Me.ListViewYouTubeDownloads = New YouTubeHDTransfer.ListViewYouTube
        Me.TabPageMPlayer = New System.Windows.Forms.TabPage
        Me.ButtonPlayerLoad = New System.Windows.Forms.Button
        Me.PanelYouTubePlayer = New System.Windows.Forms.Panel
        Me.AxShockwaveFlashYouTubePlayer = New AxShockwaveFlashObjects.AxShockwaveFlash
        Me.TabPageResults = New System.Windows.Forms.TabPage
        Me.ListViewYouTubeStreams = New System.Windows.Forms.ListView
        Me.ColumnHeaderStream1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderStream2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderStream3 = New System.Windows.Forms.ColumnHeader
        Me.TabPageConvert = New System.Windows.Forms.TabPage
        Me.ListviewBatch1 = New YouTubeHDTransfer.ListviewBatch
        Me.TextBoxConvertFileName = New System.Windows.Forms.TextBox
        Me.LabelFileInfo = New System.Windows.Forms.Label
        Me.GroupBoxOptions = New System.Windows.Forms.GroupBox
        Me.RadioButtonCopyAndDemuxAUDIO = New System.Windows.Forms.RadioButton
        Me.RadioButtonOther2 = New System.Windows.Forms.RadioButton
        Me.RadioButtonWMA = New System.Windows.Forms.RadioButton
        Me.RadioButtonMP3 = New System.Windows.Forms.RadioButton
        Me.RadioButtonOther1 = New System.Windows.Forms.RadioButton
        Me.RadioButtonAAC = New System.Windows.Forms.RadioButton
        Me.ButtonConvertSelect = New System.Windows.Forms.Button
        Me.ButtonConvertAll = New System.Windows.Forms.Button
        Me.TabPageCustomStream = New System.Windows.Forms.TabPage
        Me.LabelCustomStreamNote = New System.Windows.Forms.Label
        Me.LabelCustomStreamInfo = New System.Windows.Forms.Label
        Me.LabelCustomStreamFile = New System.Windows.Forms.Label
        Me.ButtonCustomStreamStart = New System.Windows.Forms.Button
        Me.PanelFormats = New System.Windows.Forms.Panel
        Me.PanelFormat1 = New System.Windows.Forms.Panel
        Me.LabelFormat1 = New System.Windows.Forms.Label
        Me.PanelFormat2 = New System.Windows.Forms.Panel
        Me.LabelFormat2 = New System.Windows.Forms.Label
        Me.PanelFormat3 = New System.Windows.Forms.Panel
        Me.LabelFormat3 = New System.Windows.Forms.Label
        Me.PanelFormat4 = New System.Windows.Forms.Panel
        Me.LabelFormat4 = New System.Windows.Forms.Label
        Me.PanelFormat5 = New System.Windows.Forms.Panel
        Me.LabelFormat5 = New System.Windows.Forms.Label
        Me.PanelFormat6 = New System.Windows.Forms.Panel
        Me.LabelFormat6 = New System.Windows.Forms.Label
        Me.PanelFormat7 = New System.Windows.Forms.Panel
        Me.LabelFormat7 = New System.Windows.Forms.Label
        Me.PanelFormat8 = New System.Windows.Forms.Panel
        Me.LabelFormat8 = New System.Windows.Forms.Label
        Me.PanelFormat9 = New System.Windows.Forms.Panel
        Me.LabelFormat9 = New System.Windows.Forms.Label
        Me.PanelFormat10 = New System.Windows.Forms.Panel
        Me.LabelFormat10 = New System.Windows.Forms.Label
        Me.PanelFormat11 = New System.Windows.Forms.Panel
        Me.LabelFormat11 = New System.Windows.Forms.Label
        Me.PanelFormat12 = New System.Windows.Forms.Panel
        Me.LabelFormat12 = New System.Windows.Forms.Label
        Me.PanelFormat13 = New System.Windows.Forms.Panel
        Me.LabelFormat13 = New System.Windows.Forms.Label
        Me.PanelFormat14 = New System.Windows.Forms.Panel
        Me.LabelFormat14 = New System.Windows.Forms.Label
        Me.PanelFormat15 = New System.Windows.Forms.Panel
        Me.LabelFormat15 = New System.Windows.Forms.Label
        Me.PanelFormat16 = New System.Windows.Forms.Panel
        Me.LabelFormat16 = New System.Windows.Forms.Label
        Me.PanelFormat17 = New System.Windows.Forms.Panel
        Me.LabelFormat17 = New System.Windows.Forms.Label
        Me.PanelFormat18 = New System.Windows.Forms.Panel
        Me.LabelFormat18 = New System.Windows.Forms.Label
        Me.PanelFormat19 = New System.Windows.Forms.Panel
        Me.LabelFormat19 = New System.Windows.Forms.Label
        Me.PanelFormat20 = New System.Windows.Forms.Panel
        Me.LabelFormat20 = New System.Windows.Forms.Label
        Me.ButtonCustomStreamOpen = New System.Windows.Forms.Button
        Me.TextBoxCustomStreamFile = New System.Windows.Forms.TextBox
        Me.LabelCustomStreamTitle = New System.Windows.Forms.Label
        Me.TabPageFFMPEG = New System.Windows.Forms.TabPage
        Me.PanelConvertToMP4 = New System.Windows.Forms.Panel
        Me.RichTextBoxEditCommand = New System.Windows.Forms.RichTextBox
        Me.ContextMenuStripViewStatus = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageListSplashScreen = New System.Windows.Forms.ImageList(Me._components)
        Me.ContextMenuStripEditCommand2 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStripMain = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabelView = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.MenuStripMain = New System.Windows.Forms.MenuStrip
        Me.MenuTop1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuTop1Item1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuViewLogFile = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuHelpItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparatorHelp1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuHelpItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparatorHelp2 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutYouTubeHDTransferToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBoxSuggestions = New System.Windows.Forms.GroupBox
        Me.CheckBoxShowSuggestions = New System.Windows.Forms.CheckBox
        Me.ListviewSuggestions = New YouTubeHDTransfer.ListviewSuggestions
        Me.NotifyIconYouTubeHDTransfer = New System.Windows.Forms.NotifyIcon(Me._components)
        Me.TimerClock = New System.Windows.Forms.Timer(Me._components)
        Me.PictureBoxLogo = New System.Windows.Forms.PictureBox
        Me.ButtonRemoveFromList = New System.Windows.Forms.Button
        Me.TabControlMain.SuspendLayout()
        Me.TabPageDownload.SuspendLayout()
        Me.GroupBoxDownloadOptions.SuspendLayout()
        CType(Me.PictureBoxDownloadDRO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxListViewDownloadedStreams.SuspendLayout()
        Me.TabPageMPlayer.SuspendLayout()
        Me.PanelYouTubePlayer.SuspendLayout()
        CType(Me.AxShockwaveFlashYouTubePlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageResults.SuspendLayout()
        Me.TabPageConvert.SuspendLayout()
        Me.GroupBoxOptions.SuspendLayout()
        Me.TabPageCustomStream.SuspendLayout()
        Me.PanelFormats.SuspendLayout()
        Me.PanelFormat1.SuspendLayout()
        Me.PanelFormat2.SuspendLayout()
        Me.PanelFormat3.SuspendLayout()
        Me.PanelFormat4.SuspendLayout()
        Me.PanelFormat5.SuspendLayout()
        Me.PanelFormat6.SuspendLayout()
        Me.PanelFormat7.SuspendLayout()
        Me.PanelFormat8.SuspendLayout()
        Me.PanelFormat9.SuspendLayout()
        Me.PanelFormat10.SuspendLayout()
        Me.PanelFormat11.SuspendLayout()
        Me.PanelFormat12.SuspendLayout()
        Me.PanelFormat13.SuspendLayout()
        Me.PanelFormat14.SuspendLayout()
        Me.PanelFormat15.SuspendLayout()
        Me.PanelFormat16.SuspendLayout()
        Me.PanelFormat17.SuspendLayout()
        Me.PanelFormat18.SuspendLayout()
        Me.PanelFormat19.SuspendLayout()
        Me.PanelFormat20.SuspendLayout()
        Me.TabPageFFMPEG.SuspendLayout()
        Me.PanelConvertToMP4.SuspendLayout()
        Me.ContextMenuStripViewStatus.SuspendLayout()
        Me.ContextMenuStripEditCommand2.SuspendLayout()
        Me.StatusStripMain.SuspendLayout()
        Me.MenuStripMain.SuspendLayout()
        Me.GroupBoxSuggestions.SuspendLayout()
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControlMain
        '
        Me.TabControlMain.Controls.Add(Me.TabPageDownload)
        Me.TabControlMain.Controls.Add(Me.TabPageMPlayer)
        Me.TabControlMain.Controls.Add(Me.TabPageResults)
        Me.TabControlMain.Controls.Add(Me.TabPageConvert)
        Me.TabControlMain.Controls.Add(Me.TabPageCustomStream)
        Me.TabControlMain.Controls.Add(Me.TabPageFFMPEG)
        Me.TabControlMain.ImageList = Me.ImageListSplashScreen
        Me.TabControlMain.ItemSize = New System.Drawing.Size(110, 21)
        Me.TabControlMain.Location = New System.Drawing.Point(9, 121)
        Me.TabControlMain.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlMain.Name = "TabControlMain"
        Me.TabControlMain.Padding = New System.Drawing.Point(0, 0)
        Me.TabControlMain.SelectedIndex = 0
        Me.TabControlMain.Size = New System.Drawing.Size(671, 512)
        Me.TabControlMain.TabIndex = 1
        '
        'TabPageDownload
        '
        Me.TabPageDownload.Controls.Add(Me.ButtonDownloadClearAllStreams)
        Me.TabPageDownload.Controls.Add(Me.GroupBoxDownloadOptions)
        Me.TabPageDownload.Controls.Add(Me.ButtonDownloadGo)
        Me.TabPageDownload.Controls.Add(Me.ButtonDownloadOpen)
        Me.TabPageDownload.Controls.Add(Me.TextBoxDownloadYouTubeURL)
        Me.TabPageDownload.Controls.Add(Me.LabelDownloadYouTubeURL)
        Me.TabPageDownload.Controls.Add(Me.ButtonDownloadRemove)
        Me.TabPageDownload.Controls.Add(Me.GroupBoxListViewDownloadedStreams)
        Me.TabPageDownload.Controls.Add(Me.TextBoxDownloadTitle)
        Me.TabPageDownload.Controls.Add(Me.LabelDownloadTitle)
        Me.TabPageDownload.Controls.Add(Me.ListViewYouTubeDownloads)
        Me.TabPageDownload.ImageKey = "Leonardo_da_vinci_zeitgeist_m.jpg"
        Me.TabPageDownload.Location = New System.Drawing.Point(4, 25)
        Me.TabPageDownload.Name = "TabPageDownload"
        Me.TabPageDownload.Size = New System.Drawing.Size(663, 483)
        Me.TabPageDownload.TabIndex = 0
        Me.TabPageDownload.Text = "Download"
        Me.TabPageDownload.UseVisualStyleBackColor = True
        '
        'ButtonDownloadClearAllStreams
        '
        Me.ButtonDownloadClearAllStreams.Enabled = False
        Me.ButtonDownloadClearAllStreams.Image = CType(resources.GetObject("ButtonDownloadClearAllStreams.Image"), System.Drawing.Image)
        Me.ButtonDownloadClearAllStreams.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonDownloadClearAllStreams.Location = New System.Drawing.Point(574, 6)
        Me.ButtonDownloadClearAllStreams.Name = "ButtonDownloadClearAllStreams"
        Me.ButtonDownloadClearAllStreams.Size = New System.Drawing.Size(83, 24)
        Me.ButtonDownloadClearAllStreams.TabIndex = 11
        Me.ButtonDownloadClearAllStreams.Text = "Clear All Streams"
        Me.ButtonDownloadClearAllStreams.UseVisualStyleBackColor = True
        '
        'GroupBoxDownloadOptions
        '
        Me.GroupBoxDownloadOptions.Controls.Add(Me.PictureBoxDownloadDRO)
        Me.GroupBoxDownloadOptions.Location = New System.Drawing.Point(3, 35)
        Me.GroupBoxDownloadOptions.Name = "GroupBoxDownloadOptions"
        Me.GroupBoxDownloadOptions.Size = New System.Drawing.Size(141, 108)
        Me.GroupBoxDownloadOptions.TabIndex = 10
        Me.GroupBoxDownloadOptions.TabStop = False
        Me.GroupBoxDownloadOptions.Text = "Url`s"
        '
        'PictureBoxDownloadDRO
        '
        Me.PictureBoxDownloadDRO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxDownloadDRO.Image = CType(resources.GetObject("PictureBoxDownloadDRO.Image"), System.Drawing.Image)
        Me.PictureBoxDownloadDRO.Location = New System.Drawing.Point(14, 19)
        Me.PictureBoxDownloadDRO.Name = "PictureBoxDownloadDRO"
        Me.PictureBoxDownloadDRO.Size = New System.Drawing.Size(115, 80)
        Me.PictureBoxDownloadDRO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxDownloadDRO.TabIndex = 0
        Me.PictureBoxDownloadDRO.TabStop = False
        '
        'ButtonDownloadGo
        '
        Me.ButtonDownloadGo.Image = CType(resources.GetObject("ButtonDownloadGo.Image"), System.Drawing.Image)
        Me.ButtonDownloadGo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonDownloadGo.Location = New System.Drawing.Point(582, 454)
        Me.ButtonDownloadGo.Name = "ButtonDownloadGo"
        Me.ButtonDownloadGo.Size = New System.Drawing.Size(75, 24)
        Me.ButtonDownloadGo.TabIndex = 9
        Me.ButtonDownloadGo.Text = "Download"
        Me.ButtonDownloadGo.UseVisualStyleBackColor = True
        '
        'ButtonDownloadOpen
        '
        Me.ButtonDownloadOpen.Image = CType(resources.GetObject("ButtonDownloadOpen.Image"), System.Drawing.Image)
        Me.ButtonDownloadOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonDownloadOpen.Location = New System.Drawing.Point(501, 454)
        Me.ButtonDownloadOpen.Name = "ButtonDownloadOpen"
        Me.ButtonDownloadOpen.Size = New System.Drawing.Size(75, 24)
        Me.ButtonDownloadOpen.TabIndex = 8
        Me.ButtonDownloadOpen.Text = ""
        Me.ButtonDownloadOpen.UseVisualStyleBackColor = True
        '
        'TextBoxDownloadYouTubeURL
        '
        Me.TextBoxDownloadYouTubeURL.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxDownloadYouTubeURL.Location = New System.Drawing.Point(104, 456)
        Me.TextBoxDownloadYouTubeURL.Name = "TextBoxDownloadYouTubeURL"
        Me.TextBoxDownloadYouTubeURL.ReadOnly = True
        Me.TextBoxDownloadYouTubeURL.Size = New System.Drawing.Size(389, 20)
        Me.TextBoxDownloadYouTubeURL.TabIndex = 7
        '
        'LabelDownloadYouTubeURL
        '
        Me.LabelDownloadYouTubeURL.AutoSize = True
        Me.LabelDownloadYouTubeURL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDownloadYouTubeURL.Location = New System.Drawing.Point(3, 460)
        Me.LabelDownloadYouTubeURL.Name = "LabelDownloadYouTubeURL"
        Me.LabelDownloadYouTubeURL.Size = New System.Drawing.Size(94, 13)
        Me.LabelDownloadYouTubeURL.TabIndex = 6
        Me.LabelDownloadYouTubeURL.Text = ""
        '
        'ButtonDownloadRemove
        '
        Me.ButtonDownloadRemove.Image = CType(resources.GetObject("ButtonDownloadRemove.Image"), System.Drawing.Image)
        Me.ButtonDownloadRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonDownloadRemove.Location = New System.Drawing.Point(485, 6)
        Me.ButtonDownloadRemove.Name = "ButtonDownloadRemove"
        Me.ButtonDownloadRemove.Size = New System.Drawing.Size(83, 24)
        Me.ButtonDownloadRemove.TabIndex = 3
        Me.ButtonDownloadRemove.Text = "Remove from List"
        Me.ButtonDownloadRemove.UseVisualStyleBackColor = True
        '
        'GroupBoxListViewDownloadedStreams
        '
        Me.GroupBoxListViewDownloadedStreams.Controls.Add(Me.ButtonDownloadAllStreams)
        Me.GroupBoxListViewDownloadedStreams.Controls.Add(Me.RadioButtonDownloadCopy)
        Me.GroupBoxListViewDownloadedStreams.Controls.Add(Me.RadioButtonDownloadOther2)
        Me.GroupBoxListViewDownloadedStreams.Controls.Add(Me.RadioButtonDownloadWMA)
        Me.GroupBoxListViewDownloadedStreams.Controls.Add(Me.RadioButtonDownloadMP3)
        Me.GroupBoxListViewDownloadedStreams.Controls.Add(Me.RadioButtonDownloadOther1)
        Me.GroupBoxListViewDownloadedStreams.Controls.Add(Me.RadioButtonDownloadAAC)
        Me.GroupBoxListViewDownloadedStreams.Location = New System.Drawing.Point(156, 35)
        Me.GroupBoxListViewDownloadedStreams.Name = "GroupBoxListViewDownloadedStreams"
        Me.GroupBoxListViewDownloadedStreams.Size = New System.Drawing.Size(501, 108)
        Me.GroupBoxListViewDownloadedStreams.TabIndex = 5
        Me.GroupBoxListViewDownloadedStreams.TabStop = False
        Me.GroupBoxListViewDownloadedStreams.Text = "Download Options"
        '
        'ButtonDownloadAllStreams
        '
        Me.ButtonDownloadAllStreams.Enabled = False
        Me.ButtonDownloadAllStreams.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDownloadAllStreams.Image = CType(resources.GetObject("ButtonDownloadAllStreams.Image"), System.Drawing.Image)
        Me.ButtonDownloadAllStreams.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonDownloadAllStreams.Location = New System.Drawing.Point(368, 39)
        Me.ButtonDownloadAllStreams.Name = "ButtonDownloadAllStreams"
        Me.ButtonDownloadAllStreams.Size = New System.Drawing.Size(110, 33)
        Me.ButtonDownloadAllStreams.TabIndex = 7
        Me.ButtonDownloadAllStreams.Text = "Download All Streams"
        Me.ButtonDownloadAllStreams.UseVisualStyleBackColor = True
        '
        'RadioButtonDownloadCopy
        '
        Me.RadioButtonDownloadCopy.AutoSize = True
        Me.RadioButtonDownloadCopy.Enabled = False
        Me.RadioButtonDownloadCopy.Location = New System.Drawing.Point(191, 76)
        Me.RadioButtonDownloadCopy.Name = "RadioButtonDownloadCopy"
        Me.RadioButtonDownloadCopy.Size = New System.Drawing.Size(130, 17)
        Me.RadioButtonDownloadCopy.TabIndex = 6
        Me.RadioButtonDownloadCopy.TabStop = True
        Me.RadioButtonDownloadCopy.Text = ""
        Me.RadioButtonDownloadCopy.UseVisualStyleBackColor = True
        '
        'RadioButtonDownloadOther2
        '
        Me.RadioButtonDownloadOther2.AutoSize = True
        Me.RadioButtonDownloadOther2.Enabled = False
        Me.RadioButtonDownloadOther2.Location = New System.Drawing.Point(191, 50)
        Me.RadioButtonDownloadOther2.Name = "RadioButtonDownloadOther2"
        Me.RadioButtonDownloadOther2.Size = New System.Drawing.Size(105, 17)
        Me.RadioButtonDownloadOther2.TabIndex = 5
        Me.RadioButtonDownloadOther2.TabStop = True
        Me.RadioButtonDownloadOther2.Text = ""
        Me.RadioButtonDownloadOther2.UseVisualStyleBackColor = True
        '
        'RadioButtonDownloadWMA
        '
        Me.RadioButtonDownloadWMA.AutoSize = True
        Me.RadioButtonDownloadWMA.Enabled = False
        Me.RadioButtonDownloadWMA.Location = New System.Drawing.Point(191, 24)
        Me.RadioButtonDownloadWMA.Name = "RadioButtonDownloadWMA"
        Me.RadioButtonDownloadWMA.Size = New System.Drawing.Size(124, 17)
        Me.RadioButtonDownloadWMA.TabIndex = 4
        Me.RadioButtonDownloadWMA.TabStop = True
        Me.RadioButtonDownloadWMA.Text = "Windows Media"
        Me.RadioButtonDownloadWMA.UseVisualStyleBackColor = True
        '
        'RadioButtonDownloadMP3
        '
        Me.RadioButtonDownloadMP3.AutoSize = True
        Me.RadioButtonDownloadMP3.Enabled = False
        Me.RadioButtonDownloadMP3.Location = New System.Drawing.Point(25, 76)
        Me.RadioButtonDownloadMP3.Name = "RadioButtonDownloadMP3"
        Me.RadioButtonDownloadMP3.Size = New System.Drawing.Size(110, 17)
        Me.RadioButtonDownloadMP3.TabIndex = 3
        Me.RadioButtonDownloadMP3.TabStop = True
        Me.RadioButtonDownloadMP3.Text = "MP3"
        Me.RadioButtonDownloadMP3.UseVisualStyleBackColor = True
        '
        'RadioButtonDownloadOther1
        '
        Me.RadioButtonDownloadOther1.AutoSize = True
        Me.RadioButtonDownloadOther1.Enabled = False
        Me.RadioButtonDownloadOther1.Location = New System.Drawing.Point(25, 50)
        Me.RadioButtonDownloadOther1.Name = "RadioButtonDownloadOther1"
        Me.RadioButtonDownloadOther1.Size = New System.Drawing.Size(121, 17)
        Me.RadioButtonDownloadOther1.TabIndex = 2
        Me.RadioButtonDownloadOther1.TabStop = True
        Me.RadioButtonDownloadOther1.Text = ""
        Me.RadioButtonDownloadOther1.UseVisualStyleBackColor = True
        '
        'RadioButtonDownloadAAC
        '
        Me.RadioButtonDownloadAAC.AutoSize = True
        Me.RadioButtonDownloadAAC.Checked = True
        Me.RadioButtonDownloadAAC.Enabled = False
        Me.RadioButtonDownloadAAC.Location = New System.Drawing.Point(25, 24)
        Me.RadioButtonDownloadAAC.Name = "RadioButtonDownloadAAC"
        Me.RadioButtonDownloadAAC.Size = New System.Drawing.Size(108, 17)
        Me.RadioButtonDownloadAAC.TabIndex = 1
        Me.RadioButtonDownloadAAC.TabStop = True
        Me.RadioButtonDownloadAAC.Text = "AAC"
        Me.RadioButtonDownloadAAC.UseVisualStyleBackColor = True
        '
        'TextBoxDownloadTitle
        '
        Me.TextBoxDownloadTitle.ForeColor = System.Drawing.SystemColors.GrayText
        Me.TextBoxDownloadTitle.Location = New System.Drawing.Point(101, 9)
        Me.TextBoxDownloadTitle.Name = "TextBoxDownloadTitle"
        Me.TextBoxDownloadTitle.Size = New System.Drawing.Size(374, 20)
        Me.TextBoxDownloadTitle.TabIndex = 2
        '
        'LabelDownloadTitle
        '
        Me.LabelDownloadTitle.AutoSize = True
        Me.LabelDownloadTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDownloadTitle.Location = New System.Drawing.Point(3, 12)
        Me.LabelDownloadTitle.Name = "LabelDownloadTitle"
        Me.LabelDownloadTitle.Size = New System.Drawing.Size(91, 13)
        Me.LabelDownloadTitle.TabIndex = 1
        Me.LabelDownloadTitle.Text = "Click on Item"
        '
        'ListViewYouTubeDownloads
        '
        Me.ListViewYouTubeDownloads.BackColor = System.Drawing.Color.White
        Me.ListViewYouTubeDownloads.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.ListViewYouTubeDownloads.FullRowSelect = True
        Me.ListViewYouTubeDownloads.Location = New System.Drawing.Point(3, 151)
        Me.ListViewYouTubeDownloads.Name = "ListViewYouTubeDownloads"
        Me.ListViewYouTubeDownloads.ShowItemToolTips = True
        Me.ListViewYouTubeDownloads.Size = New System.Drawing.Size(654, 297)
        Me.ListViewYouTubeDownloads.TabIndex = 0
        Me.ListViewYouTubeDownloads.UseCompatibleStateImageBehavior = False
        Me.ListViewYouTubeDownloads.View = System.Windows.Forms.View.Details
        '
        'TabPageMPlayer
        '
        Me.TabPageMPlayer.Controls.Add(Me.ButtonPlayerLoad)
        Me.TabPageMPlayer.Controls.Add(Me.PanelYouTubePlayer)
        Me.TabPageMPlayer.ImageKey = "Leonardo_da_vinci_zeitgeist_m.jpg"
        Me.TabPageMPlayer.Location = New System.Drawing.Point(4, 25)
        Me.TabPageMPlayer.Name = "TabPageMPlayer"
        Me.TabPageMPlayer.Size = New System.Drawing.Size(663, 483)
        Me.TabPageMPlayer.TabIndex = 4
        Me.TabPageMPlayer.Text = "YouTube Watch Player"
        Me.TabPageMPlayer.UseVisualStyleBackColor = True
        '
        'ButtonPlayerLoad
        '
        Me.ButtonPlayerLoad.Enabled = False
        Me.ButtonPlayerLoad.Image = CType(resources.GetObject("ButtonPlayerLoad.Image"), System.Drawing.Image)
        Me.ButtonPlayerLoad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonPlayerLoad.Location = New System.Drawing.Point(532, 6)
        Me.ButtonPlayerLoad.Name = "ButtonPlayerLoad"
        Me.ButtonPlayerLoad.Size = New System.Drawing.Size(125, 24)
        Me.ButtonPlayerLoad.TabIndex = 1
        Me.ButtonPlayerLoad.Text = ""
        Me.ButtonPlayerLoad.UseVisualStyleBackColor = True
        '
        'PanelYouTubePlayer
        '
        Me.PanelYouTubePlayer.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PanelYouTubePlayer.Controls.Add(Me.AxShockwaveFlashYouTubePlayer)
        Me.PanelYouTubePlayer.Location = New System.Drawing.Point(3, 35)
        Me.PanelYouTubePlayer.Name = "PanelYouTubePlayer"
        Me.PanelYouTubePlayer.Size = New System.Drawing.Size(657, 444)
        Me.PanelYouTubePlayer.TabIndex = 0
        '
        'AxShockwaveFlashYouTubePlayer
        '
        Me.AxShockwaveFlashYouTubePlayer.Enabled = True
        Me.AxShockwaveFlashYouTubePlayer.Location = New System.Drawing.Point(1, 1)
        Me.AxShockwaveFlashYouTubePlayer.Name = "AxShockwaveFlashYouTubePlayer"
        Me.AxShockwaveFlashYouTubePlayer.OcxState = CType(resources.GetObject("AxShockwaveFlashYouTubePlayer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxShockwaveFlashYouTubePlayer.Size = New System.Drawing.Size(655, 442)
        Me.AxShockwaveFlashYouTubePlayer.TabIndex = 0
        '
        'TabPageResults
        '
        Me.TabPageResults.Controls.Add(Me.ListViewYouTubeStreams)
        Me.TabPageResults.ImageKey = "Leonardo_da_vinci_zeitgeist_m.jpg"
        Me.TabPageResults.Location = New System.Drawing.Point(4, 25)
        Me.TabPageResults.Name = "TabPageResults"
        Me.TabPageResults.Size = New System.Drawing.Size(663, 483)
        Me.TabPageResults.TabIndex = 1
        Me.TabPageResults.Text = "YouTube Streams Available"
        Me.TabPageResults.UseVisualStyleBackColor = True
        '
        'ListViewYouTubeStreams
        '
        Me.ListViewYouTubeStreams.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderStream1, Me.ColumnHeaderStream2, Me.ColumnHeaderStream3})
        Me.ListViewYouTubeStreams.FullRowSelect = True
        Me.ListViewYouTubeStreams.Location = New System.Drawing.Point(3, 2)
        Me.ListViewYouTubeStreams.Name = "ListViewYouTubeStreams"
        Me.ListViewYouTubeStreams.Size = New System.Drawing.Size(657, 479)
        Me.ListViewYouTubeStreams.TabIndex = 0
        Me.ListViewYouTubeStreams.UseCompatibleStateImageBehavior = False
        Me.ListViewYouTubeStreams.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderStream1
        '
        Me.ColumnHeaderStream1.Text = ""
        Me.ColumnHeaderStream1.Width = 124
        '
        'ColumnHeaderStream2
        '
        Me.ColumnHeaderStream2.Text = ""
        Me.ColumnHeaderStream2.Width = 390
        '
        'ColumnHeaderStream3
        '
        Me.ColumnHeaderStream3.Text = ""
        Me.ColumnHeaderStream3.Width = 120
        '
        'TabPageConvert
        '
        Me.TabPageConvert.Controls.Add(Me.ButtonRemoveFromList)
        Me.TabPageConvert.Controls.Add(Me.ListviewBatch1)
        Me.TabPageConvert.Controls.Add(Me.TextBoxConvertFileName)
        Me.TabPageConvert.Controls.Add(Me.LabelFileInfo)
        Me.TabPageConvert.Controls.Add(Me.GroupBoxOptions)
        Me.TabPageConvert.Controls.Add(Me.ButtonConvertSelect)
        Me.TabPageConvert.Controls.Add(Me.ButtonConvertAll)
        Me.TabPageConvert.ImageKey = "Leonardo_da_vinci_zeitgeist_m.jpg"
        Me.TabPageConvert.Location = New System.Drawing.Point(4, 25)
        Me.TabPageConvert.Name = "TabPageConvert"
        Me.TabPageConvert.Size = New System.Drawing.Size(663, 483)
        Me.TabPageConvert.TabIndex = 2
        Me.TabPageConvert.Text = "Convert Downloads"
        Me.TabPageConvert.UseVisualStyleBackColor = True
        '
        'ListviewBatch1
        '
        Me.ListviewBatch1.FullRowSelect = True
        Me.ListviewBatch1.Location = New System.Drawing.Point(3, 3)
        Me.ListviewBatch1.Name = "ListviewBatch1"
        Me.ListviewBatch1.Size = New System.Drawing.Size(657, 366)
        Me.ListviewBatch1.TabIndex = 15
        Me.ListviewBatch1.UseCompatibleStateImageBehavior = False
        Me.ListviewBatch1.View = System.Windows.Forms.View.Details
        '
        'TextBoxConvertFileName
        '
        Me.TextBoxConvertFileName.Location = New System.Drawing.Point(103, 456)
        Me.TextBoxConvertFileName.Name = "TextBoxConvertFileName"
        Me.TextBoxConvertFileName.Size = New System.Drawing.Size(374, 20)
        Me.TextBoxConvertFileName.TabIndex = 13
        '
        'LabelFileInfo
        '
        Me.LabelFileInfo.AutoSize = True
        Me.LabelFileInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFileInfo.Location = New System.Drawing.Point(6, 459)
        Me.LabelFileInfo.Name = "LabelFileInfo"
        Me.LabelFileInfo.Size = New System.Drawing.Size(91, 13)
        Me.LabelFileInfo.TabIndex = 12
        Me.LabelFileInfo.Text = "Click on Item"
        '
        'GroupBoxOptions
        '
        Me.GroupBoxOptions.Controls.Add(Me.RadioButtonCopyAndDemuxAUDIO)
        Me.GroupBoxOptions.Controls.Add(Me.RadioButtonOther2)
        Me.GroupBoxOptions.Controls.Add(Me.RadioButtonWMA)
        Me.GroupBoxOptions.Controls.Add(Me.RadioButtonMP3)
        Me.GroupBoxOptions.Controls.Add(Me.RadioButtonOther1)
        Me.GroupBoxOptions.Controls.Add(Me.RadioButtonAAC)
        Me.GroupBoxOptions.Location = New System.Drawing.Point(9, 375)
        Me.GroupBoxOptions.Name = "GroupBoxOptions"
        Me.GroupBoxOptions.Size = New System.Drawing.Size(443, 75)
        Me.GroupBoxOptions.TabIndex = 6
        Me.GroupBoxOptions.TabStop = False
        Me.GroupBoxOptions.Text = "Set Converion Option"
        '
        'RadioButtonCopyAndDemuxAUDIO
        '
        Me.RadioButtonCopyAndDemuxAUDIO.AutoSize = True
        Me.RadioButtonCopyAndDemuxAUDIO.Checked = True
        Me.RadioButtonCopyAndDemuxAUDIO.Location = New System.Drawing.Point(301, 47)
        Me.RadioButtonCopyAndDemuxAUDIO.Name = "RadioButtonCopyAndDemuxAUDIO"
        Me.RadioButtonCopyAndDemuxAUDIO.Size = New System.Drawing.Size(127, 17)
        Me.RadioButtonCopyAndDemuxAUDIO.TabIndex = 5
        Me.RadioButtonCopyAndDemuxAUDIO.TabStop = True
        Me.RadioButtonCopyAndDemuxAUDIO.Text = "Copy and Demux Audio"
        Me.RadioButtonCopyAndDemuxAUDIO.UseVisualStyleBackColor = True
        '
        'RadioButtonOther2
        '
        Me.RadioButtonOther2.AutoSize = True
        Me.RadioButtonOther2.Location = New System.Drawing.Point(301, 24)
        Me.RadioButtonOther2.Name = "RadioButtonOther2"
        Me.RadioButtonOther2.Size = New System.Drawing.Size(105, 17)
        Me.RadioButtonOther2.TabIndex = 4
        Me.RadioButtonOther2.Text = ""
        Me.RadioButtonOther2.UseVisualStyleBackColor = True
        '
        'RadioButtonWMA
        '
        Me.RadioButtonWMA.AutoSize = True
        Me.RadioButtonWMA.Location = New System.Drawing.Point(156, 47)
        Me.RadioButtonWMA.Name = "RadioButtonWMA"
        Me.RadioButtonWMA.Size = New System.Drawing.Size(124, 17)
        Me.RadioButtonWMA.TabIndex = 3
        Me.RadioButtonWMA.Text = "Windows Media"
        Me.RadioButtonWMA.UseVisualStyleBackColor = True
        '
        'RadioButtonMP3
        '
        Me.RadioButtonMP3.AutoSize = True
        Me.RadioButtonMP3.Location = New System.Drawing.Point(156, 24)
        Me.RadioButtonMP3.Name = "RadioButtonMP3"
        Me.RadioButtonMP3.Size = New System.Drawing.Size(110, 17)
        Me.RadioButtonMP3.TabIndex = 2
        Me.RadioButtonMP3.Text = "MP3"
        Me.RadioButtonMP3.UseVisualStyleBackColor = True
        '
        'RadioButtonOther1
        '
        Me.RadioButtonOther1.AutoSize = True
        Me.RadioButtonOther1.Location = New System.Drawing.Point(14, 47)
        Me.RadioButtonOther1.Name = "RadioButtonOther1"
        Me.RadioButtonOther1.Size = New System.Drawing.Size(121, 17)
        Me.RadioButtonOther1.TabIndex = 1
        Me.RadioButtonOther1.Text = ""
        Me.RadioButtonOther1.UseVisualStyleBackColor = True
        '
        'RadioButtonAAC
        '
        Me.RadioButtonAAC.AutoSize = True
        Me.RadioButtonAAC.Location = New System.Drawing.Point(14, 24)
        Me.RadioButtonAAC.Name = "RadioButtonAAC"
        Me.RadioButtonAAC.Size = New System.Drawing.Size(108, 17)
        Me.RadioButtonAAC.TabIndex = 0
        Me.RadioButtonAAC.Text = "AAC"
        Me.RadioButtonAAC.UseVisualStyleBackColor = True
        '
        'ButtonConvertSelect
        '
        Me.ButtonConvertSelect.Image = CType(resources.GetObject("ButtonConvertSelect.Image"), System.Drawing.Image)
        Me.ButtonConvertSelect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonConvertSelect.Location = New System.Drawing.Point(572, 453)
        Me.ButtonConvertSelect.Name = "ButtonConvertSelect"
        Me.ButtonConvertSelect.Size = New System.Drawing.Size(84, 24)
        Me.ButtonConvertSelect.TabIndex = 14
        Me.ButtonConvertSelect.Text = "Select Downloads"
        Me.ButtonConvertSelect.UseVisualStyleBackColor = True
        '
        'ButtonConvertAll
        '
        Me.ButtonConvertAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonConvertAll.Image = CType(resources.GetObject("ButtonConvertAll.Image"), System.Drawing.Image)
        Me.ButtonConvertAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonConvertAll.Location = New System.Drawing.Point(480, 396)
        Me.ButtonConvertAll.Name = "ButtonConvertAll"
        Me.ButtonConvertAll.Size = New System.Drawing.Size(153, 33)
        Me.ButtonConvertAll.TabIndex = 11
        Me.ButtonConvertAll.Text = ""
        Me.ButtonConvertAll.UseVisualStyleBackColor = True
        '
        'TabPageCustomStream
        '
        Me.TabPageCustomStream.Controls.Add(Me.LabelCustomStreamNote)
        Me.TabPageCustomStream.Controls.Add(Me.LabelCustomStreamInfo)
        Me.TabPageCustomStream.Controls.Add(Me.LabelCustomStreamFile)
        Me.TabPageCustomStream.Controls.Add(Me.ButtonCustomStreamStart)
        Me.TabPageCustomStream.Controls.Add(Me.PanelFormats)
        Me.TabPageCustomStream.Controls.Add(Me.ButtonCustomStreamOpen)
        Me.TabPageCustomStream.Controls.Add(Me.TextBoxCustomStreamFile)
        Me.TabPageCustomStream.Controls.Add(Me.LabelCustomStreamTitle)
        Me.TabPageCustomStream.ImageKey = "Leonardo_da_vinci_zeitgeist_m.jpg"
        Me.TabPageCustomStream.Location = New System.Drawing.Point(4, 25)
        Me.TabPageCustomStream.Name = "TabPageCustomStream"
        Me.TabPageCustomStream.Size = New System.Drawing.Size(663, 483)
        Me.TabPageCustomStream.TabIndex = 5
        Me.TabPageCustomStream.Text = "Encode Media to FFMPEG Compatible"
        Me.TabPageCustomStream.UseVisualStyleBackColor = True
        '
        'LabelCustomStreamNote
        '
        Me.LabelCustomStreamNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCustomStreamNote.Location = New System.Drawing.Point(6, 406)
        Me.LabelCustomStreamNote.Name = "LabelCustomStreamNote"
        Me.LabelCustomStreamNote.Size = New System.Drawing.Size(651, 22)
        Me.LabelCustomStreamNote.TabIndex = 27
        Me.LabelCustomStreamNote.Text = ""
        Me.LabelCustomStreamNote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelCustomStreamNote.UseMnemonic = False
        '
        'LabelCustomStreamInfo
        '
        Me.LabelCustomStreamInfo.Location = New System.Drawing.Point(6, 53)
        Me.LabelCustomStreamInfo.Name = "LabelCustomStreamInfo"
        Me.LabelCustomStreamInfo.Size = New System.Drawing.Size(651, 20)
        Me.LabelCustomStreamInfo.TabIndex = 26
        Me.LabelCustomStreamInfo.Text = ""
        Me.LabelCustomStreamInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelCustomStreamFile
        '
        Me.LabelCustomStreamFile.AutoSize = True
        Me.LabelCustomStreamFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCustomStreamFile.Location = New System.Drawing.Point(52, 268)
        Me.LabelCustomStreamFile.Name = "LabelCustomStreamFile"
        Me.LabelCustomStreamFile.Size = New System.Drawing.Size(69, 13)
        Me.LabelCustomStreamFile.TabIndex = 25
        Me.LabelCustomStreamFile.Text = ""
        '
        'ButtonCustomStreamStart
        '
        Me.ButtonCustomStreamStart.Enabled = False
        Me.ButtonCustomStreamStart.Image = CType(resources.GetObject("ButtonCustomStreamStart.Image"), System.Drawing.Image)
        Me.ButtonCustomStreamStart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonCustomStreamStart.Location = New System.Drawing.Point(255, 331)
        Me.ButtonCustomStreamStart.Name = "ButtonCustomStreamStart"
        Me.ButtonCustomStreamStart.Size = New System.Drawing.Size(150, 33)
        Me.ButtonCustomStreamStart.TabIndex = 3
        Me.ButtonCustomStreamStart.Text = ""
        Me.ButtonCustomStreamStart.UseVisualStyleBackColor = True
        '
        'PanelFormats
        '
        Me.PanelFormats.Controls.Add(Me.PanelFormat1)
        Me.PanelFormats.Controls.Add(Me.PanelFormat2)
        Me.PanelFormats.Controls.Add(Me.PanelFormat3)
        Me.PanelFormats.Controls.Add(Me.PanelFormat4)
        Me.PanelFormats.Controls.Add(Me.PanelFormat5)
        Me.PanelFormats.Controls.Add(Me.PanelFormat6)
        Me.PanelFormats.Controls.Add(Me.PanelFormat7)
        Me.PanelFormats.Controls.Add(Me.PanelFormat8)
        Me.PanelFormats.Controls.Add(Me.PanelFormat9)
        Me.PanelFormats.Controls.Add(Me.PanelFormat10)
        Me.PanelFormats.Controls.Add(Me.PanelFormat11)
        Me.PanelFormats.Controls.Add(Me.PanelFormat12)
        Me.PanelFormats.Controls.Add(Me.PanelFormat13)
        Me.PanelFormats.Controls.Add(Me.PanelFormat14)
        Me.PanelFormats.Controls.Add(Me.PanelFormat15)
        Me.PanelFormats.Controls.Add(Me.PanelFormat16)
        Me.PanelFormats.Controls.Add(Me.PanelFormat17)
        Me.PanelFormats.Controls.Add(Me.PanelFormat18)
        Me.PanelFormats.Controls.Add(Me.PanelFormat19)
        Me.PanelFormats.Controls.Add(Me.PanelFormat20)
        Me.PanelFormats.Location = New System.Drawing.Point(55, 110)
        Me.PanelFormats.Name = "PanelFormats"
        Me.PanelFormats.Size = New System.Drawing.Size(553, 100)
        Me.PanelFormats.TabIndex = 24
        '
        'PanelFormat1
        '
        Me.PanelFormat1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat1.Controls.Add(Me.LabelFormat1)
        Me.PanelFormat1.Location = New System.Drawing.Point(3, 3)
        Me.PanelFormat1.Name = "PanelFormat1"
        Me.PanelFormat1.Size = New System.Drawing.Size(125, 22)
        Me.PanelFormat1.TabIndex = 4
        '
        'LabelFormat1
        '
        Me.LabelFormat1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat1.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat1.Name = "LabelFormat1"
        Me.LabelFormat1.Size = New System.Drawing.Size(123, 20)
        Me.LabelFormat1.TabIndex = 0
        Me.LabelFormat1.Text = ""
        Me.LabelFormat1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat2
        '
        Me.PanelFormat2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat2.Controls.Add(Me.LabelFormat2)
        Me.PanelFormat2.Location = New System.Drawing.Point(3, 52)
        Me.PanelFormat2.Name = "PanelFormat2"
        Me.PanelFormat2.Size = New System.Drawing.Size(125, 22)
        Me.PanelFormat2.TabIndex = 10
        '
        'LabelFormat2
        '
        Me.LabelFormat2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat2.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat2.Name = "LabelFormat2"
        Me.LabelFormat2.Size = New System.Drawing.Size(123, 20)
        Me.LabelFormat2.TabIndex = 0
        Me.LabelFormat2.Text = ""
        Me.LabelFormat2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat3
        '
        Me.PanelFormat3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat3.Controls.Add(Me.LabelFormat3)
        Me.PanelFormat3.Location = New System.Drawing.Point(3, 31)
        Me.PanelFormat3.Name = "PanelFormat3"
        Me.PanelFormat3.Size = New System.Drawing.Size(125, 22)
        Me.PanelFormat3.TabIndex = 9
        '
        'LabelFormat3
        '
        Me.LabelFormat3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat3.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat3.Name = "LabelFormat3"
        Me.LabelFormat3.Size = New System.Drawing.Size(123, 20)
        Me.LabelFormat3.TabIndex = 0
        Me.LabelFormat3.Text = "AAC"
        Me.LabelFormat3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat4
        '
        Me.PanelFormat4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat4.Controls.Add(Me.LabelFormat4)
        Me.PanelFormat4.Location = New System.Drawing.Point(449, 73)
        Me.PanelFormat4.Name = "PanelFormat4"
        Me.PanelFormat4.Size = New System.Drawing.Size(100, 22)
        Me.PanelFormat4.TabIndex = 23
        '
        'LabelFormat4
        '
        Me.LabelFormat4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat4.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat4.Name = "LabelFormat4"
        Me.LabelFormat4.Size = New System.Drawing.Size(98, 20)
        Me.LabelFormat4.TabIndex = 0
        Me.LabelFormat4.Text = ""
        Me.LabelFormat4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat5
        '
        Me.PanelFormat5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat5.Controls.Add(Me.LabelFormat5)
        Me.PanelFormat5.Location = New System.Drawing.Point(127, 3)
        Me.PanelFormat5.Name = "PanelFormat5"
        Me.PanelFormat5.Size = New System.Drawing.Size(85, 22)
        Me.PanelFormat5.TabIndex = 5
        '
        'LabelFormat5
        '
        Me.LabelFormat5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat5.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat5.Name = "LabelFormat5"
        Me.LabelFormat5.Size = New System.Drawing.Size(83, 20)
        Me.LabelFormat5.TabIndex = 0
        Me.LabelFormat5.Text = ""
        Me.LabelFormat5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat6
        '
        Me.PanelFormat6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat6.Controls.Add(Me.LabelFormat6)
        Me.PanelFormat6.Location = New System.Drawing.Point(127, 31)
        Me.PanelFormat6.Name = "PanelFormat6"
        Me.PanelFormat6.Size = New System.Drawing.Size(85, 22)
        Me.PanelFormat6.TabIndex = 12
        '
        'LabelFormat6
        '
        Me.LabelFormat6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat6.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat6.Name = "LabelFormat6"
        Me.LabelFormat6.Size = New System.Drawing.Size(83, 20)
        Me.LabelFormat6.TabIndex = 0
        Me.LabelFormat6.Text = ""
        Me.LabelFormat6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat7
        '
        Me.PanelFormat7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat7.Controls.Add(Me.LabelFormat7)
        Me.PanelFormat7.Location = New System.Drawing.Point(449, 52)
        Me.PanelFormat7.Name = "PanelFormat7"
        Me.PanelFormat7.Size = New System.Drawing.Size(100, 22)
        Me.PanelFormat7.TabIndex = 22
        '
        'LabelFormat7
        '
        Me.LabelFormat7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat7.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat7.Name = "LabelFormat7"
        Me.LabelFormat7.Size = New System.Drawing.Size(98, 20)
        Me.LabelFormat7.TabIndex = 0
        Me.LabelFormat7.Text = ""
        Me.LabelFormat7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat8
        '
        Me.PanelFormat8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat8.Controls.Add(Me.LabelFormat8)
        Me.PanelFormat8.Location = New System.Drawing.Point(3, 73)
        Me.PanelFormat8.Name = "PanelFormat8"
        Me.PanelFormat8.Size = New System.Drawing.Size(125, 22)
        Me.PanelFormat8.TabIndex = 11
        '
        'LabelFormat8
        '
        Me.LabelFormat8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat8.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat8.Name = "LabelFormat8"
        Me.LabelFormat8.Size = New System.Drawing.Size(123, 20)
        Me.LabelFormat8.TabIndex = 0
        Me.LabelFormat8.Text = "MP3"
        Me.LabelFormat8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat9
        '
        Me.PanelFormat9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat9.Controls.Add(Me.LabelFormat9)
        Me.PanelFormat9.Location = New System.Drawing.Point(449, 31)
        Me.PanelFormat9.Name = "PanelFormat9"
        Me.PanelFormat9.Size = New System.Drawing.Size(100, 22)
        Me.PanelFormat9.TabIndex = 21
        '
        'LabelFormat9
        '
        Me.LabelFormat9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat9.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat9.Name = "LabelFormat9"
        Me.LabelFormat9.Size = New System.Drawing.Size(98, 20)
        Me.LabelFormat9.TabIndex = 0
        Me.LabelFormat9.Text = ""
        Me.LabelFormat9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat10
        '
        Me.PanelFormat10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat10.Controls.Add(Me.LabelFormat10)
        Me.PanelFormat10.Location = New System.Drawing.Point(127, 52)
        Me.PanelFormat10.Name = "PanelFormat10"
        Me.PanelFormat10.Size = New System.Drawing.Size(85, 22)
        Me.PanelFormat10.TabIndex = 13
        '
        'LabelFormat10
        '
        Me.LabelFormat10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat10.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat10.Name = "LabelFormat10"
        Me.LabelFormat10.Size = New System.Drawing.Size(83, 20)
        Me.LabelFormat10.TabIndex = 0
        Me.LabelFormat10.Text = ""
        Me.LabelFormat10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat11
        '
        Me.PanelFormat11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat11.Controls.Add(Me.LabelFormat11)
        Me.PanelFormat11.Location = New System.Drawing.Point(449, 3)
        Me.PanelFormat11.Name = "PanelFormat11"
        Me.PanelFormat11.Size = New System.Drawing.Size(100, 22)
        Me.PanelFormat11.TabIndex = 8
        '
        'LabelFormat11
        '
        Me.LabelFormat11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat11.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat11.Name = "LabelFormat11"
        Me.LabelFormat11.Size = New System.Drawing.Size(98, 20)
        Me.LabelFormat11.TabIndex = 0
        Me.LabelFormat11.Text = ""
        Me.LabelFormat11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat12
        '
        Me.PanelFormat12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat12.Controls.Add(Me.LabelFormat12)
        Me.PanelFormat12.Location = New System.Drawing.Point(325, 73)
        Me.PanelFormat12.Name = "PanelFormat12"
        Me.PanelFormat12.Size = New System.Drawing.Size(125, 22)
        Me.PanelFormat12.TabIndex = 20
        '
        'LabelFormat12
        '
        Me.LabelFormat12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat12.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat12.Name = "LabelFormat12"
        Me.LabelFormat12.Size = New System.Drawing.Size(123, 20)
        Me.LabelFormat12.TabIndex = 0
        Me.LabelFormat12.Text = ""
        Me.LabelFormat12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat13
        '
        Me.PanelFormat13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat13.Controls.Add(Me.LabelFormat13)
        Me.PanelFormat13.Location = New System.Drawing.Point(127, 73)
        Me.PanelFormat13.Name = "PanelFormat13"
        Me.PanelFormat13.Size = New System.Drawing.Size(85, 22)
        Me.PanelFormat13.TabIndex = 14
        '
        'LabelFormat13
        '
        Me.LabelFormat13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat13.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat13.Name = "LabelFormat13"
        Me.LabelFormat13.Size = New System.Drawing.Size(83, 20)
        Me.LabelFormat13.TabIndex = 0
        Me.LabelFormat13.Text = ""
        Me.LabelFormat13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat14
        '
        Me.PanelFormat14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat14.Controls.Add(Me.LabelFormat14)
        Me.PanelFormat14.Location = New System.Drawing.Point(325, 52)
        Me.PanelFormat14.Name = "PanelFormat14"
        Me.PanelFormat14.Size = New System.Drawing.Size(125, 22)
        Me.PanelFormat14.TabIndex = 19
        '
        'LabelFormat14
        '
        Me.LabelFormat14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat14.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat14.Name = "LabelFormat14"
        Me.LabelFormat14.Size = New System.Drawing.Size(123, 20)
        Me.LabelFormat14.TabIndex = 0
        Me.LabelFormat14.Text = ""
        Me.LabelFormat14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat15
        '
        Me.PanelFormat15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat15.Controls.Add(Me.LabelFormat15)
        Me.PanelFormat15.Location = New System.Drawing.Point(211, 3)
        Me.PanelFormat15.Name = "PanelFormat15"
        Me.PanelFormat15.Size = New System.Drawing.Size(115, 22)
        Me.PanelFormat15.TabIndex = 6
        '
        'LabelFormat15
        '
        Me.LabelFormat15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat15.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat15.Name = "LabelFormat15"
        Me.LabelFormat15.Size = New System.Drawing.Size(113, 20)
        Me.LabelFormat15.TabIndex = 0
        Me.LabelFormat15.Text = ""
        Me.LabelFormat15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat16
        '
        Me.PanelFormat16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat16.Controls.Add(Me.LabelFormat16)
        Me.PanelFormat16.Location = New System.Drawing.Point(325, 31)
        Me.PanelFormat16.Name = "PanelFormat16"
        Me.PanelFormat16.Size = New System.Drawing.Size(125, 22)
        Me.PanelFormat16.TabIndex = 18
        '
        'LabelFormat16
        '
        Me.LabelFormat16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat16.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat16.Name = "LabelFormat16"
        Me.LabelFormat16.Size = New System.Drawing.Size(123, 20)
        Me.LabelFormat16.TabIndex = 0
        Me.LabelFormat16.Text = ""
        Me.LabelFormat16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat17
        '
        Me.PanelFormat17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat17.Controls.Add(Me.LabelFormat17)
        Me.PanelFormat17.Location = New System.Drawing.Point(211, 31)
        Me.PanelFormat17.Name = "PanelFormat17"
        Me.PanelFormat17.Size = New System.Drawing.Size(115, 22)
        Me.PanelFormat17.TabIndex = 15
        '
        'LabelFormat17
        '
        Me.LabelFormat17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat17.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat17.Name = "LabelFormat17"
        Me.LabelFormat17.Size = New System.Drawing.Size(113, 20)
        Me.LabelFormat17.TabIndex = 0
        Me.LabelFormat17.Text = ""
        Me.LabelFormat17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat18
        '
        Me.PanelFormat18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat18.Controls.Add(Me.LabelFormat18)
        Me.PanelFormat18.Location = New System.Drawing.Point(211, 73)
        Me.PanelFormat18.Name = "PanelFormat18"
        Me.PanelFormat18.Size = New System.Drawing.Size(115, 22)
        Me.PanelFormat18.TabIndex = 17
        '
        'LabelFormat18
        '
        Me.LabelFormat18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat18.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat18.Name = "LabelFormat18"
        Me.LabelFormat18.Size = New System.Drawing.Size(113, 20)
        Me.LabelFormat18.TabIndex = 0
        Me.LabelFormat18.Text = ""
        Me.LabelFormat18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat19
        '
        Me.PanelFormat19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat19.Controls.Add(Me.LabelFormat19)
        Me.PanelFormat19.Location = New System.Drawing.Point(325, 3)
        Me.PanelFormat19.Name = "PanelFormat19"
        Me.PanelFormat19.Size = New System.Drawing.Size(125, 22)
        Me.PanelFormat19.TabIndex = 7
        '
        'LabelFormat19
        '
        Me.LabelFormat19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat19.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat19.Name = "LabelFormat19"
        Me.LabelFormat19.Size = New System.Drawing.Size(123, 20)
        Me.LabelFormat19.TabIndex = 0
        Me.LabelFormat19.Text = ""
        Me.LabelFormat19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFormat20
        '
        Me.PanelFormat20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFormat20.Controls.Add(Me.LabelFormat20)
        Me.PanelFormat20.Location = New System.Drawing.Point(211, 52)
        Me.PanelFormat20.Name = "PanelFormat20"
        Me.PanelFormat20.Size = New System.Drawing.Size(115, 22)
        Me.PanelFormat20.TabIndex = 16
        '
        'LabelFormat20
        '
        Me.LabelFormat20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelFormat20.Location = New System.Drawing.Point(0, 0)
        Me.LabelFormat20.Name = "LabelFormat20"
        Me.LabelFormat20.Size = New System.Drawing.Size(113, 20)
        Me.LabelFormat20.TabIndex = 0
        Me.LabelFormat20.Text = ""
        Me.LabelFormat20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonCustomStreamOpen
        '
        Me.ButtonCustomStreamOpen.Image = CType(resources.GetObject("ButtonCustomStreamOpen.Image"), System.Drawing.Image)
        Me.ButtonCustomStreamOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonCustomStreamOpen.Location = New System.Drawing.Point(533, 263)
        Me.ButtonCustomStreamOpen.Name = "ButtonCustomStreamOpen"
        Me.ButtonCustomStreamOpen.Size = New System.Drawing.Size(75, 24)
        Me.ButtonCustomStreamOpen.TabIndex = 2
        Me.ButtonCustomStreamOpen.Text = ""
        Me.ButtonCustomStreamOpen.UseVisualStyleBackColor = True
        '
        'TextBoxCustomStreamFile
        '
        Me.TextBoxCustomStreamFile.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxCustomStreamFile.Location = New System.Drawing.Point(125, 265)
        Me.TextBoxCustomStreamFile.Name = "TextBoxCustomStreamFile"
        Me.TextBoxCustomStreamFile.ReadOnly = True
        Me.TextBoxCustomStreamFile.Size = New System.Drawing.Size(400, 20)
        Me.TextBoxCustomStreamFile.TabIndex = 1
        '
        'LabelCustomStreamTitle
        '
        Me.LabelCustomStreamTitle.Location = New System.Drawing.Point(3, 33)
        Me.LabelCustomStreamTitle.Name = "LabelCustomStreamTitle"
        Me.LabelCustomStreamTitle.Size = New System.Drawing.Size(654, 20)
        Me.LabelCustomStreamTitle.TabIndex = 0
        Me.LabelCustomStreamTitle.Text = ""
        Me.LabelCustomStreamTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabPageFFMPEG
        '
        Me.TabPageFFMPEG.Controls.Add(Me.PanelConvertToMP4)
        Me.TabPageFFMPEG.ImageKey = "Leonardo_da_vinci_zeitgeist_m.jpg"
        Me.TabPageFFMPEG.Location = New System.Drawing.Point(4, 25)
        Me.TabPageFFMPEG.Name = "TabPageFFMPEG"
        Me.TabPageFFMPEG.Size = New System.Drawing.Size(663, 483)
        Me.TabPageFFMPEG.TabIndex = 3
        Me.TabPageFFMPEG.Text = "FFMPEG Commands"
        Me.TabPageFFMPEG.UseVisualStyleBackColor = True
        '
        'PanelConvertToMP4
        '
        Me.PanelConvertToMP4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PanelConvertToMP4.Controls.Add(Me.RichTextBoxEditCommand)
        Me.PanelConvertToMP4.Location = New System.Drawing.Point(3, 3)
        Me.PanelConvertToMP4.Name = "PanelConvertToMP4"
        Me.PanelConvertToMP4.Size = New System.Drawing.Size(657, 477)
        Me.PanelConvertToMP4.TabIndex = 1
        '
        'RichTextBoxEditCommand
        '
        Me.RichTextBoxEditCommand.BackColor = System.Drawing.Color.White
        Me.RichTextBoxEditCommand.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBoxEditCommand.ContextMenuStrip = Me.ContextMenuStripViewStatus
        Me.RichTextBoxEditCommand.Location = New System.Drawing.Point(1, 1)
        Me.RichTextBoxEditCommand.Name = "RichTextBoxEditCommand"
        Me.RichTextBoxEditCommand.ReadOnly = True
        Me.RichTextBoxEditCommand.Size = New System.Drawing.Size(655, 475)
        Me.RichTextBoxEditCommand.TabIndex = 0
        Me.RichTextBoxEditCommand.Text = ""
        Me.RichTextBoxEditCommand.WordWrap = False
        '
        'ContextMenuStripViewStatus
        '
        Me.ContextMenuStripViewStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem5, Me.ToolStripSeparator4, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8})
        Me.ContextMenuStripViewStatus.Name = "ContextMenuStripViewStatus"
        Me.ContextMenuStripViewStatus.Size = New System.Drawing.Size(240, 142)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItem2.Text = "DOWNLOAD AUDIO STREAM Logger.."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItem3.Text = "CONVERT FILE..."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = CType(resources.GetObject("ToolStripMenuItem5.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItem5.Text = ""
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(236, 6)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = CType(resources.GetObject("ToolStripMenuItem6.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItem6.Text = ""
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = CType(resources.GetObject("ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItem7.Text = ""
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Image = CType(resources.GetObject("ToolStripMenuItem8.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItem8.Text = ""
        '
        'ImageListSplashScreen
        '
        Me.ImageListSplashScreen.ImageStream = CType(resources.GetObject("ImageListSplashScreen.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListSplashScreen.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListSplashScreen.Images.SetKeyName(0, "Leonardo_da_vinci_zeitgeist_m.jpg")
        '
        'ContextMenuStripEditCommand2
        '
        Me.ContextMenuStripEditCommand2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripSeparator1, Me.ToolStripMenuItem9})
        Me.ContextMenuStripEditCommand2.Name = "ContextMenuStripEditCommand2"
        Me.ContextMenuStripEditCommand2.Size = New System.Drawing.Size(235, 54)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(234, 22)
        Me.ToolStripMenuItem1.Text = "DISPLAY ZEITGEIST IMAGE..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(231, 6)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Image = CType(resources.GetObject("ToolStripMenuItem9.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(234, 22)
        Me.ToolStripMenuItem9.Text = ""
        '
        'StatusStripMain
        '
        Me.StatusStripMain.AutoSize = False
        Me.StatusStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelView, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.StatusStripMain.Location = New System.Drawing.Point(0, 637)
        Me.StatusStripMain.Name = "StatusStripMain"
        Me.StatusStripMain.Size = New System.Drawing.Size(902, 25)
        Me.StatusStripMain.TabIndex = 2
        Me.StatusStripMain.Text = ""
        '
        'ToolStripStatusLabelView
        '
        Me.ToolStripStatusLabelView.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabelView.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatusLabelView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabelView.Name = "ToolStripStatusLabelView"
        Me.ToolStripStatusLabelView.Size = New System.Drawing.Size(79, 20)
        Me.ToolStripStatusLabelView.Text = "View Data"
        Me.ToolStripStatusLabelView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatusLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(250, 20)
        Me.ToolStripStatusLabel1.Text = "ffmpeg-20100110-git-18b0ebf-win32-static"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel2.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatusLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(200, 20)
        Me.ToolStripStatusLabel2.Text = "Status Info Statistics"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel3.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatusLabel3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(338, 20)
        Me.ToolStripStatusLabel3.Text = "To View Current Converstion Command, hover mouse over this area of window"
        '
        'MenuStripMain
        '
        Me.MenuStripMain.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuTop1, Me.ViewToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStripMain.Location = New System.Drawing.Point(0, 0)
        Me.MenuStripMain.Name = "MenuStripMain"
        Me.MenuStripMain.Size = New System.Drawing.Size(902, 24)
        Me.MenuStripMain.TabIndex = 3
        Me.MenuStripMain.Text = ""
        '
        'MenuTop1
        '
        Me.MenuTop1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuTop1Item1})
        Me.MenuTop1.Name = "MenuTop1"
        Me.MenuTop1.Size = New System.Drawing.Size(35, 20)
        Me.MenuTop1.Text = ""
        '
        'MenuTop1Item1
        '
        Me.MenuTop1Item1.Image = CType(resources.GetObject("MenuTop1Item1.Image"), System.Drawing.Image)
        Me.MenuTop1Item1.Name = "MenuTop1Item1"
        Me.MenuTop1Item1.Size = New System.Drawing.Size(103, 22)
        Me.MenuTop1Item1.Text = ""
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuViewLogFile})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'MenuViewLogFile
        '
        Me.MenuViewLogFile.Image = CType(resources.GetObject("MenuViewLogFile.Image"), System.Drawing.Image)
        Me.MenuViewLogFile.Name = "MenuViewLogFile"
        Me.MenuViewLogFile.Size = New System.Drawing.Size(124, 22)
        Me.MenuViewLogFile.Text = "View Log File"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuHelpItem1, Me.ToolStripSeparatorHelp1, Me.MenuHelpItem2, Me.ToolStripSeparatorHelp2, Me.AboutYouTubeHDTransferToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'MenuHelpItem1
        '
        Me.MenuHelpItem1.Image = CType(resources.GetObject("MenuHelpItem1.Image"), System.Drawing.Image)
        Me.MenuHelpItem1.Name = "MenuHelpItem1"
        Me.MenuHelpItem1.Size = New System.Drawing.Size(220, 22)
        Me.MenuHelpItem1.Text = ""
        '
        'ToolStripSeparatorHelp1
        '
        Me.ToolStripSeparatorHelp1.Name = "ToolStripSeparatorHelp1"
        Me.ToolStripSeparatorHelp1.Size = New System.Drawing.Size(217, 6)
        '
        'MenuHelpItem2
        '
        Me.MenuHelpItem2.Image = CType(resources.GetObject("MenuHelpItem2.Image"), System.Drawing.Image)
        Me.MenuHelpItem2.Name = "MenuHelpItem2"
        Me.MenuHelpItem2.Size = New System.Drawing.Size(220, 22)
        Me.MenuHelpItem2.Text = ""
        '
        'ToolStripSeparatorHelp2
        '
        Me.ToolStripSeparatorHelp2.Name = "ToolStripSeparatorHelp2"
        Me.ToolStripSeparatorHelp2.Size = New System.Drawing.Size(217, 6)
        '
        'AboutYouTubeHDTransferToolStripMenuItem
        '
        Me.AboutYouTubeHDTransferToolStripMenuItem.Image = CType(resources.GetObject("AboutYouTubeHDTransferToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AboutYouTubeHDTransferToolStripMenuItem.Name = "AboutYouTubeHDTransferToolStripMenuItem"
        Me.AboutYouTubeHDTransferToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.AboutYouTubeHDTransferToolStripMenuItem.Text = "About YouTubeHDTransfer"
        '
        'GroupBoxSuggestions
        '
        Me.GroupBoxSuggestions.Controls.Add(Me.CheckBoxShowSuggestions)
        Me.GroupBoxSuggestions.Controls.Add(Me.ListviewSuggestions)
        Me.GroupBoxSuggestions.Location = New System.Drawing.Point(686, 25)
        Me.GroupBoxSuggestions.Name = "GroupBoxSuggestions"
        Me.GroupBoxSuggestions.Size = New System.Drawing.Size(206, 604)
        Me.GroupBoxSuggestions.TabIndex = 4
        Me.GroupBoxSuggestions.TabStop = False
        Me.GroupBoxSuggestions.Text = ""
        '
        'CheckBoxShowSuggestions
        '
        Me.CheckBoxShowSuggestions.AutoSize = True
        Me.CheckBoxShowSuggestions.Location = New System.Drawing.Point(75, 0)
        Me.CheckBoxShowSuggestions.Name = "CheckBoxShowSuggestions"
        Me.CheckBoxShowSuggestions.Size = New System.Drawing.Size(89, 17)
        Me.CheckBoxShowSuggestions.TabIndex = 7
        Me.CheckBoxShowSuggestions.Text = ""
        Me.CheckBoxShowSuggestions.UseVisualStyleBackColor = True
        '
        'ListviewSuggestions
        '
        Me.ListviewSuggestions.Location = New System.Drawing.Point(9, 22)
        Me.ListviewSuggestions.Name = "ListviewSuggestions"
        Me.ListviewSuggestions.Size = New System.Drawing.Size(188, 572)
        Me.ListviewSuggestions.TabIndex = 0
        Me.ListviewSuggestions.UseCompatibleStateImageBehavior = False
        '
        'NotifyIconYouTubeHDTransfer
        '
        Me.NotifyIconYouTubeHDTransfer.Icon = CType(resources.GetObject("NotifyIconYouTubeHDTransfer.Icon"), System.Drawing.Icon)
        Me.NotifyIconYouTubeHDTransfer.Text = "YouTubeHDTransfer"
        Me.NotifyIconYouTubeHDTransfer.Visible = True
        '
        'TimerClock
        '
        Me.TimerClock.Enabled = True
        Me.TimerClock.Interval = 1000
        '
        'PictureBoxLogo
        '
        Me.PictureBoxLogo.BackgroundImage = CType(resources.GetObject("PictureBoxLogo.BackgroundImage"), System.Drawing.Image)
        Me.PictureBoxLogo.Location = New System.Drawing.Point(22, 27)
        Me.PictureBoxLogo.Name = "PictureBoxLogo"
        Me.PictureBoxLogo.Size = New System.Drawing.Size(604, 91)
        Me.PictureBoxLogo.TabIndex = 6
        Me.PictureBoxLogo.TabStop = False
        '
        'ButtonRemoveFromList
        '
        Me.ButtonRemoveFromList.Image = CType(resources.GetObject("ButtonRemoveFromList.Image"), System.Drawing.Image)
        Me.ButtonRemoveFromList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonRemoveFromList.Location = New System.Drawing.Point(483, 453)
        Me.ButtonRemoveFromList.Name = "ButtonRemoveFromList"
        Me.ButtonRemoveFromList.Size = New System.Drawing.Size(83, 24)
        Me.ButtonRemoveFromList.TabIndex = 16
        Me.ButtonRemoveFromList.Text = "Remove from List"
        Me.ButtonRemoveFromList.UseVisualStyleBackColor = True
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(902, 662)
        Me.Controls.Add(Me.PictureBoxLogo)
        Me.Controls.Add(Me.GroupBoxSuggestions)
        Me.Controls.Add(Me.StatusStripMain)
        Me.Controls.Add(Me.MenuStripMain)
        Me.Controls.Add(Me.TabControlMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStripMain
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(910, 696)
        Me.MinimumSize = New System.Drawing.Size(910, 696)
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "YouTubeHDTransfer"
        Me.TabControlMain.ResumeLayout(False)
        Me.TabPageDownload.ResumeLayout(False)
        Me.TabPageDownload.PerformLayout()
        Me.GroupBoxDownloadOptions.ResumeLayout(False)
        CType(Me.PictureBoxDownloadDRO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxListViewDownloadedStreams.ResumeLayout(False)
        Me.GroupBoxListViewDownloadedStreams.PerformLayout()
        Me.TabPageMPlayer.ResumeLayout(False)
        Me.PanelYouTubePlayer.ResumeLayout(False)
        CType(Me.AxShockwaveFlashYouTubePlayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageResults.ResumeLayout(False)
        Me.TabPageConvert.ResumeLayout(False)
        Me.TabPageConvert.PerformLayout()
        Me.GroupBoxOptions.ResumeLayout(False)
        Me.GroupBoxOptions.PerformLayout()
        Me.TabPageCustomStream.ResumeLayout(False)
        Me.TabPageCustomStream.PerformLayout()
        Me.PanelFormats.ResumeLayout(False)
        Me.PanelFormat1.ResumeLayout(False)
        Me.PanelFormat2.ResumeLayout(False)
        Me.PanelFormat3.ResumeLayout(False)
        Me.PanelFormat4.ResumeLayout(False)
        Me.PanelFormat5.ResumeLayout(False)
        Me.PanelFormat6.ResumeLayout(False)
        Me.PanelFormat7.ResumeLayout(False)
        Me.PanelFormat8.ResumeLayout(False)
        Me.PanelFormat9.ResumeLayout(False)
        Me.PanelFormat10.ResumeLayout(False)
        Me.PanelFormat11.ResumeLayout(False)
        Me.PanelFormat12.ResumeLayout(False)
        Me.PanelFormat13.ResumeLayout(False)
        Me.PanelFormat14.ResumeLayout(False)
        Me.PanelFormat15.ResumeLayout(False)
        Me.PanelFormat16.ResumeLayout(False)
        Me.PanelFormat17.ResumeLayout(False)
        Me.PanelFormat18.ResumeLayout(False)
        Me.PanelFormat19.ResumeLayout(False)
        Me.PanelFormat20.ResumeLayout(False)
        Me.TabPageFFMPEG.ResumeLayout(False)
        Me.PanelConvertToMP4.ResumeLayout(False)
        Me.ContextMenuStripViewStatus.ResumeLayout(False)
        Me.ContextMenuStripEditCommand2.ResumeLayout(False)
        Me.StatusStripMain.ResumeLayout(False)
        Me.StatusStripMain.PerformLayout()
        Me.MenuStripMain.ResumeLayout(False)
        Me.MenuStripMain.PerformLayout()
        Me.GroupBoxSuggestions.ResumeLayout(False)
        Me.GroupBoxSuggestions.PerformLayout()
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
