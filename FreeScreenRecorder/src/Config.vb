Imports System.ComponentModel
Imports System.IO
Imports System.Reflection

''' <summary>
''' The user's settings. Every public Shared field that is not ReadOnly is kept in config.ini, one
''' "name=value" line each, together with the upload settings.
''' </summary>
Public Class Config
    ''' <summary>
    ''' UserAppDataPath is a property, not a field, so KeptFields never writes it to config.ini.
    ''' Both fileConfig and RecordList.fileRecordList are built from it, so setting it moves both
    ''' files.
    ''' </summary>
    Public Shared Property UserAppDataPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "FreeScreenRecorder")

    ''' <summary>
    ''' Recomputed on every read, so it follows any later change to UserAppDataPath.
    ''' </summary>
    Public Shared ReadOnly Property fileConfig As String
        Get
            Return Path.Combine(UserAppDataPath, "config.ini")
        End Get
    End Property

    ''' <summary>
    ''' ReadOnly fields report IsInitOnly, so KeptFields skips these lists and the other ReadOnly
    ''' values below, and none of them is saved.
    ''' </summary>
    Public Shared ReadOnly recordingAroundMouseRegion As String() = {"320x240", "640x480", "800x600", "1024x768", "1280x720", "1920x1080"}
    Public Shared ReadOnly recordingAudioFormat As String() = {"MP3", "AAC", "OGG", "WMA", "WAV"}
    Public Shared ReadOnly recordingVideoBitrates As String() = {"512", "1000", "2000", "5000", "10000", "15000", "20000"}
    Public Shared ReadOnly recordingVideoFrameRates As String() = {"12", "15", "20", "24", "25", "30"}
    ''' <summary>
    ''' Environment.ProcessorCount is read once, when Config is first used, and returns the number
    ''' of logical processors, for example 8 on an eight-thread machine.
    ''' </summary>
    Public Shared ReadOnly default_cpu_core_count As Integer = Environment.ProcessorCount
    ''' <summary>
    ''' File dialog filters, written as pairs of "description|pattern".
    ''' </summary>
    Public Shared ReadOnly filterSaveRecordVideo As String = "AVI video (*.avi)|*.avi|All files (*.*)|*.*"
    Public Shared ReadOnly filterSaveRecordAudio As String = "Audio (*.mp3;*.aac;*.ogg;*.wma;*.wav)|*.mp3;*.aac;*.ogg;*.wma;*.wav|All files (*.*)|*.*"

    ' Application
    Public Shared appLanguage As String = "English"
    Public Shared appOnlineLanguage As String = ""
    Public Shared appCloseToTray As Boolean = False
    Public Shared appExitConfirm As Boolean = False
    Public Shared appShowLatestNews As Boolean = True
    ''' <summary>Address of the update feed, read by the updater; empty for the maker's.</summary>
    Public Shared updateFeed As String = ""
    ''' <summary>"X,Y,Width,Height" of the main window when the program last ended.</summary>
    Public Shared locationMainWindow As String = ""

    ' General
    Public Shared generalMinimizeWhenRecording As Boolean = True
    Public Shared generalDisableScreenSaver As Boolean = True
    Public Shared generalHideDesktopIcons As Boolean = False
    Public Shared generalHideTaskbar As Boolean = False
    Public Shared generalAudioRepeaterTotalBuffer As Integer = 400
    Public Shared generalAudioRepeaterBuffers As Integer = 8
    ''' <summary>
    ''' An enum setting is saved by its member name through the enum's TypeConverter, for example
    ''' "High". ReadConfig parses the name back, and an unknown name fails, is logged, and leaves
    ''' this default in place.
    ''' </summary>
    Public Shared generalAudioRepeaterProprity As ApowersoftCoreAudio.ApowersoftCoreAudio.AudioRepeaterArgs.Priority = ApowersoftCoreAudio.ApowersoftCoreAudio.AudioRepeaterArgs.Priority.High

    ' Hotkeys
    Public Shared hotkeyEnabled As Boolean = True
    ''' <summary>
    ''' Hotkey texts are saved exactly as held. Hotkey.Parse reads them as modifier words and a key
    ''' name joined by "+".
    ''' </summary>
    Public Shared hotkeyRecordingStart As String = "Ctrl+Shift+F9"
    Public Shared hotkeyRecordingPause As String = "Ctrl+Shift+F10"
    Public Shared hotkeyRecordingStop As String = "Ctrl+Shift+F11"
    Public Shared hotkeyScreenshot As String = "Ctrl+Shift+Q"
    Public Shared hotkeyEditToggle As String = "Ctrl+Shift+E"
    Public Shared hotkeyEditRectangle As String = "Ctrl+Shift+R"
    Public Shared hotkeyEditEllipse As String = "Ctrl+Shift+O"
    Public Shared hotkeyEditArrow As String = "Ctrl+Shift+A"
    Public Shared hotkeyEditPen As String = "Ctrl+Shift+P"
    Public Shared hotkeyEditHighLight As String = "Ctrl+Shift+H"
    Public Shared hotkeyEditText As String = "Ctrl+Shift+T"
    Public Shared hotkeyZoomIn As String = "Ctrl+Shift+Up"
    Public Shared hotkeyZoomOut As String = "Ctrl+Shift+Down"

    ' Recording
    Public Shared recOutputFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "FreeScreenRecorder")
    Public Shared recCaptureAreaType As ScreenRecording.recordingAreaType = ScreenRecording.recordingAreaType.Region
    ''' <summary>
    ''' Saved through the Size converter in invariant form, such as "640, 480".
    ''' </summary>
    Public Shared recAroundMouseSize As New Size(640, 480)
    Public Shared recRecordAudioFormat As String = "mp3"
    Public Shared recRecordSound As Boolean = True
    Public Shared recAudioRecordFrom As ApowersoftCoreAudio.ApowersoftCoreAudio.RecordFrom = ApowersoftCoreAudio.ApowersoftCoreAudio.RecordFrom.SystemSound
    Public Shared recAutoGenerateOutputFilename As Boolean = True
    Public Shared recCountdownBeforeRecording As Boolean = True
    Public Shared recBeepOnStartStopRecording As Boolean = True
    Public Shared recShowBoundary As Boolean = True
    Public Shared recShowToolbar As Boolean = True
    Public Shared recTipsFullscreenRecording As Boolean = True
    Public Shared recTipsHotkey As Boolean = True
    Public Shared webCamTips As Boolean = True
    Public Shared recVideoCodec As String = ""
    Public Shared recVideoBitrate As String = "15000"
    Public Shared recVideoFrameRate As String = "24"
    Public Shared recAudioCodecInt As Integer = 0
    Public Shared recAudioCodecStr As String = ""
    Public Shared recAudioFormatInt As Integer = 0
    Public Shared recAudioFormatStr As String = ""
    Public Shared recDefaultMicrophoneDeviceName As String = ""
    Public Shared mouseEnabled As Boolean = True
    ''' <summary>Whether the capture draws a highlight around the cursor (frmOptionsCursor).</summary>
    Public Shared mouseHighlight As Boolean = False

    ' Screenshot
    Public Shared screenshotIncludeMouse As Boolean = False
    Public Shared screenshotHideMainWindow As Boolean = True

    ' Convert
    Public Shared ConvertStopConfirm As Boolean = True
    Public Shared ConvertDeleteConfirm As Boolean = True
    Public Shared ConvertOpenFolder As Boolean = True
    Public Shared ConvertFinishedPrompt As Boolean = True
    ''' <summary>
    ''' Kept as text, so ReadConfig takes any value in the file without checking it.
    ''' </summary>
    Public Shared ConvertUseCPUCoreCount As String = "Auto"

    ''' <summary>The size part of locationMainWindow; Size.Empty when none was kept.</summary>
    Public Shared ReadOnly Property MainWindowSize As Size
        Get
            ' "10,20,800,600" splits into four parts and gives Size(800, 600). An empty string
            ' splits into one part, so the result is Size.Empty. IsNumeric also accepts "600.7",
            ' which CInt rounds to 601.
            Dim parts As String() = locationMainWindow.Split(","c)
            If parts.Length <> 4 OrElse Not IsNumeric(parts(2)) OrElse Not IsNumeric(parts(3)) Then Return Size.Empty
            Return New Size(CInt(parts(2)), CInt(parts(3)))
        End Get
    End Property

    ''' <summary>
    ''' Collects the public Shared fields of Config and VideoUploader.Settings, dropping ReadOnly
    ''' (IsInitOnly) and Const (IsLiteral) ones. Properties are not fields, so they are never kept.
    ''' Both classes share one file, so a field name used in both makes ToDictionary in ReadConfig
    ''' throw; the outer Catch logs it and nothing is read.
    ''' </summary>
    Private Shared Function KeptFields() As IEnumerable(Of FieldInfo)
        Return {GetType(Config), GetType(VideoUploader.Settings)}.SelectMany(Function(t) t.GetFields(BindingFlags.Public Or BindingFlags.Static)).Where(Function(f) Not f.IsInitOnly AndAlso Not f.IsLiteral)
    End Function

    Public Shared Sub ReadConfig()
        Try
            ' With no file, every field keeps its initializer value.
            If Not File.Exists(fileConfig) Then Return
            ' Field lookup is by exact, case-sensitive name.
            Dim fields = KeptFields().ToDictionary(Function(f) f.Name)
            For Each line As String In File.ReadAllLines(fileConfig)
                ' The line is split at the first "=", so a value may itself contain "=". A line
                ' with no "=" or with an empty name (i <= 0) is skipped. For example,
                ' "hotkeyRecordingStart=Ctrl+Shift+F9" gives the name "hotkeyRecordingStart" and
                ' the value "Ctrl+Shift+F9".
                Dim i As Integer = line.IndexOf("="c)
                If i <= 0 Then Continue For
                Dim f As FieldInfo = Nothing
                ' Names that match no kept field are ignored.
                If Not fields.TryGetValue(line.Substring(0, i), f) Then Continue For
                Try
                    ' The field type's converter parses the text in invariant culture. The inner
                    ' Try means a bad value leaves only that field at its current value, and the
                    ' following lines are still read.
                    f.SetValue(Nothing, TypeDescriptor.GetConverter(f.FieldType).ConvertFromInvariantString(line.Substring(i + 1)))
                Catch ex As Exception
                    Tools.log(String.Format("config: {0}: {1}", line, ex.Message))
                End Try
            Next
        Catch ex As Exception
            ' This catches a file that cannot be read; fields already set by earlier lines keep
            ' their new values.
            Tools.log(ex.ToString)
        End Try
    End Sub

    Public Shared Sub SaveConfig()
        Try
            ' File.WriteAllLines does not create folders, so the folder must exist before the
            ' write.
            Directory.CreateDirectory(UserAppDataPath)
            ' The whole file is rewritten with every kept field, including those still at their
            ' defaults. A converter turns a Nothing string into "", so it reads back as an empty
            ' string.
            File.WriteAllLines(fileConfig, KeptFields().Select(Function(f) f.Name & "=" & TypeDescriptor.GetConverter(f.FieldType).ConvertToInvariantString(f.GetValue(Nothing))))
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
End Class
