Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmsTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuPause = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuShowRecordingToolbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuOpenMainWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.timerRecording = New System.Windows.Forms.Timer(Me.components)
        Me.cmsListview = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuPlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuConvert = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuVideoEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuOpenFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimerScheduleTasks = New System.Windows.Forms.Timer(Me.components)
        Me.TimerScheduleTasksDuration = New System.Windows.Forms.Timer(Me.components)
        Me.timerReg = New System.Windows.Forms.Timer(Me.components)
        Me.p = New FreeScreenRecorder.WindowFrame()
        Me.pBackground = New System.Windows.Forms.Panel()
        Me.pContent = New System.Windows.Forms.Panel()
        Me.editbox = New System.Windows.Forms.TextBox()
        Me.asr = New AudioSoundRecorder.AudioSoundRecorder()
        Me.lvRecodList = New FreeScreenRecorder.lv()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.webBrowserPushContent = New System.Windows.Forms.WebBrowser()
        Me.MyPanel1 = New FreeScreenRecorder.myPanel()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtOuput = New System.Windows.Forms.TextBox()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.lblOutput = New System.Windows.Forms.Label()
        Me.pControl = New FreeScreenRecorder.myPanel()
        Me.btnUpload = New System.Windows.Forms.Button()
        Me.btnVideoEditor = New System.Windows.Forms.Button()
        Me.btnResize = New System.Windows.Forms.PictureBox()
        Me.btnRename = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnConvert = New System.Windows.Forms.Button()
        Me.btnPlay = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.statusStrip = New System.Windows.Forms.StatusStrip()
        Me.lblReadyInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.llScheduleTaskInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.llVersionInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pToolbar = New System.Windows.Forms.Panel()
        Me.toolStrip = New System.Windows.Forms.ToolStrip()
        Me.toolRecord = New System.Windows.Forms.ToolStripSplitButton()
        Me.toolRegion = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolFullScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolAroundMouse = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolWebcam = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolstripLine1 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolOnlyAudio = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolScreenshot = New System.Windows.Forms.ToolStripSplitButton()
        Me.toolCaptureCursor = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolHideMeWhenScreenshot = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolFreeScreenCapture = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolAudio = New System.Windows.Forms.ToolStripDropDownButton()
        Me.toolNoneAudio = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolstripLine2 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolSystemSound = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolDeviceSound = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolBothSystemSoundAndDeviceSound = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolAudioRecorderPro = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolTools = New System.Windows.Forms.ToolStripDropDownButton()
        Me.toolOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolCreateScheduleRecordTask = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolVideoDownloader = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolVideoConverter = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolDVDCreater = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolScreenCapture = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolUpload = New System.Windows.Forms.ToolStripDropDownButton()
        Me.toolUploadToYouTube = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolUploadToServer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolUploadSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolShareTo = New System.Windows.Forms.ToolStripDropDownButton()
        Me.toolHelp = New System.Windows.Forms.ToolStripDropDownButton()
        Me.toolOnlineHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolRegister = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolViewLogs = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolOpenForum = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolProVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolFreeAudioRecorder = New System.Windows.Forms.ToolStripButton()
        Me.cmsTray.SuspendLayout()
        Me.cmsListview.SuspendLayout()
        Me.p.ContainerPanel.SuspendLayout()
        Me.pBackground.SuspendLayout()
        Me.pContent.SuspendLayout()
        Me.MyPanel1.SuspendLayout()
        Me.pControl.SuspendLayout()
        CType(Me.btnResize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.statusStrip.SuspendLayout()
        Me.pToolbar.SuspendLayout()
        Me.toolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmsTray
        '
        Me.cmsTray.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsTray.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuPause, Me.menuStop, Me.menuShowRecordingToolbar, Me.ToolStripMenuItem1, Me.menuOpenMainWindow, Me.menuExit})
        Me.cmsTray.Name = "cmsTray"
        Me.cmsTray.Size = New System.Drawing.Size(272, 140)
        '
        'menuPause
        '
        Me.menuPause.Image = Global.FreeScreenRecorder.My.Resources.Resources.pauseRecording
        Me.menuPause.Name = "menuPause"
        Me.menuPause.Size = New System.Drawing.Size(271, 26)
        Me.menuPause.Text = "Pause"
        '
        'menuStop
        '
        Me.menuStop.Image = Global.FreeScreenRecorder.My.Resources.Resources.stopRecording2
        Me.menuStop.Name = "menuStop"
        Me.menuStop.Size = New System.Drawing.Size(271, 26)
        Me.menuStop.Text = "Stop"
        '
        'menuShowRecordingToolbar
        '
        Me.menuShowRecordingToolbar.Name = "menuShowRecordingToolbar"
        Me.menuShowRecordingToolbar.Size = New System.Drawing.Size(271, 26)
        Me.menuShowRecordingToolbar.Text = "Show Recording Toolbar"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(268, 6)
        '
        'menuOpenMainWindow
        '
        Me.menuOpenMainWindow.Image = Global.FreeScreenRecorder.My.Resources.Resources.screenLogo
        Me.menuOpenMainWindow.Name = "menuOpenMainWindow"
        Me.menuOpenMainWindow.Size = New System.Drawing.Size(271, 26)
        Me.menuOpenMainWindow.Text = "Open Zenvitor Free Screen Recorder"
        '
        'menuExit
        '
        Me.menuExit.Image = Global.FreeScreenRecorder.My.Resources.Resources.exitApplication
        Me.menuExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.menuExit.Name = "menuExit"
        Me.menuExit.Size = New System.Drawing.Size(271, 26)
        Me.menuExit.Text = "Exit"
        '
        'TrayIcon
        '
        Me.TrayIcon.ContextMenuStrip = Me.cmsTray
        Me.TrayIcon.Visible = True
        '
        'timerRecording
        '
        Me.timerRecording.Interval = 200
        '
        'cmsListview
        '
        Me.cmsListview.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsListview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuPlay, Me.menuRename, Me.ToolStripMenuItem3, Me.menuSelectAll, Me.menuRemove, Me.menuDelete, Me.ToolStripMenuItem2, Me.menuConvert, Me.menuVideoEditor, Me.menuOpenFolder})
        Me.cmsListview.Name = "cmsListview"
        Me.cmsListview.Size = New System.Drawing.Size(245, 192)
        '
        'menuPlay
        '
        Me.menuPlay.Image = Global.FreeScreenRecorder.My.Resources.Resources.play
        Me.menuPlay.Name = "menuPlay"
        Me.menuPlay.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.menuPlay.Size = New System.Drawing.Size(244, 22)
        Me.menuPlay.Text = "Play..."
        '
        'menuRename
        '
        Me.menuRename.Image = Global.FreeScreenRecorder.My.Resources.Resources.rename
        Me.menuRename.Name = "menuRename"
        Me.menuRename.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.menuRename.Size = New System.Drawing.Size(244, 22)
        Me.menuRename.Text = "Rename"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(241, 6)
        '
        'menuSelectAll
        '
        Me.menuSelectAll.Name = "menuSelectAll"
        Me.menuSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.menuSelectAll.Size = New System.Drawing.Size(244, 22)
        Me.menuSelectAll.Text = "Select all"
        '
        'menuRemove
        '
        Me.menuRemove.Image = Global.FreeScreenRecorder.My.Resources.Resources.remove
        Me.menuRemove.Name = "menuRemove"
        Me.menuRemove.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.menuRemove.Size = New System.Drawing.Size(244, 22)
        Me.menuRemove.Text = "Remove"
        '
        'menuDelete
        '
        Me.menuDelete.Image = Global.FreeScreenRecorder.My.Resources.Resources.delete
        Me.menuDelete.Name = "menuDelete"
        Me.menuDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.menuDelete.Size = New System.Drawing.Size(244, 22)
        Me.menuDelete.Text = "Delete from hard disk"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(241, 6)
        '
        'menuConvert
        '
        Me.menuConvert.Image = Global.FreeScreenRecorder.My.Resources.Resources.convert
        Me.menuConvert.Name = "menuConvert"
        Me.menuConvert.Size = New System.Drawing.Size(244, 22)
        Me.menuConvert.Text = "Add to convert..."
        '
        'menuVideoEditor
        '
        Me.menuVideoEditor.Image = Global.FreeScreenRecorder.My.Resources.Resources.draw
        Me.menuVideoEditor.Name = "menuVideoEditor"
        Me.menuVideoEditor.Size = New System.Drawing.Size(244, 22)
        Me.menuVideoEditor.Text = "Video editor..."
        '
        'menuOpenFolder
        '
        Me.menuOpenFolder.Image = Global.FreeScreenRecorder.My.Resources.Resources.browser
        Me.menuOpenFolder.Name = "menuOpenFolder"
        Me.menuOpenFolder.Size = New System.Drawing.Size(244, 22)
        Me.menuOpenFolder.Text = "Open folder..."
        '
        'TimerScheduleTasks
        '
        Me.TimerScheduleTasks.Enabled = True
        Me.TimerScheduleTasks.Interval = 1000
        '
        'TimerScheduleTasksDuration
        '
        Me.TimerScheduleTasksDuration.Interval = 1000
        '
        'timerReg
        '
        Me.timerReg.Interval = 800
        '
        'p
        '
        Me.p.BackColor = System.Drawing.Color.White
        Me.p.BorderStyle = System.Windows.Forms.BorderStyle.None
        '
        'p.ContainerPanel
        '
        Me.p.ContainerPanel.Controls.Add(Me.pBackground)
        Me.p.ContainerPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.p.ContainerPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.p.ContainerPanel.Location = New System.Drawing.Point(0, 24)
        Me.p.ContainerPanel.Name = "Panel1"
        Me.p.ContainerPanel.Size = New System.Drawing.Size(756, 382)
        Me.p.ContainerPanel.TabIndex = 10
        Me.p.ContainForm = Me
        Me.p.ContainFormCanClose = True
        Me.p.ContainFormCanMove = True
        Me.p.ContainFormHideInsteadOfClose = False
        Me.p.Dock = System.Windows.Forms.DockStyle.Fill
        Me.p.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.p.HelpBox = True
        Me.p.Location = New System.Drawing.Point(1, 1)
        Me.p.MinimizeBox = True
        Me.p.Name = "p"
        Me.p.Size = New System.Drawing.Size(758, 408)
        Me.p.TabIndex = 0
        Me.p.Text = "Zenvitor Free Screen Recorder"
        '
        'pBackground
        '
        Me.pBackground.BackColor = System.Drawing.Color.White
        Me.pBackground.Controls.Add(Me.pContent)
        Me.pBackground.Controls.Add(Me.pToolbar)
        Me.pBackground.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pBackground.Location = New System.Drawing.Point(0, 0)
        Me.pBackground.Name = "pBackground"
        Me.pBackground.Size = New System.Drawing.Size(756, 382)
        Me.pBackground.TabIndex = 0
        '
        'pContent
        '
        Me.pContent.Controls.Add(Me.editbox)
        Me.pContent.Controls.Add(Me.asr)
        Me.pContent.Controls.Add(Me.lvRecodList)
        Me.pContent.Controls.Add(Me.webBrowserPushContent)
        Me.pContent.Controls.Add(Me.MyPanel1)
        Me.pContent.Controls.Add(Me.pControl)
        Me.pContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pContent.Location = New System.Drawing.Point(0, 31)
        Me.pContent.Name = "pContent"
        Me.pContent.Size = New System.Drawing.Size(756, 351)
        Me.pContent.TabIndex = 1
        '
        'editbox
        '
        Me.editbox.BackColor = System.Drawing.Color.Gold
        Me.editbox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editbox.ForeColor = System.Drawing.Color.Blue
        Me.editbox.Location = New System.Drawing.Point(98, 122)
        Me.editbox.MaxLength = 100
        Me.editbox.Name = "editbox"
        Me.editbox.Size = New System.Drawing.Size(100, 21)
        Me.editbox.TabIndex = 134
        Me.editbox.Visible = False
        '
        'asr
        '
        Me.asr.EncodeAacCustomString = CType(Nothing, String)
        Me.asr.EncodeAacMode = AudioSoundRecorder.enumAacEncodeModes.CBR
        Me.asr.EncodeAacQuality = 0!
        Me.asr.EncodeAacWrapInMP4 = False
        Me.asr.EncodeFormatForCdRipping = AudioSoundRecorder.enumEncodingFormats.MP3
        Me.asr.EncodeFormatForExporting = AudioSoundRecorder.enumEncodingFormats.MP3
        Me.asr.EncodeFormatForRecording = AudioSoundRecorder.enumEncodingFormats.MP3
        Me.asr.EncodeMp3ABR = 0
        Me.asr.EncodeMp3CBR = 0
        Me.asr.EncodeMp3CustomString = CType(Nothing, String)
        Me.asr.EncodeMp3Downmix = False
        Me.asr.EncodeMp3Mode = AudioSoundRecorder.enumMp3EncodeModes.CBR
        Me.asr.EncodeMp3Presets = AudioSoundRecorder.enumMp3EncodePresets.Insane
        Me.asr.EncodeOggBitrate = -1
        Me.asr.EncodeOggCustomString = ""
        Me.asr.EncodeOggDownmix = False
        Me.asr.EncodeOggMode = AudioSoundRecorder.enumOggEncodeModes.Abr
        Me.asr.EncodeOggQuality = 3.0!
        Me.asr.EncodeOggResampleFreq = -1
        Me.asr.EncodeWmaCBR = -1
        Me.asr.EncodeWmaMode = AudioSoundRecorder.enumWmaEncodeModes.CBR
        Me.asr.EncodeWmaVBRQuality = 100
        Me.asr.Location = New System.Drawing.Point(216, 101)
        Me.asr.Name = "asr"
        Me.asr.SilenceThreshold = CType(0, Short)
        Me.asr.Size = New System.Drawing.Size(48, 48)
        Me.asr.TabIndex = 127
        '
        'lvRecodList
        '
        Me.lvRecodList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvRecodList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader2})
        Me.lvRecodList.ContextMenuStrip = Me.cmsListview
        Me.lvRecodList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvRecodList.FullRowSelect = True
        Me.lvRecodList.HideSelection = False
        Me.lvRecodList.Location = New System.Drawing.Point(0, 35)
        Me.lvRecodList.Name = "lvRecodList"
        Me.lvRecodList.Size = New System.Drawing.Size(756, 235)
        Me.lvRecodList.TabIndex = 136
        Me.lvRecodList.UseCompatibleStateImageBehavior = False
        Me.lvRecodList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "File name"
        Me.ColumnHeader1.Width = 500
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.DisplayIndex = 2
        Me.ColumnHeader3.Text = "Duration"
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.DisplayIndex = 1
        Me.ColumnHeader2.Text = "Size"
        Me.ColumnHeader2.Width = 100
        '
        'webBrowserPushContent
        '
        Me.webBrowserPushContent.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.webBrowserPushContent.IsWebBrowserContextMenuEnabled = False
        Me.webBrowserPushContent.Location = New System.Drawing.Point(0, 270)
        Me.webBrowserPushContent.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webBrowserPushContent.Name = "webBrowserPushContent"
        Me.webBrowserPushContent.ScriptErrorsSuppressed = True
        Me.webBrowserPushContent.ScrollBarsEnabled = False
        Me.webBrowserPushContent.Size = New System.Drawing.Size(756, 26)
        Me.webBrowserPushContent.TabIndex = 135
        Me.webBrowserPushContent.Visible = False
        '
        'MyPanel1
        '
        Me.MyPanel1.BackColor = System.Drawing.Color.White
        Me.MyPanel1.Border3DSide = System.Windows.Forms.Border3DSide.Bottom
        Me.MyPanel1.Controls.Add(Me.btnBrowse)
        Me.MyPanel1.Controls.Add(Me.txtOuput)
        Me.MyPanel1.Controls.Add(Me.btnOpen)
        Me.MyPanel1.Controls.Add(Me.lblOutput)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel1.Name = "MyPanel1"
        Me.MyPanel1.Size = New System.Drawing.Size(756, 35)
        Me.MyPanel1.TabIndex = 128
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.AutoSize = True
        Me.btnBrowse.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnBrowse.Location = New System.Drawing.Point(669, 6)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(29, 23)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtOuput
        '
        Me.txtOuput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOuput.BackColor = System.Drawing.Color.White
        Me.txtOuput.Location = New System.Drawing.Point(50, 7)
        Me.txtOuput.Name = "txtOuput"
        Me.txtOuput.ReadOnly = True
        Me.txtOuput.Size = New System.Drawing.Size(613, 21)
        Me.txtOuput.TabIndex = 1
        '
        'btnOpen
        '
        Me.btnOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpen.AutoSize = True
        Me.btnOpen.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnOpen.Location = New System.Drawing.Point(701, 6)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(43, 23)
        Me.btnOpen.TabIndex = 3
        Me.btnOpen.Text = "Open"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'lblOutput
        '
        Me.lblOutput.AutoSize = True
        Me.lblOutput.Location = New System.Drawing.Point(0, 9)
        Me.lblOutput.Name = "lblOutput"
        Me.lblOutput.Size = New System.Drawing.Size(45, 13)
        Me.lblOutput.TabIndex = 0
        Me.lblOutput.Text = "Output:"
        '
        'pControl
        '
        Me.pControl.BackColor = System.Drawing.SystemColors.Control
        Me.pControl.Border3DSide = System.Windows.Forms.Border3DSide.Top
        Me.pControl.Controls.Add(Me.btnUpload)
        Me.pControl.Controls.Add(Me.btnVideoEditor)
        Me.pControl.Controls.Add(Me.btnResize)
        Me.pControl.Controls.Add(Me.btnRename)
        Me.pControl.Controls.Add(Me.btnRemove)
        Me.pControl.Controls.Add(Me.btnConvert)
        Me.pControl.Controls.Add(Me.btnPlay)
        Me.pControl.Controls.Add(Me.btnDelete)
        Me.pControl.Controls.Add(Me.statusStrip)
        Me.pControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pControl.Location = New System.Drawing.Point(0, 296)
        Me.pControl.Name = "pControl"
        Me.pControl.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.pControl.Size = New System.Drawing.Size(756, 55)
        Me.pControl.TabIndex = 130
        '
        'btnUpload
        '
        Me.btnUpload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpload.AutoSize = True
        Me.btnUpload.Enabled = False
        Me.btnUpload.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnUpload.Location = New System.Drawing.Point(267, 5)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(75, 23)
        Me.btnUpload.TabIndex = 10
        Me.btnUpload.Tag = "0"
        Me.btnUpload.Text = "Upload"
        Me.btnUpload.UseVisualStyleBackColor = True
        '
        'btnVideoEditor
        '
        Me.btnVideoEditor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVideoEditor.AutoSize = True
        Me.btnVideoEditor.Enabled = False
        Me.btnVideoEditor.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnVideoEditor.Location = New System.Drawing.Point(174, 5)
        Me.btnVideoEditor.Name = "btnVideoEditor"
        Me.btnVideoEditor.Size = New System.Drawing.Size(87, 23)
        Me.btnVideoEditor.TabIndex = 9
        Me.btnVideoEditor.Text = "Video Editor"
        Me.btnVideoEditor.UseVisualStyleBackColor = True
        '
        'btnResize
        '
        Me.btnResize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResize.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.btnResize.Image = Global.FreeScreenRecorder.My.Resources.Resources.resize
        Me.btnResize.Location = New System.Drawing.Point(747, 46)
        Me.btnResize.Name = "btnResize"
        Me.btnResize.Size = New System.Drawing.Size(8, 8)
        Me.btnResize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnResize.TabIndex = 3
        Me.btnResize.TabStop = False
        '
        'btnRename
        '
        Me.btnRename.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRename.AutoSize = True
        Me.btnRename.Enabled = False
        Me.btnRename.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnRename.Location = New System.Drawing.Point(508, 5)
        Me.btnRename.Name = "btnRename"
        Me.btnRename.Size = New System.Drawing.Size(75, 23)
        Me.btnRename.TabIndex = 5
        Me.btnRename.Text = "Rename"
        Me.btnRename.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemove.AutoSize = True
        Me.btnRemove.Enabled = False
        Me.btnRemove.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnRemove.Location = New System.Drawing.Point(428, 5)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(75, 23)
        Me.btnRemove.TabIndex = 4
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnConvert
        '
        Me.btnConvert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConvert.AutoSize = True
        Me.btnConvert.Enabled = False
        Me.btnConvert.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnConvert.Location = New System.Drawing.Point(668, 5)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(75, 23)
        Me.btnConvert.TabIndex = 2
        Me.btnConvert.Text = "Convert"
        Me.btnConvert.UseVisualStyleBackColor = True
        '
        'btnPlay
        '
        Me.btnPlay.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPlay.AutoSize = True
        Me.btnPlay.Enabled = False
        Me.btnPlay.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnPlay.Location = New System.Drawing.Point(588, 5)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(75, 23)
        Me.btnPlay.TabIndex = 1
        Me.btnPlay.Text = "Play"
        Me.btnPlay.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.AutoSize = True
        Me.btnDelete.Enabled = False
        Me.btnDelete.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnDelete.Location = New System.Drawing.Point(348, 5)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 0
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'statusStrip
        '
        Me.statusStrip.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.statusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblReadyInfo, Me.ToolStripStatusLabel2, Me.llScheduleTaskInfo, Me.ToolStripStatusLabel3, Me.llVersionInfo})
        Me.statusStrip.Location = New System.Drawing.Point(0, 33)
        Me.statusStrip.Name = "statusStrip"
        Me.statusStrip.Size = New System.Drawing.Size(756, 22)
        Me.statusStrip.SizingGrip = False
        Me.statusStrip.TabIndex = 6
        '
        'lblReadyInfo
        '
        Me.lblReadyInfo.Name = "lblReadyInfo"
        Me.lblReadyInfo.Size = New System.Drawing.Size(38, 17)
        Me.lblReadyInfo.Text = "Ready"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Enabled = False
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripStatusLabel2.Text = " | "
        '
        'llScheduleTaskInfo
        '
        Me.llScheduleTaskInfo.IsLink = True
        Me.llScheduleTaskInfo.Name = "llScheduleTaskInfo"
        Me.llScheduleTaskInfo.Size = New System.Drawing.Size(538, 17)
        Me.llScheduleTaskInfo.Spring = True
        Me.llScheduleTaskInfo.Text = "No schedule task"
        Me.llScheduleTaskInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Enabled = False
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripStatusLabel3.Text = " | "
        '
        'llVersionInfo
        '
        Me.llVersionInfo.ActiveLinkColor = System.Drawing.Color.Black
        Me.llVersionInfo.IsLink = True
        Me.llVersionInfo.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llVersionInfo.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.llVersionInfo.Name = "llVersionInfo"
        Me.llVersionInfo.Size = New System.Drawing.Size(131, 17)
        Me.llVersionInfo.Text = "v3.0.0 (Build 01/20/2013)"
        '
        'pToolbar
        '
        Me.pToolbar.Controls.Add(Me.toolStrip)
        Me.pToolbar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pToolbar.Location = New System.Drawing.Point(0, 0)
        Me.pToolbar.Name = "pToolbar"
        Me.pToolbar.Size = New System.Drawing.Size(756, 31)
        Me.pToolbar.TabIndex = 0
        '
        'toolStrip
        '
        Me.toolStrip.BackColor = System.Drawing.Color.White
        Me.toolStrip.BackgroundImage = Global.FreeScreenRecorder.My.Resources.Resources.converterToolbg
        Me.toolStrip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStrip.GripMargin = New System.Windows.Forms.Padding(0)
        Me.toolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolRecord, Me.toolScreenshot, Me.ToolStripSeparator2, Me.toolAudio, Me.toolTools, Me.ToolStripSeparator1, Me.toolUpload, Me.toolShareTo, Me.toolHelp, Me.toolFreeAudioRecorder})
        Me.toolStrip.Location = New System.Drawing.Point(0, 0)
        Me.toolStrip.Name = "toolStrip"
        Me.toolStrip.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.toolStrip.ShowItemToolTips = False
        Me.toolStrip.Size = New System.Drawing.Size(756, 31)
        Me.toolStrip.TabIndex = 12
        '
        'toolRecord
        '
        Me.toolRecord.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolRegion, Me.toolFullScreen, Me.toolAroundMouse, Me.toolWebcam, Me.toolstripLine1, Me.toolOnlyAudio})
        Me.toolRecord.Image = Global.FreeScreenRecorder.My.Resources.Resources.startRecording
        Me.toolRecord.Name = "toolRecord"
        Me.toolRecord.Size = New System.Drawing.Size(81, 28)
        Me.toolRecord.Text = "Record"
        '
        'toolRegion
        '
        Me.toolRegion.Checked = True
        Me.toolRegion.CheckState = System.Windows.Forms.CheckState.Checked
        Me.toolRegion.Image = Global.FreeScreenRecorder.My.Resources.Resources.recordingAreaType_Region
        Me.toolRegion.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolRegion.Name = "toolRegion"
        Me.toolRegion.Size = New System.Drawing.Size(158, 24)
        Me.toolRegion.Text = "Region..."
        '
        'toolFullScreen
        '
        Me.toolFullScreen.Image = Global.FreeScreenRecorder.My.Resources.Resources.recordingAreaType_Fullscreen
        Me.toolFullScreen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolFullScreen.Name = "toolFullScreen"
        Me.toolFullScreen.Size = New System.Drawing.Size(158, 24)
        Me.toolFullScreen.Text = "Full Screen"
        '
        'toolAroundMouse
        '
        Me.toolAroundMouse.Image = Global.FreeScreenRecorder.My.Resources.Resources.recordingAreaType_AroundMouse
        Me.toolAroundMouse.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolAroundMouse.Name = "toolAroundMouse"
        Me.toolAroundMouse.Size = New System.Drawing.Size(158, 24)
        Me.toolAroundMouse.Text = "Around mouse"
        '
        'toolWebcam
        '
        Me.toolWebcam.Image = Global.FreeScreenRecorder.My.Resources.Resources.recordingAreaType_Webcam
        Me.toolWebcam.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolWebcam.Name = "toolWebcam"
        Me.toolWebcam.Size = New System.Drawing.Size(158, 24)
        Me.toolWebcam.Text = "Web cam"
        '
        'toolstripLine1
        '
        Me.toolstripLine1.Name = "toolstripLine1"
        Me.toolstripLine1.Size = New System.Drawing.Size(155, 6)
        '
        'toolOnlyAudio
        '
        Me.toolOnlyAudio.Image = Global.FreeScreenRecorder.My.Resources.Resources.recordingAreaType_OnlyAudio
        Me.toolOnlyAudio.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolOnlyAudio.Name = "toolOnlyAudio"
        Me.toolOnlyAudio.Size = New System.Drawing.Size(158, 24)
        Me.toolOnlyAudio.Text = "Only audio (MP3)"
        '
        'toolScreenshot
        '
        Me.toolScreenshot.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolCaptureCursor, Me.toolHideMeWhenScreenshot, Me.ToolStripMenuItem5, Me.toolFreeScreenCapture})
        Me.toolScreenshot.Image = Global.FreeScreenRecorder.My.Resources.Resources.screenshot1
        Me.toolScreenshot.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolScreenshot.Name = "toolScreenshot"
        Me.toolScreenshot.Size = New System.Drawing.Size(101, 28)
        Me.toolScreenshot.Text = "Screenshot"
        '
        'toolCaptureCursor
        '
        Me.toolCaptureCursor.Name = "toolCaptureCursor"
        Me.toolCaptureCursor.Size = New System.Drawing.Size(197, 22)
        Me.toolCaptureCursor.Text = "Capture Cursor"
        '
        'toolHideMeWhenScreenshot
        '
        Me.toolHideMeWhenScreenshot.Name = "toolHideMeWhenScreenshot"
        Me.toolHideMeWhenScreenshot.Size = New System.Drawing.Size(197, 22)
        Me.toolHideMeWhenScreenshot.Text = "Hide me when screenshot"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(194, 6)
        '
        'toolFreeScreenCapture
        '
        Me.toolFreeScreenCapture.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolFreeScreenCapture.Image = Global.FreeScreenRecorder.My.Resources.Resources.screencapture
        Me.toolFreeScreenCapture.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolFreeScreenCapture.Name = "toolFreeScreenCapture"
        Me.toolFreeScreenCapture.Size = New System.Drawing.Size(197, 22)
        Me.toolFreeScreenCapture.Text = "Free Screen Capture"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'toolAudio
        '
        Me.toolAudio.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolNoneAudio, Me.toolstripLine2, Me.toolSystemSound, Me.toolDeviceSound, Me.toolBothSystemSoundAndDeviceSound, Me.ToolStripMenuItem6, Me.toolAudioRecorderPro})
        Me.toolAudio.Image = Global.FreeScreenRecorder.My.Resources.Resources.microphone
        Me.toolAudio.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolAudio.Name = "toolAudio"
        Me.toolAudio.Size = New System.Drawing.Size(71, 28)
        Me.toolAudio.Text = "Audio"
        '
        'toolNoneAudio
        '
        Me.toolNoneAudio.Name = "toolNoneAudio"
        Me.toolNoneAudio.Size = New System.Drawing.Size(256, 22)
        Me.toolNoneAudio.Text = "None"
        '
        'toolstripLine2
        '
        Me.toolstripLine2.Name = "toolstripLine2"
        Me.toolstripLine2.Size = New System.Drawing.Size(253, 6)
        '
        'toolSystemSound
        '
        Me.toolSystemSound.Checked = True
        Me.toolSystemSound.CheckState = System.Windows.Forms.CheckState.Checked
        Me.toolSystemSound.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolSystemSound.Name = "toolSystemSound"
        Me.toolSystemSound.Size = New System.Drawing.Size(256, 22)
        Me.toolSystemSound.Text = "System Sound"
        '
        'toolDeviceSound
        '
        Me.toolDeviceSound.Name = "toolDeviceSound"
        Me.toolDeviceSound.Size = New System.Drawing.Size(256, 22)
        Me.toolDeviceSound.Text = "Device Sound"
        '
        'toolBothSystemSoundAndDeviceSound
        '
        Me.toolBothSystemSoundAndDeviceSound.Name = "toolBothSystemSoundAndDeviceSound"
        Me.toolBothSystemSoundAndDeviceSound.Size = New System.Drawing.Size(256, 22)
        Me.toolBothSystemSoundAndDeviceSound.Text = "Both System Sound and Device Sound"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(253, 6)
        '
        'toolAudioRecorderPro
        '
        Me.toolAudioRecorderPro.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolAudioRecorderPro.Image = Global.FreeScreenRecorder.My.Resources.Resources.audiorecorder
        Me.toolAudioRecorderPro.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolAudioRecorderPro.Name = "toolAudioRecorderPro"
        Me.toolAudioRecorderPro.Size = New System.Drawing.Size(256, 22)
        Me.toolAudioRecorderPro.Text = "Audio Recorder Pro"
        '
        'toolTools
        '
        Me.toolTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolOptions, Me.toolCreateScheduleRecordTask, Me.toolLanguage, Me.ToolStripMenuItem7, Me.toolVideoDownloader, Me.toolVideoConverter, Me.toolDVDCreater, Me.toolScreenCapture})
        Me.toolTools.Image = Global.FreeScreenRecorder.My.Resources.Resources.settings
        Me.toolTools.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolTools.Name = "toolTools"
        Me.toolTools.Size = New System.Drawing.Size(69, 28)
        Me.toolTools.Text = "Tools"
        '
        'toolOptions
        '
        Me.toolOptions.Image = Global.FreeScreenRecorder.My.Resources.Resources.options
        Me.toolOptions.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolOptions.Name = "toolOptions"
        Me.toolOptions.Size = New System.Drawing.Size(221, 22)
        Me.toolOptions.Text = "Options..."
        '
        'toolCreateScheduleRecordTask
        '
        Me.toolCreateScheduleRecordTask.Image = Global.FreeScreenRecorder.My.Resources.Resources.calendar1
        Me.toolCreateScheduleRecordTask.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolCreateScheduleRecordTask.Name = "toolCreateScheduleRecordTask"
        Me.toolCreateScheduleRecordTask.Size = New System.Drawing.Size(221, 22)
        Me.toolCreateScheduleRecordTask.Text = "Create schedule record task..."
        '
        'toolLanguage
        '
        Me.toolLanguage.Name = "toolLanguage"
        Me.toolLanguage.Size = New System.Drawing.Size(221, 22)
        Me.toolLanguage.Text = "Language"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(218, 6)
        '
        'toolVideoDownloader
        '
        Me.toolVideoDownloader.Image = Global.FreeScreenRecorder.My.Resources.Resources.downloader
        Me.toolVideoDownloader.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolVideoDownloader.Name = "toolVideoDownloader"
        Me.toolVideoDownloader.Size = New System.Drawing.Size(221, 22)
        Me.toolVideoDownloader.Text = "Video Downloader"
        '
        'toolVideoConverter
        '
        Me.toolVideoConverter.Image = Global.FreeScreenRecorder.My.Resources.Resources.convert
        Me.toolVideoConverter.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolVideoConverter.Name = "toolVideoConverter"
        Me.toolVideoConverter.Size = New System.Drawing.Size(221, 22)
        Me.toolVideoConverter.Text = "Video Converter"
        '
        'toolDVDCreater
        '
        Me.toolDVDCreater.Image = Global.FreeScreenRecorder.My.Resources.Resources.dvd_burner
        Me.toolDVDCreater.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolDVDCreater.Name = "toolDVDCreater"
        Me.toolDVDCreater.Size = New System.Drawing.Size(221, 22)
        Me.toolDVDCreater.Text = "DVD Creater"
        '
        'toolScreenCapture
        '
        Me.toolScreenCapture.Image = Global.FreeScreenRecorder.My.Resources.Resources.screencapture
        Me.toolScreenCapture.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolScreenCapture.Name = "toolScreenCapture"
        Me.toolScreenCapture.Size = New System.Drawing.Size(221, 22)
        Me.toolScreenCapture.Text = "Free Screen Capture"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'toolUpload
        '
        Me.toolUpload.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolUploadToYouTube, Me.toolUploadToServer, Me.ToolStripMenuItem9, Me.toolUploadSettings})
        Me.toolUpload.Image = Global.FreeScreenRecorder.My.Resources.Resources.toolbarUpload
        Me.toolUpload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolUpload.Name = "toolUpload"
        Me.toolUpload.Size = New System.Drawing.Size(77, 28)
        Me.toolUpload.Text = "Upload"
        '
        'toolUploadToYouTube
        '
        Me.toolUploadToYouTube.Enabled = False
        Me.toolUploadToYouTube.Image = Global.FreeScreenRecorder.My.Resources.Resources.uploadToYouTube
        Me.toolUploadToYouTube.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolUploadToYouTube.Name = "toolUploadToYouTube"
        Me.toolUploadToYouTube.Size = New System.Drawing.Size(152, 22)
        Me.toolUploadToYouTube.Text = "to YouTube"
        '
        'toolUploadToServer
        '
        Me.toolUploadToServer.Enabled = False
        Me.toolUploadToServer.Image = Global.FreeScreenRecorder.My.Resources.Resources.uploadToServer
        Me.toolUploadToServer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolUploadToServer.Name = "toolUploadToServer"
        Me.toolUploadToServer.Size = New System.Drawing.Size(152, 22)
        Me.toolUploadToServer.Text = "to FTP"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(149, 6)
        '
        'toolUploadSettings
        '
        Me.toolUploadSettings.Image = Global.FreeScreenRecorder.My.Resources.Resources.options
        Me.toolUploadSettings.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolUploadSettings.Name = "toolUploadSettings"
        Me.toolUploadSettings.Size = New System.Drawing.Size(152, 22)
        Me.toolUploadSettings.Text = "Settings..."
        '
        'toolShareTo
        '
        Me.toolShareTo.Image = Global.FreeScreenRecorder.My.Resources.Resources.shareTo
        Me.toolShareTo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolShareTo.Name = "toolShareTo"
        Me.toolShareTo.Size = New System.Drawing.Size(85, 28)
        Me.toolShareTo.Text = "Share to"
        '
        'toolHelp
        '
        Me.toolHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolOnlineHelp, Me.ToolStripMenuItem4, Me.toolUpdates, Me.toolRegister, Me.toolViewLogs, Me.toolOpenForum, Me.toolProVersion, Me.ToolStripMenuItem8, Me.toolAbout})
        Me.toolHelp.Image = Global.FreeScreenRecorder.My.Resources.Resources.help
        Me.toolHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolHelp.Name = "toolHelp"
        Me.toolHelp.Size = New System.Drawing.Size(65, 28)
        Me.toolHelp.Text = "Help"
        '
        'toolOnlineHelp
        '
        Me.toolOnlineHelp.Image = Global.FreeScreenRecorder.My.Resources.Resources.menuHelp
        Me.toolOnlineHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolOnlineHelp.Name = "toolOnlineHelp"
        Me.toolOnlineHelp.Size = New System.Drawing.Size(174, 22)
        Me.toolOnlineHelp.Text = "Online help"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(171, 6)
        '
        'toolUpdates
        '
        Me.toolUpdates.Image = Global.FreeScreenRecorder.My.Resources.Resources.check_for_updates
        Me.toolUpdates.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolUpdates.Name = "toolUpdates"
        Me.toolUpdates.Size = New System.Drawing.Size(174, 22)
        Me.toolUpdates.Text = "Check for updates..."
        '
        'toolRegister
        '
        Me.toolRegister.Image = Global.FreeScreenRecorder.My.Resources.Resources.register161
        Me.toolRegister.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolRegister.Name = "toolRegister"
        Me.toolRegister.Size = New System.Drawing.Size(174, 22)
        Me.toolRegister.Text = "Register..."
        '
        'toolViewLogs
        '
        Me.toolViewLogs.Image = Global.FreeScreenRecorder.My.Resources.Resources.latestNew1
        Me.toolViewLogs.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolViewLogs.Name = "toolViewLogs"
        Me.toolViewLogs.Size = New System.Drawing.Size(174, 22)
        Me.toolViewLogs.Text = "View logs"
        '
        'toolOpenForum
        '
        Me.toolOpenForum.Image = Global.FreeScreenRecorder.My.Resources.Resources.forum
        Me.toolOpenForum.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolOpenForum.Name = "toolOpenForum"
        Me.toolOpenForum.Size = New System.Drawing.Size(174, 22)
        Me.toolOpenForum.Text = "Forum"
        '
        'toolProVersion
        '
        Me.toolProVersion.Image = Global.FreeScreenRecorder.My.Resources.Resources.proVersion
        Me.toolProVersion.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolProVersion.Name = "toolProVersion"
        Me.toolProVersion.Size = New System.Drawing.Size(174, 22)
        Me.toolProVersion.Text = "Pro version"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(171, 6)
        '
        'toolAbout
        '
        Me.toolAbout.Image = Global.FreeScreenRecorder.My.Resources.Resources.menuAbout
        Me.toolAbout.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolAbout.Name = "toolAbout"
        Me.toolAbout.Size = New System.Drawing.Size(174, 22)
        Me.toolAbout.Text = "About..."
        '
        'toolFreeAudioRecorder
        '
        Me.toolFreeAudioRecorder.Image = Global.FreeScreenRecorder.My.Resources.Resources.freeAudioRecorder
        Me.toolFreeAudioRecorder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolFreeAudioRecorder.Name = "toolFreeAudioRecorder"
        Me.toolFreeAudioRecorder.Size = New System.Drawing.Size(134, 28)
        Me.toolFreeAudioRecorder.Text = "Free Audio Recorder"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(760, 410)
        Me.Controls.Add(Me.p)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(760, 400)
        Me.Name = "frmMain"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Zenvitor Free Screen Recorder"
        Me.cmsTray.ResumeLayout(False)
        Me.cmsListview.ResumeLayout(False)
        Me.p.ContainerPanel.ResumeLayout(False)
        Me.pBackground.ResumeLayout(False)
        Me.pContent.ResumeLayout(False)
        Me.pContent.PerformLayout()
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel1.PerformLayout()
        Me.pControl.ResumeLayout(False)
        Me.pControl.PerformLayout()
        CType(Me.btnResize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.statusStrip.ResumeLayout(False)
        Me.statusStrip.PerformLayout()
        Me.pToolbar.ResumeLayout(False)
        Me.pToolbar.PerformLayout()
        Me.toolStrip.ResumeLayout(False)
        Me.toolStrip.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
