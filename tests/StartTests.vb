<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Public Sub MainWindowOpensWithItsTabsAndRestoresTheSavedFolder()
        ' The path ends with a separator, and the box is expected to show it exactly so.
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "save-" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Folder)
        Ui.Run(Sub()
                   ' SavePath is saved before the form is first created, so loading the form reads
                   ' it.
                   My.Settings.SavePath = Folder
                   My.Settings.Save()
                   Dim Main As frmMain = My.Forms.frmMain
                   Main.Show()
                   ' Six tabs, checked by name in their order.
                   Assert.Equal({"TYouTube", "TPreview", "TSearch", "THistory", "TBatch", "TLog"}, Main.TabControl.TabPages.Cast(Of TabPage)().Select(Function(Page) Page.Name).ToArray())
                   Assert.Equal(Folder, Main.txtSavePath.Text)
                   ' The free space is shown as a number and a unit, such as "12.5 GB".
                   Assert.Matches("^[0-9.,]+ (B|KB|MB|GB|TB)$", Main.StatusDiskSize.Text)
                   Main.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ExitReleasesTheTrayIconAndSavesTheChangedSettings()
        ' No trailing separator here; the saved value checked below ends with one.
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "exit-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        ' The program runs from its own Main in a domain of its own, as it starts alone.
        Dim Domain As AppDomain = AppDomain.CreateDomain("Program", Nothing, New AppDomainSetup With {.ApplicationBase = Path.GetDirectoryName(GetType(frmMain).Assembly.Location)})
        Domain.SetData("Folder", Folder)
        Ui.Run(Sub()
                   ' The Idle handler is set up inside the domain before Main starts, so it is in
                   ' place when the window first idles.
                   Domain.DoCallBack(AddressOf BrowseResizeAndExitOnceShown)
                   ' Main must return 0 after File > Exit.
                   Assert.Equal(0, Domain.ExecuteAssembly(GetType(frmMain).Assembly.Location))
               End Sub)
        ' The flag is set in the program's domain when the tray icon is disposed.
        Assert.True(CBool(Domain.GetData("TrayReleased")))
        ' Every user.config under local application data is read; Single needs exactly one of them
        ' to hold the GUID-named folder.
        Dim Configs() As String = Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", SearchOption.AllDirectories)
        Dim Saved As String = Configs.Select(Function(Config) File.ReadAllText(Config)).Single(Function(Text) Text.Contains(Folder))
        Assert.Contains("<value>" & Folder & "\</value>", Saved)
        ' The 900 by 700 size set before Exit is saved.
        Assert.Contains("<value>900, 700</value>", Saved)
    End Sub

    ''' <summary>
    ''' Runs in the program's domain before its Main: when the main window first idles, Browse...
    ''' chooses the folder, the window is resized and File > Exit is clicked.
    ''' </summary>
    Private Shared Sub BrowseResizeAndExitOnceShown()
        ' Declared first so that the lambda can remove itself from Idle.
        Dim Steps As EventHandler = Nothing
        Steps = Sub()
                    Dim Main As frmMain = Application.OpenForms.OfType(Of frmMain)().FirstOrDefault()
                    ' Idle fires many times; the steps wait until the main window exists and is
                    ' visible.
                    If Main Is Nothing OrElse Not Main.Visible Then Exit Sub
                    ' The handler removes itself so the steps run only once.
                    RemoveHandler Application.Idle, Steps
                    AddHandler Main.NotifyIcon.Disposed, Sub() AppDomain.CurrentDomain.SetData("TrayReleased", True)
                    ' FolderDialog is a private field, read through reflection so that its path
                    ' can be preset before Browse opens it.
                    Dim Dialog As FolderBrowserDialog = CType(GetType(frmMain).GetField("FolderDialog", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Main), FolderBrowserDialog)
                    Dialog.SelectedPath = CStr(AppDomain.CurrentDomain.GetData("Folder"))
                    ' The folder dialog opened by Browse is answered OK, so it returns the preset
                    ' path.
                    Ui.AnswerDialogs(DialogResult.OK)
                    Main.cmdBrowse.PerformClick()
                    Main.Size = New Size(900, 700)
                    Main.ExitToolStripMenuItem.PerformClick()
                End Sub
        ' Nothing runs until the program's message loop first idles.
        AddHandler Application.Idle, Steps
    End Sub
End Class
