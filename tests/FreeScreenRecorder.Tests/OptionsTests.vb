''' <summary>The options dialog and the hotkeys.</summary>
Public Class OptionsTests
    <Fact>
    Public Sub HotkeyTextsParseIntoTheirKeysAndBack()
        ' The hotkey text is parsed into modifier flags and a key name.
        Dim item As New listboxItem(Var.hotkeyType.RecordingStart, "Start", "Ctrl+Shift+F9")
        Assert.True(item.Control AndAlso item.Shift AndAlso Not item.Alt)
        Assert.Equal("F9", item.Key)
        Assert.Equal("Ctrl+Shift+F9", item.hotkeyString)
        ' hotkeyChanged is false right after parsing and becomes true once a modifier is changed.
        Assert.False(item.hotkeyChanged)
        item.Shift = False
        item.Alt = True
        Assert.Equal("Ctrl+Alt+F9", item.hotkeyString)
        Assert.True(item.hotkeyChanged)
        ' Hotkey.Parse turns the rebuilt text into the combined Keys value.
        Assert.Equal(Keys.Control Or Keys.Alt Or Keys.F9, Hotkey.Parse(item.hotkeyString))
        ' A text without a key, or with a name that is no key, is no hotkey.
        Assert.Equal(Keys.None, Hotkey.Parse("Ctrl+Shift"))
        Assert.Equal(Keys.None, Hotkey.Parse("Ctrl+Nokey"))
        ' Registering text that names no key returns 0.
        Assert.Equal(0UI, Hotkey.hotkeyManager.Register("Ctrl+"))
        Assert.Equal("", New listboxItem(Var.hotkeyType.ZoomIn, "Zoom", "").hotkeyString)
    End Sub

    ''' <summary>Opens Tools ▸ Options, sets the frame rate and the Start hotkey's key, and leaves with OK or Cancel.</summary>
    Private Shared Sub ChangeOptions(ByVal main As frmMain, ByVal ok As Boolean, ByVal frameRate As String, ByVal startKey As String, Optional ByVal first As Action(Of frmOptions) = Nothing)
        ' The handler is registered before the click that opens the dialog. The optional first
        ' action runs before the frame rate and key are set.
        Ui.Handle(Function(f) TypeOf f Is frmOptions,
                  Sub(f)
                      Dim options As frmOptions = DirectCast(f, frmOptions)
                      If first IsNot Nothing Then first(options)
                      options.cbVideoFPS.Text = frameRate
                      ' Item 0 is the Start hotkey. Only its key is changed, so its modifiers stay
                      ' as they are, which gives Ctrl+Shift+F7 below.
                      options.listboxHotkeyLists.SelectedIndex = 0
                      options.KeyComboBox.SelectedItem = startKey
                      If ok Then options.btnOK.PerformClick() Else options.btnCancel.PerformClick()
                  End Sub)
        main.toolOptions.PerformClick()
    End Sub

    Private Shared Sub PressKeys(ByVal main As frmMain, ByVal keys As String)
        ' A click on the title bar gives the main window the keyboard.
        Dim title As Point = main.PointToScreen(New Point(100, 10))
        ' xdotool sends several space-separated chords one after another, after a click on the
        ' title bar.
        Process.Start("xdotool", String.Format("mousemove {0} {1} click 1 key {2}", title.X, title.Y, keys)).WaitForExit()
    End Sub

    <Fact>
    Public Sub OptionsOkWritesTheChangesAndTheNewHotkeyStartsARecording()
        Ui.Run(Sub()
                   Dim main As frmMain = Ui.Main()
                   RecordingTests.Quiet()
                   Config.recCaptureAreaType = ScreenRecording.recordingAreaType.FullScreen
                   Config.SaveConfig()
                   ' The config is saved first, so Cancel must leave the file byte for byte as it
                   ' was.
                   Dim before As String = File.ReadAllText(Config.fileConfig)
                   ' A second sound test shows the meter bars of the first, not a new pair.
                   Dim bars As Integer
                   ChangeOptions(main, False, "30", "F7",
                                 Sub(options)
                                     options.tabControl.SelectedTab = options.tabRecording
                                     ' The sound test is pressed four times, yet only one pair of
                                     ' meter bars must exist.
                                     For i As Integer = 1 To 4
                                         options.btnTestDeviceSound.PerformClick()
                                     Next
                                     bars = options.gRecordingAudioSource.Controls.OfType(Of ProgressBar)().Count()
                                 End Sub)
                   Assert.Equal(2, bars)
                   Assert.Equal(before, File.ReadAllText(Config.fileConfig))
                   Try
                       ' OK writes the frame rate and the Start hotkey to the config file, and the
                       ' new chord must start a recording. Ctrl+Shift+F11 must stop it.
                       ChangeOptions(main, True, "30", "F7")
                       Dim written As String() = File.ReadAllLines(Config.fileConfig)
                       Assert.Contains("recVideoFrameRate=30", written)
                       Assert.Contains("hotkeyRecordingStart=Ctrl+Shift+F7", written)
                       PressKeys(main, "ctrl+shift+F7")
                       Assert.True(Ui.WaitFor(Function() ScreenRecording.Status = ScreenRecording.recordingStatus.Started, 5))
                       Ui.Pump(1)
                       PressKeys(main, "ctrl+shift+F11")
                       Assert.True(Ui.WaitFor(Function() ScreenRecording.Status = ScreenRecording.recordingStatus.Stopped, 5))
                       Assert.Equal(IO.Path.GetFileName(ScreenRecording.currentRecordingFile), main.lvRecodList.Items(0).Text)
                   Finally
                       ' Finally puts back 24 fps and F9, the Start key parsed in the first test.
                       ChangeOptions(main, True, "24", "F9")
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ZoomHotkeysZoomARunningRecordingAndKeepTheFrameSize()
        Ui.Run(Sub()
                   Dim main As frmMain = Ui.Main()
                   RecordingTests.Quiet()
                   main.toolFullScreen.PerformClick()
                   Assert.Equal(1.0F, ScreenRecording.ScreenCapturer.Zoom)
                   ' Up, Up, Down gives 1.25. From 1.25, two Downs give 1.0, so zoom doesn't go
                   ' below 1.0.
                   PressKeys(main, "ctrl+shift+Up ctrl+shift+Up ctrl+shift+Down")
                   Assert.True(Ui.WaitFor(Function() ScreenRecording.ScreenCapturer.Zoom = 1.25F, 5))
                   PressKeys(main, "ctrl+shift+Down ctrl+shift+Down")
                   Assert.True(Ui.WaitFor(Function() ScreenRecording.ScreenCapturer.Zoom = 1.0F, 5))
                   main.toolRecord.PerformButtonClick()
                   Dim frame As Bitmap = Nothing
                   RecordingTests.ReadAvi(ScreenRecording.currentRecordingFile, frame)
                   ' Zoom doesn't change the frame size, which stays the primary screen's size.
                   Assert.Equal(Screen.PrimaryScreen.Bounds.Size, frame.Size)
               End Sub)
    End Sub
End Class
