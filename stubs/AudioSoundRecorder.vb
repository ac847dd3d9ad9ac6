' Stand-in for the audio recorder control library, which no registry serves. It records from a
' silent stand-in device: StartFromDirectSoundDevice writes 16-bit stereo PCM WAV at 44100 Hz
' until Stop, whatever the encode format; RecordingStopped and VUMeterValueChange are raised, and
' GraphicBarsManager draws its bars as child controls of the window whose handle it is given.
Namespace AudioSoundRecorder

    Public Enum enumErrorCodes
        ERR_NOERROR = 0
        ERR_GENERIC = -1
        ERR_ALREADY_RECORDING = -2
    End Enum

    Public Enum enumRecordingModes
        enumRecordModeCreateWav
    End Enum

    Public Enum enumRecorderStates
        enumRecorderStopped
        enumRecorderRecording
        enumRecorderPaused
    End Enum

    Public Enum enumGraphicBarOrientations
        enumGraphicBarHorizontal
        enumGraphicBarVertical
    End Enum

    ' The two designers of the program name these values in two ways; both are kept.
    Public Enum enumEncodingFormats
        MP3
        WAV
        enumFormatMP3 = MP3
        enumFormatWAV = WAV
    End Enum

    Public Enum enumAacEncodeModes
        AAC_NONE
        CBR
    End Enum

    Public Enum enumMp3EncodeModes
        CBR
        MP3_VARIABLE_BITRATE
    End Enum

    Public Enum enumMp3EncodePresets
        MP3_PRESET_MEDIUM
        Insane
    End Enum

    Public Enum enumOggEncodeModes
        OGG_QUALITY_BASED
        Abr
    End Enum

    Public Enum enumWmaEncodeModes
        CBR_WMA_ENCODING
        CBR = CBR_WMA_ENCODING
    End Enum

    Public Structure GRAPHIC_BAR_SETTINGS
        Public bAutomaticDrop As Boolean
        Public bSmoothing As Boolean
        Public bAppearance3d As Boolean
        Public nOrientation As enumGraphicBarOrientations
    End Structure

    Public Class RecordingStoppedEventArgs
        Inherits EventArgs
    End Class

    Public Class VUMeterValueChangeEventArgs
        Inherits EventArgs
        Public nPeakLeft As Short
        Public nPeakRight As Short
    End Class

    ''' <summary>Bars drawn as ProgressBar children of a given window.</summary>
    Public Class GraphicBars
        Private ReadOnly bars As New Dictionary(Of IntPtr, ProgressBar)
        Private ReadOnly settings As New Dictionary(Of IntPtr, GRAPHIC_BAR_SETTINGS)

        Public Function Create(ByVal hWndParent As IntPtr, ByVal left As Integer, ByVal top As Integer, ByVal width As Integer, ByVal height As Integer) As IntPtr
            Dim bar As New ProgressBar With {.Left = left, .Top = top, .Width = width, .Height = height}
            Control.FromHandle(hWndParent).Controls.Add(bar)
            bar.BringToFront()
            bars(bar.Handle) = bar
            settings(bar.Handle) = New GRAPHIC_BAR_SETTINGS
            Return bar.Handle
        End Function

        Public Sub SetRange(ByVal h As IntPtr, ByVal min As Integer, ByVal max As Integer)
            bars(h).Minimum = min
            bars(h).Maximum = max
        End Sub

        Public Sub GetGraphicalSettings(ByVal h As IntPtr, ByRef s As GRAPHIC_BAR_SETTINGS)
            s = settings(h)
        End Sub

        ''' <summary>
        ''' The settings are only stored and handed back by GetGraphicalSettings, so the ProgressBar
        ''' keeps its standard look and the orientation, smoothing, 3D and automatic-drop flags
        ''' change nothing, whereas the real bars are drawn as these settings say.
        ''' </summary>
        Public Sub SetGraphicalSettings(ByVal h As IntPtr, ByVal s As GRAPHIC_BAR_SETTINGS)
            settings(h) = s
        End Sub

        Public Sub SetValue(ByVal h As IntPtr, ByVal v As Integer)
            If bars.ContainsKey(h) Then bars(h).Value = Math.Max(bars(h).Minimum, Math.Min(bars(h).Maximum, v))
        End Sub
    End Class

    ''' <summary>The recorder's own meter window; the bars of GraphicBars show the same values.</summary>
    Public Class VUMeter
        Public Property ZoomPerc As Short = 100
        Public Property HasPeaks As Boolean
        Public ReadOnly Property Visible As Boolean

        ''' <summary>
        ''' The body is empty, so nothing is drawn in the given window, and ZoomPerc and HasPeaks
        ''' have no effect; the real control creates its VU meter display in that window.
        ''' </summary>
        Public Sub Create(ByVal hWnd As IntPtr)
        End Sub

        Public Sub Show(ByVal show As Boolean)
            _Visible = show
        End Sub
    End Class

    Public Class AudioSoundRecorder
        Inherits Control

        Private Const SampleRate As Integer = 44100, Channels As Integer = 2, BytesPerSample As Integer = 2

        Public Event RecordingStopped(ByVal sender As Object, ByVal e As RecordingStoppedEventArgs)
        Public Event VUMeterValueChange(ByVal sender As Object, ByVal e As VUMeterValueChangeEventArgs)

        Public Property EncodeAacCustomString As String
        Public Property EncodeAacMode As enumAacEncodeModes
        Public Property EncodeAacQuality As Single
        Public Property EncodeAacWrapInMP4 As Boolean
        Public Property EncodeFormatForCdRipping As enumEncodingFormats
        Public Property EncodeFormatForExporting As enumEncodingFormats
        Public Property EncodeFormatForRecording As enumEncodingFormats
        Public Property EncodeMp3ABR As Integer
        Public Property EncodeMp3CBR As Integer
        Public Property EncodeMp3CustomString As String
        Public Property EncodeMp3Downmix As Boolean
        Public Property EncodeMp3Mode As enumMp3EncodeModes
        Public Property EncodeMp3Presets As enumMp3EncodePresets
        Public Property EncodeOggBitrate As Integer
        Public Property EncodeOggCustomString As String
        Public Property EncodeOggDownmix As Boolean
        Public Property EncodeOggMode As enumOggEncodeModes
        Public Property EncodeOggQuality As Single
        Public Property EncodeOggResampleFreq As Integer
        Public Property EncodeWmaCBR As Integer
        Public Property EncodeWmaMode As enumWmaEncodeModes
        Public Property EncodeWmaVBRQuality As Integer
        Public Property SilenceThreshold As Short

        Public ReadOnly Property GraphicBarsManager As New GraphicBars
        Public ReadOnly Property DisplayVUMeter As New VUMeter
        Public ReadOnly Property Status As enumRecorderStates = enumRecorderStates.enumRecorderStopped

        Private WithEvents clock As New Timer With {.Interval = 100}
        Private output As FileStream
        Private recordedBytes As Long
        Private recordedSeconds As Double
        Private segmentStart As DateTime

        Public Sub New()
            ' The control has nothing to show; it only records.
            Me.Visible = False
        End Sub

        Public Function InitRecordingSystem() As enumErrorCodes
            Return enumErrorCodes.ERR_NOERROR
        End Function

        ''' <summary>
        ''' The mode is ignored and success is always returned, so, like InitRecordingSystem in this
        ''' stub, no setup is done and no error can be reported.
        ''' </summary>
        Public Function SetRecordingMode(ByVal mode As enumRecordingModes) As enumErrorCodes
            Return enumErrorCodes.ERR_NOERROR
        End Function

        ''' <summary>Starts recording the stand-in device into file; an empty file name records to no file.</summary>
        Public Function StartFromDirectSoundDevice(ByVal device As Short, ByVal channel As Short, ByVal file As String) As enumErrorCodes
            If _Status <> enumRecorderStates.enumRecorderStopped Then Return enumErrorCodes.ERR_ALREADY_RECORDING
            If file <> "" Then
                output = New FileStream(file, FileMode.Create, FileAccess.Write)
                output.Write(New Byte(43) {}, 0, 44)
            End If
            recordedBytes = 0
            recordedSeconds = 0
            segmentStart = DateTime.Now
            _Status = enumRecorderStates.enumRecorderRecording
            clock.Start()
            Return enumErrorCodes.ERR_NOERROR
        End Function

        Public Sub Pause()
            If _Status <> enumRecorderStates.enumRecorderRecording Then Return
            WriteDue()
            recordedSeconds += (DateTime.Now - segmentStart).TotalSeconds
            _Status = enumRecorderStates.enumRecorderPaused
        End Sub

        Public Sub [Resume]()
            If _Status <> enumRecorderStates.enumRecorderPaused Then Return
            segmentStart = DateTime.Now
            _Status = enumRecorderStates.enumRecorderRecording
        End Sub

        Public Sub [Stop]()
            If _Status = enumRecorderStates.enumRecorderStopped Then Return
            WriteDue()
            clock.Stop()
            _Status = enumRecorderStates.enumRecorderStopped
            If output IsNot Nothing Then
                output.Position = 0
                Dim header = WavHeader(recordedBytes)
                output.Write(header, 0, header.Length)
                output.Close()
                output = Nothing
            End If
            RaiseEvent RecordingStopped(Me, New RecordingStoppedEventArgs)
        End Sub

        ''' <summary>Writes the silence that the device gave since the last write.</summary>
        Private Sub WriteDue()
            If _Status <> enumRecorderStates.enumRecorderRecording Then Return
            Dim seconds As Double = recordedSeconds + (DateTime.Now - segmentStart).TotalSeconds
            Dim due As Long = CLng(Math.Floor(seconds * SampleRate)) * Channels * BytesPerSample - recordedBytes
            If due <= 0 Then Return
            If output IsNot Nothing Then output.Write(New Byte(CInt(due) - 1) {}, 0, CInt(due))
            recordedBytes += due
        End Sub

        Private Sub clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles clock.Tick
            If _Status <> enumRecorderStates.enumRecorderRecording Then Return
            WriteDue()
            ' The stand-in device is silent, so both peaks are zero.
            RaiseEvent VUMeterValueChange(Me, New VUMeterValueChangeEventArgs)
        End Sub

        Private Shared Function WavHeader(ByVal dataBytes As Long) As Byte()
            Dim ms As New MemoryStream
            Using w As New BinaryWriter(ms)
                w.Write(System.Text.Encoding.ASCII.GetBytes("RIFF"))
                w.Write(CInt(36 + dataBytes))
                w.Write(System.Text.Encoding.ASCII.GetBytes("WAVEfmt "))
                w.Write(16)
                w.Write(CShort(1))
                w.Write(CShort(Channels))
                w.Write(SampleRate)
                w.Write(SampleRate * Channels * BytesPerSample)
                w.Write(CShort(Channels * BytesPerSample))
                w.Write(CShort(BytesPerSample * 8))
                w.Write(System.Text.Encoding.ASCII.GetBytes("data"))
                w.Write(CInt(dataBytes))
            End Using
            Return ms.ToArray()
        End Function
    End Class
End Namespace
