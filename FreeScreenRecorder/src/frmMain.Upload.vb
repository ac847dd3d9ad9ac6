Imports System.IO
Imports System.Threading.Tasks
Imports FreeScreenRecorder.VideoUploader

Partial Public Class frmMain

#Region "Upload"

    ''' <summary>
    ''' Uploads with the type in the Tag (the start arguments set one); with the designer's "0"
    ''' it shows the Upload menu instead.
    ''' </summary>
    Private Sub btnUpload_Click(ByVal sender As Object, ByVal e As EventArgs)
        If TypeOf btnUpload.Tag Is UploadType Then
            UploadSelected(CType(btnUpload.Tag, UploadType))
        Else
            toolUpload.DropDown.Show(btnUpload, 0, btnUpload.Height)
        End If
    End Sub

    Private Sub toolUploadToServer_Click(ByVal sender As Object, ByVal e As EventArgs)
        UploadSelected(UploadType.Server)
    End Sub

    Private Sub toolUploadToYouTube_Click(ByVal sender As Object, ByVal e As EventArgs)
        UploadSelected(UploadType.YouTube)
    End Sub

    Private Sub toolUploadSettings_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ShowUploadSettings(UploadType.YouTube)
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

    ''' <summary>Shows the upload settings on the tab of type and keeps them; True when type's settings are there.</summary>
    Private Function ShowUploadSettings(ByVal type As UploadType) As Boolean
        Using f As New frmUploadSettings With {.InitTab = type}
            f.ShowDialog(Me)
        End Using
        Config.SaveConfig()
        Return Uploader.HasSettings(type)
    End Function

    ''' <summary>
    ''' Uploads the selected recordings one after another on a worker thread. The status bar shows
    ''' the progress and where each one went; a failure shows its message and stops the rest.
    ''' Missing settings open the settings first, and Cancel there uploads nothing.
    ''' </summary>
    Private Async Sub UploadSelected(ByVal type As UploadType)
        Try
            If Not Uploader.HasSettings(type) AndAlso Not ShowUploadSettings(type) Then Return
            Dim caption As String = If(type = UploadType.YouTube, Lang.upUploadToYouTube, Lang.upUpload)
            For Each file As String In lvRecodList.SelectedItems.Cast(Of lvItem)().Select(Function(item) item.Info.file).ToArray()
                Dim name As String = Path.GetFileName(file)
                Dim progress As New Progress(Of Integer)(Sub(percent) lblReadyInfo.Text = String.Format("{0}: {1} {2}%", caption, name, percent))
                CType(progress, IProgress(Of Integer)).Report(0)
                If type = UploadType.YouTube Then
                    Dim video As Google.YouTube.Video = Await Task.Run(Function() Uploader.ToYouTube(file))
                    lblReadyInfo.Text = String.Format("{0}: {1} - {2}", caption, name, video.VideoId)
                    If VideoUploader.Settings.YouTubeOpenVideoPage Then Tools.Open(video.WatchPage.AbsoluteUri)
                Else
                    Dim url As String = Await Task.Run(Function() Uploader.ToServer(file, progress))
                    lblReadyInfo.Text = String.Format("{0}: {1} - {2}", caption, name, url)
                End If
            Next
        Catch ex As Exception
            Tools.log(ex.ToString)
            lblReadyInfo.Text = Lang.commReady
            Tools.messageBox.showErrorMessagebox(ex.Message, Me)
        End Try
    End Sub

#End Region

End Class
