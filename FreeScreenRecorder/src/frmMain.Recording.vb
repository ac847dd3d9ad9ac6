Partial Public Class frmMain

#Region "Recording"

    Private Sub ToolRecordButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        StartRecording()
    End Sub

    Private Sub RecordItemClick(ByVal sender As Object, ByVal e As EventArgs)
        RegionToolStripMenuItemClicked(sender, e)
    End Sub

    Private Sub audioInputItemClick(ByVal sender As Object, ByVal e As EventArgs)
        AudioToolStripMenuItemClicked(sender, e)
    End Sub

    ''' <summary>A recording started or resumed: the Record button stops it, and the status shows the time.</summary>
    Private Sub eventRecording()
        ' The drop-down is disabled so the recording area can't be switched mid-recording, and the
        ' split button becomes Stop; eventPaused later turns the same button into Resume.
        toolRecord.DropDown.Enabled = False
        toolRecord.Image = My.Resources.stopRecording2
        toolRecord.Text = Lang.btnStopRecording
        ResizeWindow()
        timerRecording.Enabled = True
        ' Calling the tick handler directly shows the elapsed time at once instead of after the
        ' first timer interval; the handler never reads its sender or arguments, so Nothing is
        ' fine here.
        timerRecording_Tick(Nothing, Nothing)
    End Sub

    Private Sub eventPaused()
        ' The pause text keeps the duration reached at pause time, because timerRecording_Tick
        ' returns without writing while the status is not Started.
        lblReadyInfo.Text = String.Format("{0} {1}", Lang.btnPause, Tools.FormatTimeFromSecondsToHHMMSS(ScreenRecording.Duration))
        TrayIcon.Text = lblReadyInfo.Text
        toolRecord.Text = Lang.btnResume
        toolRecord.Image = My.Resources.startRecording
    End Sub

    Private Sub eventRecordingError(ByVal message As String)
        Tools.log("Recording error: " & message)
        lblReadyInfo.Text = message
        ' NotifyIcon rejects tooltip text longer than 63 characters, so the app name and message
        ' are cut to that length.
        TrayIcon.Text = Strings.Left(String.Format("{0}: {1}", App.Name, message), 63)
    End Sub

    ''' <summary>The webcam window closed: the main window goes back to its idle state.</summary>
    Private Sub eventWebcamWindowClosed()
        ' Clears the check marks left in the Record drop-down before LoadRegionConfig rebuilds the
        ' area menus.
        UncheckAllMenuItem(toolRecord.DropDownItems)
        ' LoadRegionConfig adds the sizes and formats again.
        toolAroundMouse.DropDownItems.Clear()
        toolOnlyAudio.DropDownItems.Clear()
        LoadRegionConfig()
        lblReadyInfo.Text = Lang.commReady
        AppActive()
    End Sub

    Private Sub timerRecording_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timerRecording.Tick
        ' Returns while paused or stopped, so the pause text from eventPaused or an error message
        ' stays in the status bar until recording is Started again.
        If ScreenRecording.Status <> ScreenRecording.recordingStatus.Started Then Return
        lblReadyInfo.Text = String.Format("{0} {1}", Lang.commRecord, Tools.FormatTimeFromSecondsToHHMMSS(ScreenRecording.Duration))
        ' Same 63-character cut as for errors: a 70-character "name - Record hh:mm:ss" string
        ' loses its last 7 characters.
        TrayIcon.Text = Strings.Left(String.Format("{0} - {1}", App.Name, lblReadyInfo.Text), 63)
    End Sub

    Private Sub TrayIcon_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles TrayIcon.MouseDoubleClick
        AppActive()
    End Sub

#End Region

#Region "Screenshot"

    Private Sub toolScreenshotButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        StartScreenshot()
    End Sub

    Private Sub toolCaptureCursorClick(ByVal sender As Object, ByVal e As EventArgs)
        Config.screenshotIncludeMouse = Not Config.screenshotIncludeMouse
        ' The menu check mark is set from the toggled Config value, so the two stay in step.
        toolCaptureCursor.Checked = Config.screenshotIncludeMouse
    End Sub

    Private Sub toolHideMeWhenScreenshotClick(ByVal sender As Object, ByVal e As EventArgs)
        Config.screenshotHideMainWindow = Not Config.screenshotHideMainWindow
        toolHideMeWhenScreenshot.Checked = Config.screenshotHideMainWindow
    End Sub

    Private Sub SelectScreenShotRegion_Closed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        ' Clearing screenCapture makes editor hotkeys in RunHotkeyAction do nothing once the
        ' selection window has closed.
        screenCapture = Nothing
        ' The main window comes back only when it was hidden for the screenshot and was not hidden
        ' to the tray.
        If Config.screenshotHideMainWindow AndAlso Not hidedToTray Then AppActive()
    End Sub

