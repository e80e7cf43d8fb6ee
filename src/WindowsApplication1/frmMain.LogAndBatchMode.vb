' Handles the log box's context menu, the batch-mode button, the most-viewed button and the Enter
' key in the search box. The menu copies or saves the whole log, the selected text or only the red
' lines. Every save option reuses the shared fd dialog and clears its file name first, so a name
' that is still empty afterwards means no file was chosen. The batch button uses its own caption
' as state, flipping BatchActive and logging each change, and on log-in hands control to
' lvwBatch.NextCheck.
Imports System.IO

Namespace WindowsApplication1
Partial Public NotInheritable Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by the three save cases; each one resets filter, overwrite prompt, file name and
    ''' extension before showing it, so settings from an earlier save don't carry over.
    ''' </summary>
    Dim fd As SaveFileDialog

    Private Sub MenuLog_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        MenuLog.Close()

        ' Items are matched by trimmed Name, so a menu item whose name differs from these strings
        ' does nothing.
        Select Case Trim(e.ClickedItem.Name)
            Case "SelectedRTBtoClipboard"
                Dim s As String = RTBLog.SelectedText
                ' The log's text breaks lines with bare LF; this turns them into
                ' Environment.NewLine, e.g. "a" LF "b" becomes "a" CRLF "b" on Windows.
                s = s.Replace(vbLf, Environment.NewLine)
                If s <> "" Then
                    My.Computer.Clipboard.SetText(s, TextDataFormat.Text)
                End If
            Case "FullRTBtoClipboard"
                Dim s As String = RTBLog.Text
                s = s.Replace(vbLf, Environment.NewLine)
                If s <> "" Then
                    My.Computer.Clipboard.SetText(s, TextDataFormat.Text)
                End If
            Case "ErrorsRTBtoClipboard"
                Dim s As String = Nothing
                For Each line As String In RTBLog.Lines
                    If line.Trim <> Nothing Then
                        ' Selecting the found text lets SelectionColor report its colour; this
                        ' moves the user's visible selection.
                        RTBLog.SelectionStart = RTBLog.Find(line.Trim)
                        RTBLog.SelectionLength = line.Trim.Length
                        ' Only lines shown in red are collected as error lines.
                        If RTBLog.SelectionColor = Color.Red Then
                            s = s & line.Trim & vbCrLf
                        End If
                    End If
                Next
                ' s stays Nothing when no red line was found, leaving the clipboard unchanged.
                If s <> Nothing Then
                    ' Drops the trailing vbCrLf, which is two characters: "x" CRLF "y" CRLF
                    ' becomes "x" CRLF "y".
                    My.Computer.Clipboard.SetText(s.Substring(0, s.Length - 2), TextDataFormat.Text)
                End If
            Case "FullRTBtoDisk"
                fd.Filter = "Text File|*.txt"
                fd.OverwritePrompt = True
                fd.FileName = Nothing
                fd.DefaultExt = "txt"
                fd.ShowDialog()

                ' FileName was cleared before the dialog, so an empty name here means nothing was
                ' picked and nothing is written.
                If fd.FileName = Nothing Then Exit Sub
                ' PlainText saves the text without its colours.
                RTBLog.SaveFile(fd.FileName, RichTextBoxStreamType.PlainText)
            Case "SelectedRTBtoDisk"
                fd.Filter = "Text File|*.txt"
                fd.OverwritePrompt = True
                fd.FileName = Nothing
                fd.DefaultExt = "txt"
                fd.ShowDialog()

                If fd.FileName = Nothing Then Exit Sub
                Dim s As String = RTBLog.SelectedText
                s = s.Replace(vbLf, Environment.NewLine)
                ' Unlike the clipboard case, there is no empty check, so an empty selection writes
                ' an empty file.
                File.WriteAllText(fd.FileName, s)
            Case "ErrorsRTBtoDisk"
                fd.Filter = "Text File|*.txt"
                fd.OverwritePrompt = True
                fd.FileName = Nothing
                fd.DefaultExt = "txt"
                fd.ShowDialog()

                If fd.FileName = Nothing Then Exit Sub
                Dim errorLines As List(Of String) = New List(Of String)

                For Each line As String In RTBLog.Lines
                    If line.Trim <> "" Then
                        RTBLog.SelectionStart = RTBLog.Find(line.Trim)
                        RTBLog.SelectionLength = line.Trim.Length
                        If RTBLog.SelectionColor = Color.Red Then
                            errorLines.Add(line.Trim)
                        End If
                    End If
                Next

                ' Writes one error line per line. With no red lines the file is created empty.
                File.WriteAllLines(fd.FileName, errorLines.ToArray)
        End Select
    End Sub

    Private Sub cmdBatchMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If lvwBatch.Items.Count = 0 Then
            MessageBox.Show("Can't auto login well. Sorry.", "Dev:", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The folder browser opens only when no save folder was typed; cancelling it aborts.
        If txtSavePath.Text = Nothing AndAlso Not OpenDirBrowser() Then Exit Sub

        ' The caption doubles as the logged-in flag, so both must be changed together.
        If cmdBatchMode.Text = "Log out" Then
            BatchActive = False
            cmdBatchMode.Text = "Log in"
            WriteLog("Logged out.", Color.Black, False)
            Exit Sub
        End If

        BatchActive = True
        cmdBatchMode.Text = "Log out"
        WriteLog("Logged in.", Color.Black, False)
        ' Lets the new caption and log line repaint before NextCheck runs.
        Application.DoEvents()
        lvwBatch.NextCheck(Me)
    End Sub

    Private Sub cmdMostViewed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Text = "YouTube HD Transfer - Most Viewed"
        WriteLog("Loading most viewed videos...", Color.Black, False)
        lvwSearch.GetMostViewed()
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            StartSearch()
            ' Stops the Enter key press from reaching the text box after the search has started.
            e.SuppressKeyPress = True
        End If
    End Sub
End Class
End Namespace
