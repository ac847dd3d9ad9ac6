' Runs the main window's recording, screenshot and menu actions. The record button and the tray
' menu both lead into StartRecording, which reads the capture area from Config, gets an output
' path, hides the window, shows optional tips and a countdown, and then hands off to the
' ScreenRecording module along with a control bar. When recording ends, ScreenRecordingStopped
' restores the window and inserts the new file at the top of the recording list. The tool-strip
' handlers write the chosen area, around-mouse size, audio source and audio format into Config,
' and the Load routines rebuild those check marks from Config. A WndProc override turns the
' client-area edges into resize zones.
#Region "Import"

Imports FreeScreenRecorder.ScreenRecording
Imports AForge.Controls
Imports System.Drawing.Drawing2D
Imports System.Xml.XPath
Imports System.Text.RegularExpressions
Imports System
Imports System.Threading
Imports FreeScreenRecorder.RecordList
Imports System.Web
Imports System.ComponentModel
Imports FreeScreenRecorder.Lang
Imports LorviVio.CommShare
Imports ApowersoftCoreAudio
Imports System.Security.Principal
Imports Microsoft.Win32

#End Region

Partial Public Class frmMain
    Inherits Form

#Region "Members"

#Region "Recording"

    ''' <summary>
    ''' Acts as a toggle for the record button and the tray menu. The same call resumes a paused
    ''' recording, stops a running one, or starts a new one from the settings in Config. Any
    ''' exception is logged and swallowed, so a failure leaves the recording not started and shows
    ''' no message to the user.
    ''' </summary>
    Private Sub StartRecording()
        Try

            'unregister event
            RemoveHandler eventUnregTimeOut, AddressOf ScreenRecordingUnregTimeOut
            ' Removing before adding keeps exactly one subscription, however many times this
            ' method runs. A RemoveHandler for a delegate that was never added does nothing.
            AddHandler eventUnregTimeOut, AddressOf ScreenRecordingUnregTimeOut

            'pause / resume / start
            Select Case Status
                Case recordingStatus.Paused
                    'resume
                    ResumeRecording()
                ' While recording, this entry point stops rather than pauses. Pausing is reached
                ' through menuPause_Click instead.
                Case recordingStatus.Started
                    'stop
                    StopRecording()
                Case recordingStatus.Stopped
                    'start

                    'recording around mouse, webcam need not confirm and item exist, push start button again to stop recording
                    If Config.recCaptureAreaType = ScreenRecording.recordingAreaType.Webcam Then
                        ' Pressing start again while a webcam window exists passes the command to
                        ' that window. No output path is asked for and no window is hidden.
                        If Not currentRecordingWebcamWindow Is Nothing Then
                            currentRecordingWebcamWindow.StartRecording()
                            Exit Sub
                        End If
                    End If

                    If Config.recCaptureAreaType = ScreenRecording.recordingAreaType.Region Then
                        ' A region selector that is still open means a selection is already in
                        ' progress, so a second press is ignored. The field is cleared as soon as
                        ' that dialog returns.
                        If Not selectRecordRegion Is Nothing Then
                            Exit Sub
                        End If
                    End If

                    'store start info


                    Dim outputfile As String = ""
                    ' With auto-naming off, audio, around-mouse and full-screen capture ask for
                    ' the path up front. Region capture asks only after the area is chosen, and
                    ' webcam never asks here. An empty result from the save dialog cancels the
                    ' start.
                    If Config.recAutoGenerateOutputFilename = False Then
                        Select Case Config.recCaptureAreaType
                            Case recordingAreaType.OnlyAudio
                                'SaveFileDialog to select output filename
                                outputfile = Tools.getSaveFileName(Config.filterSaveRecordAudio, getAutoName(recordingType.audio, False), "")
                                If outputfile = "" Then Exit Sub
                            Case recordingAreaType.AroundMouse, recordingAreaType.FullScreen
                                'SaveFileDialog to select output filename
                                outputfile = Tools.getSaveFileName(Config.filterSaveRecordVideo, getAutoName(recordingType.video, False), "")
                                If outputfile = "" Then Exit Sub
                        End Select
                    End If

                    'hide main window
                    If Config.recCaptureAreaType <> recordingAreaType.OnlyAudio And Config.recCaptureAreaType <> recordingAreaType.Webcam Then
                        If Config.generalMinimizeWhenRecording Then
                            AppHide()
                        End If
                    End If

                    Dim rect As Rectangle = New Rectangle()
                    Select Case Config.recCaptureAreaType
                        Case recordingAreaType.Region
                            'show selected region
                            selectRecordRegion = New selectRecordRegion(False)
                            ' Only OK yields a rectangle. Any other result cancels and restores
                            ' the window as described above.
                            If selectRecordRegion.ShowDialog() = DialogResult.OK Then
                                rect = selectRecordRegion.SelectedImageRect

                                selectRecordRegion = Nothing

                                'SaveFileDialog to select output filename
                                If Config.recAutoGenerateOutputFilename = False Then
                                    outputfile = Tools.getSaveFileName(Config.filterSaveRecordVideo, getAutoName(recordingType.video, False), "")
                                    If outputfile = "" Then
                                        ' Save cancelled: bring back the window hidden above, as below.
                                        If Config.generalMinimizeWhenRecording And Not hidedToTray Then AppActive()
                                        Exit Sub
                                    End If
                                End If

                            Else
                                selectRecordRegion = Nothing

                                If Config.generalMinimizeWhenRecording Then
                                    If Not hidedToTray Then
                                        AppActive()
                                    End If
                                End If

                                Exit Sub
                            End If

                            CurrentRecordingAreaType = recordingAreaType.Region

                        Case recordingAreaType.FullScreen
                            If Config.generalMinimizeWhenRecording Then
                                AppHide()
                            End If

                            ' The primary screen's bounds, so full-screen capture covers one
                            ' monitor.
                            rect = My.Computer.Screen.Bounds

                            CurrentRecordingAreaType = recordingAreaType.FullScreen

                        ' Audio-only capture opens its own window, which supplies the picture box
                        ' for the level display and acts as the owner form. It then returns
                        ' without the tips, countdown, boundary or control bar.
                        Case recordingAreaType.OnlyAudio
                            'recording audio
                            Dim frmCapture As New frmRecordingAudio()
                            frmCapture.Show()

                            Tools.log("OnlyAudio: StartRecording")

                            CurrentRecordingAreaType = recordingAreaType.OnlyAudio
                            ScreenRecording.StartRecording(ScreenRecording.recordingType.audio, frmCapture.AudioRecorderVisualFeedbackPicturebox, outputfile, frmCapture)

                            Tools.log("OnlyAudio: " + outputfile)

                            Exit Sub
                        Case recordingAreaType.Webcam
                            ' The existing webcam window is reused rather than opening a second
                            ' one. Recording then starts from that window, not from here.
                            If currentRecordingWebcamWindow IsNot Nothing Then
                                currentRecordingWebcamWindow.Show()
                            Else
                                Dim frmCapture As New frmWebcam
                                frmCapture.Show()
                            End If
                            Exit Sub
                    End Select

                    ' With confirmations disabled, the jump skips both tip dialogs and the
                    ' countdown, and goes straight to the boundary and the recording start.
                    If App.AppDontShowAnyConfirm Then
                        GoTo Capture
                    End If

                    'show control bar tip if capture around mouse
                    If Not Config.recCaptureAreaType = recordingAreaType.AroundMouse Then
                        ' The full-screen tip appears only when ShowControlBar, called without a
                        ' bar, returns False and the tip setting is still on.
                        If Not ScreenRecording.ShowControlBar(rect, Nothing) Then
                            If Config.recTipsFullscreenRecording Then
                                ShowRecordingTips(recordingTipsType.fullScreen, Nothing)
                            End If
                        End If
                    End If

                    'Show hotkey tip in full screen and region mode
                    If Not Config.recCaptureAreaType = recordingAreaType.FullScreen Then
                        ' Shown for every area that reaches here except full screen. Answering Yes
                        ' turns the tip off for good, and any other answer keeps it on.
                        If Config.recTipsHotkey Then
                            If Config.hotkeyEnabled Then
                                Dim frmTips As New frmRecordingTips(recordingTipsType.hotkey)
                                If frmTips.ShowDialog() = DialogResult.Yes Then
                                    Config.recTipsHotkey = False
                                Else
                                    Config.recTipsHotkey = True
                                End If
                            End If
                        End If
                    End If


                    ' The countdown is modal, so recording begins only after it closes. Its
                    ' rectangle is the capture area, which is empty for around-mouse capture.
                    If Config.recCountdownBeforeRecording Then
                        Dim frmCountdown As New frmCountdown(rect)
                        frmCountdown.ShowDialog()
                    End If
