'------------------------------------------------------------------------------
' The program's images (My.Resources), kept in Resources.resx.
'------------------------------------------------------------------------------
Namespace My.Resources

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("FreeScreenRecorder.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property audiorecorder() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("audiorecorder"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property browser() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("browser"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property calendar1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("calendar1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property check_for_updates() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("check_for_updates"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property convert() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("convert"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property converterToolbg() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("converterToolbg"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delete() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property downloader() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("downloader"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property draw() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("draw"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dvd_burner() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("dvd_burner"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property exitApplication() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("exitApplication"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property forum() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("forum"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property freeAudioRecorder() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("freeAudioRecorder"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property latestNew1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("latestNew1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menuAbout() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("menuAbout"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menuHelp() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("menuHelp"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property microphone() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("microphone"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property options() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("options"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pauseRecording() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pauseRecording"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property play() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("play"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property proVersion() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("proVersion"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property recordingAreaType_AroundMouse() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("recordingAreaType_AroundMouse"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property recordingAreaType_Fullscreen() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("recordingAreaType_Fullscreen"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property recordingAreaType_OnlyAudio() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("recordingAreaType_OnlyAudio"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property recordingAreaType_Region() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("recordingAreaType_Region"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property recordingAreaType_Webcam() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("recordingAreaType_Webcam"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property register161() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("register161"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property remove() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("remove"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rename() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rename"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property resize() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("resize"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property screenLogo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("screenLogo"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property screencapture() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("screencapture"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property screenshot1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("screenshot1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property settings() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("settings"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property shareTo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("shareTo"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property startRecording() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("startRecording"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property stopRecording2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stopRecording2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property toolbarUpload() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("toolbarUpload"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property uploadToServer() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("uploadToServer"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property uploadToYouTube() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("uploadToYouTube"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("logo"), Global.System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
