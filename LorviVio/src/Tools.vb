Imports System.Web

''' <summary>
''' Text helpers shared by the maker's programs.
''' </summary>
Public Class Tools
    Public Shared Function UrlEncode(ByVal s As String) As String
        Return HttpUtility.UrlEncode(s)
    End Function

    Public Shared Function UrlDecode(ByVal s As String) As String
        Return HttpUtility.UrlDecode(s)
    End Function

    ''' <summary>Opens an address or a file with the system's opener (xdg-open outside Windows).</summary>
    Public Shared Sub Open(ByVal urlOrPath As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & urlOrPath.Replace("""", "\""") & """")
        Else
            Process.Start(New ProcessStartInfo(urlOrPath) With {.UseShellExecute = True})
        End If
    End Sub
End Class