Capture:
                    'show region box
                    If Config.recShowBoundary Then
                        ' Of the area types that can reach this point, only a region gets the
                        ' boundary box, because full screen and around-mouse are excluded here.
                        If Config.recCaptureAreaType <> recordingAreaType.AroundMouse And Config.recCaptureAreaType <> recordingAreaType.FullScreen Then
                            Dim frmRegionBox As New frmRegionBox(rect, outputfile)
                            frmRegionBox.Show()
                        End If
                    End If

                    'show control bar and start recording
                    If Config.recCaptureAreaType <> recordingAreaType.AroundMouse Then
                        Dim frmControlBar As New frmControlBar(rect.Location, rect.Size)

                        If Not Config.recShowToolbar Then
                            ' The control bar is still created and positioned when the toolbar is
                            ' turned off. It is only made fully transparent.
                            frmControlBar.Opacity = 0
                        End If

                        'refresh rect include borderline
                        Dim rectAroundControl As Rectangle = rect
                        ' Grows the rectangle by the border width on every side so the control bar
                        ' sits outside the drawn border. For example, with a border width of 2, a
                        ' rect of (100,100,640,480) becomes (98,98,644,484).
                        rectAroundControl.Location -= New Point(RegionBorderWidth, RegionBorderWidth)
                        rectAroundControl.Size += New Size(RegionBorderWidth * 2, RegionBorderWidth * 2)

                        ScreenRecording.ShowControlBar(rectAroundControl, frmControlBar)

                        ScreenRecording.StartRecording(recordingType.video, rect, outputfile)
                    Else
                        ' Around-mouse capture has no fixed rectangle. It records a box of
                        ' Config.recAroundMouseSize that follows the cursor, and it gets no
                        ' control bar.
                        ScreenRecording.CurrentRecordingAreaType = recordingAreaType.AroundMouse
                        ScreenRecording.StartRecording(recordingType.video, Config.recAroundMouseSize, outputfile)
                    End If
            End Select

        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' start recording new thread
    ''' </summary>
    ''' <param name="type"></param>
    ''' <param name="rect"></param>
    ''' <remarks></remarks>
    Private Sub StartRecording(ByVal type As ScreenRecording.recordingAreaType, ByVal rect As Rectangle)
        ' Starts a recording for an area and rectangle chosen by the caller, with no save dialog,
        ' tips or countdown. The output file passed on is always the empty string. The boundary
        ' test reads Config.recCaptureAreaType, not the type argument.
        Try
            Dim outputfile As String = ""

            If Not type = recordingAreaType.OnlyAudio Then
                If Config.generalMinimizeWhenRecording Then
                    AppHide()
                End If

                ' The area type is recorded before the control bar and the recorder start so that
                ' they see the current mode.
                ScreenRecording.CurrentRecordingAreaType = type

                'show region box
                If Config.recShowBoundary Then
                    If Config.recCaptureAreaType <> recordingAreaType.AroundMouse Then
                        Dim frmRegionBox As New frmRegionBox(rect, outputfile)
                        frmRegionBox.Show()
                    End If
                End If

                Dim frmControlBar As New frmControlBar(rect.Location, rect.Size)

                If Not Config.recShowToolbar Then
                    frmControlBar.Opacity = 0
                End If

                'refresh rect include borderline
                Dim rectAroundControl As Rectangle = rect
                rectAroundControl.Location -= New Point(RegionBorderWidth, RegionBorderWidth)
                rectAroundControl.Size += New Size(RegionBorderWidth * 2, RegionBorderWidth * 2)

                ScreenRecording.ShowControlBar(rectAroundControl, frmControlBar)

                ScreenRecording.StartRecording(recordingType.video, rect, outputfile)
            Else
                'recording audio
                Dim frmCapture As New frmRecordingAudio()
                frmCapture.Show()
                ' The audio path mirrors the audio-only branch of the parameterless
                ' StartRecording, but without logging.
                ScreenRecording.StartRecording(recordingType.audio, frmCapture.AudioRecorderVisualFeedbackPicturebox, outputfile, frmCapture)
            End If


        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

    Private Sub ScreenRecordingUnregTimeOut()
        ' Shown modally on whatever thread raises eventUnregTimeOut.
        frmTrialReminder.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns the UI to the idle state once a recording ends: the timer is off, the tray icon and
    ''' tooltip are reset, and the record button is back to start. It then lists the new file. Any
    ''' exception is logged and swallowed.
    ''' </summary>
    Private Sub ScreenRecordingStopped()
        Try
            'stop timer
            timerRecording.Enabled = False

            'change tray icon
            TrayIcon.Icon = My.Resources.logo

            toolRecord.DropDown.Enabled = True
            toolRecord.Image = My.Resources.startRecording
            toolRecord.Text = Lang.btnStart
            lblReadyInfo.Text = Lang.commReady

            ' The window is brought back before the list changes, so the selection and focus below
            ' land on a visible form.
            AppActive()

            'add new item to listview
            With lvRecodList
                ' BeginUpdate and EndUpdate stay paired inside this check. Nothing is added when
                ' Lists is Nothing or when getListInfo returns Nothing for the recorded file.
                If Not Lists Is Nothing Then
                    .BeginUpdate()

                    Dim listInfo As listInfo = getListInfo(ScreenRecording.currentRecordingFile)
                    If Not listInfo Is Nothing Then
                        ' The newest recording goes to index 0. Clearing the other selections
                        ' first leaves it as the only selected row.
                        .Items.Insert(0, New lvItem(listInfo))
                        'remove all selection
                        For Each item As lvItem In .SelectedItems
                            item.Selected = False
                        Next
                        'select the new one
                        .Items(0).Selected = True

                        'auto upload 
                        If (App.AppAutoUpload) Then
                            ' The new item is selected before the click, so the upload button runs
                            ' with the just-recorded file as the selection.
                            btnUpload.PerformClick()
                        End If
                    End If

                    .EndUpdate()
                End If

                ' Focus is set even when no item was added.
                .Focus()
            End With

            'stop timer
            timerRecording.Enabled = False

            'change title
            TrayIcon.Text = App.Name
            TrayIcon.Icon = My.Resources.logo

        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

#End Region

#Region "Screenshot"

    Private Sub StartScreenshot()
        Try
            ' While screenCapture holds a selector form, further calls do nothing, so only one
            ' screenshot selector can be open. The close handler is attached before Show so the
            ' close is always seen.
            If screenCapture Is Nothing Then
                ' The busy cursor covers the time the selector form takes to be built, and the
                ' cursor is reset before it is shown.
                Me.Cursor = Cursors.AppStarting

                If Config.screenshotHideMainWindow Then
                    AppHide()
                End If

                screenCapture = New selectScreenshotRegion()
                AddHandler screenCapture.FormClosed, AddressOf SelectScreenShotRegion_Closed

                Me.Cursor = Cursors.Arrow

                screenCapture.Show()

            End If
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

#End Region

#Region "Schedule Task"

    Private Sub CreateScheduleRecordTask()
        ' The status is refreshed only after the modal dialog closes, so it reflects any task
        ' created or changed in it.
        frmScheduleTask.ShowDialog()
        RefreshScheduleTaskStatus()
    End Sub

#End Region

    Private Sub StartConverting()
        ' Converting happens in the browser at the configured online converter address, not inside
        ' the app.
        Tools.Open(App.OnlineConverterUrl)
    End Sub

    Private Sub ViewLogs()
        ' Setting the owner before the modal call keeps the log viewer tied to this window.
        frmViewLog.Owner = Me
        frmViewLog.ShowDialog()
    End Sub

#Region "Interface"

    ''' <summary>
    ''' Turns the saved audio settings into one checked item in the audio menu. With sound recording
    ''' off, "none" is checked whatever source is saved. A source value outside the three cases
    ''' leaves every item unchecked.
    ''' </summary>
    Private Sub LoadAudioInputConfig()
        Try
            If Config.recRecordSound Then
                Select Case Config.recAudioRecordFrom
                    Case ApowersoftCoreAudio.ApowersoftCoreAudio.RecordFrom.SystemSound : toolSystemSound.Checked = True
                    Case ApowersoftCoreAudio.ApowersoftCoreAudio.RecordFrom.DeviceSound : toolDeviceSound.Checked = True
                    Case ApowersoftCoreAudio.ApowersoftCoreAudio.RecordFrom.SystemSoundAndDeviceSound : toolBothSystemSoundAndDeviceSound.Checked = True
                End Select

            Else
                toolNoneAudio.Checked = True

            End If
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Load region config & audio format
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadRegionConfig()
        ' Sets the area check mark from Config, then fills the around-mouse and audio-format
        ' submenus from the configured lists. It adds items on every call, so calling it twice
        ' duplicates the entries.
        Try

            Select Case Config.recCaptureAreaType
                Case recordingAreaType.Region : toolRegion.Checked = True
                Case recordingAreaType.FullScreen : toolFullScreen.Checked = True
                Case recordingAreaType.Webcam : toolWebcam.Checked = True
                Case recordingAreaType.OnlyAudio : toolOnlyAudio.Checked = True
                Case recordingAreaType.AroundMouse : toolAroundMouse.Checked = True
            End Select

            'load aroundmouse item
            For Each item As String In Config.recordingAroundMouseRegion
                Dim regionSize As Size = Tools.getRegionSize(item)
                ' A size as wide or as tall as the screen is left out, because the test is >=. For
                ' example, on a 1366 by 768 screen, a size of 1280 by 720 is kept, while 1366 by
                ' 600 and 1920 by 1080 are both skipped.
                If regionSize.Width >= screenWidth OrElse regionSize.Height >= screenHeight Then Continue For

                Dim menuItem As New ToolStripMenuItem
                menuItem.Text = item
                If Tools.isXP() Then
                    menuItem.ImageScaling = ToolStripItemImageScaling.SizeToFit
                Else
                    menuItem.ImageScaling = ToolStripItemImageScaling.None
                End If

                ' The entry whose parsed size equals the saved around-mouse size starts out
                ' checked.
                If regionSize = Config.recAroundMouseSize Then
                    menuItem.Checked = True
                End If

                AddHandler menuItem.Click, AddressOf AroundMouseToolStripMenuItemClicked
                toolAroundMouse.DropDownItems.Add(menuItem)

            Next

            'load audio format item
            For Each item As String In Config.recordingAudioFormat
                Dim menuItem As New ToolStripMenuItem
                menuItem.Text = item
                If Tools.isXP() Then
                    menuItem.ImageScaling = ToolStripItemImageScaling.SizeToFit
                Else
                    menuItem.ImageScaling = ToolStripItemImageScaling.None
                End If

                ' The match is a substring test of the lowercased text, so any entry whose text
                ' contains the saved format name is checked, and more than one can be.
                If menuItem.Text.ToLower.Contains(Config.recRecordAudioFormat) Then
                    menuItem.Checked = True
                End If

                AddHandler menuItem.Click, AddressOf RecordAudioFormatToolStripMenuItemClicked
                toolOnlyAudio.DropDownItems.Add(menuItem)

            Next

        Catch ex As Exception
            Tools.log(ex.ToString())
        End Try
    End Sub

    Private Sub LoadShareToConfig()
        LoadShareTo(toolShareTo, App.shareText, App.urlHome, Config.appLanguage)
    End Sub

    ''' <summary>
    ''' Uncheck all menuItem
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UncheckAllMenuItem(ByVal DropDownItems As ToolStripItemCollection)
        ' Clears the check on items whose exact runtime type is ToolStripMenuItem. Separators and
        ' subclasses are skipped, and Checked is set through late binding. Errors are logged, not
        ' raised.
        Try
            For Each item In DropDownItems
                If item.GetType().FullName = "System.Windows.Forms.ToolStripMenuItem" Then
                    item.Checked = False
                End If
            Next

        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

    Private Sub RegionToolStripMenuItemClicked(ByVal sender As System.Windows.Forms.ToolStripMenuItem, ByVal e As System.EventArgs)
        ' Makes the clicked area the only checked one, saves it as the capture area, and then
        ' clicks the record button, so choosing an area starts recording at once. A sender that
        ' matches none of the five items leaves the area unchanged but still starts.
        Try
            'remove checked from other toolstripitem
            UncheckAllMenuItem(toolRecord.DropDownItems)
            sender.Checked = True

            If sender Is toolRegion Then
                Config.recCaptureAreaType = recordingAreaType.Region
            End If

            If sender Is toolFullScreen Then
                Config.recCaptureAreaType = recordingAreaType.FullScreen
            End If

            If sender Is toolWebcam Then
                Config.recCaptureAreaType = recordingAreaType.Webcam
            End If

            If sender Is toolOnlyAudio Then
                Config.recCaptureAreaType = recordingAreaType.OnlyAudio
            End If

            If sender Is toolAroundMouse Then
                Config.recCaptureAreaType = recordingAreaType.AroundMouse
            End If

            'start record
            toolRecord.PerformButtonClick()

        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

    Private Sub AudioToolStripMenuItemClicked(ByVal sender As ToolStripMenuItem, ByVal e As EventArgs)
        Try
            ' This item only opens a link. The check marks and audio settings stay as they were.
            If sender Is toolAudioRecorderPro Then
                Tools.Open(App.urlAudioRecorderPro)
            Else
                UncheckAllMenuItem(toolAudio.DropDownItems)
                sender.Checked = True

                ' Choosing "none" only switches sound off and keeps the last source. A later pick
                ' of a source turns sound on and replaces it.
                If sender Is toolNoneAudio Then
                    Config.recRecordSound = False
                Else
                    Config.recRecordSound = True

                    If sender Is toolSystemSound Then Config.recAudioRecordFrom = ApowersoftCoreAudio.ApowersoftCoreAudio.RecordFrom.SystemSound
                    If sender Is toolDeviceSound Then Config.recAudioRecordFrom = ApowersoftCoreAudio.ApowersoftCoreAudio.RecordFrom.DeviceSound
                    If sender Is toolBothSystemSoundAndDeviceSound Then Config.recAudioRecordFrom = ApowersoftCoreAudio.ApowersoftCoreAudio.RecordFrom.SystemSoundAndDeviceSound

                End If
            End If

        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the around-mouse parent and the clicked size, saves that size as the around-mouse
    ''' area, and then starts recording.
    ''' </summary>
    Private Sub AroundMouseToolStripMenuItemClicked(ByVal sender As System.Windows.Forms.ToolStripMenuItem, ByVal e As System.EventArgs)
        'remove checked from other toolstripitem
        UncheckAllMenuItem(toolRecord.DropDownItems)
        With toolAroundMouse
            UncheckAllMenuItem(.DropDownItems)
            .Checked = True
        End With

        sender.Checked = True

        ' Clears every other size entry under around-mouse, leaving the clicked size as the one
        ' checked size.
        For Each item As ToolStripMenuItem In toolAroundMouse.DropDownItems
            If Not item Is sender Then item.Checked = False
        Next

        'start to record around mouse
        Config.recCaptureAreaType = recordingAreaType.AroundMouse
        Config.recAroundMouseSize = Tools.getRegionSize(sender.Text)

        toolRecord.PerformButtonClick()
    End Sub

    Private Sub RecordAudioFormatToolStripMenuItemClicked(ByVal sender As System.Windows.Forms.ToolStripMenuItem, ByVal e As System.EventArgs)
        'remove checked from other toolstripitem
        UncheckAllMenuItem(toolRecord.DropDownItems)
        With toolOnlyAudio
            ' The children are cleared only when audio-only was not already selected, and the loop
            ' below enforces a single checked format either way.
            If Not .Checked Then
                UncheckAllMenuItem(.DropDownItems)
                .Checked = True
            End If
        End With

        sender.Checked = True

        For Each item As ToolStripMenuItem In toolOnlyAudio.DropDownItems
            If Not item Is sender Then item.Checked = False
        Next

        ' The tests run in order and do not stop at a match, so text containing more than one name
        ' keeps the last one. For example, text with both "mp3" and "wav" saves "wav". Text with
        ' none of the names keeps the previous format.
        If sender.Text.ToLower.Contains("mp3") Then Config.recRecordAudioFormat = "mp3"
        If sender.Text.ToLower.Contains("aac") Then Config.recRecordAudioFormat = "aac"
        If sender.Text.ToLower.Contains("ogg") Then Config.recRecordAudioFormat = "ogg"
        If sender.Text.ToLower.Contains("wma") Then Config.recRecordAudioFormat = "wma"
        If sender.Text.ToLower.Contains("wav") Then Config.recRecordAudioFormat = "wav"

        Config.recCaptureAreaType = recordingAreaType.OnlyAudio

        toolRecord.PerformButtonClick()
    End Sub

