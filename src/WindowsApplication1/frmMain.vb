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
    Friend WithEvents StatusAverage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusDiskSize As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuLog As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FullRTBtoClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectedRTBtoClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErrorsRTBtoClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FullRTBtoDisk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectedRTBtoDisk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErrorsRTBtoDisk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can update controls
    ''' without marshalling.
    ''' </summary>
    Friend WithEvents tmrSpeed As System.Windows.Forms.Timer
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
    Friend WithEvents opt6 As System.Windows.Forms.RadioButton
    Friend WithEvents opt5 As System.Windows.Forms.RadioButton
    Friend WithEvents opt4 As System.Windows.Forms.RadioButton
    Friend WithEvents opt3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt1 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdClipboard As System.Windows.Forms.Button
    Friend WithEvents txtYouTube As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TPreview As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents TSearch As System.Windows.Forms.TabPage
    Friend WithEvents SearchPanel As System.Windows.Forms.Panel
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents cmdMostViewed As System.Windows.Forms.Button
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents cboDuration As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.ComboBox
    Friend WithEvents chkCC As System.Windows.Forms.CheckBox
    Friend WithEvents chkHD As System.Windows.Forms.CheckBox
    Friend WithEvents cboUploadDate As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboSortBy As System.Windows.Forms.ComboBox
    Friend WithEvents THistory As System.Windows.Forms.TabPage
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
    Friend WithEvents BatchOpt6 As System.Windows.Forms.RadioButton
    Friend WithEvents BatchOpt5 As System.Windows.Forms.RadioButton
    Friend WithEvents BatchOpt4 As System.Windows.Forms.RadioButton
    Friend WithEvents BatchOpt3 As System.Windows.Forms.RadioButton
    Friend WithEvents BatchOpt2 As System.Windows.Forms.RadioButton
    Friend WithEvents BatchOpt1 As System.Windows.Forms.RadioButton
    Friend WithEvents TLog As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RTBLog As System.Windows.Forms.RichTextBox

    ''' <summary>
    ''' Field initializers run before the rest of the constructor, so this list and the dialogs
    ''' below already exist when InitializeComponent runs.
    ''' </summary>
    Dim imageList1 As ImageList = New ImageList()
    Friend WithEvents lvwDownloads As DownloadStatusListView
    Friend WithEvents lvwSearch As ListviewSearch
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkHold As System.Windows.Forms.CheckBox
    Friend WithEvents lvwSuggestions As ListviewSuggestions

    ''' <summary>
    ''' Each dialog is a single instance reused for every call, so properties such as the selected
    ''' path or file name carry over from one use to the next.
    ''' </summary>
    Dim FolderDialog As New FolderBrowserDialog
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
    Friend WithEvents SF As AxShockwaveFlashObjects.AxShockwaveFlash
    Friend WithEvents lblHyperlink As System.Windows.Forms.LinkLabel
    Friend WithEvents lvwBatch As ListviewBatch
    Friend WithEvents MenuBatch As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveSelectedYouTubeURLsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RemoveAllYouTubeURLsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This field is not declared WithEvents, so its progress and completion events only reach code
    ''' attached with AddHandler.
    ''' </summary>
    Private WebClient As System.Net.WebClient

End Class
End Namespace
