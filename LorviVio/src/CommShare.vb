Imports System.Windows.Forms

''' <summary>
''' The Share menu of the maker's programs: one item per network, each opening the network's share
''' page for the program's text and home page.
''' </summary>
Public Class CommShare
    ''' <summary>Name and share address of each network; {0} is the text and {1} the link, both URL-encoded.</summary>
    Private Shared ReadOnly networks As String(,) = {
        {"Twitter", "https://twitter.com/intent/tweet?text={0}&url={1}"},
        {"Facebook", "https://www.facebook.com/sharer/sharer.php?u={1}&t={0}"},
        {"LinkedIn", "https://www.linkedin.com/shareArticle?mini=true&url={1}&title={0}"},
        {"Reddit", "https://www.reddit.com/submit?url={1}&title={0}"},
        {"Weibo", "http://service.weibo.com/share/share.php?url={1}&title={0}"}}

    ''' <summary>Fills menu with the networks; Weibo only for the Chinese languages.</summary>
    Public Shared Sub LoadShareTo(ByVal menu As ToolStripDropDownItem, ByVal shareText As String, ByVal urlHome As String, ByVal language As String)
        menu.DropDownItems.Clear()
        For i As Integer = 0 To networks.GetLength(0) - 1
            If networks(i, 0) = "Weibo" AndAlso Not language.StartsWith("Chinese") Then Continue For
            Dim item As New ToolStripMenuItem(networks(i, 0)) With {.Tag = String.Format(networks(i, 1), Tools.UrlEncode(shareText), Tools.UrlEncode(urlHome))}
            AddHandler item.Click, AddressOf ShareItemClick
            menu.DropDownItems.Add(item)
        Next
    End Sub

    Private Shared Sub ShareItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Tools.Open(CStr(DirectCast(sender, ToolStripItem).Tag))
        Catch ex As Exception
            Trace.WriteLine(ex.Message)
        End Try
    End Sub
End Class
