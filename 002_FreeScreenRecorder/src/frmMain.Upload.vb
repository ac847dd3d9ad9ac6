Partial Public Class frmMain

#Region "Upload"

    Private Sub btnUpload_Click(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotImplementedException("issue 9: upload")
    End Sub

    Private Sub toolUploadToSever_Click(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotImplementedException("issue 9: upload")
    End Sub

    Private Sub toolUploadToYouTube_Click(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotImplementedException("issue 9: upload")
    End Sub

    Private Sub toolUploadSettings_Click(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotImplementedException("issue 9: upload")
    End Sub

#End Region

End Class
