''' <summary>
''' A modal editor for the YouTube and server upload settings held in VideoUploader.Settings. On
''' load it applies localized captions, copies the stored values into the controls and selects the
''' tab given by InitTab. OK writes the trimmed text back to those settings and closes. Cancel
''' closes without writing, so edits are discarded. The link labels open preparation pages whose
''' addresses also come from the settings.
''' </summary>
Public Class frmUploadSettings
    ''' <summary>
    ''' Set this before the form loads. Its numeric value becomes the tab index, so the UploadType
    ''' members must follow the tab order.
    ''' </summary>
    Public Property InitTab As UploadType = UploadType.YouTube
    Public Sub ChangeLanguageText()
        Me.Text = Lang.btnSettings
        p.Text = Me.Text
        lblUsername.Text = Lang.upUserName & ":"
        lblPassword.Text = Lang.upPassword & ":"
        lblAPIkey.Text = Lang.upAPIKey & ":"
        cbOpenWebpage.Text = Lang.upOpenPageAfterUpload
        lblPrepare.Text = Lang.upUploadPrepare
        llGetYouTubeAPIKey.Text = "1, " & Lang.upUploadPrepare1
        llEnableLessSecureApps.Text = "2, " & Lang.upUploadPrepare2
        llYouTubeCreateChannel.Text = "3, " & Lang.upUploadPrepare3
        btnOK.Text = Lang.btnOK
        btnCancel.Text = Lang.btnCancel
        ' This runs after the button captions are assigned, so the alignment works on the
        ' localized text lengths.
        Lang.Layout.Align2RightWindow(Me, btnCancel, btnOK, Nothing, Nothing, Nothing, Nothing)
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Trim also strips leading and trailing spaces from passwords, so such spaces cannot be
        ' saved.
        VideoUploader.Settings.YouTubeUserName = txtYouTubeUsername.Text.Trim()
        VideoUploader.Settings.YouTubePassword = txtYouTubePassword.Text.Trim()
        VideoUploader.Settings.YouTubeAPIKey = txtYouTubeAPI.Text.Trim()
        VideoUploader.Settings.YouTubeOpenVideoPage = cbOpenWebpage.Checked

        VideoUploader.Settings.ServerURL = txtServerURL.Text.Trim()
        VideoUploader.Settings.ServerUserName = txtServerUsername.Text.Trim()
        VideoUploader.Settings.ServerPassword = txtServerPassword.Text.Trim()

        Me.Close()
    End Sub

    Private Sub frmUploadSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.logo
        ' Captions are applied before the values are loaded. Both must finish before the tab is
        ' selected at the end of Load.
        ChangeLanguageText()

        txtYouTubeUsername.Text = VideoUploader.Settings.YouTubeUserName
        txtYouTubePassword.Text = VideoUploader.Settings.YouTubePassword
        txtYouTubeAPI.Text = VideoUploader.Settings.YouTubeAPIKey

        txtServerURL.Text = VideoUploader.Settings.ServerURL
        txtServerUsername.Text = VideoUploader.Settings.ServerUserName
        txtServerPassword.Text = VideoUploader.Settings.ServerPassword

        cbOpenWebpage.Checked = VideoUploader.Settings.YouTubeOpenVideoPage

        ' For example, an InitTab whose value is 1 opens the second tab.
        tabControl.SelectedIndex = CInt(Me.InitTab)
    End Sub
    Private Sub llGetYouTubeAPIKey_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llGetYouTubeAPIKey.LinkClicked
        ' The link targets come from the settings rather than from the link text, so the captions
        ' can change without changing the target.
        Tools.Open(VideoUploader.Settings.YouTubeAPIURL)
    End Sub

    Private Sub llEnableLessSecureApps_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llEnableLessSecureApps.LinkClicked
        Tools.Open(VideoUploader.Settings.GoogleEnableLessSecureURL)
    End Sub

    Private Sub llYouTubeCreateChannel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llYouTubeCreateChannel.LinkClicked
        Tools.Open(VideoUploader.Settings.YouTubeCreateChannelURL)
    End Sub
End Class
