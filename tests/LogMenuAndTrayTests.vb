''' <summary>
''' The log tab's menu, the File and Help menus with the browser and file manager stand-ins of
''' stubs/bin, and the tray.
''' </summary>
Public Class LogMenuAndTrayTests
    <Fact>
    Public Sub LogMenuCopiesAndSavesAllAndTheSelection()
        ' Target is captured by the lambda given to AnswerSaveAs, so each value assigned below is
        ' the name used for the next save dialog.
        Dim Target As String = Nothing
        Ui.Run(Sub()
                   Dim Main As frmMain = ShowLog()
                   AnswerSaveAs(Function() Target)
                   WriteLog("Fetching gtrLesson01", Color.Black, False)
                   WriteLog("Saved gtrLesson01.mp4", Color.Black, False)
                   Dim All As String = Main.RTBLog.Text
                   Choose(Main, "FullRTBtoClipboard")
                   ' The box's Text separates lines with vbLf, while the clipboard copy uses
                   ' Environment.NewLine.
                   Assert.Equal(All.Replace(vbLf, Environment.NewLine), Clipboard.GetText())
                   Target = TempFile()
                   Choose(Main, "FullRTBtoDisk")
                   ' Saving the full log to disk keeps the bare vbLf text.
                   Assert.Equal(All, File.ReadAllText(Target))

                   ' The selection starts at the first "gtrLesson01", which ends the first line,
                   ' and spans 11 + 6 = 17 characters. That covers the 11-character id, the line
                   ' feed and the five letters of "Saved".
                   Main.RTBLog.Select(All.IndexOf("gtrLesson01"), "gtrLesson01".Length + 6)
                   Choose(Main, "SelectedRTBtoClipboard")
                   ' A selection copied or saved gets Environment.NewLine between its lines,
                   ' unlike the full-log disk save.
                   Assert.Equal("gtrLesson01" & Environment.NewLine & "Saved", Clipboard.GetText())
                   Target = TempFile()
                   Choose(Main, "SelectedRTBtoDisk")
                   Assert.Equal("gtrLesson01" & Environment.NewLine & "Saved", File.ReadAllText(Target))
                   Main.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ErrorLinesAreTheRedLinesOnly()
        Dim Target As String = TempFile()
        Ui.Run(Sub()
                   Dim Main As frmMain = ShowLog()
                   AnswerSaveAs(Function() Target)
                   WriteLog("The remote server returned an error: (404) Not Found.", Color.Red, False)
                   WriteLog("gtrLesson01", Color.Black, False)
                   WriteLog("The page holds no download formats.", Color.Red, False)
                   Choose(Main, "ErrorsRTBtoClipboard")
                   ' Only the red lines are taken. The black line between them is dropped, and the
                   ' two are joined by vbCrLf with none after the last.
                   Assert.Equal("The remote server returned an error: (404) Not Found." & vbCrLf & "The page holds no download formats.", Clipboard.GetText())
                   Choose(Main, "ErrorsRTBtoDisk")
                   Assert.Equal({"The remote server returned an error: (404) Not Found.", "The page holds no download formats."}, File.ReadAllLines(Target))
                   Main.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ErrorLinesKeepTheirColourWrittenBeforeTheLogTabShows()
        Dim Target As String = TempFile()
        ' This test has its own server because it loads an id the stub does not serve.
        Dim Site As SiteStub.Server = SiteStub.Server.Start(0)
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   ' The 404 box is answered here; the save dialog is left to AnswerSaveAs alone, as a
                   ' second answer could close it before its file name is typed.
                   Dim Seen As New List(Of String)
                   Ui.OnDialog(Sub(Dialog)
                                   If Dialog.Controls.OfType(Of ComboBox)().Any() Then Exit Sub
                                   Seen.Add(Ui.DialogText(Dialog))
                                   Dialog.DialogResult = DialogResult.OK
                               End Sub)
                   ' Setting the URL text alone, with no click, starts the load. The resulting
                   ' error message is the dialog awaited next.
                   Main.txtYouTube.Text = "http://www.youtube.com/watch?v=noSuchVid01"
                   Assert.True(Ui.WaitFor(Function() Seen.Count = 1))
                   ' The log tab is shown only after the error was written, so the red colour must
                   ' have been kept while the tab was hidden.
                   Main.TabControl.SelectedTab = Main.TLog
                   AnswerSaveAs(Function() Target)
                   Choose(Main, "ErrorsRTBtoDisk")
                   ' Exactly one error line is saved, the 404 message.
                   Assert.Equal({"The remote server returned an error: (404) Not Found."}, File.ReadAllLines(Target))
               End Sub)
        Site.Stop()
    End Sub

    <Fact>
    Public Sub AboutShowsNameAndVersionAndExitCloses()
        Ui.Run(Sub()
                   Dim Main As frmMain = My.Forms.frmMain
                   Main.Show()
                   Dim Seen As List(Of String) = Ui.AnswerDialogs(DialogResult.OK)
                   Main.AboutYouTubeHDTransferToolStripMenuItem.PerformClick()
                   ' The single dialog's collected text is "About " and AppName, then a line feed,
                   ' AppName, a space and Application.ProductVersion.
                   Assert.Equal("About " & AppName & vbLf & AppName & " " & Application.ProductVersion, Seen.Single())
                   Main.ExitToolStripMenuItem.PerformClick()
                   ' Exit disposes the form rather than only hiding it.
                   Assert.True(Main.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpAndLinkOpenTheAddressAndOpenShowsTheSaveFolder()
        Dim Record As String = TempFile()
        Dim Folder As String = Path.GetTempPath()
        ' The record file is set through the environment before the form exists. The final
        ' assertion reads it back as one line per open.
        Environment.SetEnvironmentVariable("OPEN_RECORD", Record)
        ' Opened(Count) waits until the record exists and holds exactly Count lines, so each step
        ' proves exactly one more open.
        Dim Opened As Func(Of Integer, Boolean) = Function(Count) Ui.WaitFor(Function() File.Exists(Record) AndAlso File.ReadAllLines(Record).Length = Count, 10)
        Ui.Run(Sub()
                   Dim Main As frmMain = My.Forms.frmMain
                   Main.Show()
                   Main.VisitOnlineHelpPageToolStripMenuItem.PerformClick()
                   Assert.True(Opened(1))
                   ' The first link of lblHyperlink is clicked by raising LinkLabel's non-public
                   ' OnLinkClicked through reflection.
                   GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.lblHyperlink, {New LinkLabelLinkClickedEventArgs(Main.lblHyperlink.Links(0))})
                   Assert.True(Opened(2))
                   ' GetTempPath's result is used as the first folder to open.
                   Main.txtSavePath.Text = Folder
                   Main.cmdOpen.PerformClick()
                   Assert.True(Opened(3))
                   ' Browse... stores the folder with a "\" at its end.
                   Main.txtSavePath.Text = Path.Combine(Folder, "Videos") & "\"
                   Main.cmdOpen.PerformClick()
                   Assert.True(Opened(4))
                   ' The help item and the link open the same address. Both folders are recorded
                   ' exactly as typed, trailing separator included.
                   Assert.Equal({"http://ytd.example", "http://ytd.example", Folder, Path.Combine(Folder, "Videos") & "\"}, File.ReadAllLines(Record))
                   Main.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ResizeKeepsControlsInViewMinimiseHidesAndTrayDoubleClickRestores()
        Ui.Run(Sub()
                   Dim Main As frmMain = My.Forms.frmMain
                   Main.Show()
                   Main.Size = New Size(1000, 800)
                   ' A TabControl taller than 470 shows the layout has followed the new size
                   ' before bounds are checked.
                   Assert.True(Ui.WaitFor(Function() Main.TabControl.Height > 470), "resized")
                   For Each Moved As Control In {Main.lblSavePath, Main.txtSavePath, Main.cmdBrowse, Main.cmdOpen, Main.SearchPanel, Main.lblYouTubeURL, Main.txtBatch, Main.cmdLoadList, Main.lblHyperlink}
                       ' Each listed control's bounds must lie wholly inside its parent's client
                       ' area. The message names the control and both rectangles.
                       Assert.True(Moved.Parent.ClientRectangle.Contains(Moved.Bounds), Moved.Name & " " & Moved.Bounds.ToString() & " in " & Moved.Parent.ClientRectangle.ToString())
                   Next

                   ' The user minimises the window; once the program has hidden it, the window
                   ' manager drops its minimised mark.
                   MarkMinimised(Main, True)
                   ' Once the mark is set, the form must hide itself within the wait.
                   Assert.True(Ui.WaitFor(Function() Not Main.Visible, 5), "hidden")
                   MarkMinimised(Main, False)
                   ' A left double-click on the tray icon is raised through NotifyIcon's
                   ' non-public OnMouseDoubleClick. It must bring the form back both visible and
                   ' in the Normal state.
                   GetType(NotifyIcon).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.NotifyIcon, {New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})
                   Assert.True(Ui.WaitFor(Function() Main.Visible AndAlso Main.WindowState = FormWindowState.Normal, 5), "restored " & Main.Visible & Main.WindowState.ToString())
                   Main.Close()
               End Sub)
    End Sub

    Private Shared Function ShowLog() As frmMain
        Dim Main As frmMain = My.Forms.frmMain
        Main.Show()
        ' The log tab is selected before any WriteLog call so the tests see the box as shown.
        Main.TabControl.SelectedTab = Main.TLog
        Return Main
    End Function

    Private Shared Function TempFile() As String
        ' A fresh GUID per call gives each save its own target, so an earlier save's file never
        ' satisfies a later assertion.
        Return Path.Combine(Path.GetTempPath(), "log-" & Guid.NewGuid().ToString("N") & ".txt")
    End Function

    ''' <summary>
    ''' Right-clicks the log and chooses the named item of its menu.
    ''' </summary>
    Private Shared Sub Choose(ByVal Main As frmMain, ByVal Name As String)
        ' The menu is first shown at the log's top-left, as a right-click would open it. Then
        ' OnItemClicked is raised by reflection with the item looked up by Name. An unknown name
        ' passes Nothing as the clicked item.
        Main.MenuLog.Show(Main.RTBLog, Point.Empty)
        Main.MenuLog.GetType().GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.MenuLog, {New ToolStripItemClickedEventArgs(Main.MenuLog.Items(Name))})
    End Sub

    ''' <summary>
    ''' Answers the save dialog by typing Target's file name in Mono's dialog and pressing Save, once
    ''' for each name. Mono shows the same dialog form again with the DialogResult of its last use,
    ''' so Ui.OnDialog, which waits for DialogResult.None, would not answer it a second time.
    ''' </summary>
    Private Shared Sub AnswerSaveAs(ByVal Target As Func(Of String))
        ' Answered holds the last name typed. Every 50 ms the timer takes the first visible modal
        ' form and acts only when Target() gives a name not yet answered, so each name is used
        ' once.
        Dim Answered As String = Nothing
        Dim Watcher As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler Watcher.Tick, Sub()
                                     Dim Dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(Open) Open.Modal AndAlso Open.Visible)
                                     If Dialog Is Nothing OrElse Target() = Answered Then Exit Sub
                                     Answered = Target()
                                     ' The exact type check skips ComboBox subclasses. Of the
                                     ' plain ones, the first with DropDown style gets the name
                                     ' before the dialog's AcceptButton is clicked.
                                     Dialog.Controls.OfType(Of ComboBox)().First(Function(Box) Box.GetType() Is GetType(ComboBox) AndAlso Box.DropDownStyle = ComboBoxStyle.DropDown).Text = Answered
                                     CType(Dialog.AcceptButton, Button).PerformClick()
                                 End Sub
        Watcher.Start()
    End Sub

    ''' <summary>
    ''' These four Declare functions call straight into libX11 on the display the forms library
    ''' already holds open.
    ''' </summary>
    Private Declare Function XInternAtom Lib "libX11" (ByVal Display As IntPtr, ByVal Name As String, ByVal OnlyIfExists As Boolean) As IntPtr
    Private Declare Function XChangeProperty Lib "libX11" (ByVal Display As IntPtr, ByVal Window As IntPtr, ByVal Prop As IntPtr, ByVal Type As IntPtr, ByVal Format As Integer, ByVal Mode As Integer, ByRef Data As IntPtr, ByVal Count As Integer) As Integer
    Private Declare Function XDeleteProperty Lib "libX11" (ByVal Display As IntPtr, ByVal Window As IntPtr, ByVal Prop As IntPtr) As Integer
    Private Declare Function XSync Lib "libX11" (ByVal Display As IntPtr, ByVal Discard As Boolean) As Integer

    ''' <summary>
    ''' Sets or clears the mark (_NET_WM_STATE_HIDDEN) that a window manager puts on a window it
    ''' minimises and takes off once the program has hidden the window: Xvfb runs no window manager,
    ''' so the test plays its part on the form's X window.
    ''' </summary>
    Private Shared Sub MarkMinimised(ByVal Main As Form, ByVal Minimised As Boolean)
        Dim Forms As Reflection.Assembly = GetType(Form).Assembly
        ' The display handle is a non-public static field of the library's X11 backend.
        ' Hwnd.ObjectFromHandle maps the form's handle to its internal object, whose whole_window
        ' field is the X window the mark goes on.
        Dim Display As IntPtr = CType(Forms.GetType("System.Windows.Forms.XplatUIX11").GetField("DisplayHandle", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), IntPtr)
        Dim HwndType As Type = Forms.GetType("System.Windows.Forms.Hwnd")
        Dim Hwnd As Object = HwndType.GetMethod("ObjectFromHandle").Invoke(Nothing, {Main.Handle})
        Dim Window As IntPtr = CType(HwndType.GetField("whole_window", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Hwnd), IntPtr)
        ' OnlyIfExists is False, so the atom is created if the server does not have it yet.
        Dim State As IntPtr = XInternAtom(Display, "_NET_WM_STATE", False)
        If Minimised Then
            ' _NET_WM_STATE is replaced by a single item, the _NET_WM_STATE_HIDDEN atom.
            XChangeProperty(Display, Window, State, New IntPtr(4), 32, 0, XInternAtom(Display, "_NET_WM_STATE_HIDDEN", False), 1)
        Else
            ' Deleting the whole property also drops any other state atoms it held.
            XDeleteProperty(Display, Window, State)
        End If
        ' XSync flushes the requests and waits until the server has handled them. DoEvents then
        ' lets the form process the resulting events before the test goes on.
        XSync(Display, False)
        Application.DoEvents()
    End Sub
End Class
