Namespace WindowsApplication1
''' <summary>
''' Shows the program's name and version.
''' </summary>
Public NotInheritable Class frmAbout
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button

    Public Sub New()
        Me.lblName = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lblName.Location = New System.Drawing.Point(12, 12)
        Me.lblName.Size = New System.Drawing.Size(276, 40)
        Me.lblName.Text = AppName & " " & Application.ProductVersion
        ' Clicking OK closes the modal dialog and makes ShowDialog return OK without a click
        ' handler.
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(213, 60)
        Me.cmdOK.Text = "OK"
        ' Pressing Enter anywhere in the dialog clicks OK.
        Me.AcceptButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(300, 95)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        ' CenterParent takes effect when the form is shown with ShowDialog from an owner, as the
        ' menu handler does.
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About " & AppName
    End Sub
End Class
End Namespace
