' Runs the options dialog: Load copies values from Config into three tab pages (general and
' hotkeys, recording, conversion), the user edits them, and OK writes every page back to Config
' and calls Config.SaveConfig. The init flag stays True while the pages are filled, so change
' handlers that write to Config or rebuild lists ignore the events that loading itself raises.
' Hotkeys are edited on listboxItem objects that the list box holds, and are copied into Config
' only on save. Audio tests share the asr recorder and the CoreAudio device state, draw level bars
' in the audio-source group, and are stopped when the form closes.
Option Explicit On

Public Class frmOptions
#Region "constants "
    ''' <summary>
    ''' Win32 window-class style bit that gives the window a drop shadow; it takes effect only
    ''' through the CreateParams override below.
    ''' </summary>
    Private Const CS_DROPSHADOW As Integer = &H20000
#End Region

#Region "form properties "
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            ' CreateParams is read when the window handle is created, so OR-ing the class style
            ' here adds the shadow without clearing any style bits the base form already sets.
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or CS_DROPSHADOW
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' Set to True by SaveGeneral when the enable flag or any hotkey item has changed, so code that
    ''' shows this dialog can re-register hotkeys after it closes; it is never set back to False
    ''' inside this form.
    ''' </summary>
    Public Property needRegisterHotkeys As Boolean = False
#End Region

#Region "variable "
    ''' <summary>
    ''' Image indexes of the two test buttons: Playing (0) means no test is running and a click
    ''' starts one; Stopped (1) means a test is running and a click stops it.
    ''' </summary>
    Private Enum testImageStatus
        Playing
        Stopped
    End Enum
    ''' <summary>
    ''' True until frmOptions_Load has filled every page; the nud and audio-codec change handlers
    ''' return early while it is set, so values assigned during loading are not treated as user
    ''' edits.
    ''' </summary>
    Dim init As Boolean = True
    ''' <summary>
    ''' Cleared while the hotkey editors are being filled from the selected item, so their
    ''' CheckedChanged and SelectedIndexChanged events do not write half-updated values back into
    ''' that item.
    ''' </summary>
    Dim fireEventChangeHotkey As Boolean = True
#End Region

#Region "change language "
    ''' <summary>
    ''' Sets every caption from Lang, then lays out the controls from the new text widths, because
    ''' translated labels change size; positioning has to follow the text assignments or it would
    ''' use the old widths.
    ''' </summary>
    Private Sub ChangeLanguageText()
        Me.Text = App.Name
        Me.p.Text = Me.Text
        Me.Icon = My.Resources.logo
        Try
            Me.tabGeneral.Text = Lang.optionsGeneralTitle
            Me.cbEnableHotKey.Text = Lang.optionsGeneralHotkeyEnable
            Me.gTidyUpVideo.Text = Lang.optionsGeneralTidyUpVideo
            Me.cbMinimizeWhenRecording.Text = Lang.optionsGeneralMinimizeToTray
            Me.cbDisableScreenSaver.Text = Lang.optionsGeneralDisableScreenSaver
            Me.cbHideDesktopIcons.Text = Lang.optionsGeneralHideDesktopIcons
            Me.cbHideTaskbar.Text = Lang.optionsGeneralHideTaskbar

            Me.gSyncSound.Text = Lang.optionsGeneralSyncSound
            Me.lblTotalBuffer.Text = Lang.optionsGeneralTotalBuffer & ":"
            Me.lblBuffers.Text = Lang.optionsGeneralBuffers & ":"
            Me.lblPriority.Text = Lang.optionsGeneralPriority & ":"
            Me.llHelpAudioRepeater.Text = Lang.commHelp
            With Me.cmbSyncPriority
                ' Replaces the captions of the three priority entries by position, so the combo
                ' must already hold three items, in the order Normal, High, Realtime that
                ' InitGeneral and SaveGeneral rely on when they cast the index to the priority
                ' enum.
                .Items.Item(0) = Lang.optionsGeneralPriorityNormal
                .Items.Item(1) = Lang.optionsGeneralPriorityHigh
                .Items.Item(2) = Lang.optionsGeneralPriorityRealtime
            End With

            Me.tabRecording.Text = Lang.optionsRecordingTitle
            Me.cbAutoGenerateOutputFilename.Text = Lang.optionsRecordingAutoGenerateFileName
            Me.cbRecordMouseCursor.Text = Lang.optionsMouseEnabled
            Me.llMoreCursorSettings.Text = Lang.optionsMouseMoreSettings.ToLower
            Me.cbCountdownBeforeRecording.Text = Lang.optionsRecordingShowCountdown
            Me.cbBeepOnStartStopRecording.Text = Lang.optionsRecordingBeep
            Me.cbShowRecordingToolbar.Text = Lang.optionsRecordingShowToolbar
            Me.cbShowRecordingBoundary.Text = Lang.optionsRecordingShowBoundary
            Me.gOutputVideoFormat.Text = Lang.optionsRecordingVideoFormat
            Me.gOutputAudioFormat.Text = Lang.optionsRecordingAudioFormat
            Me.lblVideoCodec.Text = Lang.commCodec & ":"
            Me.lblVideoFPS.Text = Lang.commFrameRate & ":"
            Me.lblVideoBitrate.Text = Lang.commBitrate & ":"
            Lang.Layout.AlignInRow(Me.cbRecordMouseCursor, Me.llMoreCursorSettings, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Me.gRecordingAudioSource.Text = Lang.optionsRecordingAudioInput
            Me.lblSystemSound.Text = Lang.optionsRecordingSystemSound & ":"
            Me.lblMicrophone.Text = Lang.optionsRecordingMicrophone & ":"
            Me.llOpenSoundDialog.Text = Lang.optionsRecordingOpenSoundDialog
            Me.lblAudioCodec.Text = Lang.commCodec & ":"
            Me.lblAudioFormat.Text = Lang.commFormat & ":"

            Me.tabConvert.Text = Lang.btnConvert
            Me.cb_ConvertDeleteConfirm.Text = Lang.optionsConvertConfirmRemove
            Me.cb_ConvertStopConfirm.Text = Lang.optionsConvertConfirmStop
            Me.cb_ConvertOpenFolder.Text = Lang.optionsConvertOpenfolder
            Me.cb_ConvertFinishedPrompt.Text = Lang.optionsConvertPopupPrompt
            Me.lblCpuCoreNumber.Text = Lang.optionsConvertCPUCoreNumber & ":"
            Lang.Layout.AlignInRow(Me.lblCpuCoreNumber, Me.cmbCpuCoreNumber, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            Me.btnOK.Text = Lang.btnOK
            Me.btnCancel.Text = Lang.btnCancel
            Lang.Layout.AlignInRow(Me.lblTotalBuffer, Me.nudSyncTotalBuffer, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' The second label is placed 10 pixels right of the total-buffer spinner only after
            ' that spinner has been aligned, so the two label/spinner pairs sit in one row without
            ' overlapping.
            Me.lblBuffers.Left = Me.nudSyncTotalBuffer.Right + 10
            Lang.Layout.AlignInRow(Me.lblBuffers, Me.nudSyncBuffers, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Lang.Layout.AlignInRow(Me.lblPriority, Me.cmbSyncPriority, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' Right-aligns the help link with the right edge of the buffers spinner, so it has to
            ' run after that spinner has been positioned.
            Me.llHelpAudioRepeater.Left = Me.nudSyncBuffers.Right - Me.llHelpAudioRepeater.Width

            Lang.Layout.Align2Right(Me.btnTestSystemSound, Me.llOpenSoundDialog, Nothing, Nothing, Nothing, Nothing)
            ' Stretches the left VU label to end 10 pixels before the sound-dialog link; the right
            ' label copies this width. CreateVuMeter later uses these labels' bounds for the bars.
            Me.labelVuMeterLeft.Width = Me.llOpenSoundDialog.Left - Me.labelVuMeterLeft.Left - 10
            Me.labelVuMeterRight.Width = Me.labelVuMeterLeft.Width
            ' Both device combos start 5 pixels after the wider of the two labels and end 10
            ' pixels before the test button. For example, labels 80 and 95 wide at Left 10 give
            ' comboLeft 110, and a button at Left 300 gives comboWidth 180.
            Dim lblMaxWidth As Integer = Math.Max(Me.lblSystemSound.Width, Me.lblMicrophone.Width)
            Dim comboLeft As Integer = Me.lblSystemSound.Left + lblMaxWidth + 5
            Dim comboWidth As Integer = Me.btnTestSystemSound.Left - comboLeft - 10
            Me.cmbPlaybackDevice.Left = comboLeft
            Me.cmbRecordingDevice.Left = comboLeft
            Me.cmbPlaybackDevice.Width = comboWidth
            Me.cmbRecordingDevice.Width = comboWidth

            Lang.Layout.Align2Right(Me.btnTestSystemSound, Me.llOpenSoundDialog, Nothing, Nothing, Nothing, Nothing)
            Me.cmbVideoCodecs.Left = Me.lblVideoCodec.Left + Me.lblVideoCodec.Width + 5
            ' The codec combo fills the rest of the video group, leaving a 10 pixel margin on the
            ' right; this assumes its Left is measured inside that group.
            Me.cmbVideoCodecs.Width = Me.gOutputVideoFormat.Width - Me.cmbVideoCodecs.Left - 10
            ' Lays out bitrate label, combo and the kbps unit in one row; the frame-rate label
            ' then starts 20 pixels past the unit label and its combo is aligned after it.
            Lang.Layout.AlignInRow(Me.lblVideoBitrate, Me.cbVideoBitrate, Me.lblKbps, Nothing, Nothing, Nothing, Nothing, Nothing)
            Me.lblVideoFPS.Left = Me.lblKbps.Right + 20
            Lang.Layout.AlignInRow(Me.lblVideoFPS, Me.cbVideoFPS, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' Both audio combos start 5 pixels past whichever of the two labels ends further
            ' right, and run to 11 pixels before the group's right edge, so they stay aligned
            ' whatever the translated label lengths are.
            Dim left2 As Integer = Math.Max(Me.lblAudioCodec.Right + 5, Me.lblAudioFormat.Right + 5)
            Me.cmbAudioCodecs.Left = left2
            Me.cmbAudioFormat.Left = left2
            Dim width2 As Integer = Me.gOutputAudioFormat.Width - left2 - 11
            Me.cmbAudioCodecs.Width = width2
            Me.cmbAudioFormat.Width = width2

            ' OK and Cancel are aligned to the right of the window last. An exception anywhere
            ' above is only logged, so the remaining captions and positions keep their designer
            ' values.
            Lang.Layout.Align2RightWindow(Me, Me.btnCancel, Me.btnOK, Nothing, Nothing, Nothing, Nothing)
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
#End Region

#Region "page 1 "
    ''' <summary>
    ''' over write the checkbox of hotkey enabled
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitGeneral()
        ' Fills the general page from Config; any exception is logged and the rest of the page
        ' keeps its designer state.
        Try
            cbEnableHotKey.Checked = Config.hotkeyEnabled
            ' The hotkey group follows the checkbox here and in cbEnableHotKey_CheckedChanged, so
            ' the editors are usable only when hotkeys are enabled.
            gHotkey.Enabled = cbEnableHotKey.Checked

            'init combobox keycombobox
            With KeyComboBox
                ' The key list has to be filled before the hotkey list selects its first item,
                ' because that selection sets KeyComboBox.SelectedItem to the item's key, and that
                ' only matches an entry that already exists.
                .Items.Clear()
                Dim keys As String() = Tools.GetAllValidKeys()
                For Each k As String In keys
                    .Items.Add(k)
                Next
            End With

            'init listbox  
            With listboxHotkeyLists
                .BeginUpdate()
                .Items.Clear()

                ' Thirteen entries, each pairing a hotkey type with its caption and saved hotkey
                ' string. changeHotkey refreshes rows by using the hotkeyType value as the list
                ' index, so this order must keep each item's position equal to its hotkeyType
                ' value.
                Dim al As New ArrayList
                al.Add(New listboxItem(Var.hotkeyType.RecordingStart, Lang.optionsGeneralHotkeyStart, Config.hotkeyRecordingStart))
                al.Add(New listboxItem(Var.hotkeyType.RecordingPauseResume, Lang.optionsGeneralHotkeyPause, Config.hotkeyRecordingPause))
                al.Add(New listboxItem(Var.hotkeyType.RecordingStop, Lang.optionsGeneralHotkeyStop, Config.hotkeyRecordingStop))
                al.Add(New listboxItem(Var.hotkeyType.RecordingScreen, Lang.optionsGeneralHotkeyScreenshot, Config.hotkeyScreenshot))
                al.Add(New listboxItem(Var.hotkeyType.EditToggle, Lang.editorToggleEditorControlbar, Config.hotkeyEditToggle))
                al.Add(New listboxItem(Var.hotkeyType.EditRectangle, Lang.editorRectangle, Config.hotkeyEditRectangle))
                al.Add(New listboxItem(Var.hotkeyType.EditEllipse, Lang.editorEllipse, Config.hotkeyEditEllipse))
                al.Add(New listboxItem(Var.hotkeyType.EditArrow, Lang.editorArrow, Config.hotkeyEditArrow))
                al.Add(New listboxItem(Var.hotkeyType.EditPen, Lang.editorPencil, Config.hotkeyEditPen))
                al.Add(New listboxItem(Var.hotkeyType.EditHighLight, Lang.editorHighLight, Config.hotkeyEditHighLight))
                al.Add(New listboxItem(Var.hotkeyType.EditText, Lang.editorText, Config.hotkeyEditText))
                al.Add(New listboxItem(Var.hotkeyType.ZoomIn, Lang.editorZoomIn, Config.hotkeyZoomIn))
                al.Add(New listboxItem(Var.hotkeyType.ZoomOut, Lang.editorZoomOut, Config.hotkeyZoomOut))

                For Each item As listboxItem In al
                    .Items.Add(item)
                Next

                ' Selecting index 0 raises SelectedIndexChanged, which loads the first hotkey's
                ' Ctrl, Shift, Alt and key into the editors.
                .SelectedIndex = 0
                .EndUpdate()
            End With

            cbMinimizeWhenRecording.Checked = Config.generalMinimizeWhenRecording
            cbDisableScreenSaver.Checked = Config.generalDisableScreenSaver
            cbHideDesktopIcons.Checked = Config.generalHideDesktopIcons
            cbHideTaskbar.Checked = Config.generalHideTaskbar
            nudSyncTotalBuffer.Value = Config.generalAudioRepeaterTotalBuffer  'audio repeater total buffer
            nudSyncBuffers.Value = Config.generalAudioRepeaterBuffers          'audio repeater buffers for total buffer
            ' The priority enum is used directly as the combo index (Normal, High, Realtime);
            ' SaveGeneral casts the index back the same way.
            cmbSyncPriority.SelectedIndex = CInt(Config.generalAudioRepeaterProprity)

            btnResetDialogWarnings.Text = Lang.btnResetWarnings
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' save general options
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveGeneral()
        ' Copies the general page into Config and records in needRegisterHotkeys whether hotkey
        ' registration is affected; Config.SaveConfig is called afterwards by btnOK_Click.
        Try
            If Config.hotkeyEnabled <> cbEnableHotKey.Checked Then
                Config.hotkeyEnabled = cbEnableHotKey.Checked
                needRegisterHotkeys = True
            End If
            With listboxHotkeyLists
                ' Every item's hotkey string is written back whether or not it changed.
                ' Registration is requested when at least one item reports hotkeyChanged, or when
                ' the enable flag differs from Config.
                For Each item As listboxItem In .Items
                    Select Case item.hotkeyType
                        Case Var.hotkeyType.RecordingStart
                            Config.hotkeyRecordingStart = item.hotkeyString
                        Case Var.hotkeyType.RecordingPauseResume
                            Config.hotkeyRecordingPause = item.hotkeyString
                        Case Var.hotkeyType.RecordingStop
                            Config.hotkeyRecordingStop = item.hotkeyString
                        Case Var.hotkeyType.RecordingScreen
                            Config.hotkeyScreenshot = item.hotkeyString
                        Case Var.hotkeyType.EditToggle
                            Config.hotkeyEditToggle = item.hotkeyString
                        Case Var.hotkeyType.EditRectangle
                            Config.hotkeyEditRectangle = item.hotkeyString
                        Case Var.hotkeyType.EditEllipse
                            Config.hotkeyEditEllipse = item.hotkeyString
                        Case Var.hotkeyType.EditArrow
                            Config.hotkeyEditArrow = item.hotkeyString
                        Case Var.hotkeyType.EditPen
                            Config.hotkeyEditPen = item.hotkeyString
                        Case Var.hotkeyType.EditHighLight
                            Config.hotkeyEditHighLight = item.hotkeyString
                        Case Var.hotkeyType.EditText
                            Config.hotkeyEditText = item.hotkeyString
                        Case Var.hotkeyType.ZoomIn
                            Config.hotkeyZoomIn = item.hotkeyString
                        Case Var.hotkeyType.ZoomOut
                            Config.hotkeyZoomOut = item.hotkeyString
                    End Select

                    If item.hotkeyChanged Then
                        needRegisterHotkeys = True
                    End If
                Next
            End With

            Config.generalMinimizeWhenRecording = cbMinimizeWhenRecording.Checked
            Config.generalDisableScreenSaver = cbDisableScreenSaver.Checked
            Config.generalHideDesktopIcons = cbHideDesktopIcons.Checked
            Config.generalHideTaskbar = cbHideTaskbar.Checked

            Config.generalAudioRepeaterTotalBuffer = Convert.ToInt32(nudSyncTotalBuffer.Value)
            Config.generalAudioRepeaterBuffers = Convert.ToInt32(nudSyncBuffers.Value)
            ' Reverse of the cast in InitGeneral: the selected combo position becomes the audio
            ' repeater Priority value.
            Config.generalAudioRepeaterProprity = CType(cmbSyncPriority.SelectedIndex, ApowersoftCoreAudio.ApowersoftCoreAudio.AudioRepeaterArgs.Priority)
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
    Private Sub cbEnableHotKey_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbEnableHotKey.CheckedChanged
        gHotkey.Enabled = cbEnableHotKey.Checked
    End Sub
    Private Sub nudSyncBuffers_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSyncBuffers.ValueChanged
        ' These two spinner handlers write to Config as soon as the user changes the value, not
        ' only on OK; the init check keeps the values that InitGeneral assigns from triggering
        ' them.
        If init Then Return
        Config.generalAudioRepeaterBuffers = Convert.ToInt32(nudSyncBuffers.Value)
    End Sub
    Private Sub nudSyncTotalBuffer_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSyncTotalBuffer.ValueChanged
        If init Then Return
        Config.generalAudioRepeaterTotalBuffer = Convert.ToInt32(nudSyncTotalBuffer.Value)
    End Sub
#End Region

#Region "page 1 events "
    Private Sub llHelpAudioRepeater_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llHelpAudioRepeater.LinkClicked
        ' The tip text marks line breaks with the literal token [#NewLine#], which is replaced
        ' with CR LF before it is shown.
        Tools.messageBox.ShowHelpMessageBox(Lang.recordAudioRepeaterTips.Replace("[#NewLine#]", vbCrLf), Me)
    End Sub
    Private Sub listboxHotkeyLists_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listboxHotkeyLists.SelectedIndexChanged
        With listboxHotkeyLists
            Dim sel As listboxItem = CType(.SelectedItem, listboxItem)
            If sel IsNot Nothing Then
                ' Suppresses changeHotkey while the four editors are set one by one; otherwise the
                ' first assignment would copy the other editors' stale values into the newly
                ' selected item.
                fireEventChangeHotkey = False
                CtrlCheckBox.Checked = sel.Control
                ShiftCheckBox.Checked = sel.Shift
                AltCheckBox.Checked = sel.Alt
                KeyComboBox.SelectedItem = sel.Key
                fireEventChangeHotkey = True
            End If
        End With
    End Sub
    ''' <summary>
    ''' Copies the editor state into the selected listboxItem and redraws its row. Each of the four
    ''' editors calls it on change, so every partial edit is stored at once.
    ''' </summary>
    Private Sub changeHotkey()
        If fireEventChangeHotkey Then
            Dim item As listboxItem = CType(listboxHotkeyLists.SelectedItem, listboxItem)
            If item IsNot Nothing Then
                With item
                    .Control = CtrlCheckBox.Checked
                    .Shift = ShiftCheckBox.Checked
                    .Alt = AltCheckBox.Checked
                    ' Uses the combo's Text rather than its SelectedItem, so the stored key is
                    ' whatever string the combo currently shows.
                    .Key = KeyComboBox.Text
                    ' The row index is taken from hotkeyType, which matches the item's position
                    ' only because InitGeneral adds the items in that order.
                    listboxHotkeyLists.RefreshItemByIndex(CInt(item.hotkeyType))
                End With
            End If
        End If
    End Sub
    Private Sub CtrlCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtrlCheckBox.CheckedChanged
        changeHotkey()
    End Sub

    Private Sub ShiftCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShiftCheckBox.CheckedChanged
        changeHotkey()
    End Sub

    Private Sub AltCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AltCheckBox.CheckedChanged
        changeHotkey()
    End Sub

    Private Sub KeyComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeyComboBox.SelectedIndexChanged
        changeHotkey()
    End Sub
#End Region

#Region "page 2 recording "
    ''' <summary>
    ''' Fills the video codec, bitrate and frame-rate combos; when the capturer reports no WMV video
    ''' codecs the whole video format group is disabled, but the bitrate and FPS lists are still
    ''' filled.
    ''' </summary>
    Private Sub InitRecordingVideo()
        Try
            Dim ScreenRecordingWMVVideoCodecsCount As Integer = ScreenRecording.ScreenCapturer.WMVVideoCodecsCount
            If ScreenRecordingWMVVideoCodecsCount > 0 Then
                Me.gOutputVideoFormat.Enabled = True

                With Me.cmbVideoCodecs
                    .Items.Clear()
                    For k As Integer = 0 To ScreenRecordingWMVVideoCodecsCount - 1
                        Dim VideoCodecName As String = ScreenRecording.ScreenCapturer.GetWMVVideoCodecName(k)
                        ' Codec names containing "image" in any letter case are left out of the
                        ' list; all other names are listed in the capturer's order.
                        If Not VideoCodecName.ToLower.Contains("image") Then
                            .Items.Add(VideoCodecName)
                            If VideoCodecName = Config.recVideoCodec Then
                                .SelectedItem = VideoCodecName
                            End If
                        End If
                    Next

                    ' When the saved codec name matches none of the listed codecs, nothing is
                    ' selected and the first codec becomes the default.
                    If .Items.Count > 0 Then
                        If .Text = "" Then
                            .SelectedIndex = 0
                        End If
                    End If
                End With
            Else
                Me.gOutputVideoFormat.Enabled = False
            End If

            'bitrate
            With Me.cbVideoBitrate
                .BeginUpdate()
                .Items.Clear()
                For k = 0 To Config.recordingVideoBitrates.Length - 1
                    .Items.Add(Config.recordingVideoBitrates(k))
                Next
                ' The preset values are only suggestions; Text is set to the saved value
                ' afterwards, and SaveRecording checks and corrects whatever text is there when OK
                ' is pressed.
                .Text = Config.recVideoBitrate
                .EndUpdate()
            End With

            'FPS
            With Me.cbVideoFPS
                .BeginUpdate()
                .Items.Clear()
                For k = 0 To Config.recordingVideoFrameRates.Length - 1
                    .Items.Add(Config.recordingVideoFrameRates(k))
                Next
                .Text = Config.recVideoFrameRate
                .EndUpdate()
            End With
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the playback and microphone combos from CoreAudio, leaving out virtual devices, and
    ''' preselects the current device; a combo and its test button are disabled when there is
    ''' nothing usable to list.
    ''' </summary>
    Private Sub InitRecordingAudioSource()
        Try
            ' The playback list is filled only when a virtual playback device exists; without one,
            ' system sound cannot be tested or chosen, so both controls are disabled.
            If ScreenRecording.CoreAudio.PlaybackDevice.HasVirtualPlaybackDevice Then
                If ScreenRecording.CoreAudio.PlaybackDevice.HasPlaybackDevice AndAlso ScreenRecording.CoreAudio.PlaybackDevice.Devices.Length > 0 Then
                    With Me.cmbPlaybackDevice
                        .Items.Clear()
                        For Each d As ApowersoftCoreAudio.ApowersoftCoreAudio.PlaybackDeviceInfo In ScreenRecording.CoreAudio.PlaybackDevice.Devices
                            If d.DeviceType <> ApowersoftCoreAudio.ApowersoftCoreAudio.DeviceType.Virtual_PlaybackDevice Then
                                .Items.Add(d)
                                If d.ID = ScreenRecording.CoreAudio.PlaybackDevice.DefaultPlaybackDevice_ID Then
                                    .SelectedItem = d
                                End If
                            End If
                        Next
                    End With
                Else
                    Me.cmbPlaybackDevice.Enabled = False
                    Me.btnTestSystemSound.Enabled = False
                End If
            Else
                Me.cmbPlaybackDevice.Enabled = False
                Me.btnTestSystemSound.Enabled = False
            End If

            If ScreenRecording.CoreAudio.RecordingDevice.HasRecordingDevice Then
                If ScreenRecording.CoreAudio.RecordingDevice.Devices IsNot Nothing AndAlso ScreenRecording.CoreAudio.RecordingDevice.Devices.Length > 0 Then
                    With Me.cmbRecordingDevice
                        .Items.Clear()
                        For Each d As ApowersoftCoreAudio.ApowersoftCoreAudio.RecordingDeviceInfo In ScreenRecording.CoreAudio.RecordingDevice.Devices
                            If d.DeviceType <> ApowersoftCoreAudio.ApowersoftCoreAudio.DeviceType.Virtual_RecordingDevice Then
                                .Items.Add(d)

                                ' A microphone entry matches only when both the device ID and the
                                ' channel ID equal the current CoreAudio microphone, because one
                                ' device can appear once per channel.
                                If (d.ID = ScreenRecording.CoreAudio.RecordingDevice.MicrophoneID AndAlso d.ChannelID = ScreenRecording.CoreAudio.RecordingDevice.MicrophoneChannelID) Then
                                    .SelectedItem = d
                                End If
                            End If
                        Next
                    End With
                Else
                    Me.cmbRecordingDevice.Enabled = False
                    Me.btnTestDeviceSound.Enabled = False
                End If
            Else
                Me.cmbRecordingDevice.Enabled = False
                Me.btnTestDeviceSound.Enabled = False
            End If

            ' Second pass: a combo that is still enabled can be empty when every device was
            ' virtual, and is then disabled; when no device matched, the first entry is selected.
            ' That selection raises the SelectedIndexChanged handler, which writes this device
            ' into CoreAudio.
            If Me.cmbPlaybackDevice.Enabled Then
                With Me.cmbPlaybackDevice
                    If .Items.Count = 0 Then
                        Me.cmbPlaybackDevice.Enabled = False
                        Me.btnTestSystemSound.Enabled = False
                    Else
                        If .Text = "" Then
                            .SelectedIndex = 0
                        End If
                    End If
                End With
            End If

            If Me.cmbRecordingDevice.Enabled Then
                With Me.cmbRecordingDevice
                    If .Items.Count = 0 Then
                        Me.cmbRecordingDevice.Enabled = False
                        Me.btnTestDeviceSound.Enabled = False
                    Else
                        If .Text = "" Then
                            .SelectedIndex = 0
                        End If
                    End If
                End With
            End If
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Lists the WMV audio codecs and selects the saved codec index, then always rebuilds the
    ''' format list. With no audio device the whole output audio group is disabled.
    ''' </summary>
    Private Sub InitRecordingAudioCodec()
        Try
            If ScreenRecording.ScreenCapturer.AudioDeviceCount = 0 Then
                Me.gOutputAudioFormat.Enabled = False
            Else
                Dim ScreenRecordingWMVAudioCodecsCount As Integer = ScreenRecording.ScreenCapturer.WMVAudioCodecsCount
                If ScreenRecordingWMVAudioCodecsCount > 0 Then
                    With Me.cmbAudioCodecs
                        .Items.Clear()
                        For k As Integer = 0 To ScreenRecordingWMVAudioCodecsCount - 1
                            Dim AudioCodecName As String = ScreenRecording.ScreenCapturer.GetWMVAudioCodecName(k)
                            .Items.Add(AudioCodecName)
                        Next
                        ' Assigning SelectedIndex raises cmbAudioCodecs_SelectedIndexChanged, but
                        ' init is still True, so the format list is not built there; the explicit
                        ' call below builds it instead.
                        .SelectedIndex = Config.recAudioCodecInt
                    End With
                Else
                    Me.cmbAudioCodecs.Enabled = False
                    Me.cmbAudioFormat.Enabled = False
                End If
            End If
            InitRecordingAudioFormat()
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the format list for the selected codec. Switching to the codec saved in Config
    ''' restores the saved format index; switching to any other codec selects a description starting
    ''' with "256", and the last format when none matches.
    ''' </summary>
    Private Sub InitRecordingAudioFormat()
        Try
            ' In WinForms a control inside a disabled group also reports Enabled = False, so with
            ' no audio device or no codecs the format list is left untouched.
            If Me.cmbAudioCodecs.Enabled Then
                ' The capturer's current codec has to be set first, because WMVAudioFormatCount
                ' and GetWMVAudioFormatDescription describe the formats of that codec.
                ScreenRecording.ScreenCapturer.CurrentWMVAudioCodec = Me.cmbAudioCodecs.SelectedIndex
                With Me.cmbAudioFormat
                    .BeginUpdate()
                    .Items.Clear()
                    For k As Integer = 0 To ScreenRecording.ScreenCapturer.WMVAudioFormatCount - 1
                        Dim AudioCodecFormatDescription As String = ScreenRecording.ScreenCapturer.GetWMVAudioFormatDescription(k)
                        .Items.Add(AudioCodecFormatDescription)
                        If Config.recAudioCodecInt <> Me.cmbAudioCodecs.SelectedIndex Then
                            ' Each matching description overwrites the previous selection, so the
                            ' last format whose text starts with "256" ends up selected.
                            If AudioCodecFormatDescription.StartsWith("256") Then
                                .SelectedItem = AudioCodecFormatDescription
                            End If
                        End If
                    Next

                    If Config.recAudioCodecInt = Me.cmbAudioCodecs.SelectedIndex Then
                        .SelectedIndex = Config.recAudioFormatInt
                    End If

                    ' Fallback when neither rule selected anything: the last format in the list;
                    ' if the list is empty this evaluates to -1, which leaves the combo with no
                    ' selection.
                    If .Text = "" Then
                        .SelectedIndex = .Items.Count - 1
                    End If
                    .EndUpdate()
                End With
            End If
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the recording page's checkboxes and then the video, audio source and audio codec
    ''' sections, in that order.
    ''' </summary>
    Private Sub InitRecording()
        Try
            cbMinimizeWhenRecording.Checked = Config.generalMinimizeWhenRecording
            cbAutoGenerateOutputFilename.Checked = Config.recAutoGenerateOutputFilename
            cbRecordMouseCursor.Checked = Config.mouseEnabled
            llMoreCursorSettings.Enabled = cbRecordMouseCursor.Checked
            cbCountdownBeforeRecording.Checked = Config.recCountdownBeforeRecording
            cbBeepOnStartStopRecording.Checked = Config.recBeepOnStartStopRecording
            cbShowRecordingBoundary.Checked = Config.recShowBoundary
            cbShowRecordingToolbar.Checked = Config.recShowToolbar


            InitRecordingVideo()
            InitRecordingAudioSource()
            InitRecordingAudioCodec()
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the recording page into Config and the selected devices into CoreAudio;
    ''' Config.SaveConfig is called afterwards by btnOK_Click.
    ''' </summary>
    Private Sub SaveRecording()
        Try
            Config.generalMinimizeWhenRecording = cbMinimizeWhenRecording.Checked
            Config.recAutoGenerateOutputFilename = cbAutoGenerateOutputFilename.Checked
            Config.mouseEnabled = cbRecordMouseCursor.Checked
            Config.recCountdownBeforeRecording = cbCountdownBeforeRecording.Checked
            Config.recBeepOnStartStopRecording = cbBeepOnStartStopRecording.Checked
            Config.recShowBoundary = cbShowRecordingBoundary.Checked
            Config.recShowToolbar = cbShowRecordingToolbar.Checked
            Config.recVideoCodec = cmbVideoCodecs.Text
            Config.recVideoBitrate = cbVideoBitrate.Text
            Config.recVideoFrameRate = cbVideoFPS.Text
            ' Bitrate text that is not numeric, or is below 512, is replaced with 15000. For
            ' example, "abc" and "300" both become 15000, while "4000" is kept.
            If IsNumeric(Config.recVideoBitrate) = False Then
                Config.recVideoBitrate = 15000
            Else
                If CDbl(Config.recVideoBitrate) < 512 Then
                    Config.recVideoBitrate = 15000
                End If
            End If
            ' Frame rate text that is not numeric, or is 10 or less, is replaced with 24. For
            ' example, "10" becomes 24, while "15" is kept.
            If IsNumeric(Config.recVideoFrameRate) = False Then
                Config.recVideoFrameRate = 24
            Else
                If CDbl(Config.recVideoFrameRate) <= 10 Then
                    Config.recVideoFrameRate = 24
                End If
            End If

            ' The device choice is written only when CoreAudio exists, and a combo with no
            ' selected item leaves the previous device in place. Unlike the change handlers, this
            ' also stores the device names and the microphone name in Config.
            If ScreenRecording.CoreAudio IsNot Nothing Then
                Dim playback As ApowersoftCoreAudio.ApowersoftCoreAudio.PlaybackDeviceInfo = CType(Me.cmbPlaybackDevice.SelectedItem, ApowersoftCoreAudio.ApowersoftCoreAudio.PlaybackDeviceInfo)
                Dim recording As ApowersoftCoreAudio.ApowersoftCoreAudio.RecordingDeviceInfo = CType(Me.cmbRecordingDevice.SelectedItem, ApowersoftCoreAudio.ApowersoftCoreAudio.RecordingDeviceInfo)

                If Not playback Is Nothing Then
                    ScreenRecording.CoreAudio.PlaybackDevice.DefaultPlaybackDevice_ID = playback.ID
                    ScreenRecording.CoreAudio.PlaybackDevice.DefaultPlaybackDevice_Name = playback.FullName
                End If
                If Not recording Is Nothing Then
                    ScreenRecording.CoreAudio.RecordingDevice.MicrophoneID = recording.ID
                    ScreenRecording.CoreAudio.RecordingDevice.MicrophoneChannelID = recording.ChannelID
                    ScreenRecording.CoreAudio.RecordingDevice.MicrophoneName = recording.FullName
                    ScreenRecording.CoreAudio.RecordingDevice.MicrophoneChannelName = recording.ChannelName
                    Config.recDefaultMicrophoneDeviceName = recording.FullName
                End If
            End If

            ' The codec and format are stored both as list indexes, which InitRecordingAudioCodec
            ' and InitRecordingAudioFormat use to restore the selection, and as the display text.
            Config.recAudioCodecInt = cmbAudioCodecs.SelectedIndex
            Config.recAudioFormatInt = cmbAudioFormat.SelectedIndex
            Config.recAudioCodecStr = cmbAudioCodecs.Text
            Config.recAudioFormatStr = cmbAudioFormat.Text

        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
    Private Sub cbRecordMouseCursor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRecordMouseCursor.CheckedChanged
        llMoreCursorSettings.Enabled = cbRecordMouseCursor.Checked
    End Sub
    Private Sub llMoreCursorSettings_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llMoreCursorSettings.LinkClicked
        ' Opens the cursor settings through the form's default instance as a modal dialog; it
        ' returns only when that dialog is closed.
        frmOptionsCursor.ShowDialog()
    End Sub
    Private Sub cmbAudioCodecs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAudioCodecs.SelectedIndexChanged
        ' Ignored during loading, because InitRecordingAudioCodec calls InitRecordingAudioFormat
        ' itself once the saved codec has been selected.
        If init Then Return
        InitRecordingAudioFormat()
    End Sub
    Private Sub llOpenSoundDialog_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llOpenSoundDialog.LinkClicked
        Tools.OpenSystemAudioControlPanel()
    End Sub
#End Region

#Region "VUMeter "
    ''' <summary>
    ''' Window handles of the two level bars; they start at zero and are created by the first
    ''' StartTest that shows the meters, then reused by every later test.
    ''' </summary>
    Private m_hWndVuMeterLeft As IntPtr = Nothing
    Private m_hWndVuMeterRight As IntPtr = Nothing

    ''' <summary>
    ''' FunctionName: CreateVuMeter
    ''' Function Type: Private
    ''' Purpose:	Creates the VU meter bars to a container control, 
    '''             being a label which Left/Top/Width/Height are used as the coordinates for the bar.
    ''' Input Parameters: 
    '''		Position control (Label type)
    ''' Return Value:
    '''	Handle of the VU meter bar window.
    ''' </summary>
    Private Function CreateVuMeter(ByVal ctrlPosition As Label) As IntPtr
        ' An exception is only logged, and the function then returns its default value
        ' IntPtr.Zero, so StartTest will try to create that bar again on the next test.
        Try
            ' The bar is created as a child of the audio-source group, so the label's Left and Top
            ' are read as coordinates inside that group; the label must therefore sit in the same
            ' group.
            Dim hWndVuMeter As IntPtr = asr.GraphicBarsManager.Create(Me.gRecordingAudioSource.Handle, ctrlPosition.Left, ctrlPosition.Top, ctrlPosition.Width, ctrlPosition.Height)
            ' The 0 to 32767 range matches the size of a signed 16-bit sample, the scale used for
            ' the peak values that asr_VUMeterValueChange passes in.
            asr.GraphicBarsManager.SetRange(hWndVuMeter, 0, 32767)
            Dim settingsGraphBar As New AudioSoundRecorder.GRAPHIC_BAR_SETTINGS
            ' Reads the bar's current settings first and changes only four fields, so every other
            ' setting keeps the value the library gave it.
            asr.GraphicBarsManager.GetGraphicalSettings(hWndVuMeter, settingsGraphBar)
            settingsGraphBar.bAutomaticDrop = True
            settingsGraphBar.bSmoothing = False
            settingsGraphBar.bAppearance3d = False
            settingsGraphBar.nOrientation = AudioSoundRecorder.enumGraphicBarOrientations.enumGraphicBarHorizontal
            asr.GraphicBarsManager.SetGraphicalSettings(hWndVuMeter, settingsGraphBar)

            CreateVuMeter = hWndVuMeter         'Returns the handle of the created bar window
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Function
    Private Sub asr_RecordingStopped(ByVal sender As Object, ByVal e As AudioSoundRecorder.RecordingStoppedEventArgs) Handles asr.RecordingStopped
        ' Resets both bars to empty when recording stops, so the meters do not keep showing the
        ' last peak.
        asr.GraphicBarsManager.SetValue(m_hWndVuMeterLeft, 0)
        asr.GraphicBarsManager.SetValue(m_hWndVuMeterRight, 0)
    End Sub

    Private Sub asr_VUMeterValueChange(ByVal sender As Object, ByVal e As AudioSoundRecorder.VUMeterValueChangeEventArgs) Handles asr.VUMeterValueChange
        ' Each VU event moves the left and right bars to that channel's peak.
        asr.GraphicBarsManager.SetValue(m_hWndVuMeterLeft, CInt(e.nPeakLeft))
        asr.GraphicBarsManager.SetValue(m_hWndVuMeterRight, CInt(e.nPeakRight))
    End Sub

    Private Sub btnTestSystemSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestSystemSound.Click
        ' The Playing image means no test is running. The other test is stopped first, so only one
        ' test uses asr at a time.
        If Me.btnTestSystemSound.ImageIndex = CInt(testImageStatus.Playing) Then
            StopTest("deviceSound")
            StartTest("systemSound")
        Else
            StopTest("systemSound")
        End If
    End Sub

    Private Sub btnTestDeviceSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestDeviceSound.Click
        ' Same toggle as the system-sound button, with the roles of the two tests swapped.
        If Me.btnTestDeviceSound.ImageIndex = CInt(testImageStatus.Playing) Then
            StopTest("systemSound")
            StartTest("deviceSound")
        Else
            StopTest("deviceSound")
        End If
    End Sub
    ''' <summary>
    ''' Writes the selection into CoreAudio at once, so a system-sound test started before OK
    ''' already uses the chosen playback device.
    ''' </summary>
    Private Sub cmbPlaybackDevice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPlaybackDevice.SelectedIndexChanged
        Try
            Dim playback As ApowersoftCoreAudio.ApowersoftCoreAudio.PlaybackDeviceInfo = CType(Me.cmbPlaybackDevice.SelectedItem, ApowersoftCoreAudio.ApowersoftCoreAudio.PlaybackDeviceInfo)
            If Not playback Is Nothing Then
                ScreenRecording.CoreAudio.PlaybackDevice.DefaultPlaybackDevice_ID = playback.ID
                ScreenRecording.CoreAudio.PlaybackDevice.DefaultPlaybackDevice_Name = playback.FullName
            End If
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
    Private Sub cmbRecordingDevice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRecordingDevice.SelectedIndexChanged
        Try
            Dim recording As ApowersoftCoreAudio.ApowersoftCoreAudio.RecordingDeviceInfo = CType(Me.cmbRecordingDevice.SelectedItem, ApowersoftCoreAudio.ApowersoftCoreAudio.RecordingDeviceInfo)
            If Not recording Is Nothing Then
                ' Only the ID and channel are written here, which is all StartTest needs; the
                ' device names are stored by SaveRecording.
                ScreenRecording.CoreAudio.RecordingDevice.MicrophoneID = recording.ID
                ScreenRecording.CoreAudio.RecordingDevice.MicrophoneChannelID = recording.ChannelID
            End If
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Starts a test. "deviceSound" records from the chosen microphone; "systemSound" records from
    ''' the virtual recording device while a test sound plays. Either one drives the VU meters and
    ''' switches its button to the Stopped image.
    ''' </summary>
    Private Sub StartTest(ByVal type As String)
        ' On XP the meters are shown only for the microphone test; on other systems they are shown
        ' for both tests.
        labelVuMeterLeft.Visible = (Not Tools.isXP()) Or (type = "deviceSound")
        labelVuMeterRight.Visible = (Not Tools.isXP()) Or (type = "deviceSound")

        Try
            ' Without CoreAudio no test starts, although the label visibility above has already
            ' been changed.
            If ScreenRecording.CoreAudio Is Nothing Then Return

            With asr
                ' The recorder is initialised and set to plain WAV recording on every start,
                ' before it is pointed at a source.
                .InitRecordingSystem()
                .SetRecordingMode(AudioSoundRecorder.enumRecordingModes.enumRecordModeCreateWav)
                .EncodeFormatForRecording = AudioSoundRecorder.enumEncodingFormats.enumFormatWAV
                ' Bars are created only when both labels are visible, and only by the first test;
                ' later tests reuse them. Their positions come from the hidden labels.
                If labelVuMeterLeft.Visible And labelVuMeterRight.Visible Then
                    .DisplayVUMeter.Create(IntPtr.Zero)
                    .DisplayVUMeter.ZoomPerc = 500S
                    .DisplayVUMeter.HasPeaks = True
                    If m_hWndVuMeterLeft = IntPtr.Zero Then m_hWndVuMeterLeft = CreateVuMeter(labelVuMeterLeft)
                    If m_hWndVuMeterRight = IntPtr.Zero Then m_hWndVuMeterRight = CreateVuMeter(labelVuMeterRight)

                    .DisplayVUMeter.Show(True)  'Show the recording VU Meter
                End If
                Select Case type
                    Case "deviceSound"
                        ' The device combo is disabled while its test runs, so the device being
                        ' recorded cannot change; StopTest enables it again.
                        Me.cmbRecordingDevice.Enabled = False

                        ScreenRecording.CoreAudio.Start(1)
                        ' Records from the microphone ID and channel that
                        ' cmbRecordingDevice_SelectedIndexChanged or InitRecordingAudioSource put
                        ' into CoreAudio; both values are narrowed to Short for the recorder call.
                        .StartFromDirectSoundDevice(CType(ScreenRecording.CoreAudio.RecordingDevice.MicrophoneID, Short), CType(ScreenRecording.CoreAudio.RecordingDevice.MicrophoneChannelID, Short), "")
                        btnTestDeviceSound.ImageIndex = CInt(testImageStatus.Stopped)
                    Case "systemSound"
                        Me.cmbPlaybackDevice.Enabled = False

                        ScreenRecording.CoreAudio.Start(0)
                        ' System sound is captured through the virtual recording device, and
                        ' Tools.PlaySound.Test supplies audio for it to pick up.
                        .StartFromDirectSoundDevice(CType(ScreenRecording.CoreAudio.RecordingDevice.VirtualRecordingDevice_ID, Short), CType(ScreenRecording.CoreAudio.RecordingDevice.VirtualRecordingDevice_Channel_ID, Short), "")
                        Tools.PlaySound.Test()
                        btnTestSystemSound.ImageIndex = CInt(testImageStatus.Stopped)
                End Select
            End With
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' With "deviceSound" or "systemSound" only that button is reset; with no argument, as
    ''' FormClosing calls it, both buttons are reset and the meter labels are hidden.
    ''' </summary>
    Private Sub StopTest(Optional ByVal type As String = "")
        Try
            ' Only a recorder that is recording is stopped, so calling this when no test is
            ' running just resets the controls.
            If asr.Status = AudioSoundRecorder.enumRecorderStates.enumRecorderRecording Then
                asr.Stop()
            End If

            ' Stops any sound that My.Computer.Audio is playing in the background.
            My.Computer.Audio.Stop()

            ' Each combo is enabled again when it holds any device, undoing the disable in
            ' StartTest.
            Me.cmbPlaybackDevice.Enabled = Me.cmbPlaybackDevice.Items.Count > 0
            Me.cmbRecordingDevice.Enabled = Me.cmbRecordingDevice.Items.Count > 0

            Select Case type
                Case "deviceSound"
                    btnTestDeviceSound.ImageIndex = CInt(testImageStatus.Playing)
                Case "systemSound"
                    btnTestSystemSound.ImageIndex = CInt(testImageStatus.Playing)
                Case Else
                    labelVuMeterLeft.Visible = False
                    labelVuMeterRight.Visible = False
                    btnTestDeviceSound.ImageIndex = CInt(testImageStatus.Playing)
                    btnTestSystemSound.ImageIndex = CInt(testImageStatus.Playing)
            End Select
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
#End Region

#Region "page3 "
    ''' <summary>
    ''' Fills the conversion page. The core-count list is "Auto" followed by 1 to the default core
    ''' count, so core count n is at index n. For example, with 4 cores and a saved value of "2",
    ''' index 2 is selected.
    ''' </summary>
    Private Sub InitConvert()
        Try
            cb_ConvertStopConfirm.Checked = Config.ConvertStopConfirm
            cb_ConvertDeleteConfirm.Checked = Config.ConvertDeleteConfirm
            cb_ConvertOpenFolder.Checked = Config.ConvertOpenFolder
            cb_ConvertFinishedPrompt.Checked = Config.ConvertFinishedPrompt

            With cmbCpuCoreNumber
                .BeginUpdate()
                .Items.Clear()
                .Items.Add("Auto")
                Dim cpu_max As Short = CType(Config.default_cpu_core_count, Short)
                For cpu As Short = 1 To cpu_max
                    .Items.Add(cpu)
                    ' A saved number above the core count, or any text other than a number or
                    ' "Auto", selects nothing, and SaveConvert then stores whatever text the combo
                    ' shows.
                    If IsNumeric(Config.ConvertUseCPUCoreCount) AndAlso CDbl(Config.ConvertUseCPUCoreCount) = cpu Then
                        .SelectedIndex = cpu
                    End If
                Next

                If Config.ConvertUseCPUCoreCount = "Auto" Then
                    .SelectedIndex = 0
                End If
                .EndUpdate()
            End With
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
    Private Sub SaveConvert()
        Try
            Config.ConvertStopConfirm = cb_ConvertStopConfirm.Checked
            Config.ConvertDeleteConfirm = cb_ConvertDeleteConfirm.Checked
            Config.ConvertOpenFolder = cb_ConvertOpenFolder.Checked
            Config.ConvertFinishedPrompt = cb_ConvertFinishedPrompt.Checked
            ' Stores the combo text, either "Auto" or a number, which is the form InitConvert
            ' reads back.
            Config.ConvertUseCPUCoreCount = cmbCpuCoreNumber.Text
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
#End Region

#Region "form events "
    Private Sub frmOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Called with no type, so any running test is stopped and both test buttons and meters are
        ' reset before the form goes away.
        StopTest()
    End Sub
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        init = True

        Try
            ChangeLanguageText()
            ' The conversion tab is removed from the tab control, but InitConvert still fills its
            ' controls and SaveConvert still writes them to Config.
            tabControl.TabPages.Remove(tabConvert)
            InitGeneral()
            InitRecording()
            InitConvert()
            ' Cleared only after every page is filled, so from here on the change handlers act on
            ' user edits.
            init = False


            ' Sizes the window to the tab control plus 76 pixels for the title bar and the button
            ' row.
            Me.Height = tabControl.Height + 76
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try

    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Setting DialogResult closes a modal dialog without running the Save methods; values that
        ' the change handlers already wrote to Config or CoreAudio stay as they are.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Saves the pages in order and writes the config file. If anything throws, it is logged
        ' and DialogResult is not set, so the dialog stays open.
        Try
            SaveGeneral()
            SaveRecording()
            SaveConvert()

            Config.SaveConfig()

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
    Private Sub btnResetDialogWarnings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetDialogWarnings.Click
        ' Turns every tip and confirmation flag back on in Config; these changes are in memory
        ' only until Config.SaveConfig runs.
        Config.recTipsFullscreenRecording = True
        Config.recTipsHotkey = True
        Config.webCamTips = True
        Config.recCountdownBeforeRecording = True
        Config.recBeepOnStartStopRecording = True
        Config.ConvertStopConfirm = True
        Config.ConvertDeleteConfirm = True
        Config.ConvertFinishedPrompt = True
        Config.appShowLatestNews = True
        Config.appExitConfirm = True

        ' The matching checkboxes are set as well, because SaveRecording and SaveConvert read them
        ' on OK and would otherwise write the old values over the reset flags.
        cbCountdownBeforeRecording.Checked = True
        cbBeepOnStartStopRecording.Checked = True
        cb_ConvertStopConfirm.Checked = True
        cb_ConvertDeleteConfirm.Checked = True
        cb_ConvertFinishedPrompt.Checked = True

        ' Confirms the reset to the user with an information box that has this form as its owner.
        Tools.messageBox.showInformationMessagebox(Lang.commResetWarnings, Me)
    End Sub
#End Region
End Class
