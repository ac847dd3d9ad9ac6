' Stand-in for the old Google Data YouTube client, which no registry serves and whose service is
' gone. Upload refuses without a user name, password or API key; otherwise it copies the video
' into a folder that stands for the account (under the temp folder) and returns the video with an
' id taken from the file's content and the address of the copy as its watch page.
Imports System.Security.Cryptography

Namespace Google.YouTube

    Public Class Video
        Public Property VideoId As String
        Public Property Title As String
        Public Property WatchPage As Uri
    End Class

    Public Class YouTubeRequest
        Private ReadOnly userName As String, password As String, developerKey As String

        Public Sub New(ByVal userName As String, ByVal password As String, ByVal developerKey As String)
            Me.userName = userName
            Me.password = password
            Me.developerKey = developerKey
        End Sub

        ''' <summary>Folder that stands for the account's channel.</summary>
        Public ReadOnly Property AccountFolder As String
            Get
                Return Path.Combine(Path.GetTempPath(), "YouTube", userName)
            End Get
        End Property

        Public Function Upload(ByVal file As String, ByVal title As String) As Video
            If String.IsNullOrEmpty(userName) OrElse String.IsNullOrEmpty(password) Then
                Throw New UnauthorizedAccessException("The YouTube account needs a user name and a password.")
            End If
            If String.IsNullOrEmpty(developerKey) Then
                Throw New UnauthorizedAccessException("The YouTube upload needs an API key.")
            End If
            Dim id As String
            Using sha As SHA1 = SHA1.Create(), s As FileStream = IO.File.OpenRead(file)
                id = Convert.ToBase64String(sha.ComputeHash(s)).Substring(0, 11).Replace("+", "-").Replace("/", "_")
            End Using
            Directory.CreateDirectory(AccountFolder)
            Dim copy As String = Path.Combine(AccountFolder, id & Path.GetExtension(file))
            IO.File.Copy(file, copy, True)
            Return New Video With {.VideoId = id, .Title = title, .WatchPage = New Uri(copy)}
        End Function
    End Class
End Namespace