#End Region

#Region "Hotkeys"

    Private Sub hotkeyRegisterAll()
        ' Unregistering first means a second call after a config change leaves no old keys active;
        ' with hotkeys disabled the method stops here, leaving none registered.
        hotkeyUnregisterAll()
        If Not Config.hotkeyEnabled Then Return
        Dim hotkeys As New Dictionary(Of Var.hotkeyType, String) From {
            {Var.hotkeyType.RecordingStart, Config.hotkeyRecordingStart}, {Var.hotkeyType.RecordingPauseResume, Config.hotkeyRecordingPause},
            {Var.hotkeyType.RecordingStop, Config.hotkeyRecordingStop}, {Var.hotkeyType.RecordingScreen, Config.hotkeyScreenshot},
            {Var.hotkeyType.EditToggle, Config.hotkeyEditToggle}, {Var.hotkeyType.EditRectangle, Config.hotkeyEditRectangle},
            {Var.hotkeyType.EditEllipse, Config.hotkeyEditEllipse}, {Var.hotkeyType.EditArrow, Config.hotkeyEditArrow},
            {Var.hotkeyType.EditPen, Config.hotkeyEditPen}, {Var.hotkeyType.EditHighLight, Config.hotkeyEditHighLight},
            {Var.hotkeyType.EditText, Config.hotkeyEditText}, {Var.hotkeyType.ZoomIn, Config.hotkeyZoomIn}, {Var.hotkeyType.ZoomOut, Config.hotkeyZoomOut}}
        For Each pair In hotkeys
            Dim id As UInteger = Hotkey.hotkeyManager.Register(pair.Value)
            ' Register returns 0 on failure; a registered id keeps the type's name so
            ' hotkeyManagerHotkeyPressed can map a press back to its action.
            If id <> 0 Then
                _allHotkeys(id) = pair.Key.ToString()
            Else
                Tools.log(String.Format("Hotkey {0} '{1}' not registered", pair.Key, pair.Value))
            End If
        Next
    End Sub

    Private Sub hotkeyUnregisterAll()
        Hotkey.hotkeyManager.UnregisterAll()
        _allHotkeys = New Dictionary(Of UInteger, String)
    End Sub

    Private Sub hotkeyManagerHotkeyPressed(ByVal id As UInteger)
        ' Presses with an id that is not in the table, such as one left over after
        ' hotkeyUnregisterAll, are ignored.
        If _allHotkeys Is Nothing OrElse Not _allHotkeys.ContainsKey(id) Then Return
        ' The stored name is parsed back to the enum, so "ZoomIn" becomes Var.hotkeyType.ZoomIn;
        ' BeginInvoke queues hotkeyAction on the form's thread and returns at once.
        BeginInvoke(hotkeyAction, [Enum].Parse(GetType(Var.hotkeyType), _allHotkeys(id)))
    End Sub

    ''' <summary>Runs a hotkey's action.</summary>
    Private Sub RunHotkeyAction(ByVal type As Var.hotkeyType)
        Try
            Select Case type
                Case Var.hotkeyType.RecordingStart
                    ' Any status other than Started, including Paused, leads to StartRecording.
                    If ScreenRecording.Status <> ScreenRecording.recordingStatus.Started Then StartRecording()
                Case Var.hotkeyType.RecordingPauseResume
                    ScreenRecording.PauseOrResumeRecording()
                Case Var.hotkeyType.RecordingStop
                    ScreenRecording.StopRecording()
                Case Var.hotkeyType.RecordingScreen
                    StartScreenshot()
                Case Var.hotkeyType.ZoomIn, Var.hotkeyType.ZoomOut
                    ' ZoomIn passes True and ZoomOut passes False.
                    ScreenRecording.ZoomRecording(type = Var.hotkeyType.ZoomIn)
                Case Else
                    ' Every remaining type is an editor hotkey, which only acts while the
                    ' screenshot selection window is open.
                    If screenCapture IsNot Nothing Then screenCapture.DoEditorHotkey(type)
            End Select
        Catch ex As Exception
            ' Errors are only logged, so a failing action never throws out of the queued call.
            Tools.log(ex.ToString)
        End Try
    End Sub

#End Region

End Class
