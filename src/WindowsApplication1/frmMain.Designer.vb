Namespace WindowsApplication1
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnResetAllSettings As System.Windows.Forms.Button
    Friend WithEvents tabAdvancedOptions As System.Windows.Forms.TabPage
    Friend WithEvents pnlMiscOptions As System.Windows.Forms.Panel
    Friend WithEvents btnCleanListview As System.Windows.Forms.Button
    Friend WithEvents btnCleanDownloadsFolder As System.Windows.Forms.Button
    Friend WithEvents cmbCustomExtractAudioFormat As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustomAudioQuality As System.Windows.Forms.ComboBox
    Friend WithEvents lblCustomAudioQuality As System.Windows.Forms.Label
    Friend WithEvents lblCustomExtractAudioFormat As System.Windows.Forms.Label
    Friend WithEvents cmbHiddenQualities As System.Windows.Forms.ComboBox
    Friend WithEvents chkKeepOriginalFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkKeepIntermediatePartFiles As System.Windows.Forms.CheckBox
    Friend WithEvents cmbAudioQuality As System.Windows.Forms.ComboBox
    Friend WithEvents lblHiddenQualities As System.Windows.Forms.Label
    Friend WithEvents lblAudioQuality As System.Windows.Forms.Label
    Friend WithEvents cmbExtractAudioFormat As System.Windows.Forms.ComboBox
    Friend WithEvents tabSearch As System.Windows.Forms.TabPage
    Friend WithEvents lvSearchResults As System.Windows.Forms.ListView
    Friend WithEvents colSearchTitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents colSearchSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents colSearchLocation As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabSearchOptions As System.Windows.Forms.TabPage
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnClearSearch As System.Windows.Forms.Button
    Friend WithEvents txtSearchFor As System.Windows.Forms.TextBox
    Friend WithEvents lblSearchFor As System.Windows.Forms.Label
    Friend WithEvents grpSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents rbSearchInAll As System.Windows.Forms.RadioButton
    Friend WithEvents rbSearchInTitle As System.Windows.Forms.RadioButton
    Friend WithEvents rbSearchInUrl As System.Windows.Forms.RadioButton
    Friend WithEvents rbSearchInQuality As System.Windows.Forms.RadioButton
    Friend WithEvents rbSearchInFormat As System.Windows.Forms.RadioButton
    Friend WithEvents rbSearchInStatus As System.Windows.Forms.RadioButton
    Friend WithEvents tabAdvancedAddDownload As System.Windows.Forms.TabPage
    Friend WithEvents pnlYoutubeDLExtractAudio As System.Windows.Forms.Panel
    Friend WithEvents rtbAdvancedAddDownloadOutput As System.Windows.Forms.RichTextBox
    Friend WithEvents lvAdvancedDownloadStatus As WindowsApplication1.DownloadStatusListView
    Friend WithEvents cmbSearchInSize As WindowsApplication1.ListviewSearch
    Friend WithEvents grpSearchInValue As System.Windows.Forms.GroupBox
    Friend WithEvents chkSuggestions As System.Windows.Forms.CheckBox
    Friend WithEvents txtSearchInValue As WindowsApplication1.ListviewSuggestions
End Class
End Namespace