#End Region

#Region "Resize Window"

    Private Sub btnResize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnResize.MouseDown
        ' Mouse capture is released first so the system command sent next can take over the drag
        ' from the button.
        ReleaseCapture()
        SendMessage(Me.Handle, WM_SYSCOMMAND, 61448, 0)
    End Sub

    ''' <summary>
    ''' Lets the base class handle the message first, then for hit tests replaces the result with a
    ''' border code when the cursor is near an edge. The order matters, because the base result is
    ''' overwritten only in those edge zones.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
        Try
            If m.Msg = WM_NCHITTEST Then
                ' Retrieve the cursor position; both words are signed, negative left of or above the primary screen
                Dim pointcursor As Point = New Point(CInt(m.LParam.ToInt64() << 48 >> 48), CInt(m.LParam.ToInt64() << 32 >> 48))

                'Convert the cursor position to a position relative to the upper left corner of the form  
                pointcursor = Me.PointToClient(pointcursor)

                'at the top of the form while the form is not maximized set result to the appropriate return code  
                If Not Me.WindowState = FormWindowState.Maximized Then
                    ' space is the grab width in client pixels, and corners are tested before
                    ' edges. For example, with a client height of 400 and space 10, the bottom
                    ' edge zone is Y >= 390. A maximized window gets no resize zones.
                    If pointcursor.X <= space Then
                        If pointcursor.Y <= space Then
                            m.Result = CType(HTTOPLEFT, IntPtr)
                        ElseIf pointcursor.Y >= ClientSize.Height - space Then
                            m.Result = CType(HTBOTTOMLEFT, IntPtr)
                        Else
                            m.Result = CType(HTLEFT, IntPtr)
                        End If
                    ElseIf pointcursor.X >= ClientSize.Width - space Then
                        If pointcursor.Y <= space Then
                            m.Result = CType(HTTOPRIGHT, IntPtr)
                        ElseIf pointcursor.Y >= ClientSize.Height - space Then
                            m.Result = CType(HTBOTTOMRIGHT, IntPtr)
                        Else
                            m.Result = CType(HTRIGHT, IntPtr)
                        End If
                    Else
                        ' In the middle band with no top or bottom match, the base class's
                        ' hit-test result stands.
                        If pointcursor.Y <= space Then
                            m.Result = CType(HTTOP, IntPtr)
                        ElseIf pointcursor.Y >= ClientSize.Height - space Then
                            m.Result = CType(HTBOTTOM, IntPtr)
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

