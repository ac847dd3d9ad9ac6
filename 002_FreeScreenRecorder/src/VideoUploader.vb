Namespace VideoUploader

    ''' <summary>
    ''' Upload accounts. The fields are kept in config.ini with the other settings.
    ''' </summary>
    Public Class Settings
        Public Shared YouTubeUserName As String = ""
        Public Shared YouTubePassword As String = ""
        Public Shared YouTubeAPIKey As String = ""
        Public Shared YouTubeOpenVideoPage As Boolean = True
        Public Shared ServerURL As String = ""
        Public Shared ServerUserName As String = ""
        Public Shared ServerPassword As String = ""

        Public Shared ReadOnly YouTubeAPIURL As String = "https://console.developers.google.com/"
        Public Shared ReadOnly GoogleEnableLessSecureURL As String = "https://www.google.com/settings/security/lesssecureapps"
        Public Shared ReadOnly YouTubeCreateChannelURL As String = "https://www.youtube.com/create_channel"
    End Class
End Namespace
