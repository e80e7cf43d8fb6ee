''' <summary>
''' Starts the program's main form as the program does, with its proxy setting pointing at the
''' stand-in site.
''' </summary>
Friend Module Program
    Public Function Start(ByVal Site As SiteStub.Server) As frmMain
        My.Settings.EnableProxy = True
        My.Settings.ProxyAddress = "127.0.0.1"
        My.Settings.ProxyPort = CStr(Site.Port)
        My.Settings.ProxyRequiresLogin = False
        My.Settings.Save()
        Dim Main As frmMain = My.Forms.frmMain
        Main.Show()
        Return Main
    End Function

    ''' <summary>
    ''' Types a watch address into the URL box and waits until the page is shown.
    ''' </summary>
    Public Sub LoadVideo(ByVal Main As frmMain, ByVal Id As String)
        Main.txtYouTube.Text = "http://www.youtube.com/watch?v=" & Id
        Assert.True(Ui.WaitFor(Function() Main.cmdDownload.Enabled AndAlso Main.lblTitle.Text = SiteStub.Video.Find(Id).Title))
    End Sub
End Module
