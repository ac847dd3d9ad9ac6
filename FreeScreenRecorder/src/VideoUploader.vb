Imports System.IO
Imports System.Net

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

    ''' <summary>
    ''' Sends a recording to YouTube or to the FTP server with the accounts of Settings. The calls
    ''' block until the upload ends, so the window runs them on a worker thread.
    ''' </summary>
    Public Class Uploader
        ''' <summary>Whether Settings hold what an upload of this type needs.</summary>
        Public Shared Function HasSettings(ByVal type As UploadType) As Boolean
            If type = UploadType.Server Then Return Settings.ServerURL <> ""
            Return Settings.YouTubeUserName <> "" AndAlso Settings.YouTubePassword <> "" AndAlso Settings.YouTubeAPIKey <> ""
        End Function

        ''' <summary>Uploads file to the YouTube account, titled with the file's name.</summary>
        Public Shared Function ToYouTube(ByVal file As String) As Google.YouTube.Video
            Dim request As New Google.YouTube.YouTubeRequest(Settings.YouTubeUserName, Settings.YouTubePassword, Settings.YouTubeAPIKey)
            Return request.Upload(file, Path.GetFileNameWithoutExtension(file))
        End Function

        ''' <summary>
        ''' Stores file in the folder of Settings.ServerURL by FTP and returns its address there;
        ''' progress gets the percent sent.
        ''' </summary>
        Public Shared Function ToServer(ByVal file As String, ByVal progress As IProgress(Of Integer)) As String
            Dim url As String = Settings.ServerURL.TrimEnd("/"c) & "/" & Uri.EscapeDataString(Path.GetFileName(file))
            Dim request As FtpWebRequest = CType(WebRequest.Create(url), FtpWebRequest)
            request.Method = WebRequestMethods.Ftp.UploadFile
            request.Credentials = New NetworkCredential(Settings.ServerUserName, Settings.ServerPassword)
            Using source As FileStream = IO.File.OpenRead(file), target As Stream = request.GetRequestStream()
                Dim buffer(65535) As Byte, count As Integer
                Do
                    count = source.Read(buffer, 0, buffer.Length)
                    target.Write(buffer, 0, count)
                    progress.Report(CInt(If(source.Length = 0, 100, source.Position * 100 \ source.Length)))
                Loop While count > 0
            End Using
            request.GetResponse().Close()
            Return url
        End Function
    End Class
End Namespace
