<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Public Sub MainWindowOpensWithItsTabsAndRestoresTheSavedFolder()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "save-" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Folder)
        Ui.Run(Sub()
                   My.Settings.SavePath = Folder
                   My.Settings.Save()
                   Dim Main As frmMain = My.Forms.frmMain
                   Main.Show()
                   Assert.Equal({"TYouTube", "TPreview", "TSearch", "THistory", "TBatch", "TLog"}, Main.TabControl.TabPages.Cast(Of TabPage)().Select(Function(Page) Page.Name).ToArray())
                   Assert.Equal(Folder, Main.txtSavePath.Text)
                   Assert.Matches("^[0-9.,]+ (B|KB|MB|GB|TB)$", Main.StatusDiskSize.Text)
                   Main.Close()
               End Sub)
    End Sub
End Class
