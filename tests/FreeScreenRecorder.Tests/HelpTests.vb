''' <summary>Help menu, product links, updates, registration, tray and window.</summary>
Public Class HelpTests
    <Fact>
    Public Sub HelpAndProductItemsOpenTheAddressesOfTheLanguage()
        Ui.Run(Sub()
                   Dim main As frmMain = Ui.Main()
                   ' The English address is kept so that, after switching to German, the test can
                   ' show that App.urlSupport follows Config.appLanguage.
                   Dim englishSupport As String = App.urlSupport
                   Config.appLanguage = "German"
                   Try
                       For Each item As ToolStripItem In {main.toolOnlineHelp, main.toolOpenForum, main.toolProVersion, main.toolVideoDownloader,
                                                          main.toolVideoConverter, main.toolDVDCreater, main.toolFreeScreenCapture, main.toolFreeAudioRecorder, main.toolAudioRecorderPro}
                           item.PerformClick()
                       Next
                       ' The expected list is built after the switch, so it holds the German
                       ' addresses. The order in which they open is not checked.
                       Dim expected As String() = {App.urlSupport, App.urlForum, App.urlPurchase, App.OnlineVideoDownloaderUrl, App.OnlineConverterUrl,
                                                   App.DVDCreaterUrl, App.urlFreeScreenCaptureUrl, App.AudioRecorderFreeUrl, App.urlAudioRecorderPro}
                       ' Waits up to 5 seconds until every expected address has appeared among
                       ' those opened.
                       Assert.True(Ui.WaitFor(Function() expected.All(Function(url) Ui.Opened().Contains(url)), 5))
                       Assert.NotEqual(englishSupport, App.urlSupport)
                   Finally
                       ' Resets the language in Finally so later tests run in English.
                       Config.appLanguage = "English"
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesSaysLatestOrOffersTheNewerVersion()
        Ui.Run(Sub()
                   Dim main As frmMain = Ui.Main()
                   Dim feed As String = Path.Combine(Ui.Root, "update.xml")
                   Config.updateFeed = New Uri(feed).AbsoluteUri
                   Config.SaveConfig()
                   Try
                       Dim current As Version = LorviVio.ZenvitorUpdater.CurrentVersion
                       ' The version is pinned, so the "newer" round below is exactly 1.5.
                       Assert.Equal(New Version(1, 4, 6, 0), current)
                       ' Two rounds run. The feed first names the current version, which must give
                       ' the "latest" message. It then names Minor+1: Version(1, 5).ToString() is
                       ' "1.5", so the feed URL ends in get-1.5.
                       For Each version As Version In {current, New Version(current.Major, current.Minor + 1)}
                           File.WriteAllText(feed, String.Format("<update><version>{0}</version><url>http://127.0.0.1/get-{0}</url><note>n</note></update>", version))
                           ' The message box answer must be set up before the click that shows the
                           ' box. The returned function later gives the box's text.
                           Dim message = Ui.AnswerMessageBox(DialogResult.Yes)
                           main.toolUpdates.PerformClick()
                           If version = current Then
                               Assert.Equal(Lang.upLatestVersion, message())
                           Else
                               Assert.StartsWith(Lang.upNewVersion.Replace("[#Version#]", "1.5"), message())
                               ' Answering Yes to the newer-version offer must open the download
                               ' address from the feed.
                               Assert.True(Ui.WaitFor(Function() Ui.Opened().Contains("http://127.0.0.1/get-1.5"), 5))
                           End If
                       Next
                   Finally
                       Config.updateFeed = ""
                       Config.SaveConfig()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ARegistrationIsRefusedAndTheProgramStaysUnregistered()
        Ui.Run(Sub()
                   Dim main As frmMain = Ui.Main()
                   Dim message As Func(Of String) = Nothing
                   ' Handles the form whose title starts with the Register caption. Every text box
                   ' gets the same address, the OK answer is set up, and then the dialog's accept
                   ' button is pressed.
                   Ui.Handle(Function(f) f.Text.StartsWith(Lang.btnRegister),
                             Sub(f)
                                 For Each box As TextBox In f.Controls.OfType(Of TextBox)()
                                     box.Text = "user@example.org"
                                 Next
                                 message = Ui.AnswerMessageBox(DialogResult.OK)
                                 DirectCast(f.AcceptButton, Button).PerformClick()
                             End Sub)
                   main.toolRegister.PerformClick()
                   Assert.Equal(Lang.regInvalid, message())
                   ' After the refusal the program stays unregistered, and the Register item
                   ' remains available.
                   Assert.False(Reg.Registered)
                   Assert.True(main.toolRegister.Available)
               End Sub)
    End Sub

    ''' <summary>Clicks the close button of the main window's title bar.</summary>
    Private Shared Sub ClickClose(ByVal main As frmMain)
        ' The close button is taken to sit 16 px in from the right edge and 12 px down in client
        ' coordinates. The point is converted to screen coordinates for xdotool.
        Dim button As Point = main.PointToScreen(New Point(main.ClientSize.Width - 16, 12))
        ' xdotool moves the real pointer and clicks. WaitForExit makes sure the click has been
        ' sent before the message pump runs.
        Process.Start("xdotool", String.Format("mousemove {0} {1} click 1", button.X, button.Y)).WaitForExit()
        Ui.Pump(1)
    End Sub

    <Fact>
    Public Sub TheCloseButtonAsksFirstOrHidesToTheTray()
        Ui.Run(Sub()
                   Dim main As frmMain = Ui.Main()
                   Try
                       ' With exit confirmation on, answering Cancel must keep the window open.
                       Config.appExitConfirm = True
                       Dim question = Ui.AnswerMessageBox(DialogResult.Cancel)
                       ClickClose(main)
                       Assert.NotNull(question())
                       Assert.True(main.Visible)

                       Config.appExitConfirm = False
                       Config.appCloseToTray = True
                       ' A known position is set before hiding to the tray, so the test can check
                       ' that reopening restores it.
                       main.Location = New Point(40, 50)
                       ClickClose(main)
                       Assert.False(main.Visible)
                       main.menuOpenMainWindow.PerformClick()
                       Ui.Pump(0.5)
                       Assert.True(main.Visible)
                       Assert.Equal(New Point(40, 50), main.Location)
                   Finally
                       Config.appExitConfirm = False
                       Config.appCloseToTray = False
                   End Try
               End Sub)
    End Sub
End Class
