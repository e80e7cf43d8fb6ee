Namespace WindowsApplication1
''' <summary>
''' Asks what to do with a file that already exists; the answer is left in OverwriteChoice: 0
''' cancels, 1 replaces the file, 2 queues the download anyway.
''' </summary>
Public NotInheritable Class frmOverwrite
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdReplace As System.Windows.Forms.Button
    Friend WithEvents cmdQueue As System.Windows.Forms.Button

    ''' <summary>
    ''' Builds the four controls in code. The buttons keep their default size and sit 100 pixels
    ''' apart on one row.
    ''' </summary>
    Public Sub New()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdReplace = New System.Windows.Forms.Button()
        Me.cmdQueue = New System.Windows.Forms.Button()
        Me.lblMessage.Location = New System.Drawing.Point(12, 12)
        Me.lblMessage.Size = New System.Drawing.Size(276, 30)
        Me.lblMessage.Text = "The file already exists."
        Me.cmdCancel.Location = New System.Drawing.Point(12, 50)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdReplace.Location = New System.Drawing.Point(112, 50)
        Me.cmdReplace.Text = "Replace"
        Me.cmdQueue.Location = New System.Drawing.Point(212, 50)
        Me.cmdQueue.Text = "Queue anyway"
        ' Escape clicks cmdCancel, so it goes through cmdChoice_Click and records 0 like the
        ' Cancel button.
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(300, 85)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdReplace)
        Me.Controls.Add(Me.cmdQueue)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = AppName
    End Sub

    Private Sub frmOverwrite_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Resetting on each show means a dialog closed without a button, for example from the
        ' title bar, reports 0 rather than a value left from earlier.
        If Me.Visible Then OverwriteChoice = 0
    End Sub

    Private Sub cmdChoice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click, cmdReplace.Click, cmdQueue.Click
        ' The choice is the sender's position in this array, so the order Cancel, Replace, Queue
        ' is what gives 0, 1 and 2. Clicking Replace gives 1.
        OverwriteChoice = Array.IndexOf(New Object() {cmdCancel, cmdReplace, cmdQueue}, sender)
        ' The choice is recorded before Close, so it is already set when the dialog returns.
        Me.Close()
    End Sub
End Class
End Namespace
