''' <summary>
''' Tests the Settings dialog: values saved and shown again, proxy fields that are refused without
''' saving, and a saved proxy login used for a request. SettingsOpener registers two dialog handlers
''' for the test: one answers every message box OK and records its text, the other hands the
''' Settings dialog to the work that was last set, once. The opener sets that work and clicks Tools
''' &gt; Settings; the click returns only after the modal dialog has closed. Tests that save call
''' My.Settings.Reset at the end so later tests start from the defaults.
''' </summary>
Public Class SettingsTests
    ''' <summary>
    ''' Answers the message boxes of the program into Messages and returns an opener: it clicks
    ''' Tools > Settings and lets Work drive the modal dialog, which is cancelled if Work leaves it
    ''' open.
    ''' </summary>
    Private Shared Function SettingsOpener(ByVal Main As frmMain, ByVal Messages As List(Of String)) As Action(Of Action(Of frmSettings))
        ' Shared by both handlers and the opener; it holds the steps for the next Settings dialog
        ' only.
        Dim Work As Action(Of frmSettings) = Nothing
        Ui.OnDialog(Sub(Dialog)
                        ' The Settings dialog is left to the second handler, so it is not answered
                        ' OK unchanged.
                        If TypeOf Dialog Is frmSettings Then Return
                        Messages.Add(Ui.DialogText(Dialog))
                        ' The box is answered OK after its text is recorded, so a refusal does not
                        ' block the steps that triggered it.
                        Dialog.DialogResult = DialogResult.OK
                    End Sub)
        Ui.OnDialog(Sub(Dialog)
                        If Work Is Nothing OrElse TypeOf Dialog IsNot frmSettings Then Return
                        ' The work is taken and cleared before it runs, so any later showing of
                        ' the dialog is not driven a second time.
                        Dim Current As Action(Of frmSettings) = Work
                        Work = Nothing
                        Current(DirectCast(Dialog, frmSettings))
                        ' If the steps left the dialog open, for example after a refused OK,
                        ' Cancel closes it so that the opener's click returns.
                        If Dialog.Visible Then Dialog.DialogResult = DialogResult.Cancel
                    End Sub)
        Return Sub(Steps)
                   Work = Steps
                   ' The dialog is shown modally from this click, and the timer handlers act
                   ' within its modal loop.
                   Main.SettingsToolStripMenuItem.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Fills every proxy field with valid values and turns login on; tests then empty or change
    ''' single fields.
    ''' </summary>
    Private Shared Sub FillProxy(ByVal Dialog As frmSettings, ByVal Port As Integer)
        Dialog.chkEnableProxy.Checked = True
        Dialog.txtProxyAddress.Text = "127.0.0.1"
        Dialog.txtProxyPort.Text = Port.ToString()
        Dialog.chkProxyRequiresLogin.Checked = True
        Dialog.txtProxyUsername.Text = "anna"
        Dialog.txtProxyPassword.Text = "s3cret"
    End Sub

    <Fact>
    Public Sub SavedSettingsAreShownAgainWithTheDecryptedPassword()
        Ui.Run(Sub()
                   Dim Main As frmMain = My.Forms.frmMain
                   Main.Show()
                   Dim Messages As New List(Of String)
                   Dim Open = SettingsOpener(Main, Messages)
                   ' Ten check boxes held as Object, so that Checked is reached late-bound; the
                   ' count of ten is relied on below.
                   Dim Boxes = Function(Dialog As frmSettings) New Object() {Dialog.chkRemoveDownErr, Dialog.chkCheckLowQuality, Dialog.chkSaveHistoryBin, Dialog.chkSaveHistoryText, Dialog.chkClearSearch, Dialog.chkNoExitBox, Dialog.chkUpdateRealTime, Dialog.Filename3, Dialog.chkEnableProxy, Dialog.chkProxyRequiresLogin}
                   Open(Sub(Dialog)
                            For Each Box As Object In Boxes(Dialog)
                                Box.Checked = True
                            Next
                            FillProxy(Dialog, 8080)
                            ' With every field valid, OK saves and closes the dialog without any
                            ' message.
                            Dialog.cmdOK.PerformClick()
                        End Sub)
                   Assert.Empty(Messages)
                   ' The password is not saved as typed.
                   Assert.NotEqual("s3cret", My.Settings.ProxyPassword)
                   ' The settings file alone, read with the empty key, does not give the password.
                   Dim WithEmptyKey As String = Nothing
                   Try
                       ' A decryption failure is caught, leaving WithEmptyKey Nothing, so the
                       ' check below still runs.
                       WithEmptyKey = AESDecrypt(My.Settings.ProxyPassword, "")
                   Catch ex As Security.Cryptography.CryptographicException
                   End Try
                   Assert.NotEqual("s3cret", WithEmptyKey)
                   ' A checked real-time update box shows up as -1 in AppState.UpdateRealTime.
                   Assert.Equal(-1, AppState.UpdateRealTime)
                   Dim Shown As New List(Of Object)
                   ' The second opening only reads the fields; with OK never pressed, the handler
                   ' cancels the dialog.
                   Open(Sub(Dialog)
                            Shown.AddRange(Boxes(Dialog).Select(Function(Box) Box.Checked))
                            Shown.AddRange({Dialog.txtProxyAddress.Text, Dialog.txtProxyPort.Text, Dialog.txtProxyUsername.Text, Dialog.txtProxyPassword.Text})
                        End Sub)
                   ' All ten boxes come back checked, and the password is shown as it was typed.
                   Assert.Equal(Enumerable.Repeat(Of Object)(True, 10).Concat({"127.0.0.1", "8080", "anna", "s3cret"}), Shown)
                   ' Reset keeps these saved values out of later tests.
                   My.Settings.Reset()
               End Sub)
    End Sub

    <Fact>
    Public Sub MissingProxyFieldsAndABadPortAreRefusedAndNothingIsSaved()
        Ui.Run(Sub()
                   Dim Main As frmMain = My.Forms.frmMain
                   Main.Show()
                   ' The proxy starts off, so if it is still off at the end, nothing was saved.
                   My.Settings.EnableProxy = False
                   ' RemoveDownErr is flipped in the dialog; finding it unchanged afterwards shows
                   ' that no refused OK saved anything.
                   Dim RemoveDownErr As Boolean = My.Settings.RemoveDownErr
                   Dim Messages As New List(Of String)
                   Dim Seen As New List(Of Object)
                   SettingsOpener(Main, Messages)(
                       Sub(Dialog)
                           ' Sends one key press to the port box through reflection and reports
                           ' whether the box's filter marked it handled, that is, refused it.
                           Dim Refused = Function(Key As Char) As Boolean
                                             Dim Args As New KeyPressEventArgs(Key)
                                             GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Dialog.txtProxyPort, {Args})
                                             Return Args.Handled
                                         End Function
                           Dialog.chkRemoveDownErr.Checked = Not RemoveDownErr
                           FillProxy(Dialog, 8080)
                           ' Each box is emptied in turn and OK is pressed, giving exactly one
                           ' missing field and one message per click; the text is then put back.
                           For Each Box As TextBox In {Dialog.txtProxyAddress, Dialog.txtProxyPort, Dialog.txtProxyUsername, Dialog.txtProxyPassword}
                               Dim Kept As String = Box.Text
                               Box.Text = ""
                               Dialog.cmdOK.PerformClick()
                               Box.Text = Kept
                           Next
                           ' Setting 65536 brings up the port-limit message and leaves the box
                           ' empty.
                           Dialog.txtProxyPort.Text = "65536"
                           ' With the box empty, a letter and a 0 are refused and an 8 is
                           ' accepted.
                           Seen.AddRange({Dialog.Visible, Dialog.txtProxyPort.Text, Refused("a"c), Refused("0"c), Refused("8"c)})
                           Dialog.txtProxyPort.Text = "8"
                           ' The caret sits after the 8, so a 0 there would make 80 and is
                           ' accepted.
                           Dialog.txtProxyPort.SelectionStart = 1
                           Seen.Add(Refused("0"c))
                           ' Shift+Insert pastes past the key filter.
                           Clipboard.SetText("0a")
                           ' Paste goes past KeyPress; with "0a" the box ends up empty.
                           Dialog.txtProxyPort.Paste()
                           Seen.Add(Dialog.txtProxyPort.Text)
                       End Sub)
                   ' Four required-field messages in box order, then the port limit.
                   Assert.Equal({"Proxy address is required.", "Proxy port is required.", "Proxy username is required.", "Proxy password is required.", "System does not support a port number greater than 65535."}, Messages)
                   Assert.Equal(New Object() {True, "", True, True, False, False, ""}, Seen)
                   ' Both settings are unchanged, so none of the refused attempts saved anything.
                   Assert.False(My.Settings.EnableProxy)
                   Assert.Equal(RemoveDownErr, My.Settings.RemoveDownErr)
               End Sub)
    End Sub

    <Fact>
    Public Sub MostViewedGoesThroughTheProxyWithTheSavedLogin()
        ' This server asks for a proxy login with the name and password that FillProxy enters.
        Dim Site As SiteStub.Server = SiteStub.Server.Start(0, "anna", "s3cret")
        Ui.Run(Sub()
                   Dim Main As frmMain = My.Forms.frmMain
                   Main.Show()
                   Dim Messages As New List(Of String)
                   ' The proxy with its login is saved through the dialog, pointing at this
                   ' server's port.
                   SettingsOpener(Main, Messages)(Sub(Dialog)
                                                      FillProxy(Dialog, Site.Port)
                                                      Dialog.cmdOK.PerformClick()
                                                  End Sub)
                   Main.TabControl.SelectedTab = Main.TSearch
                   Main.cmdMostViewed.PerformClick()
                   ' Waits for either outcome: the window title a filtered reply brings, or the
                   ' no-connection log entry.
                   Assert.True(Ui.WaitFor(Function() Main.Text = "Filtering Response" OrElse Main.RTBLog.Text.Contains("No internet connection")))
                   ' The no-connection entry would mean the login was not used.
                   Assert.DoesNotContain("No internet connection", Main.RTBLog.Text)
                   My.Settings.Reset()
               End Sub)
        Site.Stop()
        ' The first request gets 407; the second carries the login and is answered.
        Assert.Equal(2, Site.Requests.Where(Function(Line) Line = "GET http://www.youtube.com/most_viewed?o=U HTTP/1.1").Count())
    End Sub
End Class
