' Runs the main window through its life: wiring at startup, relabelling for the chosen language,
' launch options, and closing to the tray or exiting. AppLoad reads the configuration, attaches
' handlers, builds the language menu, loads the recording list and prepares the capture
' components. AppShown then registers hotkeys, offers to install the virtual sound card and
' applies the encoded launch arguments. ChangeLanguageText is attached to Lang.LanguageChanged and
' resets texts and layout on each language change. A close from panel p sets closedByUserClick,
' which AppClosing uses to choose between AppHide with a tray balloon and AppExit, which saves
' state and ends the process; AppActive brings a hidden window back.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Text
Imports LorviVio

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Relabels every menu item, button, column and context-menu entry from the current Lang
    ''' strings, then realigns the controls whose width depends on text length. Every assignment
    ''' overwrites, so repeated runs on each language switch leave the same state.
    ''' </summary>
    Public Sub ChangeLanguageText()
        Me.Text = App.Name

        ' The panel p and the tray icon copy the title set on the line above, so that assignment
        ' must come first.
        Me.p.Text = Me.Text

        Me.TrayIcon.Icon = My.Resources.logo
        Me.TrayIcon.Text = Me.Text

        'Menu
        Me.toolRecord.Text = Lang.commRecord
        Me.toolRegion.Text = Lang.commRegion
        Me.toolFullScreen.Text = Lang.commRegionFullScreen
        Me.toolWebcam.Text = Lang.commWebCamera
        Me.toolAroundMouse.Text = Lang.commRegionAroundMouse
        Me.toolOnlyAudio.Text = Lang.commOnlyAudio
        Me.toolScreenshot.Text = Lang.commScreenshot
        Me.toolCaptureCursor.Text = Lang.optionsScreenshotCaptureMouseCursor
        Me.toolHideMeWhenScreenshot.Text = Lang.optionsScreenshotHideMe
        Me.toolFreeScreenCapture.Text = App.FreeScreenCaptureName
        Me.toolScreenCapture.Text = App.FreeScreenCaptureName

        Me.toolVideoDownloader.Text = App.OnlineVideoDownloaderName
        Me.toolVideoConverter.Text = App.OnlineConverterName
        Me.toolDVDCreater.Text = App.DVDCreaterName
        Me.toolFreeAudioRecorder.Text = App.AudioRecorderFreeName

        Me.toolAudio.Text = Lang.optionsRecordingAudioInput
        Me.toolNoneAudio.Text = Lang.commNone
        Me.toolSystemSound.Text = Lang.optionsRecordingSystemSound
        Me.toolDeviceSound.Text = Lang.optionsRecordingMicrophone
        Me.toolBothSystemSoundAndDeviceSound.Text = Lang.optionsRecordingBothSystemSoundAndMicrophone


        Me.toolTools.Text = Lang.commTools
        Me.toolOptions.Text = String.Concat(Lang.commOptions, "...")
        Me.toolCreateScheduleRecordTask.Text = String.Concat(Lang.scheduleCreateScheduleTask, "...")
        Me.toolLanguage.Text = Lang.commLanguage

        Me.toolHelp.Text = Lang.commHelp
        Me.toolOnlineHelp.Text = Lang.commOnlineSupport
        Me.toolUpdates.Text = String.Concat(Lang.commUpdates, "...")
        Me.toolAbout.Text = String.Concat(Lang.commAbout, "...")

        ' The placeholder token is removed rather than filled, and Trim drops the space it leaves
        ' behind at either end.
        Me.toolShareTo.Text = Lang.commShareOn.Replace("[#Twitter#]", "").Trim()
        Me.toolViewLogs.Text = String.Concat(Lang.btnViewLogs, "...")

        Me.toolProVersion.Text = Lang.commProVersion
        Me.toolRegister.Text = String.Concat(Lang.btnRegister, "...")
        ' Unlike the other labels, this text is looked up by language code in CommLanguage.Langs
        ' rather than read from Lang.
        Me.toolOpenForum.Text = String.Concat(CommLanguage.Langs.langOnlineForum(Config.appLanguage), "...")

        'Menu End

        'Controls
        Me.lblOutput.Text = String.Concat(Lang.commOuputFolder, ":")

        Me.btnOpen.Text = Lang.btnOpenFolder
        Me.btnDelete.Text = Lang.btnDelete
        Me.btnRemove.Text = Lang.btnRemove
        Me.btnRename.Text = Lang.btnRename
        Me.btnPlay.Text = Lang.btnPlay
        Me.btnConvert.Text = Lang.btnConvert

        Me.btnVideoEditor.Text = Lang.btnVideoEdit

        Me.btnUpload.Text = Lang.upUpload

        Me.lblReadyInfo.Text = Lang.commReady

        With Me.lvRecodList
            .Columns(0).Text = Lang.commFileName
            .Columns(1).Text = Lang.commDuration
            .Columns(2).Text = Lang.commSize
        End With

        ' Align2RightWindow places these buttons after their new texts have set their widths. The
        ' upload button is then placed by hand, 5 pixels left of btnDelete, so it must follow this
        ' call: btnDelete.Left 400 and btnUpload.Width 80 give Left 315.
        Lang.Layout.Align2RightWindow(Me, Me.btnVideoEditor, Me.btnConvert, Me.btnPlay, Me.btnRename, Me.btnRemove, Me.btnDelete)

        Me.btnUpload.Left = Me.btnDelete.Left - Me.btnUpload.Width - 5

        Lang.Layout.Align2RightWindow(Me, Me.btnOpen, Me.btnBrowse)

        ' Moves the text box to start after the label, whose width changed with its new text; the
        ' width set below depends on this Left value.
        Lang.Layout.AlignAfterLabel(Me.lblOutput, Me.txtOuput)

        ' Computed last, once btnBrowse is aligned, so the box stretches up to it with a gap of
        ' 10 pixels.
        Me.txtOuput.Width = Me.btnBrowse.Left - Me.txtOuput.Left - 10
        'Controls End

        Me.menuPlay.Text = Lang.btnPlay
        Me.menuRename.Text = Lang.btnRename
        Me.menuSelectAll.Text = Lang.btnSelectAll
        Me.menuRemove.Text = Lang.btnRemove
        Me.menuDelete.Text = Lang.btnDeleteFromDisk
        Me.menuConvert.Text = String.Concat(Lang.btnAddToConvert, "...")
        Me.menuOpenFolder.Text = Lang.btnOpenFolder
        Me.menuVideoEditor.Text = String.Concat(Lang.btnVideoEdit, "...")

        RefreshScheduleTaskStatus()
        LoadShareToConfig()
        Me.toolAudioRecorderPro.Text = App.AudioRecorderProName

        ' Passes the language and two update strings to ZenvitorUpdater so its messages follow a
        ' switch; the InitAutoUpdate call in AppLoad only hands them over once at startup.
        ZenvitorUpdater.CurrentLanguage = Config.appLanguage
        ZenvitorUpdater.LangLatestVerion = Lang.upLatestVersion
        ZenvitorUpdater.LangNewVersion = Lang.upNewVersion
        Me.toolUpload.Text = Lang.upUpload
        Me.toolUploadToYouTube.Text = Lang.upUploadToYouTube
        Me.toolUploadSettings.Text = String.Concat(Lang.btnSettings, "...")

        ' Called last, once every text and width above is final.
        ResizeWindow()
    End Sub

    ''' <summary>
    ''' Fills the language drop-down with one item per entry of Lang.Languages, each holding its
    ''' FileSafeName in Tag for LanguageItemClick to compare with Config.appLanguage. It must run
    ''' after Config.ReadConfig, which sets the language checked below, and only once, since items
    ''' are appended without clearing the drop-down.
    ''' </summary>
    Public Sub AddLanguageToMenu()
        Try
            If (Lang.Languages IsNot Nothing) Then
                For Each li As Lang.LanguageInfo In Lang.Languages
                    ' A separate Try per entry, so a language whose data fails is logged and
                    ' skipped while the rest are still added.
                    Try
                        Dim m As New ToolStripMenuItem
                        With m
                            .Text = li.DisplayName
                            .Image = li.Image
                            .ImageScaling = ToolStripItemImageScaling.None
                            .Tag = li.FileSafeName
                            ' The entry matching the configured language is checked and its image
                            ' is copied to the parent menu, so the menu shows the current
                            ' language.
                            If Config.appLanguage = .Tag Then
                                .Checked = True
                                Me.toolLanguage.Image = .Image
                                Me.toolLanguage.ImageScaling = ToolStripItemImageScaling.None
                            End If

                            AddHandler .Click, AddressOf LanguageItemClick
                        End With

                        Me.toolLanguage.DropDownItems.Add(m)
                    Catch ex As Exception
                        Tools.log(ex.Message)
                    End Try

                Next
            End If
        Catch ex As Exception
            Tools.log(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The sender is typed as ToolStripMenuItem, which VB's relaxed delegate conversion allows for
    ''' Click. Picking the language already active does nothing; otherwise the code is saved,
    ''' Lang.ChangeLanguage is called and the check mark moves so exactly one item is checked.
    ''' </summary>
    Private Sub LanguageItemClick(sender As ToolStripMenuItem, e As EventArgs)
        Try
            If Config.appLanguage <> sender.Tag Then
                Config.appLanguage = sender.Tag
                Lang.ChangeLanguage(Config.appLanguage)
                ' Each drop-down item is cast to ToolStripMenuItem, so the drop-down must hold
                ' only menu items, as AddLanguageToMenu adds.
                For Each i As ToolStripMenuItem In Me.toolLanguage.DropDownItems
                    If i Is sender Then
                        i.Checked = True
                        Me.toolLanguage.Image = i.Image
                        Me.toolLanguage.ImageScaling = ToolStripItemImageScaling.None
                    Else
                        i.Checked = False
                    End If
                Next
            End If

        Catch ex As Exception
            Tools.log(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Applies launch options from App.AppArgs: Base64 text that decodes to key=value pairs joined
    ''' by "&amp;", such as "onAutoUpload=yes&amp;onDontShowAnyConfirm=yes". An empty AppArgs does
    ''' nothing, unknown keys are ignored and a repeated key overwrites the earlier value. Any
    ''' exception ends processing with no log, so the remaining pairs and the recording start are
    ''' skipped.
    ''' </summary>
    Private Sub ExecAppArgs()
        Try
            Dim openRecordingWindow As Boolean = False
            Dim recordingType As ScreenRecording.recordingAreaType = ScreenRecording.recordingAreaType.FullScreen
            If App.AppArgs <> "" Then
                ' The decoded text replaces AppArgs itself, so a second call would try to decode
                ' plain text again; the method is meant to run once.
                App.AppArgs = Tools.Base64.Decoder(App.AppArgs)

                For Each it As String In App.AppArgs.Split("&")
                    Dim it_arr As String() = it.Split("=")
                    ' Only the first two parts are read, so a value holding another "=" is cut at
                    ' it: "a=b=c" gives v = "b".
                    Dim k As String = it_arr(0), v As String = it_arr(1)
                    Select Case k
                        Case "onStartRcordType"
                            If v <> "" Then
                                ' The string v is compared with the enum by value, so the argument
                                ' carries the member's number, not its name; a value matching
                                ' neither member leaves openRecordingWindow False.
                                If v = ScreenRecording.recordingAreaType.FullScreen Then
                                    openRecordingWindow = True
                                    recordingType = ScreenRecording.recordingAreaType.FullScreen
                                End If

                                If v = ScreenRecording.recordingAreaType.Region Then
                                    openRecordingWindow = True
                                    recordingType = ScreenRecording.recordingAreaType.Region
                                End If
                            End If
                        Case "onDefaultUploadType"
                            If v <> "" Then
                                ' A non-empty upload type hides the upload chooser and fixes
                                ' btnUpload.Tag: "ftp" gives Server, any other value gives
                                ' YouTube. An empty value shows the chooser again.
                                toolUpload.Visible = False
                                If v = "ftp" Then
                                    btnUpload.Tag = UploadType.Server
                                Else
                                    btnUpload.Tag = UploadType.YouTube
                                End If
                            Else
                                toolUpload.Visible = True
                            End If
                        Case "onFTPURL"
                            ' Server values are URL-decoded, so characters such as "&" and "="
                            ' that would break the split above arrive percent-encoded.
                            VideoUploader.Settings.ServerURL = Tools.UrlDecode(v)
                        Case "onFTPUser"
                            VideoUploader.Settings.ServerUserName = Tools.UrlDecode(v)
                        Case "onFTPPass"
                            VideoUploader.Settings.ServerPassword = Tools.UrlDecode(v)
                        Case "onAutoUpload"
                            ' Only the exact lowercase "yes" turns these on; "Yes" or "1" give
                            ' False.
                            If (v = "yes") Then
                                App.AppAutoUpload = True
                            Else
                                App.AppAutoUpload = False
                            End If
                        Case "onDontShowAnyConfirm"
                            If (v = "yes") Then
                                App.AppDontShowAnyConfirm = True
                            Else
                                App.AppDontShowAnyConfirm = False
                            End If
                    End Select
                Next

                ' The click comes after the loop, so every upload and confirmation option is
                ' already set when recording starts, whatever the order of the pairs.
                If openRecordingWindow Then
                    If recordingType = ScreenRecording.recordingAreaType.FullScreen Then
                        Me.toolFullScreen.PerformClick()
                    Else
                        Me.toolRegion.PerformClick()
                    End If
                End If
            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Marks the close that follows as one the user started from panel p; AppClosing reads and
    ''' clears this flag.
    ''' </summary>
    Private Sub p_eventClose() Handles p.eventClose
        closedByUserClick = True
    End Sub

    ''' <summary>
    ''' Startup handler for the form. The order matters: configuration is read before the languages
    ''' that use it, languages before the menu built from them, and the output box is filled before
    ''' its change handler is attached. Any exception is logged and the rest of startup is skipped.
    ''' </summary>
    Private Sub AppLoad(ByVal sender As System.Object, ByVal eventArg As System.EventArgs)
        Try
            SingleInstance.CreateMutex()

            ' Turns off the WinForms check that throws when a control is used from a thread other
            ' than its creator, for every control in the process.
            System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False

            For Each item In Me.toolRecord.DropDownItems
                ' The exact type-name match leaves out separators and other item kinds; a subclass
                ' of ToolStripMenuItem would be left out too.
                If item.GetType().FullName = "System.Windows.Forms.ToolStripMenuItem" Then
                    AddHandler DirectCast(item, ToolStripMenuItem).Click, AddressOf RecordItemClick
                End If
            Next

            For Each item In Me.toolAudio.DropDownItems
                If item.GetType().FullName = "System.Windows.Forms.ToolStripMenuItem" Then
                    ' On XP the images are scaled to fit the item; elsewhere they keep their own
                    ' size.
                    If Tools.isXP() Then
                        DirectCast(item, ToolStripMenuItem).ImageScaling = ToolStripItemImageScaling.SizeToFit
                    Else
                        DirectCast(item, ToolStripMenuItem).ImageScaling = ToolStripItemImageScaling.None
                    End If
                    AddHandler DirectCast(item, ToolStripMenuItem).Click, AddressOf audioInputItemClick
                End If
            Next

            For Each item In Me.toolScreenshot.DropDownItems
                If item.GetType().FullName = "System.Windows.Forms.ToolStripMenuItem" Then
                    If Tools.isXP() Then
                        DirectCast(item, ToolStripMenuItem).ImageScaling = ToolStripItemImageScaling.SizeToFit
                    Else
                        DirectCast(item, ToolStripMenuItem).ImageScaling = ToolStripItemImageScaling.None
                    End If
                End If
            Next

            AddHandler Me.toolRecord.ButtonClick, AddressOf ToolRecordButtonClick
            AddHandler Me.toolCreateScheduleRecordTask.Click, AddressOf ToolCreateScheduleRecordTaskClick
            AddHandler Me.llScheduleTaskInfo.Click, AddressOf llScheduleTaskInfoClick
            AddHandler Me.toolScreenshot.ButtonClick, AddressOf toolScreenshotButtonClick
            AddHandler Me.toolVideoConverter.Click, AddressOf toolVideoConverterClick
            AddHandler Me.toolOptions.Click, AddressOf toolOptionsClick
            AddHandler Me.toolAbout.Click, AddressOf toolAboutClick
            AddHandler Me.toolProVersion.Click, AddressOf toolProVersionClick
            AddHandler Me.llVersionInfo.Click, AddressOf llVersionInfoClick
            AddHandler Me.toolViewLogs.Click, AddressOf toolViewLogsClick
            AddHandler Me.toolOpenForum.Click, AddressOf toolOpenForumClick

            AddHandler Me.toolFreeScreenCapture.Click, AddressOf toolFreeScreenCaptureClick
            AddHandler Me.toolScreenCapture.Click, AddressOf toolScreenCaptureClick
            AddHandler Me.toolVideoDownloader.Click, AddressOf toolVideoDownloaderClick
            AddHandler Me.toolDVDCreater.Click, AddressOf toolDVDCreaterClick
            AddHandler Me.toolFreeAudioRecorder.Click, AddressOf toolFreeAudioRecorderClick
            AddHandler Me.toolOnlineHelp.Click, AddressOf toolOnlineHelpClick
            AddHandler Me.p.eventHelp, AddressOf p_eventHelp
            AddHandler Me.toolCaptureCursor.Click, AddressOf toolCaptureCursorClick
            AddHandler Me.toolHideMeWhenScreenshot.Click, AddressOf toolHideMeWhenScreenshotClick

            AddHandler Me.btnOpen.Click, AddressOf btnOpenFolder_Click
            AddHandler Me.btnBrowse.Click, AddressOf btnBrowse_Click

            AddHandler ScreenRecording.eventStopped, AddressOf ScreenRecordingStopped
            AddHandler ScreenRecording.eventError, AddressOf eventRecordingError
            AddHandler ScreenRecording.eventRecording, AddressOf eventRecording
            AddHandler ScreenRecording.eventPaused, AddressOf eventPaused
            AddHandler ScreenRecording.eventWebcamWindowClosed, AddressOf eventWebcamWindowClosed

            AddHandler Me.btnDelete.Click, AddressOf btnDeleteFromList_Click
            AddHandler Me.btnRemove.Click, AddressOf btnRemoveFromList_Click
            AddHandler Me.btnPlay.Click, AddressOf btnPlay_Click
            AddHandler Me.btnConvert.Click, AddressOf btnAddToconvert_Click
            AddHandler Me.btnRename.Click, AddressOf btnRenameFromList_Click
            AddHandler Me.btnVideoEditor.Click, AddressOf btnVideoEditor_Click
            AddHandler Me.btnUpload.Click, AddressOf btnUpload_Click

            AddHandler Me.menuDelete.Click, AddressOf menuDelete_Click
            AddHandler Me.menuRemove.Click, AddressOf menuRemove_Click
            AddHandler Me.menuPlay.Click, AddressOf menuPlay_Click
            AddHandler Me.menuConvert.Click, AddressOf menuConvert_Click
            AddHandler Me.menuRename.Click, AddressOf menuRename_Click
            AddHandler Me.menuVideoEditor.Click, AddressOf menuVideoEditor_Click
            AddHandler Me.menuOpenFolder.Click, AddressOf menuOpenFolder_Click
            AddHandler Me.menuSelectAll.Click, AddressOf menuSelectAll_Click
            AddHandler Me.toolUploadToServer.Click, AddressOf toolUploadToServer_Click
            AddHandler Me.toolUploadToYouTube.Click, AddressOf toolUploadToYouTube_Click
            AddHandler Me.toolUploadSettings.Click, AddressOf toolUploadSettings_Click

            AddHandler Me.lvRecodList.SelectedIndexChanged, AddressOf lvRecodListSelectedIndexChanged
            AddHandler Me.lvRecodList.DoubleClick, AddressOf lvRecodListDoubleClick
            ' Attached before Lang.ChangeLanguage below, so a language change raised during
            ' startup reaches ChangeLanguageText like later ones.
            AddHandler Lang.LanguageChanged, AddressOf ChangeLanguageText

            ' Must come before the language calls, which read Config.appLanguage.
            Config.ReadConfig()

            Lang.InitLanguage()
            AddLanguageToMenu()
            Lang.ChangeLanguage(Config.appLanguage)

            Me.txtOuput.Text = Config.recOutputFolder
            ' Attached only after the box is filled from the config, so loading the saved folder
            ' does not fire outputFolderChanged.
            AddHandler Me.txtOuput.TextChanged, AddressOf outputFolderChanged

            Me.toolCaptureCursor.Checked = Config.screenshotIncludeMouse
            Me.toolHideMeWhenScreenshot.Checked = Config.screenshotHideMainWindow

            OperateListview.lv = Me.lvRecodList
            OperateListview.owner = Me

            Try
                ' Its own Try lets startup go on with an empty list if loading fails; BeginUpdate
                ' holds repainting until all items are added.
                RecordList.Load()

                With Me.lvRecodList
                    If RecordList.Lists IsNot Nothing Then
                        .BeginUpdate()
                        For Each li As RecordList.listInfo In RecordList.Lists
                            .Items.Add(New lvItem(li))
                        Next

                        .EndUpdate()
                    End If
                End With
            Catch ex As Exception

            End Try


            p.BorderStyle = BorderStyle.None

            AddHandler Hotkey.hotkeyManager.HotkeyPressed, AddressOf hotkeyManagerHotkeyPressed
            AddHandler editbox.LostFocus, AddressOf editbox_LostFocus
            AddHandler editbox.KeyDown, AddressOf editbox_KeyDown
            AddHandler editbox.KeyPress, AddressOf editbox_KeyPress

            asr.InitRecordingSystem()
            ScreenRecording.SetAudioSoundRecorder(asr)
            ' Both flags record the state before any install; ScreenCapturingComponentInstalled
            ' keeps it, so the check below asks Install again to learn whether Install() worked.
            ' VirtualSoundCardInstalled is read later by AppShown.
            ScreenCapturingComponentInstalled = Install.ScreenCapturingComponent.Installed
            VirtualSoundCardInstalled = Install.VirtualSoundCard.Installed

            If Not ScreenCapturingComponentInstalled Then
                Install.ScreenCapturingComponent.Install()
            End If

            If Install.ScreenCapturingComponent.Installed Then
                ScreenRecording.InitScreenRecordingVideoAudioFormat()
                Tools.log(Var.report.getOs)
                Tools.log(ScreenRecording.ScreenCapturer.Version)

            Else
                Tools.log("******* Install capture dlls faild *******")
            End If
            Tools.log(ScreenRecording.SoundRecorder.ProductVersion)
            If VirtualSoundCardInstalled Then
                Tools.log(ScreenRecording.CoreAudio.Version)
            End If

            If (TypeOf toolStrip.Renderer Is ToolStripProfessionalRenderer) Then
                ' Gives the tool strip square edges only when it uses the professional renderer;
                ' other renderers are left alone.
                DirectCast(toolStrip.Renderer, ToolStripProfessionalRenderer).RoundedEdges = False
            End If

            ScheduleTasks.LoadTask()
            ShowTaskbarMenu()
            ' Clears every check mark in the audio and recording drop-downs before the saved
            ' region settings are loaded.
            UncheckAllMenuItem(Me.toolAudio.DropDownItems)
            UncheckAllMenuItem(Me.toolRecord.DropDownItems)
            LoadRegionConfig()

            AddHandler Me.toolUpdates.Click, AddressOf showUpdates
            AddHandler Me.toolRegister.Click, AddressOf showRegistration
            Me.llVersionInfo.Text = App.Version
            Reg.Verify()
            AddHandler Reg.eventInvokedLicense, AddressOf eventInvokedLicense
            ' The register item stays visible only while Reg.Registered is False after Verify.
            Me.toolRegister.Visible = Not Reg.Registered

            ' Nothing for a Size is Size.Empty, so a saved size of 0 by 0 keeps the designer size.
            If Config.MainWindowSize <> Nothing Then
                Me.Size = Config.MainWindowSize
            End If

            ' Centres the window; the / division gives a Double that VB rounds to Integer, so
            ' (1920 - 801) / 2 = 559.5 becomes 560.
            Me.Location = New Point((Var.screenWidth - Me.Width) / 2, (Var.screenHeight - Me.Height) / 2)

            ZenvitorUpdater.InitAutoUpdate(App.Name, My.Resources.logo, Config.appLanguage, App.urlUpdate, Config.UserAppDataPath, Config.fileConfig, Me.webBrowserPushContent, Lang.upLatestVersion, False)
            AppResize()
        Catch ex As Exception
            Tools.log(ex.ToString)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Runs once the window is shown, after AppLoad. ExecAppArgs comes last, so launch options,
    ''' including a recording start, act on a loaded, visible window with hotkeys and audio input
    ''' settings in place.
    ''' </summary>
    Private Sub AppShown()
        Try
            ResizeWindow()
            If Config.hotkeyEnabled Then
                hotkeyRegisterAll()
            End If
            If Not VirtualSoundCardInstalled Then
                ' Only Yes opens the installer dialog; the sound component version is logged
                ' either way.
                If Tools.messageBox.showQueryMessagebox(Lang.recordVirtualSoundNotInstalled, Me, False) = Windows.Forms.DialogResult.Yes Then
                    Dim f As New frmInstall
                    f.ShowDialog()
                End If
                Tools.log(ScreenRecording.CoreAudio.Version)
            End If

            timerReg.Enabled = True

            LoadAudioInputConfig()

            ExecAppArgs()
        Catch ex As Exception
            Tools.log(ex.ToString)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Chooses between hiding to the tray and exiting. A close not flagged by p_eventClose always
    ''' exits. For a user close the flag is cleared at once; with exit confirmation on, OK goes on
    ''' and any other answer cancels. Then appCloseToTray hides the window and cancels the close,
    ''' else AppExit ends the process. With confirmation and tray both on, pressing OK leaves the
    ''' program running hidden.
    ''' </summary>
    Private Sub AppClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If closedByUserClick Then
            closedByUserClick = False
            If Config.appExitConfirm Then
                If Tools.messageBox.ShowExitConfirm = Windows.Forms.DialogResult.OK Then
                    If Config.appCloseToTray Then
                        AppHide()
                        AppShowBalloonTip()
                        e.Cancel = True
                    Else
                        AppExit()
                    End If
                Else
                    e.Cancel = True
                End If
            Else
                If Config.appCloseToTray Then
                    AppHide()
                    AppShowBalloonTip()
                    e.Cancel = True
                Else
                    AppExit()
                End If
            End If
        Else
            AppExit()
        End If
    End Sub

    ''' <summary>
    ''' hidedToTray is set on every hide, but the 1000 ms balloon shows only on the first hide of
    ''' the process, since showedBalloonTip is never cleared here.
    ''' </summary>
    Private Sub AppShowBalloonTip()
        Try
            hidedToTray = True
            If Not showedBalloonTip Then
                showedBalloonTip = True
                TrayIcon.ShowBalloonTip(1000, App.Name, Lang.commIsStillRunning.Replace("[#AppName#]", App.Name), ToolTipIcon.None)
            End If
        Catch ex As Exception
            Tools.log(ex.ToString)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Saves state and ends the process. The window bounds are stored as "X,Y,Width,Height", for
    ''' example "100,50,800,600". The webcam window, recording and audio capture are stopped before
    ''' the config and list are saved, hotkeys released and the report sent.
    ''' </summary>
    Public Sub AppExit()
        Try
            Tools.log("##### Exiting...")
            Config.locationMainWindow = String.Format("{0},{1},{2},{3}", Me.Location.X, Me.Location.Y, Me.Size.Width, Me.Size.Height)

            TrayIcon.Visible = False
            Me.Visible = False

            If ScreenRecording.currentRecordingWebcamWindow IsNot Nothing Then
                ScreenRecording.currentRecordingWebcamWindow.Close()
            End If

            ScreenRecording.StopRecording()
            ScreenRecording.CoreAudio.Stop()
            Config.SaveConfig()
            RecordList.Save()
            hotkeyUnregisterAll()
            Var.report.StartReport(Reg.UserEmail, App.AppType)

            ' Shutdown is requested only after the config and list have been saved.
            If needShutdownComputer Then
                Tools.log("##### Shut down computer")
                SystemOperation.ShutDown()
            End If
            ' The End in the Finally block runs after this Return or after a logged exception, so
            ' the process terminates on every path and callers never regain control.
            Return
        Catch ex As Exception
            Tools.log(ex.ToString)
            Return
        Finally
            End
        End Try
    End Sub

    ''' <summary>
    ''' Two fixed 70-pixel columns; the name column takes the list width less 160, leaving 20 pixels
    ''' spare, so a 500-pixel list gives a 340-pixel name column.
    ''' </summary>
    Private Sub AppResize()
        Try
            With Me.lvRecodList
                .Columns(1).Width = 70
                .Columns(2).Width = 70
                .Columns(0).Width = .Width - 160
            End With
        Catch ex As Exception
            Tools.log(ex.ToString)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Used when closing to the tray; AppActive undoes each step.
    ''' </summary>
    Private Sub AppHide()
        Try
            Me.Hide()
            ' Hidden from the taskbar too, so the window can be reached only through the tray icon
            ' until AppActive runs. On X11 a hidden window has no taskbar entry, and Mono would make
            ' the window anew and leave its old child windows on the screen.
            If Environment.OSVersion.Platform <> PlatformID.Unix Then Me.ShowInTaskbar = False
        Catch ex As Exception
            Tools.log(ex.ToString)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Brings back a window hidden by AppHide: restores its taskbar entry except on Unix, as
    ''' AppHide skips it there, then shows and focuses it and resets the cursor. hidedToTray is
    ''' cleared even when the form is already disposed.
    ''' </summary>
    Private Sub AppActive()
        Try
            If Not Me.IsDisposed Then
                If Environment.OSVersion.Platform <> PlatformID.Unix Then Me.ShowInTaskbar = True
                Me.Show()
                Me.Activate()
                Me.Cursor = System.Windows.Forms.Cursors.Arrow
            End If
            hidedToTray = False
        Catch ex As Exception
            Tools.log(ex.ToString)
            Return
        End Try
    End Sub

End Class
