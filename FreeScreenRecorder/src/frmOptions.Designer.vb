<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.imaglistTestButton = New System.Windows.Forms.ImageList(Me.components)
        Me.p = New FreeScreenRecorder.WindowFrame()
        Me.pBackground = New System.Windows.Forms.Panel()
        Me.btnResetDialogWarnings = New System.Windows.Forms.Button()
        Me.pContent = New FreeScreenRecorder.myPanel()
        Me.tabControl = New System.Windows.Forms.TabControl()
        Me.tabGeneral = New System.Windows.Forms.TabPage()
        Me.cbEnableHotKey = New System.Windows.Forms.CheckBox()
        Me.gSyncSound = New System.Windows.Forms.GroupBox()
        Me.nudSyncTotalBuffer = New System.Windows.Forms.NumericUpDown()
        Me.llHelpAudioRepeater = New System.Windows.Forms.LinkLabel()
        Me.cmbSyncPriority = New System.Windows.Forms.ComboBox()
        Me.nudSyncBuffers = New System.Windows.Forms.NumericUpDown()
        Me.lblPriority = New System.Windows.Forms.Label()
        Me.lblBuffers = New System.Windows.Forms.Label()
        Me.lblTotalBuffer = New System.Windows.Forms.Label()
        Me.gTidyUpVideo = New System.Windows.Forms.GroupBox()
        Me.asr = New AudioSoundRecorder.AudioSoundRecorder()
        Me.cbHideTaskbar = New System.Windows.Forms.CheckBox()
        Me.cbHideDesktopIcons = New System.Windows.Forms.CheckBox()
        Me.cbDisableScreenSaver = New System.Windows.Forms.CheckBox()
        Me.cbMinimizeWhenRecording = New System.Windows.Forms.CheckBox()
        Me.gHotkey = New System.Windows.Forms.GroupBox()
        Me.listboxHotkeyLists = New FreeScreenRecorder.RefreshingListBox()
        Me.AltCheckBox = New System.Windows.Forms.CheckBox()
        Me.KeyComboBox = New System.Windows.Forms.ComboBox()
        Me.ShiftCheckBox = New System.Windows.Forms.CheckBox()
        Me.CtrlCheckBox = New System.Windows.Forms.CheckBox()
        Me.tabRecording = New System.Windows.Forms.TabPage()
        Me.cbShowRecordingToolbar = New System.Windows.Forms.CheckBox()
        Me.cbShowRecordingBoundary = New System.Windows.Forms.CheckBox()
        Me.cbBeepOnStartStopRecording = New System.Windows.Forms.CheckBox()
        Me.gOutputVideoFormat = New System.Windows.Forms.GroupBox()
        Me.lblKbps = New System.Windows.Forms.Label()
        Me.lblVideoCodec = New System.Windows.Forms.Label()
        Me.cmbVideoCodecs = New System.Windows.Forms.ComboBox()
        Me.cbVideoBitrate = New System.Windows.Forms.ComboBox()
        Me.lblVideoBitrate = New System.Windows.Forms.Label()
        Me.cbVideoFPS = New System.Windows.Forms.ComboBox()
        Me.lblVideoFPS = New System.Windows.Forms.Label()
        Me.gOutputAudioFormat = New System.Windows.Forms.GroupBox()
        Me.lblAudioCodec = New System.Windows.Forms.Label()
        Me.cmbAudioCodecs = New System.Windows.Forms.ComboBox()
        Me.cmbAudioFormat = New System.Windows.Forms.ComboBox()
        Me.lblAudioFormat = New System.Windows.Forms.Label()
        Me.gRecordingAudioSource = New System.Windows.Forms.GroupBox()
        Me.btnTestDeviceSound = New System.Windows.Forms.Button()
        Me.btnTestSystemSound = New System.Windows.Forms.Button()
        Me.lblMicrophone = New System.Windows.Forms.Label()
        Me.lblSystemSound = New System.Windows.Forms.Label()
        Me.cmbRecordingDevice = New System.Windows.Forms.ComboBox()
        Me.cmbPlaybackDevice = New System.Windows.Forms.ComboBox()
        Me.labelVuMeterLeft = New System.Windows.Forms.Label()
        Me.llOpenSoundDialog = New System.Windows.Forms.LinkLabel()
        Me.labelVuMeterRight = New System.Windows.Forms.Label()
        Me.cbCountdownBeforeRecording = New System.Windows.Forms.CheckBox()
        Me.cbAutoGenerateOutputFilename = New System.Windows.Forms.CheckBox()
        Me.llMoreCursorSettings = New System.Windows.Forms.LinkLabel()
        Me.cbRecordMouseCursor = New System.Windows.Forms.CheckBox()
        Me.tabConvert = New System.Windows.Forms.TabPage()
        Me.cb_ConvertOpenFolder = New System.Windows.Forms.CheckBox()
        Me.cmbCpuCoreNumber = New System.Windows.Forms.ComboBox()
        Me.lblCpuCoreNumber = New System.Windows.Forms.Label()
        Me.cb_ConvertFinishedPrompt = New System.Windows.Forms.CheckBox()
        Me.cb_ConvertDeleteConfirm = New System.Windows.Forms.CheckBox()
        Me.cb_ConvertStopConfirm = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.p.ContainerPanel.SuspendLayout()
        Me.pBackground.SuspendLayout()
        Me.pContent.SuspendLayout()
        Me.tabControl.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.gSyncSound.SuspendLayout()
        CType(Me.nudSyncTotalBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSyncBuffers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gTidyUpVideo.SuspendLayout()
        Me.gHotkey.SuspendLayout()
        Me.tabRecording.SuspendLayout()
        Me.gOutputVideoFormat.SuspendLayout()
        Me.gOutputAudioFormat.SuspendLayout()
        Me.gRecordingAudioSource.SuspendLayout()
        Me.tabConvert.SuspendLayout()
        Me.SuspendLayout()
        '
        'imaglistTestButton
        '
        Me.imaglistTestButton.ImageStream = CType(resources.GetObject("imaglistTestButton.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imaglistTestButton.TransparentColor = System.Drawing.Color.Transparent
        Me.imaglistTestButton.Images.SetKeyName(0, "recording_play.png")
        Me.imaglistTestButton.Images.SetKeyName(1, "recording_stop.png")
        '
        'p
        '
        Me.p.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.p.ContainerPanel.BackColor = System.Drawing.Color.White
        Me.p.ContainerPanel.Controls.Add(Me.pBackground)
        Me.p.ContainerPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.p.ContainerPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.p.ContainerPanel.Location = New System.Drawing.Point(0, 24)
        Me.p.ContainerPanel.Name = "pContent"
        Me.p.ContainerPanel.Size = New System.Drawing.Size(491, 491)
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
        Me.p.Size = New System.Drawing.Size(493, 517)
        Me.p.TabIndex = 0
        Me.p.Text = "Options"
        '
        'pBackground
        '
        Me.pBackground.BackColor = System.Drawing.SystemColors.Control
        Me.pBackground.Controls.Add(Me.btnResetDialogWarnings)
        Me.pBackground.Controls.Add(Me.pContent)
        Me.pBackground.Controls.Add(Me.btnOK)
        Me.pBackground.Controls.Add(Me.btnCancel)
        Me.pBackground.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pBackground.Location = New System.Drawing.Point(0, 0)
        Me.pBackground.Name = "pBackground"
        Me.pBackground.Size = New System.Drawing.Size(491, 491)
        Me.pBackground.TabIndex = 0
        '
        'btnResetDialogWarnings
        '
        Me.btnResetDialogWarnings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnResetDialogWarnings.AutoSize = True
        Me.btnResetDialogWarnings.Location = New System.Drawing.Point(6, 464)
        Me.btnResetDialogWarnings.Name = "btnResetDialogWarnings"
        Me.btnResetDialogWarnings.Size = New System.Drawing.Size(122, 23)
        Me.btnResetDialogWarnings.TabIndex = 4
        Me.btnResetDialogWarnings.Text = "Reset dialog warnings"
        Me.btnResetDialogWarnings.UseVisualStyleBackColor = True
        '
        'pContent
        '
        Me.pContent.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pContent.BackColor = System.Drawing.Color.White
        Me.pContent.Border3DSide = System.Windows.Forms.Border3DSide.Bottom
        Me.pContent.Controls.Add(Me.tabControl)
        Me.pContent.Location = New System.Drawing.Point(0, 0)
        Me.pContent.Name = "pContent"
        Me.pContent.Size = New System.Drawing.Size(491, 460)
        Me.pContent.TabIndex = 3
        '
        'tabControl
        '
        Me.tabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabControl.Controls.Add(Me.tabGeneral)
        Me.tabControl.Controls.Add(Me.tabRecording)
        Me.tabControl.Controls.Add(Me.tabConvert)
        Me.tabControl.Location = New System.Drawing.Point(5, 10)
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SelectedIndex = 0
        Me.tabControl.Size = New System.Drawing.Size(482, 441)
        Me.tabControl.TabIndex = 0
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.cbEnableHotKey)
        Me.tabGeneral.Controls.Add(Me.gSyncSound)
        Me.tabGeneral.Controls.Add(Me.gTidyUpVideo)
        Me.tabGeneral.Controls.Add(Me.gHotkey)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneral.Size = New System.Drawing.Size(474, 415)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "General"
        Me.tabGeneral.UseVisualStyleBackColor = True
        '
        'cbEnableHotKey
        '
        Me.cbEnableHotKey.AutoSize = True
        Me.cbEnableHotKey.Checked = True
        Me.cbEnableHotKey.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbEnableHotKey.Location = New System.Drawing.Point(17, 9)
        Me.cbEnableHotKey.Name = "cbEnableHotKey"
        Me.cbEnableHotKey.Size = New System.Drawing.Size(95, 17)
        Me.cbEnableHotKey.TabIndex = 168
        Me.cbEnableHotKey.Text = "Enable Hotkey"
        Me.cbEnableHotKey.UseVisualStyleBackColor = True
        '
        'gSyncSound
        '
        Me.gSyncSound.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gSyncSound.Controls.Add(Me.nudSyncTotalBuffer)
        Me.gSyncSound.Controls.Add(Me.llHelpAudioRepeater)
        Me.gSyncSound.Controls.Add(Me.cmbSyncPriority)
        Me.gSyncSound.Controls.Add(Me.nudSyncBuffers)
        Me.gSyncSound.Controls.Add(Me.lblPriority)
        Me.gSyncSound.Controls.Add(Me.lblBuffers)
        Me.gSyncSound.Controls.Add(Me.lblTotalBuffer)
        Me.gSyncSound.Location = New System.Drawing.Point(6, 321)
        Me.gSyncSound.Name = "gSyncSound"
        Me.gSyncSound.Size = New System.Drawing.Size(462, 83)
        Me.gSyncSound.TabIndex = 138
        Me.gSyncSound.TabStop = False
        Me.gSyncSound.Text = "To sync sound"
        '
        'nudSyncTotalBuffer
        '
        Me.nudSyncTotalBuffer.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudSyncTotalBuffer.Location = New System.Drawing.Point(82, 25)
        Me.nudSyncTotalBuffer.Maximum = New Decimal(New Integer() {8000, 0, 0, 0})
        Me.nudSyncTotalBuffer.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudSyncTotalBuffer.Name = "nudSyncTotalBuffer"
        Me.nudSyncTotalBuffer.Size = New System.Drawing.Size(85, 21)
        Me.nudSyncTotalBuffer.TabIndex = 13
        Me.nudSyncTotalBuffer.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'llHelpAudioRepeater
        '
        Me.llHelpAudioRepeater.AutoSize = True
        Me.llHelpAudioRepeater.Location = New System.Drawing.Point(288, 61)
        Me.llHelpAudioRepeater.Name = "llHelpAudioRepeater"
        Me.llHelpAudioRepeater.Size = New System.Drawing.Size(28, 13)
        Me.llHelpAudioRepeater.TabIndex = 12
        Me.llHelpAudioRepeater.TabStop = True
        Me.llHelpAudioRepeater.Text = "Help"
        '
        'cmbSyncPriority
        '
        Me.cmbSyncPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSyncPriority.FormattingEnabled = True
        Me.cmbSyncPriority.Items.AddRange(New Object() {"Normal", "High", "Realtime"})
        Me.cmbSyncPriority.Location = New System.Drawing.Point(82, 53)
        Me.cmbSyncPriority.Name = "cmbSyncPriority"
        Me.cmbSyncPriority.Size = New System.Drawing.Size(85, 21)
        Me.cmbSyncPriority.TabIndex = 11
        '
        'nudSyncBuffers
        '
        Me.nudSyncBuffers.Location = New System.Drawing.Point(231, 25)
        Me.nudSyncBuffers.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSyncBuffers.Name = "nudSyncBuffers"
        Me.nudSyncBuffers.Size = New System.Drawing.Size(85, 21)
        Me.nudSyncBuffers.TabIndex = 9
        Me.nudSyncBuffers.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblPriority
        '
        Me.lblPriority.AutoSize = True
        Me.lblPriority.Location = New System.Drawing.Point(12, 56)
        Me.lblPriority.Name = "lblPriority"
        Me.lblPriority.Size = New System.Drawing.Size(45, 13)
        Me.lblPriority.TabIndex = 5
        Me.lblPriority.Text = "Priority:"
        '
        'lblBuffers
        '
        Me.lblBuffers.AutoSize = True
        Me.lblBuffers.Location = New System.Drawing.Point(179, 28)
        Me.lblBuffers.Name = "lblBuffers"
        Me.lblBuffers.Size = New System.Drawing.Size(46, 13)
        Me.lblBuffers.TabIndex = 3
        Me.lblBuffers.Text = "Buffers:"
        '
        'lblTotalBuffer
        '
        Me.lblTotalBuffer.AutoSize = True
        Me.lblTotalBuffer.Location = New System.Drawing.Point(12, 28)
        Me.lblTotalBuffer.Name = "lblTotalBuffer"
        Me.lblTotalBuffer.Size = New System.Drawing.Size(68, 13)
        Me.lblTotalBuffer.TabIndex = 1
        Me.lblTotalBuffer.Text = "Total buffer:"
        '
        'gTidyUpVideo
        '
        Me.gTidyUpVideo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gTidyUpVideo.Controls.Add(Me.asr)
        Me.gTidyUpVideo.Controls.Add(Me.cbHideTaskbar)
        Me.gTidyUpVideo.Controls.Add(Me.cbHideDesktopIcons)
        Me.gTidyUpVideo.Controls.Add(Me.cbDisableScreenSaver)
        Me.gTidyUpVideo.Controls.Add(Me.cbMinimizeWhenRecording)
        Me.gTidyUpVideo.Location = New System.Drawing.Point(6, 195)
        Me.gTidyUpVideo.Name = "gTidyUpVideo"
        Me.gTidyUpVideo.Size = New System.Drawing.Size(462, 120)
        Me.gTidyUpVideo.TabIndex = 137
        Me.gTidyUpVideo.TabStop = False
        Me.gTidyUpVideo.Text = "To tidy up the video"
        '
        'asr
        '
        Me.asr.EncodeAacCustomString = Nothing
        Me.asr.EncodeAacMode = AudioSoundRecorder.enumAacEncodeModes.AAC_NONE
        Me.asr.EncodeAacQuality = 0.0!
        Me.asr.EncodeAacWrapInMP4 = False
        Me.asr.EncodeFormatForCdRipping = AudioSoundRecorder.enumEncodingFormats.enumFormatMP3
        Me.asr.EncodeFormatForExporting = AudioSoundRecorder.enumEncodingFormats.enumFormatMP3
        Me.asr.EncodeFormatForRecording = AudioSoundRecorder.enumEncodingFormats.enumFormatMP3
        Me.asr.EncodeMp3ABR = 0
        Me.asr.EncodeMp3CBR = 0
        Me.asr.EncodeMp3CustomString = Nothing
        Me.asr.EncodeMp3Downmix = False
        Me.asr.EncodeMp3Mode = AudioSoundRecorder.enumMp3EncodeModes.MP3_VARIABLE_BITRATE
        Me.asr.EncodeMp3Presets = AudioSoundRecorder.enumMp3EncodePresets.MP3_PRESET_MEDIUM
        Me.asr.EncodeOggBitrate = -1
        Me.asr.EncodeOggCustomString = ""
        Me.asr.EncodeOggDownmix = False
        Me.asr.EncodeOggMode = AudioSoundRecorder.enumOggEncodeModes.OGG_QUALITY_BASED
        Me.asr.EncodeOggQuality = 3.0!
        Me.asr.EncodeOggResampleFreq = -1
        Me.asr.EncodeWmaCBR = -1
        Me.asr.EncodeWmaMode = AudioSoundRecorder.enumWmaEncodeModes.CBR_WMA_ENCODING
        Me.asr.EncodeWmaVBRQuality = 100
        Me.asr.Location = New System.Drawing.Point(363, 38)
        Me.asr.Name = "asr"
        Me.asr.SilenceThreshold = CType(0, Short)
        Me.asr.Size = New System.Drawing.Size(48, 48)
        Me.asr.TabIndex = 126
        '
        'cbHideTaskbar
        '
        Me.cbHideTaskbar.AutoSize = True
        Me.cbHideTaskbar.Location = New System.Drawing.Point(14, 92)
        Me.cbHideTaskbar.Name = "cbHideTaskbar"
        Me.cbHideTaskbar.Size = New System.Drawing.Size(131, 17)
        Me.cbHideTaskbar.TabIndex = 2
        Me.cbHideTaskbar.Text = "Auto-hide the taskbar"
        Me.cbHideTaskbar.UseVisualStyleBackColor = True
        '
        'cbHideDesktopIcons
        '
        Me.cbHideDesktopIcons.AutoSize = True
        Me.cbHideDesktopIcons.Location = New System.Drawing.Point(14, 69)
        Me.cbHideDesktopIcons.Name = "cbHideDesktopIcons"
        Me.cbHideDesktopIcons.Size = New System.Drawing.Size(115, 17)
        Me.cbHideDesktopIcons.TabIndex = 1
        Me.cbHideDesktopIcons.Text = "Hide desktop icons"
        Me.cbHideDesktopIcons.UseVisualStyleBackColor = True
        '
        'cbDisableScreenSaver
        '
        Me.cbDisableScreenSaver.AutoSize = True
        Me.cbDisableScreenSaver.Location = New System.Drawing.Point(14, 46)
        Me.cbDisableScreenSaver.Name = "cbDisableScreenSaver"
        Me.cbDisableScreenSaver.Size = New System.Drawing.Size(125, 17)
        Me.cbDisableScreenSaver.TabIndex = 0
        Me.cbDisableScreenSaver.Text = "Disable screen saver"
        Me.cbDisableScreenSaver.UseVisualStyleBackColor = True
        '
        'cbMinimizeWhenRecording
        '
        Me.cbMinimizeWhenRecording.AutoSize = True
        Me.cbMinimizeWhenRecording.Checked = True
        Me.cbMinimizeWhenRecording.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbMinimizeWhenRecording.Location = New System.Drawing.Point(15, 23)
        Me.cbMinimizeWhenRecording.Name = "cbMinimizeWhenRecording"
        Me.cbMinimizeWhenRecording.Size = New System.Drawing.Size(185, 17)
        Me.cbMinimizeWhenRecording.TabIndex = 0
        Me.cbMinimizeWhenRecording.Text = "Minimize to tray during recording "
        Me.cbMinimizeWhenRecording.UseVisualStyleBackColor = True
        '
        'gHotkey
        '
        Me.gHotkey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gHotkey.Controls.Add(Me.listboxHotkeyLists)
        Me.gHotkey.Controls.Add(Me.AltCheckBox)
        Me.gHotkey.Controls.Add(Me.KeyComboBox)
        Me.gHotkey.Controls.Add(Me.ShiftCheckBox)
        Me.gHotkey.Controls.Add(Me.CtrlCheckBox)
        Me.gHotkey.Location = New System.Drawing.Point(6, 9)
        Me.gHotkey.Name = "gHotkey"
        Me.gHotkey.Size = New System.Drawing.Size(462, 180)
        Me.gHotkey.TabIndex = 136
        Me.gHotkey.TabStop = False
        '
        'listboxHotkeyLists
        '
        Me.listboxHotkeyLists.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.listboxHotkeyLists.FormattingEnabled = True
        Me.listboxHotkeyLists.Location = New System.Drawing.Point(11, 26)
        Me.listboxHotkeyLists.Name = "listboxHotkeyLists"
        Me.listboxHotkeyLists.Size = New System.Drawing.Size(284, 145)
        Me.listboxHotkeyLists.TabIndex = 27
        '
        'AltCheckBox
        '
        Me.AltCheckBox.AutoSize = True
        Me.AltCheckBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AltCheckBox.Location = New System.Drawing.Point(410, 37)
        Me.AltCheckBox.Name = "AltCheckBox"
        Me.AltCheckBox.Size = New System.Drawing.Size(39, 17)
        Me.AltCheckBox.TabIndex = 24
        Me.AltCheckBox.Text = "Alt"
        Me.AltCheckBox.UseVisualStyleBackColor = True
        '
        'KeyComboBox
        '
        Me.KeyComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.KeyComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.KeyComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KeyComboBox.FormattingEnabled = True
        Me.KeyComboBox.Location = New System.Drawing.Point(301, 65)
        Me.KeyComboBox.Name = "KeyComboBox"
        Me.KeyComboBox.Size = New System.Drawing.Size(144, 21)
        Me.KeyComboBox.Sorted = True
        Me.KeyComboBox.TabIndex = 26
        '
        'ShiftCheckBox
        '
        Me.ShiftCheckBox.AutoSize = True
        Me.ShiftCheckBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ShiftCheckBox.Location = New System.Drawing.Point(356, 37)
        Me.ShiftCheckBox.Name = "ShiftCheckBox"
        Me.ShiftCheckBox.Size = New System.Drawing.Size(48, 17)
        Me.ShiftCheckBox.TabIndex = 23
        Me.ShiftCheckBox.Text = "Shift"
        Me.ShiftCheckBox.UseVisualStyleBackColor = True
        '
        'CtrlCheckBox
        '
        Me.CtrlCheckBox.AutoSize = True
        Me.CtrlCheckBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CtrlCheckBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrlCheckBox.Location = New System.Drawing.Point(307, 37)
        Me.CtrlCheckBox.Name = "CtrlCheckBox"
        Me.CtrlCheckBox.Size = New System.Drawing.Size(43, 17)
        Me.CtrlCheckBox.TabIndex = 22
        Me.CtrlCheckBox.Text = "Ctrl"
        Me.CtrlCheckBox.UseVisualStyleBackColor = True
        '
        'tabRecording
        '
        Me.tabRecording.Controls.Add(Me.cbShowRecordingToolbar)
        Me.tabRecording.Controls.Add(Me.cbShowRecordingBoundary)
        Me.tabRecording.Controls.Add(Me.cbBeepOnStartStopRecording)
        Me.tabRecording.Controls.Add(Me.gOutputVideoFormat)
        Me.tabRecording.Controls.Add(Me.gOutputAudioFormat)
        Me.tabRecording.Controls.Add(Me.gRecordingAudioSource)
        Me.tabRecording.Controls.Add(Me.cbCountdownBeforeRecording)
        Me.tabRecording.Controls.Add(Me.cbAutoGenerateOutputFilename)
        Me.tabRecording.Controls.Add(Me.llMoreCursorSettings)
        Me.tabRecording.Controls.Add(Me.cbRecordMouseCursor)
        Me.tabRecording.Location = New System.Drawing.Point(4, 22)
        Me.tabRecording.Name = "tabRecording"
        Me.tabRecording.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRecording.Size = New System.Drawing.Size(474, 415)
        Me.tabRecording.TabIndex = 1
        Me.tabRecording.Text = "Recording"
        Me.tabRecording.UseVisualStyleBackColor = True
        '
        'cbShowRecordingToolbar
        '
        Me.cbShowRecordingToolbar.AutoSize = True
        Me.cbShowRecordingToolbar.Checked = True
        Me.cbShowRecordingToolbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbShowRecordingToolbar.Location = New System.Drawing.Point(15, 120)
        Me.cbShowRecordingToolbar.Name = "cbShowRecordingToolbar"
        Me.cbShowRecordingToolbar.Size = New System.Drawing.Size(137, 17)
        Me.cbShowRecordingToolbar.TabIndex = 153
        Me.cbShowRecordingToolbar.Text = "Show recording toolbar"
        Me.cbShowRecordingToolbar.UseVisualStyleBackColor = True
        '
        'cbShowRecordingBoundary
        '
        Me.cbShowRecordingBoundary.AutoSize = True
        Me.cbShowRecordingBoundary.Checked = True
        Me.cbShowRecordingBoundary.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbShowRecordingBoundary.Location = New System.Drawing.Point(15, 99)
        Me.cbShowRecordingBoundary.Name = "cbShowRecordingBoundary"
        Me.cbShowRecordingBoundary.Size = New System.Drawing.Size(149, 17)
        Me.cbShowRecordingBoundary.TabIndex = 152
        Me.cbShowRecordingBoundary.Text = "Show recording boundary"
        Me.cbShowRecordingBoundary.UseVisualStyleBackColor = True
        '
        'cbBeepOnStartStopRecording
        '
        Me.cbBeepOnStartStopRecording.AutoSize = True
        Me.cbBeepOnStartStopRecording.Checked = True
        Me.cbBeepOnStartStopRecording.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbBeepOnStartStopRecording.Location = New System.Drawing.Point(15, 78)
        Me.cbBeepOnStartStopRecording.Name = "cbBeepOnStartStopRecording"
        Me.cbBeepOnStartStopRecording.Size = New System.Drawing.Size(166, 17)
        Me.cbBeepOnStartStopRecording.TabIndex = 151
        Me.cbBeepOnStartStopRecording.Text = "Beep on Start/Stop recording"
        Me.cbBeepOnStartStopRecording.UseVisualStyleBackColor = True
        '
        'gOutputVideoFormat
        '
        Me.gOutputVideoFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gOutputVideoFormat.Controls.Add(Me.lblKbps)
        Me.gOutputVideoFormat.Controls.Add(Me.lblVideoCodec)
        Me.gOutputVideoFormat.Controls.Add(Me.cmbVideoCodecs)
        Me.gOutputVideoFormat.Controls.Add(Me.cbVideoBitrate)
        Me.gOutputVideoFormat.Controls.Add(Me.lblVideoBitrate)
        Me.gOutputVideoFormat.Controls.Add(Me.cbVideoFPS)
        Me.gOutputVideoFormat.Controls.Add(Me.lblVideoFPS)
        Me.gOutputVideoFormat.Location = New System.Drawing.Point(14, 255)
        Me.gOutputVideoFormat.Name = "gOutputVideoFormat"
        Me.gOutputVideoFormat.Size = New System.Drawing.Size(448, 74)
        Me.gOutputVideoFormat.TabIndex = 41
        Me.gOutputVideoFormat.TabStop = False
        Me.gOutputVideoFormat.Text = "Output Video Format"
        '
        'lblKbps
        '
        Me.lblKbps.AutoSize = True
        Me.lblKbps.Location = New System.Drawing.Point(153, 49)
        Me.lblKbps.Name = "lblKbps"
        Me.lblKbps.Size = New System.Drawing.Size(30, 13)
        Me.lblKbps.TabIndex = 20
        Me.lblKbps.Text = "Kbps"
        '
        'lblVideoCodec
        '
        Me.lblVideoCodec.AutoSize = True
        Me.lblVideoCodec.Location = New System.Drawing.Point(11, 23)
        Me.lblVideoCodec.Name = "lblVideoCodec"
        Me.lblVideoCodec.Size = New System.Drawing.Size(41, 13)
        Me.lblVideoCodec.TabIndex = 19
        Me.lblVideoCodec.Text = "Codec:"
        '
        'cmbVideoCodecs
        '
        Me.cmbVideoCodecs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbVideoCodecs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVideoCodecs.FormattingEnabled = True
        Me.cmbVideoCodecs.Location = New System.Drawing.Point(63, 20)
        Me.cmbVideoCodecs.Name = "cmbVideoCodecs"
        Me.cmbVideoCodecs.Size = New System.Drawing.Size(368, 21)
        Me.cmbVideoCodecs.TabIndex = 2
        '
        'cbVideoBitrate
        '
        Me.cbVideoBitrate.FormattingEnabled = True
        Me.cbVideoBitrate.Items.AddRange(New Object() {"23.97"})
        Me.cbVideoBitrate.Location = New System.Drawing.Point(63, 45)
        Me.cbVideoBitrate.Name = "cbVideoBitrate"
        Me.cbVideoBitrate.Size = New System.Drawing.Size(88, 21)
        Me.cbVideoBitrate.TabIndex = 17
        Me.cbVideoBitrate.Text = "15000"
        '
        'lblVideoBitrate
        '
        Me.lblVideoBitrate.AutoSize = True
        Me.lblVideoBitrate.Location = New System.Drawing.Point(11, 48)
        Me.lblVideoBitrate.Name = "lblVideoBitrate"
        Me.lblVideoBitrate.Size = New System.Drawing.Size(43, 13)
        Me.lblVideoBitrate.TabIndex = 16
        Me.lblVideoBitrate.Text = "Bitrate:"
        '
        'cbVideoFPS
        '
        Me.cbVideoFPS.FormattingEnabled = True
        Me.cbVideoFPS.Items.AddRange(New Object() {"23.97"})
        Me.cbVideoFPS.Location = New System.Drawing.Point(244, 45)
        Me.cbVideoFPS.Name = "cbVideoFPS"
        Me.cbVideoFPS.Size = New System.Drawing.Size(77, 21)
        Me.cbVideoFPS.TabIndex = 9
        '
        'lblVideoFPS
        '
        Me.lblVideoFPS.AutoSize = True
        Me.lblVideoFPS.Location = New System.Drawing.Point(207, 48)
        Me.lblVideoFPS.Name = "lblVideoFPS"
        Me.lblVideoFPS.Size = New System.Drawing.Size(29, 13)
        Me.lblVideoFPS.TabIndex = 8
        Me.lblVideoFPS.Text = "FPS:"
        '
        'gOutputAudioFormat
        '
        Me.gOutputAudioFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gOutputAudioFormat.Controls.Add(Me.lblAudioCodec)
        Me.gOutputAudioFormat.Controls.Add(Me.cmbAudioCodecs)
        Me.gOutputAudioFormat.Controls.Add(Me.cmbAudioFormat)
        Me.gOutputAudioFormat.Controls.Add(Me.lblAudioFormat)
        Me.gOutputAudioFormat.Location = New System.Drawing.Point(14, 333)
        Me.gOutputAudioFormat.Name = "gOutputAudioFormat"
        Me.gOutputAudioFormat.Size = New System.Drawing.Size(447, 73)
        Me.gOutputAudioFormat.TabIndex = 129
        Me.gOutputAudioFormat.TabStop = False
        Me.gOutputAudioFormat.Text = "Output Audio Format"
        '
        'lblAudioCodec
        '
        Me.lblAudioCodec.AutoSize = True
        Me.lblAudioCodec.Location = New System.Drawing.Point(10, 22)
        Me.lblAudioCodec.Name = "lblAudioCodec"
        Me.lblAudioCodec.Size = New System.Drawing.Size(41, 13)
        Me.lblAudioCodec.TabIndex = 20
        Me.lblAudioCodec.Text = "Codec:"
        '
        'cmbAudioCodecs
        '
        Me.cmbAudioCodecs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAudioCodecs.FormattingEnabled = True
        Me.cmbAudioCodecs.Location = New System.Drawing.Point(63, 19)
        Me.cmbAudioCodecs.Name = "cmbAudioCodecs"
        Me.cmbAudioCodecs.Size = New System.Drawing.Size(367, 21)
        Me.cmbAudioCodecs.TabIndex = 12
        '
        'cmbAudioFormat
        '
        Me.cmbAudioFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAudioFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAudioFormat.FormattingEnabled = True
        Me.cmbAudioFormat.Location = New System.Drawing.Point(63, 43)
        Me.cmbAudioFormat.Name = "cmbAudioFormat"
        Me.cmbAudioFormat.Size = New System.Drawing.Size(367, 21)
        Me.cmbAudioFormat.TabIndex = 0
        '
        'lblAudioFormat
        '
        Me.lblAudioFormat.AutoSize = True
        Me.lblAudioFormat.Location = New System.Drawing.Point(10, 46)
        Me.lblAudioFormat.Name = "lblAudioFormat"
        Me.lblAudioFormat.Size = New System.Drawing.Size(45, 13)
        Me.lblAudioFormat.TabIndex = 11
        Me.lblAudioFormat.Text = "Format:"
        '
        'gRecordingAudioSource
        '
        Me.gRecordingAudioSource.Controls.Add(Me.btnTestDeviceSound)
        Me.gRecordingAudioSource.Controls.Add(Me.btnTestSystemSound)
        Me.gRecordingAudioSource.Controls.Add(Me.lblMicrophone)
        Me.gRecordingAudioSource.Controls.Add(Me.lblSystemSound)
        Me.gRecordingAudioSource.Controls.Add(Me.cmbRecordingDevice)
        Me.gRecordingAudioSource.Controls.Add(Me.cmbPlaybackDevice)
        Me.gRecordingAudioSource.Controls.Add(Me.labelVuMeterLeft)
        Me.gRecordingAudioSource.Controls.Add(Me.llOpenSoundDialog)
        Me.gRecordingAudioSource.Controls.Add(Me.labelVuMeterRight)
        Me.gRecordingAudioSource.Location = New System.Drawing.Point(14, 144)
        Me.gRecordingAudioSource.Name = "gRecordingAudioSource"
        Me.gRecordingAudioSource.Size = New System.Drawing.Size(447, 105)
        Me.gRecordingAudioSource.TabIndex = 150
        Me.gRecordingAudioSource.TabStop = False
        Me.gRecordingAudioSource.Text = "Audio devices setting"
        '
        'btnTestDeviceSound
        '
        Me.btnTestDeviceSound.AutoSize = True
        Me.btnTestDeviceSound.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnTestDeviceSound.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTestDeviceSound.ImageIndex = 0
        Me.btnTestDeviceSound.ImageList = Me.imaglistTestButton
        Me.btnTestDeviceSound.Location = New System.Drawing.Point(406, 48)
        Me.btnTestDeviceSound.Name = "btnTestDeviceSound"
        Me.btnTestDeviceSound.Size = New System.Drawing.Size(22, 22)
        Me.btnTestDeviceSound.TabIndex = 130
        Me.btnTestDeviceSound.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTestDeviceSound.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTestDeviceSound.UseVisualStyleBackColor = True
        '
        'btnTestSystemSound
        '
        Me.btnTestSystemSound.AutoSize = True
        Me.btnTestSystemSound.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnTestSystemSound.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTestSystemSound.ImageIndex = 0
        Me.btnTestSystemSound.ImageList = Me.imaglistTestButton
        Me.btnTestSystemSound.Location = New System.Drawing.Point(406, 20)
        Me.btnTestSystemSound.Name = "btnTestSystemSound"
        Me.btnTestSystemSound.Size = New System.Drawing.Size(22, 22)
        Me.btnTestSystemSound.TabIndex = 129
        Me.btnTestSystemSound.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTestSystemSound.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTestSystemSound.UseVisualStyleBackColor = True
        '
        'lblMicrophone
        '
        Me.lblMicrophone.AutoSize = True
        Me.lblMicrophone.Location = New System.Drawing.Point(17, 50)
        Me.lblMicrophone.Name = "lblMicrophone"
        Me.lblMicrophone.Size = New System.Drawing.Size(66, 13)
        Me.lblMicrophone.TabIndex = 127
        Me.lblMicrophone.Text = "Microphone:"
        '
        'lblSystemSound
        '
        Me.lblSystemSound.AutoSize = True
        Me.lblSystemSound.Location = New System.Drawing.Point(17, 24)
        Me.lblSystemSound.Name = "lblSystemSound"
        Me.lblSystemSound.Size = New System.Drawing.Size(79, 13)
        Me.lblSystemSound.TabIndex = 126
        Me.lblSystemSound.Text = "System Sound:"
        '
        'cmbRecordingDevice
        '
        Me.cmbRecordingDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRecordingDevice.FormattingEnabled = True
        Me.cmbRecordingDevice.Location = New System.Drawing.Point(100, 48)
        Me.cmbRecordingDevice.Name = "cmbRecordingDevice"
        Me.cmbRecordingDevice.Size = New System.Drawing.Size(300, 21)
        Me.cmbRecordingDevice.TabIndex = 71
        '
        'cmbPlaybackDevice
        '
        Me.cmbPlaybackDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlaybackDevice.FormattingEnabled = True
        Me.cmbPlaybackDevice.Location = New System.Drawing.Point(100, 21)
        Me.cmbPlaybackDevice.Name = "cmbPlaybackDevice"
        Me.cmbPlaybackDevice.Size = New System.Drawing.Size(300, 21)
        Me.cmbPlaybackDevice.TabIndex = 70
        '
        'labelVuMeterLeft
        '
        Me.labelVuMeterLeft.BackColor = System.Drawing.Color.Black
        Me.labelVuMeterLeft.Location = New System.Drawing.Point(21, 76)
        Me.labelVuMeterLeft.Name = "labelVuMeterLeft"
        Me.labelVuMeterLeft.Size = New System.Drawing.Size(241, 10)
        Me.labelVuMeterLeft.TabIndex = 68
        Me.labelVuMeterLeft.Visible = False
        '
        'llOpenSoundDialog
        '
        Me.llOpenSoundDialog.AutoSize = True
        Me.llOpenSoundDialog.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llOpenSoundDialog.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.llOpenSoundDialog.Location = New System.Drawing.Point(314, 79)
        Me.llOpenSoundDialog.Name = "llOpenSoundDialog"
        Me.llOpenSoundDialog.Size = New System.Drawing.Size(116, 13)
        Me.llOpenSoundDialog.TabIndex = 124
        Me.llOpenSoundDialog.TabStop = True
        Me.llOpenSoundDialog.Text = "Open the Sound dialog"
        Me.llOpenSoundDialog.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labelVuMeterRight
        '
        Me.labelVuMeterRight.BackColor = System.Drawing.Color.Black
        Me.labelVuMeterRight.Location = New System.Drawing.Point(21, 86)
        Me.labelVuMeterRight.Name = "labelVuMeterRight"
        Me.labelVuMeterRight.Size = New System.Drawing.Size(241, 10)
        Me.labelVuMeterRight.TabIndex = 69
        Me.labelVuMeterRight.Visible = False
        '
        'cbCountdownBeforeRecording
        '
        Me.cbCountdownBeforeRecording.AutoSize = True
        Me.cbCountdownBeforeRecording.Checked = True
        Me.cbCountdownBeforeRecording.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCountdownBeforeRecording.Location = New System.Drawing.Point(15, 57)
        Me.cbCountdownBeforeRecording.Name = "cbCountdownBeforeRecording"
        Me.cbCountdownBeforeRecording.Size = New System.Drawing.Size(191, 17)
        Me.cbCountdownBeforeRecording.TabIndex = 148
        Me.cbCountdownBeforeRecording.Text = "Show countdown before recording"
        Me.cbCountdownBeforeRecording.UseVisualStyleBackColor = True
        '
        'cbAutoGenerateOutputFilename
        '
        Me.cbAutoGenerateOutputFilename.AutoSize = True
        Me.cbAutoGenerateOutputFilename.Checked = True
        Me.cbAutoGenerateOutputFilename.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAutoGenerateOutputFilename.Location = New System.Drawing.Point(15, 15)
        Me.cbAutoGenerateOutputFilename.Name = "cbAutoGenerateOutputFilename"
        Me.cbAutoGenerateOutputFilename.Size = New System.Drawing.Size(197, 17)
        Me.cbAutoGenerateOutputFilename.TabIndex = 142
        Me.cbAutoGenerateOutputFilename.Text = "Auto-generate the output file name"
        Me.cbAutoGenerateOutputFilename.UseVisualStyleBackColor = True
        '
        'llMoreCursorSettings
        '
        Me.llMoreCursorSettings.AutoEllipsis = True
        Me.llMoreCursorSettings.AutoSize = True
        Me.llMoreCursorSettings.Location = New System.Drawing.Point(141, 37)
        Me.llMoreCursorSettings.Name = "llMoreCursorSettings"
        Me.llMoreCursorSettings.Size = New System.Drawing.Size(117, 13)
        Me.llMoreCursorSettings.TabIndex = 141
        Me.llMoreCursorSettings.TabStop = True
        Me.llMoreCursorSettings.Text = "more cursor settings..."
        '
        'cbRecordMouseCursor
        '
        Me.cbRecordMouseCursor.AutoSize = True
        Me.cbRecordMouseCursor.Checked = True
        Me.cbRecordMouseCursor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbRecordMouseCursor.Location = New System.Drawing.Point(15, 36)
        Me.cbRecordMouseCursor.Name = "cbRecordMouseCursor"
        Me.cbRecordMouseCursor.Size = New System.Drawing.Size(127, 17)
        Me.cbRecordMouseCursor.TabIndex = 140
        Me.cbRecordMouseCursor.Text = "Record mouse cursor"
        Me.cbRecordMouseCursor.UseVisualStyleBackColor = True
        '
        'tabConvert
        '
        Me.tabConvert.Controls.Add(Me.cb_ConvertOpenFolder)
        Me.tabConvert.Controls.Add(Me.cmbCpuCoreNumber)
        Me.tabConvert.Controls.Add(Me.lblCpuCoreNumber)
        Me.tabConvert.Controls.Add(Me.cb_ConvertFinishedPrompt)
        Me.tabConvert.Controls.Add(Me.cb_ConvertDeleteConfirm)
        Me.tabConvert.Controls.Add(Me.cb_ConvertStopConfirm)
        Me.tabConvert.Location = New System.Drawing.Point(4, 22)
        Me.tabConvert.Name = "tabConvert"
        Me.tabConvert.Size = New System.Drawing.Size(474, 415)
        Me.tabConvert.TabIndex = 2
        Me.tabConvert.Text = "Convert"
        Me.tabConvert.UseVisualStyleBackColor = True
        '
        'cb_ConvertOpenFolder
        '
        Me.cb_ConvertOpenFolder.AutoSize = True
        Me.cb_ConvertOpenFolder.Checked = True
        Me.cb_ConvertOpenFolder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ConvertOpenFolder.Location = New System.Drawing.Point(14, 64)
        Me.cb_ConvertOpenFolder.Name = "cb_ConvertOpenFolder"
        Me.cb_ConvertOpenFolder.Size = New System.Drawing.Size(210, 17)
        Me.cb_ConvertOpenFolder.TabIndex = 141
        Me.cb_ConvertOpenFolder.Text = "Open folder after converting complete"
        Me.cb_ConvertOpenFolder.UseVisualStyleBackColor = True
        '
        'cmbCpuCoreNumber
        '
        Me.cmbCpuCoreNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCpuCoreNumber.FormattingEnabled = True
        Me.cmbCpuCoreNumber.Location = New System.Drawing.Point(168, 110)
        Me.cmbCpuCoreNumber.Name = "cmbCpuCoreNumber"
        Me.cmbCpuCoreNumber.Size = New System.Drawing.Size(118, 21)
        Me.cmbCpuCoreNumber.TabIndex = 140
        '
        'lblCpuCoreNumber
        '
        Me.lblCpuCoreNumber.AutoSize = True
        Me.lblCpuCoreNumber.Location = New System.Drawing.Point(14, 113)
        Me.lblCpuCoreNumber.Name = "lblCpuCoreNumber"
        Me.lblCpuCoreNumber.Size = New System.Drawing.Size(146, 13)
        Me.lblCpuCoreNumber.TabIndex = 139
        Me.lblCpuCoreNumber.Text = "Customize CPU core number:"
        '
        'cb_ConvertFinishedPrompt
        '
        Me.cb_ConvertFinishedPrompt.AutoSize = True
        Me.cb_ConvertFinishedPrompt.Checked = True
        Me.cb_ConvertFinishedPrompt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ConvertFinishedPrompt.Location = New System.Drawing.Point(14, 88)
        Me.cb_ConvertFinishedPrompt.Name = "cb_ConvertFinishedPrompt"
        Me.cb_ConvertFinishedPrompt.Size = New System.Drawing.Size(223, 17)
        Me.cb_ConvertFinishedPrompt.TabIndex = 138
        Me.cb_ConvertFinishedPrompt.Text = "Prompt  popup after converting complete"
        Me.cb_ConvertFinishedPrompt.UseVisualStyleBackColor = True
        '
        'cb_ConvertDeleteConfirm
        '
        Me.cb_ConvertDeleteConfirm.AutoSize = True
        Me.cb_ConvertDeleteConfirm.Checked = True
        Me.cb_ConvertDeleteConfirm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ConvertDeleteConfirm.Location = New System.Drawing.Point(14, 16)
        Me.cb_ConvertDeleteConfirm.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_ConvertDeleteConfirm.Name = "cb_ConvertDeleteConfirm"
        Me.cb_ConvertDeleteConfirm.Size = New System.Drawing.Size(213, 17)
        Me.cb_ConvertDeleteConfirm.TabIndex = 136
        Me.cb_ConvertDeleteConfirm.Text = "Confirm before removing convert tasks"
        Me.cb_ConvertDeleteConfirm.UseVisualStyleBackColor = False
        '
        'cb_ConvertStopConfirm
        '
        Me.cb_ConvertStopConfirm.AutoSize = True
        Me.cb_ConvertStopConfirm.Checked = True
        Me.cb_ConvertStopConfirm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ConvertStopConfirm.Location = New System.Drawing.Point(14, 40)
        Me.cb_ConvertStopConfirm.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_ConvertStopConfirm.Name = "cb_ConvertStopConfirm"
        Me.cb_ConvertStopConfirm.Size = New System.Drawing.Size(162, 17)
        Me.cb_ConvertStopConfirm.TabIndex = 137
        Me.cb_ConvertStopConfirm.Text = "Confirm before stop convert"
        Me.cb_ConvertStopConfirm.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(324, 464)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(405, 464)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(493, 517)
        Me.Controls.Add(Me.p)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmOptions"
        Me.p.ContainerPanel.ResumeLayout(False)
        Me.pBackground.ResumeLayout(False)
        Me.pBackground.PerformLayout()
        Me.pContent.ResumeLayout(False)
        Me.tabControl.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabGeneral.PerformLayout()
        Me.gSyncSound.ResumeLayout(False)
        Me.gSyncSound.PerformLayout()
        CType(Me.nudSyncTotalBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSyncBuffers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gTidyUpVideo.ResumeLayout(False)
        Me.gTidyUpVideo.PerformLayout()
        Me.gHotkey.ResumeLayout(False)
        Me.gHotkey.PerformLayout()
        Me.tabRecording.ResumeLayout(False)
        Me.tabRecording.PerformLayout()
        Me.gOutputVideoFormat.ResumeLayout(False)
        Me.gOutputVideoFormat.PerformLayout()
        Me.gOutputAudioFormat.ResumeLayout(False)
        Me.gOutputAudioFormat.PerformLayout()
        Me.gRecordingAudioSource.ResumeLayout(False)
        Me.gRecordingAudioSource.PerformLayout()
        Me.tabConvert.ResumeLayout(False)
        Me.tabConvert.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents p As WindowFrame
    Friend WithEvents pBackground As System.Windows.Forms.Panel
    Friend WithEvents tabControl As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents gHotkey As System.Windows.Forms.GroupBox
    Friend WithEvents tabRecording As System.Windows.Forms.TabPage
    Friend WithEvents gTidyUpVideo As System.Windows.Forms.GroupBox
    Friend WithEvents cbHideTaskbar As System.Windows.Forms.CheckBox
    Friend WithEvents cbHideDesktopIcons As System.Windows.Forms.CheckBox
    Friend WithEvents cbDisableScreenSaver As System.Windows.Forms.CheckBox
    Friend WithEvents cbMinimizeWhenRecording As System.Windows.Forms.CheckBox
    Friend WithEvents cbCountdownBeforeRecording As System.Windows.Forms.CheckBox
    Friend WithEvents cbAutoGenerateOutputFilename As System.Windows.Forms.CheckBox
    Friend WithEvents llMoreCursorSettings As System.Windows.Forms.LinkLabel
    Friend WithEvents cbRecordMouseCursor As System.Windows.Forms.CheckBox
    Private WithEvents asr As AudioSoundRecorder.AudioSoundRecorder
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pContent As myPanel
    Friend WithEvents gSyncSound As System.Windows.Forms.GroupBox
    Friend WithEvents nudSyncTotalBuffer As System.Windows.Forms.NumericUpDown
    Friend WithEvents llHelpAudioRepeater As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbSyncPriority As System.Windows.Forms.ComboBox
    Friend WithEvents nudSyncBuffers As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPriority As System.Windows.Forms.Label
    Friend WithEvents lblBuffers As System.Windows.Forms.Label
    Friend WithEvents lblTotalBuffer As System.Windows.Forms.Label
    Friend WithEvents cbEnableHotKey As System.Windows.Forms.CheckBox
    Friend WithEvents gRecordingAudioSource As System.Windows.Forms.GroupBox
    Friend WithEvents lblMicrophone As System.Windows.Forms.Label
    Friend WithEvents lblSystemSound As System.Windows.Forms.Label
    Friend WithEvents cmbRecordingDevice As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPlaybackDevice As System.Windows.Forms.ComboBox
    Private WithEvents labelVuMeterLeft As System.Windows.Forms.Label
    Friend WithEvents llOpenSoundDialog As System.Windows.Forms.LinkLabel
    Private WithEvents labelVuMeterRight As System.Windows.Forms.Label
    Friend WithEvents gOutputVideoFormat As System.Windows.Forms.GroupBox
    Friend WithEvents lblKbps As System.Windows.Forms.Label
    Private WithEvents lblVideoCodec As System.Windows.Forms.Label
    Private WithEvents cmbVideoCodecs As System.Windows.Forms.ComboBox
    Friend WithEvents cbVideoBitrate As System.Windows.Forms.ComboBox
    Friend WithEvents lblVideoBitrate As System.Windows.Forms.Label
    Friend WithEvents cbVideoFPS As System.Windows.Forms.ComboBox
    Friend WithEvents lblVideoFPS As System.Windows.Forms.Label
    Friend WithEvents gOutputAudioFormat As System.Windows.Forms.GroupBox
    Private WithEvents lblAudioCodec As System.Windows.Forms.Label
    Friend WithEvents cmbAudioCodecs As System.Windows.Forms.ComboBox
    Private WithEvents cmbAudioFormat As System.Windows.Forms.ComboBox
    Private WithEvents lblAudioFormat As System.Windows.Forms.Label
    Friend WithEvents imaglistTestButton As System.Windows.Forms.ImageList
    Friend WithEvents btnTestDeviceSound As System.Windows.Forms.Button
    Friend WithEvents btnTestSystemSound As System.Windows.Forms.Button
    Friend WithEvents AltCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents KeyComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ShiftCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CtrlCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents listboxHotkeyLists As RefreshingListBox
    Friend WithEvents cbBeepOnStartStopRecording As System.Windows.Forms.CheckBox
    Friend WithEvents tabConvert As System.Windows.Forms.TabPage
    Friend WithEvents cb_ConvertOpenFolder As System.Windows.Forms.CheckBox
    Friend WithEvents cmbCpuCoreNumber As System.Windows.Forms.ComboBox
    Friend WithEvents lblCpuCoreNumber As System.Windows.Forms.Label
    Friend WithEvents cb_ConvertFinishedPrompt As System.Windows.Forms.CheckBox
    Friend WithEvents cb_ConvertDeleteConfirm As System.Windows.Forms.CheckBox
    Friend WithEvents cb_ConvertStopConfirm As System.Windows.Forms.CheckBox
    Friend WithEvents cbShowRecordingBoundary As System.Windows.Forms.CheckBox
    Friend WithEvents cbShowRecordingToolbar As System.Windows.Forms.CheckBox
    Friend WithEvents btnResetDialogWarnings As System.Windows.Forms.Button
End Class
