Namespace WindowsApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHistory
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHistory))
        Me.TextHistory = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.imgSmallList = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusHistory = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar
        Me.MenuHistory = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.RemoveSelected = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveAll = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadVideo = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusHistory.SuspendLayout()
        Me.MenuHistory.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextHistory
        '
        Me.TextHistory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextHistory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.TextHistory.FullRowSelect = True
        Me.TextHistory.GridLines = True
        Me.TextHistory.Location = New System.Drawing.Point(6, 6)
        Me.TextHistory.Name = "TextHistory"
        Me.TextHistory.ShowItemToolTips = True
        Me.TextHistory.Size = New System.Drawing.Size(737, 449)
        Me.TextHistory.SmallImageList = Me.imgSmallList
        Me.TextHistory.TabIndex = 0
        Me.TextHistory.UseCompatibleStateImageBehavior = False
        Me.TextHistory.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Archivo"
        Me.ColumnHeader1.Width = 130
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Fecha"
        Me.ColumnHeader2.Width = 350
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "DescripciÃ³n"
        Me.ColumnHeader3.Width = 235
        '
        'imgSmallList
        '
        Me.imgSmallList.ImageStream = CType(resources.GetObject("imgSmallList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSmallList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgSmallList.Images.SetKeyName(0, "")
        '
        'StatusHistory
        '
        Me.StatusHistory.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.ToolStripProgressBar})
        Me.StatusHistory.Location = New System.Drawing.Point(0, 461)
        Me.StatusHistory.Name = "StatusHistory"
        Me.StatusHistory.Size = New System.Drawing.Size(749, 22)
        Me.StatusHistory.TabIndex = 1
        Me.StatusHistory.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.AutoSize = False
        Me.ToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatusLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(552, 17)
        Me.ToolStripStatusLabel.Spring = True
        Me.ToolStripStatusLabel.Text = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripProgressBar
        '
        Me.ToolStripProgressBar.AutoSize = False
        Me.ToolStripProgressBar.Name = "ToolStripProgressBar"
        Me.ToolStripProgressBar.Size = New System.Drawing.Size(180, 16)
        '
        'MenuHistory
        '
        Me.MenuHistory.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveSelected, Me.ToolStripMenuItem1, Me.RemoveAll, Me.ToolStripMenuItem2, Me.LoadVideo})
        Me.MenuHistory.Name = "MenuHistory"
        Me.MenuHistory.Size = New System.Drawing.Size(296, 82)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(292, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(292, 6)
        '
        'RemoveSelected
        '
        Me.RemoveSelected.Image = CType(resources.GetObject("RemoveSelected.Image"), System.Drawing.Image)
        Me.RemoveSelected.Name = "RemoveSelected"
        Me.RemoveSelected.Size = New System.Drawing.Size(295, 22)
        Me.RemoveSelected.Text = "Borrar elemento seleccionado"
        '
        'RemoveAll
        '
        Me.RemoveAll.Image = CType(resources.GetObject("RemoveAll.Image"), System.Drawing.Image)
        Me.RemoveAll.Name = "RemoveAll"
        Me.RemoveAll.Size = New System.Drawing.Size(295, 22)
        Me.RemoveAll.Text = "Borrar todo el historial"
        '
        'LoadVideo
        '
        Me.LoadVideo.Image = CType(resources.GetObject("LoadVideo.Image"), System.Drawing.Image)
        Me.LoadVideo.Name = "LoadVideo"
        Me.LoadVideo.Size = New System.Drawing.Size(295, 22)
        Me.LoadVideo.Text = "Cargar vÃ­deo"
        '
        'frmHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(749, 483)
        Me.Controls.Add(Me.StatusHistory)
        Me.Controls.Add(Me.TextHistory)
        Me.Name = "frmHistory"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Historial"
        Me.StatusHistory.ResumeLayout(False)
        Me.StatusHistory.PerformLayout()
        Me.MenuHistory.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextHistory As System.Windows.Forms.ListView
    Friend WithEvents StatusHistory As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents imgSmallList As System.Windows.Forms.ImageList
    Friend WithEvents MenuHistory As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RemoveAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoadVideo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
End Class
End Namespace
