Namespace WindowsApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkUpdateRealTime = New System.Windows.Forms.CheckBox()
        Me.chkNoExitBox = New System.Windows.Forms.CheckBox()
        Me.chkCheckLowQuality = New System.Windows.Forms.CheckBox()
        Me.chkRemoveDownErr = New System.Windows.Forms.CheckBox()
        Me.chkSaveHistoryText = New System.Windows.Forms.CheckBox()
        Me.chkSaveHistoryBin = New System.Windows.Forms.CheckBox()
        Me.chkClearSearch = New System.Windows.Forms.CheckBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Filename3 = New System.Windows.Forms.RadioButton()
        Me.Filename2 = New System.Windows.Forms.RadioButton()
        Me.Filename1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkProxyRequiresLogin = New System.Windows.Forms.CheckBox()
        Me.txtProxyPassword = New System.Windows.Forms.TextBox()
        Me.txtProxyUsername = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblUsername = New System.Windows.Forms.Label()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtProxyPort = New System.Windows.Forms.TextBox()
        Me.txtProxyAddress = New System.Windows.Forms.TextBox()
        Me.chkEnableProxy = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkUpdateRealTime)
        Me.GroupBox1.Controls.Add(Me.chkNoExitBox)
        Me.GroupBox1.Controls.Add(Me.chkCheckLowQuality)
        Me.GroupBox1.Controls.Add(Me.chkClearSearch)
        Me.GroupBox1.Controls.Add(Me.chkSaveHistoryText)
        Me.GroupBox1.Controls.Add(Me.chkSaveHistoryBin)
        Me.GroupBox1.Controls.Add(Me.chkRemoveDownErr)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(406, 170)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Program"
        '
        'chkUpdateRealTime
        '
        Me.chkUpdateRealTime.AutoSize = True
        Me.chkUpdateRealTime.Location = New System.Drawing.Point(14, 144)
        Me.chkUpdateRealTime.Name = "chkUpdateRealTime"
        Me.chkUpdateRealTime.Size = New System.Drawing.Size(255, 17)
        Me.chkUpdateRealTime.TabIndex = 10
        Me.chkUpdateRealTime.Text = "Check for updates at startup*"
        Me.chkUpdateRealTime.UseVisualStyleBackColor = True
        '
        'chkNoExitBox
        '
        Me.chkNoExitBox.AutoSize = True
        Me.chkNoExitBox.Location = New System.Drawing.Point(14, 125)
        Me.chkNoExitBox.Name = "chkNoExitBox"
        Me.chkNoExitBox.Size = New System.Drawing.Size(348, 17)
        Me.chkNoExitBox.TabIndex = 9
        Me.chkNoExitBox.Text = "Don't ask download in progress"
        Me.chkNoExitBox.UseVisualStyleBackColor = True
        '
        'chkCheckLowQuality
        '
        Me.chkCheckLowQuality.AutoSize = True
        Me.chkCheckLowQuality.Location = New System.Drawing.Point(14, 45)
        Me.chkCheckLowQuality.Name = "chkCheckLowQuality"
        Me.chkCheckLowQuality.Size = New System.Drawing.Size(371, 17)
        Me.chkCheckLowQuality.TabIndex = 8
        Me.chkCheckLowQuality.Text = "Don't download video if HD isn't available"
        Me.chkCheckLowQuality.UseVisualStyleBackColor = True
        '
        'chkClearSearch
        '
        Me.chkClearSearch.AutoSize = True
        Me.chkClearSearch.Location = New System.Drawing.Point(14, 105)
        Me.chkClearSearch.Name = "chkClearSearch"
        Me.chkClearSearch.Size = New System.Drawing.Size(252, 17)
        Me.chkClearSearch.TabIndex = 3
        Me.chkClearSearch.Text = "Clear website search bar"
        Me.chkClearSearch.UseVisualStyleBackColor = True
        '
        'chkSaveHistoryText
        '
        Me.chkSaveHistoryText.AutoSize = True
        Me.chkSaveHistoryText.Location = New System.Drawing.Point(14, 85)
        Me.chkSaveHistoryText.Name = "chkSaveHistoryText"
        Me.chkSaveHistoryText.Size = New System.Drawing.Size(223, 17)
        Me.chkSaveHistoryText.TabIndex = 2
        Me.chkSaveHistoryText.Text = "Save text history file of downloaded files"
        Me.chkSaveHistoryText.UseVisualStyleBackColor = True
        '
        'chkSaveHistoryBin
        '
        Me.chkSaveHistoryBin.AutoSize = True
        Me.chkSaveHistoryBin.Location = New System.Drawing.Point(14, 65)
        Me.chkSaveHistoryBin.Name = "chkSaveHistoryBin"
        Me.chkSaveHistoryBin.Size = New System.Drawing.Size(340, 17)
        Me.chkSaveHistoryBin.TabIndex = 1
        Me.chkSaveHistoryBin.Text = "Save program history file of downloaded files"
        Me.chkSaveHistoryBin.UseVisualStyleBackColor = True
        '
        'chkRemoveDownErr
        '
        Me.chkRemoveDownErr.AutoSize = True
        Me.chkRemoveDownErr.Location = New System.Drawing.Point(14, 25)
        Me.chkRemoveDownErr.Name = "chkRemoveDownErr"
        Me.chkRemoveDownErr.Size = New System.Drawing.Size(351, 17)
        Me.chkRemoveDownErr.TabIndex = 0
        Me.chkRemoveDownErr.Text = "Delete incomplete files after close or error"
        Me.chkRemoveDownErr.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(262, 401)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 24)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "Save"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(343, 401)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 24)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Filename3)
        Me.GroupBox2.Controls.Add(Me.Filename2)
        Me.GroupBox2.Controls.Add(Me.Filename1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 304)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(406, 88)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Filename"
        '
        'Filename3
        '
        Me.Filename3.AutoSize = True
        Me.Filename3.Location = New System.Drawing.Point(14, 61)
        Me.Filename3.Name = "Filename3"
        Me.Filename3.Size = New System.Drawing.Size(206, 17)
        Me.Filename3.TabIndex = 8
        Me.Filename3.Text = "Video Name (from website)*"
        Me.Filename3.UseVisualStyleBackColor = True
        '
        'Filename2
        '
        Me.Filename2.AutoSize = True
        Me.Filename2.Location = New System.Drawing.Point(14, 40)
        Me.Filename2.Name = "Filename2"
        Me.Filename2.Size = New System.Drawing.Size(144, 17)
        Me.Filename2.TabIndex = 7
        Me.Filename2.Text = "Date and Time"
        Me.Filename2.UseVisualStyleBackColor = True
        '
        'Filename1
        '
        Me.Filename1.AutoSize = True
        Me.Filename1.Checked = True
        Me.Filename1.Location = New System.Drawing.Point(14, 19)
        Me.Filename1.Name = "Filename1"
        Me.Filename1.Size = New System.Drawing.Size(153, 17)
        Me.Filename1.TabIndex = 6
        Me.Filename1.TabStop = True
        Me.Filename1.Text = "YouTube ID"
        Me.Filename1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkProxyRequiresLogin)
        Me.GroupBox3.Controls.Add(Me.txtProxyPassword)
        Me.GroupBox3.Controls.Add(Me.txtProxyUsername)
        Me.GroupBox3.Controls.Add(Me.lblPassword)
        Me.GroupBox3.Controls.Add(Me.lblUsername)
        Me.GroupBox3.Controls.Add(Me.lblPort)
        Me.GroupBox3.Controls.Add(Me.lblAddress)
        Me.GroupBox3.Controls.Add(Me.txtProxyPort)
        Me.GroupBox3.Controls.Add(Me.txtProxyAddress)
        Me.GroupBox3.Controls.Add(Me.chkEnableProxy)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 185)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(405, 113)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Proxy"
        '
        'chkProxyRequiresLogin
        '
        Me.chkProxyRequiresLogin.AutoSize = True
        Me.chkProxyRequiresLogin.Enabled = False
        Me.chkProxyRequiresLogin.Location = New System.Drawing.Point(14, 57)
        Me.chkProxyRequiresLogin.Name = "chkProxyRequiresLogin"
        Me.chkProxyRequiresLogin.Size = New System.Drawing.Size(197, 17)
        Me.chkProxyRequiresLogin.TabIndex = 9
        Me.chkProxyRequiresLogin.Text = "Proxy requires username and password"
        Me.chkProxyRequiresLogin.UseVisualStyleBackColor = True
        '
        'txtProxyPassword
        '
        Me.txtProxyPassword.Enabled = False
        Me.txtProxyPassword.Location = New System.Drawing.Point(272, 80)
        Me.txtProxyPassword.Name = "txtProxyPassword"
        Me.txtProxyPassword.PasswordChar = "*"c
        Me.txtProxyPassword.Size = New System.Drawing.Size(110, 20)
        Me.txtProxyPassword.TabIndex = 8
        '
        'txtProxyUsername
        '
        Me.txtProxyUsername.Enabled = False
        Me.txtProxyUsername.Location = New System.Drawing.Point(79, 80)
        Me.txtProxyUsername.Name = "txtProxyUsername"
        Me.txtProxyUsername.Size = New System.Drawing.Size(110, 20)
        Me.txtProxyUsername.TabIndex = 7
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Enabled = False
        Me.lblPassword.Location = New System.Drawing.Point(210, 83)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(56, 13)
        Me.lblPassword.TabIndex = 6
        Me.lblPassword.Text = "Password"
        '
        'lblUsername
        '
        Me.lblUsername.AutoSize = True
        Me.lblUsername.Enabled = False
        Me.lblUsername.Location = New System.Drawing.Point(15, 83)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(58, 13)
        Me.lblUsername.TabIndex = 5
        Me.lblUsername.Text = "Username"
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Enabled = False
        Me.lblPort.Location = New System.Drawing.Point(257, 24)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(29, 13)
        Me.lblPort.TabIndex = 4
        Me.lblPort.Text = "Port"
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Enabled = False
        Me.lblAddress.Location = New System.Drawing.Point(15, 24)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(48, 13)
        Me.lblAddress.TabIndex = 3
        Me.lblAddress.Text = "Address"
        '
        'txtProxyPort
        '
        Me.txtProxyPort.Enabled = False
        Me.txtProxyPort.Location = New System.Drawing.Point(292, 21)
        Me.txtProxyPort.MaxLength = 5
        Me.txtProxyPort.Name = "txtProxyPort"
        Me.txtProxyPort.Size = New System.Drawing.Size(62, 20)
        Me.txtProxyPort.TabIndex = 2
        '
        'txtProxyAddress
        '
        Me.txtProxyAddress.Enabled = False
        Me.txtProxyAddress.Location = New System.Drawing.Point(69, 21)
        Me.txtProxyAddress.Name = "txtProxyAddress"
        Me.txtProxyAddress.Size = New System.Drawing.Size(172, 20)
        Me.txtProxyAddress.TabIndex = 1
        '
        'chkEnableProxy
        '
        Me.chkEnableProxy.AutoSize = True
        Me.chkEnableProxy.Location = New System.Drawing.Point(74, 1)
        Me.chkEnableProxy.Name = "chkEnableProxy"
        Me.chkEnableProxy.Size = New System.Drawing.Size(15, 14)
        Me.chkEnableProxy.TabIndex = 0
        Me.chkEnableProxy.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(429, 434)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkClearSearch As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveHistoryText As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveHistoryBin As System.Windows.Forms.CheckBox
    Friend WithEvents chkRemoveDownErr As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents chkCheckLowQuality As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Filename3 As System.Windows.Forms.RadioButton
    Friend WithEvents Filename2 As System.Windows.Forms.RadioButton
    Friend WithEvents Filename1 As System.Windows.Forms.RadioButton
    Friend WithEvents chkNoExitBox As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdateRealTime As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtProxyAddress As System.Windows.Forms.TextBox
    Friend WithEvents chkEnableProxy As System.Windows.Forms.CheckBox
    Friend WithEvents txtProxyPort As System.Windows.Forms.TextBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtProxyPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtProxyUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents chkProxyRequiresLogin As System.Windows.Forms.CheckBox
End Class
End Namespace
