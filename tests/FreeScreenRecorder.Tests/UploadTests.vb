Imports System.Net
Imports System.Net.Sockets
Imports System.Web

''' <summary>Upload of the selected recording to the FTP server and YouTube, and the Share menu.</summary>
Public Class UploadTests
    ''' <summary>
    ''' The FTP server gets this one account from its command line, and the settings dialog is
    ''' filled with the same pair, so a login succeeds only when both match; Pass is reused as the
    ''' YouTube password.
    ''' </summary>
    Private Const User As String = "rec", Pass As String = "secret"

    ''' <summary>Puts a new recording at the top of the main window's list and selects only it.</summary>
    Private Shared Function MainWithRecording(ByRef file As String) As frmMain
        ' Ui.Main returns the window shared by the whole run, so the settings, list items and
        ' button Tag that earlier tests left behind are still in place here.
        Dim main As frmMain = Ui.Main()
        ' The random six-character suffix gives each test its own file in the shared Root, so
        ' checks on the server folder or the status label can only match this test's recording.
        file = Path.Combine(Ui.Root, "Recording " & Guid.NewGuid().ToString("N").Substring(0, 6) & ".avi")
        ' Bytes repeat 0 to 250 (for example, index 251 is 0 again), so the later byte-by-byte
        ' comparison with the server's copy would catch a shortened or reordered upload.
        IO.File.WriteAllBytes(file, Enumerable.Range(0, 200000).Select(Function(i) CByte(i Mod 251)).ToArray())
        main.lvRecodList.Items.Insert(0, New lvItem(RecordList.getListInfo(file)))
        ' Clearing first leaves the new row at index 0 as the only selection, not the kept.avi row
        ' from the saved list.
        main.lvRecodList.SelectedItems.Clear()
        main.lvRecodList.Items(0).Selected = True
        Return main
    End Function

    ''' <summary>Runs a loopback FTP server on a free port writing into dir; returns its URL.</summary>
    Private Shared Function StartFtp(ByVal dir As String, ByRef server As Process) As String
        Directory.CreateDirectory(dir)
        ' Port 0 lets the system choose a free port, which is read back and then released for the
        ' server to bind.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        ' Debian's python3-pyftpdlib belongs to the system's python, whatever python3 PATH finds first.
        server = Process.Start(New ProcessStartInfo("/usr/bin/python3", String.Format("-m pyftpdlib -i 127.0.0.1 -p {0} -u {1} -P {2} -d ""{3}"" -w", port, User, Pass, dir)) With {.UseShellExecute = False, .RedirectStandardError = True})
        ' Reading stderr asynchronously keeps the redirected pipe drained, so a chatty server
        ' cannot block on a full buffer.
        server.BeginErrorReadLine()
        ' A successful TCP connect means the server is listening; a SocketException means it is
        ' not yet, and WaitFor keeps trying for its default 10 seconds.
        Assert.True(Ui.WaitFor(Function()
                                   Try
                                       Using c As New TcpClient("127.0.0.1", port)
                                       End Using
                                       Return True
                                   Catch ex As SocketException
                                       Return False
                                   End Try
                               End Function))
        ' The trailing slash lets callers append a folder, as the first test appends "rec".
        Return String.Format("ftp://127.0.0.1:{0}/", port)
    End Function

    <Fact>
    Public Sub UploadButtonWithoutSettingsAsksForThemSavesThemAndPutsTheRecordingOnTheServer()
        Dim server As Process = Nothing
        Try
            Ui.Run(Sub()
                       Dim dir As String = Path.Combine(Ui.Root, "ftp1")
                       Dim url As String = StartFtp(dir, server) & "rec"
                       ' The target folder must already exist under the server root before the
                       ' upload writes into it.
                       Directory.CreateDirectory(Path.Combine(dir, "rec"))
                       VideoUploader.Settings.ServerURL = ""
                       Dim file As String = Nothing
                       Dim main As frmMain = MainWithRecording(file)
                       ' The designer's Tag only shows the menu.
                       main.btnUpload.PerformClick()
                       Assert.True(Ui.WaitFor(Function() main.toolUpload.DropDown.Visible, 3))
                       main.toolUpload.DropDown.Close()
                       ' The start arguments put an UploadType in the Tag; the settings open on its tab.
                       main.btnUpload.Tag = UploadType.Server
                       Dim tab As Integer = -1
                       ' This handler is registered before the click because the settings dialog
                       ' is modal and its own message loop then runs the timer that fills it in.
                       Ui.Handle(Function(f) TypeOf f Is frmUploadSettings,
                                 Sub(f As frmUploadSettings)
                                     tab = f.tabControl.SelectedIndex
                                     f.txtServerURL.Text = url
                                     f.txtServerUsername.Text = User
                                     f.txtServerPassword.Text = Pass
                                     f.btnOK.PerformClick()
                                 End Sub)
                       main.btnUpload.PerformClick()
                       Assert.True(Ui.WaitFor(Function() main.lblReadyInfo.Text.Contains(" - " & url)))
                       ' Index 1 is the server tab that the UploadType.Server Tag selects.
                       Assert.Equal(1, tab)
                       Assert.Equal(IO.File.ReadAllBytes(file), IO.File.ReadAllBytes(Path.Combine(dir, "rec", Path.GetFileName(file))))
                       ' After OK, the entered values are expected as plain key=value lines in the
                       ' config file.
                       Assert.Contains("ServerURL=" & url, IO.File.ReadAllLines(Config.fileConfig))
                       Assert.Contains("ServerPassword=" & Pass, IO.File.ReadAllLines(Config.fileConfig))
                       ' The Tag is reset because later tests share this window and its button.
                       main.btnUpload.Tag = "0"
                   End Sub)
        Finally
            ' The server is killed even when an assertion inside Ui.Run throws.
            If server IsNot Nothing Then server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub WrongFtpPasswordIsReportedInAMessage()
        Dim server As Process = Nothing
        Try
            Ui.Run(Sub()
                       Dim dir As String = Path.Combine(Ui.Root, "ftp2")
                       VideoUploader.Settings.ServerURL = StartFtp(dir, server)
                       VideoUploader.Settings.ServerUserName = User
                       VideoUploader.Settings.ServerPassword = "wrong"
                       Dim file As String = Nothing
                       Dim main As frmMain = MainWithRecording(file)
                       ' The answer is registered before the click; message() stays Nothing until
                       ' the box has been closed.
                       Dim message = Ui.AnswerMessageBox(DialogResult.OK)
                       main.toolUploadToServer.PerformClick()
                       Assert.True(Ui.WaitFor(Function() message() IsNot Nothing))
                       ' 530 is the FTP reply code for a refused login.
                       Assert.Contains("530", message())
                       Assert.Equal(Lang.commReady, main.lblReadyInfo.Text)
                       ' Nothing may reach the server root after the refused login.
                       Assert.Empty(Directory.GetFiles(dir))
                   End Sub)
        Finally
            If server IsNot Nothing Then server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub YouTubeIsRefusedWithoutAnApiKeyAndOtherwiseShowsTheVideoIdAndOpensItsPage()
        Ui.Run(Sub()
                   VideoUploader.Settings.YouTubeUserName = "me"
                   VideoUploader.Settings.YouTubePassword = Pass
                   VideoUploader.Settings.YouTubeAPIKey = ""
                   VideoUploader.Settings.YouTubeOpenVideoPage = True
                   Dim file As String = Nothing
                   Dim main As frmMain = MainWithRecording(file)
                   ' The key is missing: the settings open, and left without one nothing is uploaded.
                   Dim settings = Ui.Answer(Function(f) TypeOf f Is frmUploadSettings, DialogResult.Cancel)
                   ' The opener count is taken before the click; Pump then gives a stray upload
                   ' time to open a page before the count is checked again.
                   Dim before As Integer = Ui.Opened().Length
                   main.toolUploadToYouTube.PerformClick()
                   Assert.True(Ui.WaitFor(Function() settings() IsNot Nothing))
                   Ui.Pump(1)
                   Assert.Equal(before, Ui.Opened().Length)
                   Assert.DoesNotContain(Path.GetFileName(file), main.lblReadyInfo.Text)

                   ' With any key present, the upload goes ahead and the video page is opened.
                   VideoUploader.Settings.YouTubeAPIKey = "key"
                   Dim opened As Integer = Ui.Opened().Length
                   main.toolUploadToYouTube.PerformClick()
                   Assert.True(Ui.WaitFor(Function() Ui.Opened().Length > opened))
                   Dim page As String = Ui.Opened().Last()
                   Assert.StartsWith("file:", page)
                   ' The name of the opened page, without its extension, is the video ID. For
                   ' example, a page ending in "/abc.html" requires the label to end with " -
                   ' abc".
                   Assert.EndsWith(" - " & Path.GetFileNameWithoutExtension(page), main.lblReadyInfo.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ShareTwitterOpensItsAddressWithTheEncodedTextAndLink()
        Ui.Run(Sub()
                   Dim main As frmMain = Ui.Main()
                   ' Single fails the test unless exactly one Share item is named Twitter.
                   Dim twitter As ToolStripItem = main.toolShareTo.DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Twitter")
                   twitter.PerformClick()
                   ' UrlEncode must produce exactly the line that the opener script echoed,
                   ' because Contains compares whole lines from the log.
                   Dim address As String = "https://twitter.com/intent/tweet?text=" & HttpUtility.UrlEncode(App.shareText) & "&url=" & HttpUtility.UrlEncode(App.urlHome)
                   Assert.True(Ui.WaitFor(Function() Ui.Opened().Contains(address)))
               End Sub)
    End Sub
End Class