#End Region

#Region "ListView Events"

    ''' <summary>
    ''' Every action needs at least one selected recording, and the upload button follows the
    ''' YouTube item's state.
    ''' </summary>
    Private Sub lvRecodListSelectedIndexChanged()
        With lvRecodList
            Dim selectedCount As Integer = .SelectedItems.Count
            btnConvert.Enabled = selectedCount > 0
            btnPlay.Enabled = selectedCount > 0
            btnDelete.Enabled = selectedCount > 0
            btnRemove.Enabled = selectedCount > 0
            btnRename.Enabled = selectedCount > 0
            btnVideoEditor.Enabled = selectedCount > 0
            toolUploadToYouTube.Enabled = selectedCount > 0
            toolUploadToServer.Enabled = selectedCount > 0
            btnUpload.Enabled = toolUploadToYouTube.Enabled
        End With
    End Sub

    Private Sub lvRecodListDoubleClick()
        OperateListview.Play()
    End Sub

    Private Sub cmsListview_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles cmsListview.Opening
        With lvRecodList
            ' Each item is re-enabled every time the menu opens. "Select all" needs only at least
            ' one row, and the rest need a selection.
            menuConvert.Enabled = (.SelectedItems.Count > 0)
            menuPlay.Enabled = (.SelectedItems.Count > 0)
            menuDelete.Enabled = (.SelectedItems.Count > 0)
            menuRemove.Enabled = (.SelectedItems.Count > 0)
            menuRename.Enabled = (.SelectedItems.Count > 0)
            menuSelectAll.Enabled = (.Items.Count > 0)

            menuVideoEditor.Enabled = (.SelectedItems.Count > 0)
        End With
    End Sub

