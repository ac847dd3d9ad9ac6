''' <summary>The start of the program, its settings and the language switch.</summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTheWindowWithLangTextsAndTheSavedList()
        Ui.Run(Sub()
                   Dim main As frmMain = Ui.Main()
                   Assert.True(main.Visible)
                   ' English texts from Lang are expected at start.
                   Assert.Equal("Record", main.toolRecord.Text)
                   Assert.Equal("Ready", main.lblReadyInfo.Text)
                   Dim names = main.lvRecodList.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToList()
                   ' The entry whose file is gone was dropped.
                   Assert.Contains("kept.avi", names)
                   Assert.DoesNotContain("gone.avi", names)
                   Dim kept As ListViewItem = main.lvRecodList.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "kept.avi")
                   ' The second column shows the recording's length as hours:minutes:seconds;
                   ' 00:01:05 is 65 seconds.
                   Assert.Equal("00:01:05", kept.SubItems(1).Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ConfigIsSavedAndReadBack()
        Config.appLanguage = "French"
        Config.recAroundMouseSize = New Size(800, 600)
        Config.recCaptureAreaType = ScreenRecording.recordingAreaType.FullScreen
        Config.hotkeyEnabled = False
        Config.recVideoFrameRate = "30"
        ' Every value written differs from the one set just after, so each value read back can
        ' only have come from the saved file.
        Config.SaveConfig()
        Config.appLanguage = "English"
        Config.recAroundMouseSize = Size.Empty
        Config.recCaptureAreaType = ScreenRecording.recordingAreaType.Region
        Config.hotkeyEnabled = True
        Config.recVideoFrameRate = "24"
        Config.ReadConfig()
        Assert.Equal("French", Config.appLanguage)
        Assert.Equal(New Size(800, 600), Config.recAroundMouseSize)
        Assert.Equal(ScreenRecording.recordingAreaType.FullScreen, Config.recCaptureAreaType)
        Assert.False(Config.hotkeyEnabled)
        Assert.Equal("30", Config.recVideoFrameRate)
        ' English, hotkeys and 24 fps are saved again, so later tests start with these settings.
        Config.appLanguage = "English"
        Config.hotkeyEnabled = True
        Config.recVideoFrameRate = "24"
        Config.SaveConfig()
    End Sub

    <Fact>
    Public Sub ASecondCopyForTheSameUserEndsWhileTheFirstRuns()
        Ui.Run(Sub()
                   Ui.Main()
                   ' The second copy's settings folder is the first one's.
                   Dim home As String = Path.Combine(Ui.Root, "second")
                   Directory.CreateDirectory(home)
                   ' ln -sfn makes a symbolic link, replacing any link already there, so the
                   ' second copy's FreeScreenRecorder settings folder is the first copy's folder.
                   Process.Start("ln", String.Format("-sfn ""{0}"" ""{1}""", Config.UserAppDataPath, Path.Combine(home, "FreeScreenRecorder"))).WaitForExit()
                   Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FreeScreenRecorder.exe") & """") With {.UseShellExecute = False}
                   ' Under Mono, the per-user application data folder comes from XDG_CONFIG_HOME,
                   ' so pointing it at home sends the second copy to the linked folder.
                   start.EnvironmentVariables("XDG_CONFIG_HOME") = home
                   Using second As Process = Process.Start(start)
                       Dim ended As Boolean = second.WaitForExit(30000)
                       ' A copy still running after 30 s is killed so it does not outlive the
                       ' test.
                       If Not ended Then second.Kill()
                       Assert.True(ended)
                   End Using
                   ' Both copies write the same log, so the second copy's message is read from the
                   ' first copy's folder.
                   Assert.Contains("Another copy is running", File.ReadAllText(Path.Combine(Config.UserAppDataPath, "log.txt")))
               End Sub)
    End Sub

    <Fact>
    Public Sub PickingFrenchRelabelsTheWindow()
        Ui.Run(Sub()
                   Dim main As frmMain = Ui.Main()
                   Dim items = main.toolLanguage.DropDownItems.Cast(Of ToolStripMenuItem)().ToList()
                   ' The menu shows each language by its own name, while Config stores the English
                   ' name "French".
                   Assert.Equal({"English", "Français"}, items.Select(Function(i) i.Text).ToArray())
                   items(1).PerformClick()
                   Assert.Equal("French", Config.appLanguage)
                   Assert.Equal("Enregistrer", main.toolRecord.Text)
                   Assert.Equal("Prêt", main.lblReadyInfo.Text)
                   Assert.True(items(1).Checked)
                   ' English is picked again so later tests see the English texts.
                   items(0).PerformClick()
                   Assert.Equal("Record", main.toolRecord.Text)
               End Sub)
    End Sub
End Class
