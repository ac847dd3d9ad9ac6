<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUploadSettings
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUploadSettings))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pContent = New FreeScreenRecorder.myPanel()
        Me.tabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.llYouTubeCreateChannel = New System.Windows.Forms.LinkLabel()
        Me.lblPrepare = New System.Windows.Forms.Label()
        Me.lblUsername = New System.Windows.Forms.Label()
        Me.llEnableLessSecureApps = New System.Windows.Forms.LinkLabel()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.cbOpenWebpage = New System.Windows.Forms.CheckBox()
        Me.txtYouTubeUsername = New System.Windows.Forms.TextBox()
        Me.llGetYouTubeAPIKey = New System.Windows.Forms.LinkLabel()
        Me.txtYouTubePassword = New System.Windows.Forms.TextBox()
        Me.txtYouTubeAPI = New System.Windows.Forms.TextBox()
        Me.lblAPIkey = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtServerUsername = New System.Windows.Forms.TextBox()
        Me.txtServerPassword = New System.Windows.Forms.TextBox()
        Me.txtServerURL = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.p = New FreeScreenRecorder.WindowFrame()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pContent.SuspendLayout()
        Me.tabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnOK.Location = New System.Drawing.Point(289, 391)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnCancel.Location = New System.Drawing.Point(370, 391)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'pContent
        '
        Me.pContent.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pContent.BackColor = System.Drawing.Color.White
        Me.pContent.Border3DSide = System.Windows.Forms.Border3DSide.Bottom
        Me.pContent.Controls.Add(Me.tabControl)
        Me.pContent.Location = New System.Drawing.Point(1, 25)
        Me.pContent.Name = "pContent"
        Me.pContent.Size = New System.Drawing.Size(454, 363)
        Me.pContent.TabIndex = 4
        '
        'tabControl
        '
        Me.tabControl.Controls.Add(Me.TabPage1)
        Me.tabControl.Controls.Add(Me.TabPage2)
        Me.tabControl.ImageList = Me.ImageList1
        Me.tabControl.Location = New System.Drawing.Point(10, 13)
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SelectedIndex = 0
        Me.tabControl.Size = New System.Drawing.Size(433, 338)
        Me.tabControl.TabIndex = 13
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.llYouTubeCreateChannel)
        Me.TabPage1.Controls.Add(Me.lblPrepare)
        Me.TabPage1.Controls.Add(Me.lblUsername)
        Me.TabPage1.Controls.Add(Me.llEnableLessSecureApps)
        Me.TabPage1.Controls.Add(Me.lblPassword)
        Me.TabPage1.Controls.Add(Me.cbOpenWebpage)
        Me.TabPage1.Controls.Add(Me.txtYouTubeUsername)
        Me.TabPage1.Controls.Add(Me.llGetYouTubeAPIKey)
        Me.TabPage1.Controls.Add(Me.txtYouTubePassword)
        Me.TabPage1.Controls.Add(Me.txtYouTubeAPI)
        Me.TabPage1.Controls.Add(Me.lblAPIkey)
        Me.TabPage1.ImageIndex = 1
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(425, 311)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "YouTube"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'llYouTubeCreateChannel
        '
        Me.llYouTubeCreateChannel.AutoEllipsis = True
        Me.llYouTubeCreateChannel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llYouTubeCreateChannel.Location = New System.Drawing.Point(16, 275)
        Me.llYouTubeCreateChannel.Name = "llYouTubeCreateChannel"
        Me.llYouTubeCreateChannel.Size = New System.Drawing.Size(380, 13)
        Me.llYouTubeCreateChannel.TabIndex = 11
        Me.llYouTubeCreateChannel.TabStop = True
        Me.llYouTubeCreateChannel.Text = "3, Set up your channel and begin uploading to YouTube"
        '
        'lblPrepare
        '
        Me.lblPrepare.AutoSize = True
        Me.lblPrepare.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrepare.ForeColor = System.Drawing.Color.Green
        Me.lblPrepare.Location = New System.Drawing.Point(16, 209)
        Me.lblPrepare.Name = "lblPrepare"
        Me.lblPrepare.Size = New System.Drawing.Size(36, 13)
        Me.lblPrepare.TabIndex = 10
        Me.lblPrepare.Text = "Step:"
        '
        'lblUsername
        '
        Me.lblUsername.AutoSize = True
        Me.lblUsername.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsername.Location = New System.Drawing.Point(16, 21)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(62, 13)
        Me.lblUsername.TabIndex = 2
        Me.lblUsername.Text = "User name:"
        '
        'llEnableLessSecureApps
        '
        Me.llEnableLessSecureApps.AutoEllipsis = True
        Me.llEnableLessSecureApps.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llEnableLessSecureApps.Location = New System.Drawing.Point(16, 253)
        Me.llEnableLessSecureApps.Name = "llEnableLessSecureApps"
        Me.llEnableLessSecureApps.Size = New System.Drawing.Size(380, 13)
        Me.llEnableLessSecureApps.TabIndex = 9
        Me.llEnableLessSecureApps.TabStop = True
        Me.llEnableLessSecureApps.Text = "2, Enable ""Access for less secure apps"""
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(16, 71)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(57, 13)
        Me.lblPassword.TabIndex = 3
        Me.lblPassword.Text = "Password:"
        '
        'cbOpenWebpage
        '
        Me.cbOpenWebpage.AutoSize = True
        Me.cbOpenWebpage.Checked = True
        Me.cbOpenWebpage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbOpenWebpage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOpenWebpage.Location = New System.Drawing.Point(16, 171)
        Me.cbOpenWebpage.Name = "cbOpenWebpage"
        Me.cbOpenWebpage.Size = New System.Drawing.Size(255, 17)
        Me.cbOpenWebpage.TabIndex = 8
        Me.cbOpenWebpage.Text = "Open the video page after uploading completed"
        Me.cbOpenWebpage.UseVisualStyleBackColor = True
        '
        'txtYouTubeUsername
        '
        Me.txtYouTubeUsername.BackColor = System.Drawing.SystemColors.Info
        Me.txtYouTubeUsername.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYouTubeUsername.Location = New System.Drawing.Point(16, 42)
        Me.txtYouTubeUsername.Name = "txtYouTubeUsername"
        Me.txtYouTubeUsername.Size = New System.Drawing.Size(380, 21)
        Me.txtYouTubeUsername.TabIndex = 2
        '
        'llGetYouTubeAPIKey
        '
        Me.llGetYouTubeAPIKey.AutoEllipsis = True
        Me.llGetYouTubeAPIKey.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llGetYouTubeAPIKey.Location = New System.Drawing.Point(16, 231)
        Me.llGetYouTubeAPIKey.Name = "llGetYouTubeAPIKey"
        Me.llGetYouTubeAPIKey.Size = New System.Drawing.Size(380, 13)
        Me.llGetYouTubeAPIKey.TabIndex = 7
        Me.llGetYouTubeAPIKey.TabStop = True
        Me.llGetYouTubeAPIKey.Text = "1, Getting a Youtube API Developper Key"
        '
        'txtYouTubePassword
        '
        Me.txtYouTubePassword.BackColor = System.Drawing.SystemColors.Info
        Me.txtYouTubePassword.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYouTubePassword.Location = New System.Drawing.Point(16, 92)
        Me.txtYouTubePassword.Name = "txtYouTubePassword"
        Me.txtYouTubePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtYouTubePassword.Size = New System.Drawing.Size(380, 21)
        Me.txtYouTubePassword.TabIndex = 4
        '
        'txtYouTubeAPI
        '
        Me.txtYouTubeAPI.BackColor = System.Drawing.SystemColors.Info
        Me.txtYouTubeAPI.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYouTubeAPI.Location = New System.Drawing.Point(16, 142)
        Me.txtYouTubeAPI.Name = "txtYouTubeAPI"
        Me.txtYouTubeAPI.Size = New System.Drawing.Size(380, 21)
        Me.txtYouTubeAPI.TabIndex = 6
        '
        'lblAPIkey
        '
        Me.lblAPIkey.AutoSize = True
        Me.lblAPIkey.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPIkey.Location = New System.Drawing.Point(16, 121)
        Me.lblAPIkey.Name = "lblAPIkey"
        Me.lblAPIkey.Size = New System.Drawing.Size(107, 13)
        Me.lblAPIkey.TabIndex = 5
        Me.lblAPIkey.Text = "API Developper Key:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.txtServerUsername)
        Me.TabPage2.Controls.Add(Me.txtServerPassword)
        Me.TabPage2.Controls.Add(Me.txtServerURL)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.ImageIndex = 0
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(425, 311)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "FTP"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 117)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "User name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 167)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Password:"
        '
        'txtServerUsername
        '
        Me.txtServerUsername.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServerUsername.Location = New System.Drawing.Point(14, 138)
        Me.txtServerUsername.Name = "txtServerUsername"
        Me.txtServerUsername.Size = New System.Drawing.Size(398, 21)
        Me.txtServerUsername.TabIndex = 8
        '
        'txtServerPassword
        '
        Me.txtServerPassword.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServerPassword.Location = New System.Drawing.Point(14, 188)
        Me.txtServerPassword.Name = "txtServerPassword"
        Me.txtServerPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtServerPassword.Size = New System.Drawing.Size(398, 21)
        Me.txtServerPassword.TabIndex = 10
        '
        'txtServerURL
        '
        Me.txtServerURL.BackColor = System.Drawing.SystemColors.Info
        Me.txtServerURL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServerURL.Location = New System.Drawing.Point(14, 36)
        Me.txtServerURL.Name = "txtServerURL"
        Me.txtServerURL.Size = New System.Drawing.Size(398, 21)
        Me.txtServerURL.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "FTP URL:"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "uploadToServer.png")
        Me.ImageList1.Images.SetKeyName(1, "uploadToYouTube.png")
        '
        'p
        '
        Me.p.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'p.ContainerPanel
        '
        Me.p.ContainerPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.p.ContainerPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.p.ContainerPanel.Location = New System.Drawing.Point(0, 24)
        Me.p.ContainerPanel.Name = "pContent"
        Me.p.ContainerPanel.Size = New System.Drawing.Size(455, 394)
        Me.p.ContainerPanel.TabIndex = 10
        Me.p.ContainForm = Me
        Me.p.ContainFormCanClose = True
        Me.p.ContainFormCanMove = True
        Me.p.ContainFormHideInsteadOfClose = False
        Me.p.Dock = System.Windows.Forms.DockStyle.Fill
        Me.p.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.p.HelpBox = False
        Me.p.Location = New System.Drawing.Point(0, 0)
        Me.p.MinimizeBox = False
        Me.p.Name = "p"
        Me.p.Size = New System.Drawing.Size(457, 420)
        Me.p.TabIndex = 0
        Me.p.Text = "Upload Settings"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(14, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(151, 39)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "for example: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ftp://test.ftp.com" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ftp://test.ftp." & _
    "com/foldername" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'frmUploadSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(457, 420)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pContent)
        Me.Controls.Add(Me.p)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmUploadSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Upload Settings"
        Me.pContent.ResumeLayout(False)
        Me.tabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents p As FreeScreenRecorder.WindowFrame
    Friend WithEvents pContent As FreeScreenRecorder.myPanel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtYouTubePassword As System.Windows.Forms.TextBox
    Friend WithEvents txtYouTubeUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents txtYouTubeAPI As System.Windows.Forms.TextBox
    Friend WithEvents lblAPIkey As System.Windows.Forms.Label
    Friend WithEvents llGetYouTubeAPIKey As System.Windows.Forms.LinkLabel
    Friend WithEvents cbOpenWebpage As System.Windows.Forms.CheckBox
    Friend WithEvents llEnableLessSecureApps As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPrepare As System.Windows.Forms.Label
    Friend WithEvents llYouTubeCreateChannel As System.Windows.Forms.LinkLabel
    Friend WithEvents tabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtServerUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtServerPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtServerURL As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
