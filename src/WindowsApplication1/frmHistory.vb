' Shows a tab-separated history file from the application data folder in a list view, lets the
' user remove entries or send one back to the main form, and writes the list back when the form
' closes. Load reads the file only when the history setting is on. The remove handlers set
' HistoryChanged, and FormClosing rewrites the file only when that flag is set, using the
' three-field line format that Load parses. A non-left mouse press over an item stores it in
' ClickedItem, which LoadVideo later reads.
Namespace WindowsApplication1
Public NotInheritable Class frmHistory
    ''' <summary>
    ''' Becomes True once entries are removed; FormClosing rewrites the file only then, so just
    ''' viewing the history never touches it.
    ''' </summary>
    Private HistoryChanged As Boolean
    ''' <summary>
    ''' Holds the item under the pointer at the last non-left press that hit an item; LoadVideo
    ''' reads its third column.
    ''' </summary>
    Private ClickedItem As ListViewItem

    Private Sub frmHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Fields() As String
        Dim Counter As Integer = 0

        HistoryChanged = False
        ' Processes pending window messages before the file is read.
        Application.DoEvents()

        If Not My.Settings.SaveHistoryText Then
            ToolStripStatusLabel.Text = "Historial desactivado"
            Exit Sub
        End If

        If Not IO.File.Exists(AppDataFolder & "\history.txt") Then
            ToolStripStatusLabel.Text = "No hay historial"
            Exit Sub
        End If

        Dim Lines() As String
        Dim TextLine As String
        Dim Item As ListViewItem

        Try
            Lines = IO.File.ReadAllLines(AppDataFolder & "\history.txt")
            ToolStripProgressBar.Minimum = 0
            ' The bar advances by one per accepted line; for three lines it goes 1, 2, 3 and then
            ' resets to 0. An empty file skips the loop and reports zero items.
            ToolStripProgressBar.Maximum = Lines.Length

            ' Every line must split into exactly three fields; any other count empties the list,
            ' deletes the file and stops.
            For Each TextLine In Lines
                Fields = Split(TextLine, vbTab)
                If Fields.Length = 3 Then
                    ' The first field becomes the item text and the other two become subitems 1
                    ' and 2; LoadVideo reads subitem 2 as the video address.
                    Item = TextHistory.Items.Add(Fields(0), 0)
                    Item.SubItems.Add(Fields(1))
                    Item.SubItems.Add(Fields(2))
                Else
                    TextHistory.Items.Clear()
                    ToolStripProgressBar.Value = 0
                    ToolStripStatusLabel.Text = "No hay historial"
                    IO.File.Delete(AppDataFolder & "\history.txt")
                    MessageBox.Show("El archivo de historial no es vÃ¡lido.", "YouTube HD Transfer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                Counter = Counter + 1
                ToolStripProgressBar.Value = Counter
            Next

            ToolStripProgressBar.Value = 0
            If My.Settings.SaveHistoryText Then
                ToolStripStatusLabel.Text = "Elementos actuales: " & TextHistory.Items.Count
                Exit Sub
            End If
            ToolStripStatusLabel.Text = "Historial desactivado"

        Catch ex As Exception
            ' Reached on any exception, including one raised while adding items, so a partly
            ' filled list is discarded. HistoryChanged stays False, so closing does not rewrite
            ' the file.
            TextHistory.Items.Clear()
            ToolStripProgressBar.Value = 0
            If My.Settings.SaveHistoryText Then
                ToolStripStatusLabel.Text = "Elementos actuales: " & TextHistory.Items.Count
            Else
                ToolStripStatusLabel.Text = "Historial desactivado"
            End If
            ' A file that could not be read at all may still be valid, so it is kept.
            If IO.File.Exists(AppDataFolder & "\history.txt") AndAlso Lines IsNot Nothing Then
                IO.File.Delete(AppDataFolder & "\history.txt")
            End If
            MessageBox.Show("El archivo de historial no es vÃ¡lido.", "YouTube HD Transfer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub TextHistory_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextHistory.MouseDown
        Dim where As Point

        ' Any other button, such as right or middle, goes on to hit-test the list.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If

        where = Me.TextHistory.PointToClient(Cursor.Position)
        If Not IsNothing(where) Then
            ClickedItem = Me.TextHistory.GetItemAt(where.X, where.Y)
            If ClickedItem IsNot Nothing Then
                ' The menu opens only over an item, so ClickedItem is set whenever LoadVideo
                ' can be clicked.
                MenuHistory.Show(TextHistory, New Point(e.X, e.Y))
            End If
        End If

    End Sub

    Private Sub frmHistory_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Dim StreamWriter1 As System.IO.StreamWriter = Nothing

        ' CreateText below replaces the whole file, so skipping it leaves the file unchanged when
        ' nothing was removed.
        If HistoryChanged = False Then Exit Sub

        Try
            StreamWriter1 = IO.File.CreateText(AppDataFolder & "\history.txt")
            Dim i As Integer
            For i = 0 To TextHistory.Items.Count - 1

                ' Writes the tab-joined three-field layout that Load expects, one item per line in
                ' list order.
                StreamWriter1.WriteLine(TextHistory.Items(i).Text & vbTab & TextHistory.Items(i).SubItems(1).Text & vbTab & TextHistory.Items(i).SubItems(2).Text)

            Next i

            StreamWriter1.Close()

        Catch ex As Exception
            Try
                ' If CreateText itself failed, StreamWriter1 is still Nothing and this Close
                ' throws; the inner Try absorbs that so the original error message is shown.
                StreamWriter1.Close()
            Catch ex2 As Exception
            End Try
            MessageBox.Show(ex.Message, "YouTube HD Transfer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub RemoveSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveSelected.Click

        Dim i As Integer

        ' Walks from the last index down so RemoveAt never shifts an index not yet visited; with
        ' four items and 1 and 2 selected, i=3 is kept, 2 and 1 are removed, and 0 is kept.
        i = TextHistory.Items.Count - 1
        Do Until i < 0

            If TextHistory.Items(i).Selected = True Then
                TextHistory.Items.RemoveAt(i)
            End If
            i = i - 1
        Loop

        ' Set even when nothing was selected, so closing still rewrites the file with the same
        ' entries.
        HistoryChanged = True
        ToolStripStatusLabel.Text = "Elementos actuales: " & TextHistory.Items.Count

    End Sub

    Private Sub RemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveAll.Click
        If MessageBox.Show("Â¿Deseas borrar todo el historial?", "Borrado de historial", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' After Clear, closing writes a file with no lines.
            HistoryChanged = True
            TextHistory.Items.Clear()
            ToolStripStatusLabel.Text = "Elementos actuales: " & TextHistory.Items.Count
        End If
    End Sub

    Private Sub LoadVideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadVideo.Click
        Dim str As String
        str = ClickedItem.SubItems(2).Text
        ' The address must have at least 42 characters and its first 31 must match the resource
        ' prefix; anything shorter or different does nothing and the form stays open.
        If str.Length >= 42 Then
            If str.Substring(0, 31) = My.Resources.resUrlPrefix Then
                frmMain.txtYouTube.Text = str
                Application.DoEvents()

                ' Closing runs FormClosing, which saves the list if entries were removed.
                Me.Close()
            End If
        End If
    End Sub
End Class
End Namespace