#End Region

#Region "TrayIcon"

    Private Sub menuPause_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuPause.Click
        ' Unlike the record button, this item pauses a running recording instead of stopping it.
        Select Case ScreenRecording.Status
            Case recordingStatus.Paused
                'resume
                ResumeRecording()
            Case recordingStatus.Started
                'pause
                PauseRecording()
            Case recordingStatus.Stopped
                'start
                StartRecording()
        End Select
    End Sub

    Private Sub menuStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuStop.Click
        'stop
        StopRecording()
    End Sub

    Private Sub menuOpenMainWindow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuOpenMainWindow.Click
        AppActive()
    End Sub

    Private Sub menuShowRecordingToolbar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuShowRecordingToolbar.Click
        ' Shows the control bar again without an area argument.
        ScreenRecording.ShowControlBar()
    End Sub

    Private Sub menuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuExit.Click
        Me.Close()
    End Sub

    Private Sub cmsTray_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles cmsTray.Opening
        ' The texts are rebuilt every time the menu opens, so a change of language shows without
        ' restarting.
        menuExit.Text = Lang.commExit
        menuOpenMainWindow.Text = Lang.commOpenMainWindow.Replace("[#AppName#]", App.Name)

        menuShowRecordingToolbar.Text = Lang.commShowRecordingToolbar

        'status
        menuStop.Text = Lang.btnStopRecording

        Select Case ScreenRecording.Status
            Case recordingStatus.Paused
                menuPause.Text = Lang.btnResume
                menuPause.Image = My.Resources.startRecording
                menuStop.Enabled = True
                ' The toolbar item is live only for video recording that is not around-mouse,
                ' matching the cases in which StartRecording creates a control bar.
                menuShowRecordingToolbar.Enabled = currentRecordingType = recordingType.video AndAlso (Not CurrentRecordingAreaType = recordingAreaType.AroundMouse)
            Case recordingStatus.Started
                menuPause.Text = Lang.btnPause
                menuPause.Image = My.Resources.pauseRecording
                menuStop.Enabled = True
                menuShowRecordingToolbar.Enabled = currentRecordingType = recordingType.video AndAlso (Not CurrentRecordingAreaType = recordingAreaType.AroundMouse)
            Case recordingStatus.Stopped
                menuPause.Text = Lang.btnStartRecording
                menuPause.Image = My.Resources.startRecording
                ' With nothing recording, stop is disabled and the first item starts a new
                ' recording.
                menuStop.Enabled = False
                menuShowRecordingToolbar.Enabled = False
        End Select
    End Sub

#End Region

#End Region
End Class
