Imports System.Drawing
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Threading
Imports System.Windows.Forms
Imports System.Xml

''' <summary>
''' The maker's updater. The update feed is plain XML:
''' &lt;update&gt;&lt;version&gt;1.4.7&lt;/version&gt;&lt;url&gt;download page&lt;/url&gt;&lt;note&gt;what is new&lt;/note&gt;&lt;/update&gt;.
''' The news feed (CommProduct.getNewsUrl) is an HTML page shown in the program's news box. An
''' "updateFeed=address" line in the program's config file reads the update feed from there instead.
''' </summary>
Public Class ZenvitorUpdater
    Public Class UpdateInfo
        Public Property Version As Version
        Public Property Url As String
        Public Property Note As String
        ''' <summary>Whether Version is newer than the running program's.</summary>
        Public Property IsNewer As Boolean
    End Class

    Public Shared CurrentLanguage As String = "English"
    Public Shared LangLatestVerion As String = "You have the latest version."
    ''' <summary>Offers a newer version; "[#Version#]" is replaced by its number.</summary>
    Public Shared LangNewVersion As String = "Version [#Version#] is available. Open its download page?"
    ''' <summary>The running program's version, taken from the assembly that called InitAutoUpdate.</summary>
    Public Shared CurrentVersion As New Version(0, 0)

    Private Shared appName As String = ""
    Private Shared appIcon As Icon
    Private Shared urlUpdate As String = ""
    Private Shared configFile As String = ""

    ''' <summary>
    ''' Checks for a newer version in the background and, unless the config file says
    ''' appShowLatestNews=False, shows the news in pushBrowser. Without network nothing is shown.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining)>
    Public Shared Sub InitAutoUpdate(ByVal appName As String, ByVal icon As Icon, ByVal language As String, ByVal urlUpdate As String, ByVal userAppDataPath As String, ByVal configFile As String, ByVal pushBrowser As WebBrowser, ByVal latestVersionText As String, ByVal showLatest As Boolean)
        ZenvitorUpdater.appName = appName
        ZenvitorUpdater.appIcon = icon
        ZenvitorUpdater.urlUpdate = urlUpdate
        ZenvitorUpdater.configFile = configFile
        CurrentLanguage = language
        LangLatestVerion = latestVersionText
        CurrentVersion = Assembly.GetCallingAssembly().GetName().Version
        Dim showNews As Boolean = ConfigValue("appShowLatestNews") <> "False"
        Dim newsUrl As String = CommProduct.getNewsUrl(appName)
        ThreadPool.QueueUserWorkItem(Sub()
                                         Try
                                             Dim info As UpdateInfo = CheckForUpdates()
                                             If info.IsNewer OrElse showLatest Then pushBrowser.BeginInvoke(New Action(Sub() Notify(info)))
                                         Catch ex As Exception
                                             Trace.WriteLine("Update check: " & ex.Message)
                                         End Try
                                         If Not showNews Then Return
                                         Try
                                             Dim html As String
                                             Using wc As New WebClient With {.Encoding = System.Text.Encoding.UTF8}
                                                 html = wc.DownloadString(newsUrl)
                                             End Using
                                             pushBrowser.BeginInvoke(New Action(Sub()
                                                                                    pushBrowser.DocumentText = html
                                                                                    pushBrowser.Visible = True
                                                                                End Sub))
                                         Catch ex As Exception
                                             Trace.WriteLine("News: " & ex.Message)
                                         End Try
                                     End Sub)
    End Sub

    ''' <summary>A "name=value" line of the program's config file; "" when there is none.</summary>
    Private Shared Function ConfigValue(ByVal name As String) As String
        If Not File.Exists(configFile) Then Return ""
        Return (From line In File.ReadAllLines(configFile) Where line.StartsWith(name & "=") Select line.Substring(name.Length + 1)).FirstOrDefault()
    End Function

    ''' <summary>Reads the update feed at the address InitAutoUpdate was given, or the config file's updateFeed.</summary>
    Public Shared Function CheckForUpdates() As UpdateInfo
        Dim doc As New XmlDocument
        Dim feed As String = ConfigValue("updateFeed")
        Using wc As New WebClient With {.Encoding = System.Text.Encoding.UTF8}
            doc.LoadXml(wc.DownloadString(If(String.IsNullOrEmpty(feed), urlUpdate, feed)))
        End Using
        Dim info As New UpdateInfo With {
            .Version = New Version(doc.SelectSingleNode("/update/version").InnerText.Trim()),
            .Url = doc.SelectSingleNode("/update/url").InnerText.Trim(),
            .Note = If(doc.SelectSingleNode("/update/note")?.InnerText.Trim(), "")}
        info.IsNewer = info.Version > CurrentVersion
        Return info
    End Function

    ''' <summary>A balloon from the tray telling what the check found; a click on it opens the download page.</summary>
    Private Shared Sub Notify(ByVal info As UpdateInfo)
        Dim tray As New NotifyIcon With {.Icon = appIcon, .Text = appName, .Visible = True}
        AddHandler tray.BalloonTipClicked, Sub() Tools.Open(info.Url)
        AddHandler tray.BalloonTipClosed, Sub() tray.Dispose()
        tray.ShowBalloonTip(10000, appName, If(info.IsNewer, LangNewVersion.Replace("[#Version#]", info.Version.ToString()), LangLatestVerion), ToolTipIcon.Info)
    End Sub
End Class
