' Shows and edits user preferences stored in My.Settings. Load copies the stored values into the
' controls. OK checks the proxy fields, writes every control back, saves and closes, while Cancel
' closes without writing anything. Two CheckedChanged handlers enable the proxy address, port and
' login controls only while their parent boxes are checked. The port box is filtered on KeyPress
' and checked again on TextChanged, so it holds only digits, with no leading zero and no value
' above 65535. The proxy password is stored encrypted and decrypted only to fill its text box.
Namespace WindowsApplication1
Public NotInheritable Class frmSettings

    Sub New()

        MyBase.New()
        Me.InitializeComponent()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub frmSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' An empty ContextMenu replaces the default right-click menu, so the port box offers no
        ' Paste item that would skip the KeyPress filter.
        txtProxyPort.ContextMenu = New ContextMenu()

        'Load user settings into form
        chkRemoveDownErr.Checked = My.Settings.RemoveDownErr
        chkCheckLowQuality.Checked = My.Settings.CheckLowQuality
        chkSaveHistoryBin.Checked = My.Settings.SaveHistoryBin
        chkSaveHistoryText.Checked = My.Settings.SaveHistoryText
        chkClearSearch.Checked = My.Settings.ClearSearch
        chkNoExitBox.Checked = My.Settings.NoExitBox
        ' UpdateRealTime is stored as an integer. Checked is saved as CInt(True), which is -1, so
        ' any nonzero value loads as checked.
        chkUpdateRealTime.Checked = (My.Settings.UpdateRealTime <> 0)

        ' A stored value outside 0 to 2 matches no case, and the radio buttons keep their designer
        ' state.
        Select Case My.Settings.FileName
            Case 0
                Filename1.Checked = True
            Case 1
                Filename2.Checked = True
            Case 2
                Filename3.Checked = True
        End Select

        chkEnableProxy.Checked = My.Settings.EnableProxy
        txtProxyAddress.Text = My.Settings.ProxyAddress
        txtProxyPort.Text = My.Settings.ProxyPort
        chkProxyRequiresLogin.Checked = My.Settings.ProxyRequiresLogin
        txtProxyUsername.Text = My.Settings.ProxyUsername
        ' This must use the same PasswordKey as the AESEncrypt call in cmdOK_Click, so that a
        ' saved password comes back as the text that was typed.
        txtProxyPassword.Text = AESDecrypt(My.Settings.ProxyPassword, PasswordKey)

    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click

        ' proxyTemp is scratch space reused for each required field. Only the trimmed copy is
        ' tested, so a field of spaces counts as empty.
        Dim proxyTemp As String = ""

        'Test proxy address format
        If chkEnableProxy.Checked = True Then

            proxyTemp = txtProxyAddress.Text
            proxyTemp = proxyTemp.Trim()

            If Len(proxyTemp) = 0 Then
                MessageBox.Show("Proxy address is required.", _
                "YouTube HD Transfer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            proxyTemp = txtProxyPort.Text
            proxyTemp = proxyTemp.Trim()

            If Len(proxyTemp) = 0 Then
                MessageBox.Show("Proxy port is required.", _
                "YouTube HD Transfer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If chkProxyRequiresLogin.Checked = True Then

                proxyTemp = txtProxyUsername.Text
                proxyTemp = proxyTemp.Trim()

                If Len(proxyTemp) = 0 Then
                    MessageBox.Show("Proxy username is required.", _
                    "YouTube HD Transfer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                proxyTemp = txtProxyPassword.Text
                proxyTemp = proxyTemp.Trim()

                If Len(proxyTemp) = 0 Then
                    MessageBox.Show("Proxy password is required.", _
                    "YouTube HD Transfer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If
        End If

        My.Settings.RemoveDownErr = chkRemoveDownErr.Checked
        My.Settings.CheckLowQuality = chkCheckLowQuality.Checked
        My.Settings.SaveHistoryBin = chkSaveHistoryBin.Checked
        My.Settings.SaveHistoryText = chkSaveHistoryText.Checked
        My.Settings.ClearSearch = chkClearSearch.Checked
        My.Settings.NoExitBox = chkNoExitBox.Checked
        ' With the box checked, CInt(True) stores -1, and with it cleared, 0. This matches the
        ' nonzero test used in Load.
        My.Settings.UpdateRealTime = CInt(chkUpdateRealTime.Checked)
        ' The new value is also copied into the UpdateRealTime variable, so code that reads it
        ' sees the change without reloading settings.
        UpdateRealTime = My.Settings.UpdateRealTime

        ' Select Case True takes the first checked radio button. If none is checked, FileName
        ' keeps its previous value.
        Select Case True
            Case Filename1.Checked
                My.Settings.FileName = 0
            Case Filename2.Checked
                My.Settings.FileName = 1
            Case Filename3.Checked
                My.Settings.FileName = 2
        End Select

        My.Settings.EnableProxy = chkEnableProxy.Checked
        My.Settings.ProxyAddress = txtProxyAddress.Text
        My.Settings.ProxyPort = txtProxyPort.Text
        My.Settings.ProxyRequiresLogin = chkProxyRequiresLogin.Checked
        My.Settings.ProxyUsername = txtProxyUsername.Text
        ' The password is encrypted before it is stored. It is decrypted with the same key in
        ' frmSettings_Load.
        My.Settings.ProxyPassword = AESEncrypt(txtProxyPassword.Text, PasswordKey)
        ' Settings are saved to disk only on this path. Closing through Cancel drops every edit
        ' made on the form.
        My.Settings.Save()

        Me.Close()

    End Sub

    Private Sub chkProxyRequiresLogin_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkProxyRequiresLogin.CheckedChanged
        ' The username and password controls are enabled only when both the login box and the
        ' proxy box are checked.
        If chkProxyRequiresLogin.Checked = True And chkEnableProxy.Checked = True Then
            lblUsername.Enabled = True
            lblPassword.Enabled = True
            txtProxyUsername.Enabled = True
            txtProxyPassword.Enabled = True
        Else
            lblUsername.Enabled = False
            lblPassword.Enabled = False
            txtProxyUsername.Enabled = False
            txtProxyPassword.Enabled = False
        End If
    End Sub

    Private Sub chkEnableProxy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableProxy.CheckedChanged
        If chkEnableProxy.Checked = True Then
            lblAddress.Enabled = True
            lblPort.Enabled = True
            txtProxyAddress.Enabled = True
            txtProxyPort.Enabled = True
            chkProxyRequiresLogin.Enabled = True

            ' Turning the proxy back on restores the login fields only if login is still checked.
            ' Turning it off below disables them whatever the login box holds.
            If chkProxyRequiresLogin.Checked = True Then
                lblUsername.Enabled = True
                lblPassword.Enabled = True
                txtProxyUsername.Enabled = True
                txtProxyPassword.Enabled = True
            End If
        Else
            lblAddress.Enabled = False
            lblPort.Enabled = False
            txtProxyAddress.Enabled = False
            txtProxyPort.Enabled = False
            chkProxyRequiresLogin.Enabled = False

            lblUsername.Enabled = False
            lblPassword.Enabled = False
            txtProxyUsername.Enabled = False
            txtProxyPassword.Enabled = False
        End If
    End Sub

    Private Sub txtProxyPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProxyPort.KeyPress
        Dim Digits As String = "0123456789"

        ' Chr(22) is the character typed by Ctrl+V, so keyboard paste is refused here.
        If e.KeyChar = Chr(22) Then
            e.Handled = True
        End If

        ' Every key except a digit or Backspace is refused, so editing keys still work.
        If Digits.IndexOf(e.KeyChar) = -1 And Not e.KeyChar = ControlChars.Back Then
            e.Handled = True
        End If

        ' A zero is refused when the box is empty or the caret is at the start. For example,
        ' typing 0 in front of "80" would give "080".
        If e.KeyChar = "0"c Then

            If Len(txtProxyPort.Text) = 0 Then
                e.Handled = True
            Else
                If txtProxyPort.SelectionStart = 0 Then
                    e.Handled = True
                End If
            End If

        End If

    End Sub

    Private Sub txtProxyPort_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProxyPort.TextChanged

        If Not Len(txtProxyPort.Text) = 0 Then
            ' Text with anything but digits, pasted with Shift+Insert which the filters let
            ' through, is cleared. Digits alone cannot fail CInt, as MaxLength 5 caps them at
            ' 99999; for example "70000" is cleared. Clearing raises TextChanged again with empty
            ' text, which the length check skips.
            If Not txtProxyPort.Text.All(AddressOf Char.IsDigit) Then
                txtProxyPort.Text = Nothing
                Exit Sub
            End If
            ' A value above the 65535 port limit, such as "65536", is cleared and the user is
            ' warned.
            If Not CInt(txtProxyPort.Text) <= 65535 Then
                txtProxyPort.Text = Nothing
                MessageBox.Show("System does not support a port number greater than 65535.", _
                      "YouTube HD Transfer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

    End Sub
End Class
End Namespace
