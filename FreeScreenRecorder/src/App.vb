' Holds app-wide shared settings and builds the localized product names and web links shown by the
' application. Most read-only properties pass the current Config.appLanguage to a CommProduct
' lookup, so each read reflects the language set at that moment. The purchase and audio-recorder
' links add a query that names the edition (online, free or AppType) and VersionNumber. Changing
' isOnlineVersion or AppType therefore changes those links and the reportName that urlUpdate
' sends.
Imports LorviVio

Public Class App
    Public Shared appOnlineType As String = ""
    Public Shared Property Debug As Boolean = True
    Public Shared Property ID As Integer = 5000
    ''' <summary>
    ''' Appended as the v= value in the edition links, so the value "146" produces "&amp;v=146".
    ''' </summary>
    Public Shared Property VersionNumber As String = "146"
    Public Shared Property Version As String = "1.4.6(Build 03/05/2015)"
    ''' <summary>
    ''' An empty AppType means the free edition in the link builders; any other value is inserted as
    ''' text into the query.
    ''' </summary>
    Public Shared Property AppType As String = ""
    Public Shared Property APIProUser As Boolean = False
    Public Shared Property AppArgs As String = ""
    Public Shared Property AppAutoUpload As Boolean = False
    Public Shared Property AppDontShowAnyConfirm As Boolean = False
    ''' <summary>
    ''' Checked before AppType in reportName, urlAudioRecorderPro and urlPurchase, so an online
    ''' build ignores AppType in all three.
    ''' </summary>
    Public Shared Property isOnlineVersion As Boolean = False

    Public Shared ReadOnly Property Name As String
        Get
            Return CommProduct.FreeScreenRecorder.Name(Config.appLanguage)
        End Get
    End Property
    ''' <summary>
    ''' Chooses between two fixed report names by edition; urlUpdate passes this value on, so the
    ''' update check depends on isOnlineVersion.
    ''' </summary>
    Public Shared ReadOnly Property reportName As String
        Get
            If isOnlineVersion Then
                Return "Zenvitor Online Screen Recorder"
            Else
                Return "Zenvitor Free Screen Recorder"
            End If
        End Get
    End Property
    Public Shared Property emailSupport As String = "support@vendor.example"
    Public Shared ReadOnly Property Copyright As String
        Get
            Return CommProduct.Copyright(Config.appLanguage)
        End Get
    End Property
    Public Shared ReadOnly Property urlHome As String
        Get
            Return CommProduct.FreeScreenRecorder.UrlHome(Config.appLanguage)
        End Get
    End Property
    Public Shared ReadOnly Property urlForum As String
        Get
            Return CommProduct.FreeScreenRecorder.UrlForum(Config.appLanguage)
        End Get
    End Property
    Public Shared ReadOnly Property urlSupport As String
        Get
            Dim url As String = CommProduct.getSupportUrl(Config.appLanguage)
            ' For Japanese the web support address is discarded and replaced by a local help page
            ' under the startup folder.
            If Config.appLanguage = "Japanese" Then
                url = String.Format("{0}\Help\ja\index.html", Application.StartupPath)
            End If
            Return url
        End Get
    End Property
    Public Shared ReadOnly Property urlAudioRecorderPro As String
        Get
            Dim url As String = CommProduct.AudioRecorderPro.UrlHome(Config.appLanguage)
            If isOnlineVersion Then
                ' For a base url "U" this yields "U?onlinescreen&v=146".
                Return String.Format("{0}?onlinescreen&v={1}", url, VersionNumber)
            Else
                If AppType = "" Then
                    Return String.Format("{0}?freescreen&v={1}", url, VersionNumber)
                Else
                    ' The edition text gets "screen" appended; AppType "abc" gives
                    ' "U?abcscreen&v=146".
                    Return String.Format("{0}?{1}screen&v={2}", url, AppType.ToString(), VersionNumber)
                End If
            End If
        End Get
    End Property
    Public Shared ReadOnly Property urlPurchase As String
        Get
            Dim url As String = CommProduct.ScreenRecorderPro.UrlPurchase(Config.appLanguage)
            If isOnlineVersion Then
                Return String.Format("{0}?onlinescreen&v={1}", url, VersionNumber)
            Else
                If AppType = "" Then
                    Return String.Format("{0}?free&v={1}", url, VersionNumber)
                Else
                    ' Unlike the audio-recorder link, no "screen" suffix is added here, and the
                    ' free case uses the plain word "free".
                    Return String.Format("{0}?{1}&v={2}", url, AppType.ToString(), VersionNumber)
                End If
            End If
        End Get
    End Property
    Public Shared ReadOnly Property VideoEditorUrl As String
        Get
            Return CommProduct.VideoEditor.UrlHome(Config.appLanguage)
        End Get
    End Property
    Public Shared ReadOnly Property AudioRecorderProName As String
        Get
            Return CommProduct.AudioRecorderPro.Name(Config.appLanguage)
        End Get
    End Property
    Public Shared ReadOnly Property AudioRecorderFreeUrl As String
        Get
            Return CommProduct.FreeAudioRecorder.UrlHome(Config.appLanguage)
        End Get
    End Property
    Public Shared ReadOnly Property urlFreeScreenCaptureUrl As String
        Get
            Return CommProduct.FreeScreenCapture.UrlHome(Config.appLanguage)
        End Get
    End Property
    Public Shared ReadOnly Property AudioRecorderFreeName As String
        Get
            Return CommProduct.FreeAudioRecorder.AdsName(Config.appLanguage)
        End Get
    End Property
    Public Shared ReadOnly Property FreeScreenCaptureName As String
        Get
            Return CommProduct.FreeScreenCapture.AdsName(Config.appLanguage)
        End Get
    End Property
    Public Shared ReadOnly Property DVDCreaterName As String
        Get
            Return CommProduct.DVDCreator.Name(Config.appLanguage)
        End Get
    End Property
    Public Shared ReadOnly Property DVDCreaterUrl As String
        Get
            Return CommProduct.DVDCreator.UrlHome(Config.appLanguage)
        End Get
    End Property
    Public Shared ReadOnly Property OnlineConverterName As String
        Get
            Return CommProduct.OnlineVideoConverter.Name(Config.appLanguage)
        End Get
    End Property
    Public Shared ReadOnly Property OnlineConverterUrl As String
        Get
            Return CommProduct.OnlineVideoConverter.UrlHome(Config.appLanguage)
        End Get
    End Property
    Public Shared ReadOnly Property OnlineVideoDownloaderName As String
        Get
            Return CommProduct.OnlineVideoDownloader.Name(Config.appLanguage)
        End Get
    End Property
    Public Shared ReadOnly Property OnlineVideoDownloaderUrl As String
        Get
            Return CommProduct.OnlineVideoDownloader.UrlHome(Config.appLanguage)
        End Get
    End Property
    Public Shared ReadOnly Property shareText As String
        Get
            Return CommProduct.FreeScreenRecorder.ShareText(Config.appLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property urlUpdate As String
        Get
            ' The second argument is passed as the literal True; only the report name varies.
            Return CommProduct.getUpdateUrl(reportName, True)
        End Get
    End Property
End Class
