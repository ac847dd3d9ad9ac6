Imports System.IO
Imports BytescoutScreenCapturingLibrary

''' <summary>
''' Runs one recording at a time: video through the screen capturer, audio through the sound
''' recorder control that frmMain hands over. Events are raised on the UI thread.
''' </summary>
Public Class ScreenRecording
    ''' <summary>
    ''' Each value is set explicitly. FullScreen switches the capturer to whole-screen capture in
    ''' StartRecording. Webcam lets WebcamWindowClosed end a running recording. OnlyAudio is set by
    ''' the audio StartRecording.
    ''' </summary>
    Public Enum recordingAreaType
        Region = 0
        AroundMouse = 1
        FullScreen = 2
        Webcam = 3
        OnlyAudio = 4
    End Enum

    ''' <summary>
    ''' StartRecording moves Stopped to Started through Started(), PauseRecording and
    ''' ResumeRecording switch between Started and Paused, and StopRecording returns to Stopped.
    ''' Every start returns at once unless the status is Stopped, so only one recording can run.
    ''' </summary>
    Public Enum recordingStatus
        Stopped
        Started
        Paused
    End Enum

    ''' <summary>
    ''' Chooses the engine that Duration, PauseRecording, ResumeRecording and StopRecording talk to:
    ''' the capturer for video, SoundRecorder and audioClock for audio.
    ''' </summary>
    Public Enum recordingType
        video
        audio
    End Enum

    Public Enum recordingTipsType
        fullScreen
        hotkey
    End Enum

    ''' <summary>Width of the line frmRegionBox draws around the recorded region.</summary>
    Public Const RegionBorderWidth As Integer = 2

    ''' <summary>Seconds an unregistered copy may record before eventUnregTimeOut ends the recording.</summary>
    Public Shared unregLimitSeconds As Integer = 180

    ''' <summary>
    ''' When the time limit ends a recording, clock_Tick raises eventStopped, from inside
    ''' StopRecording, before it raises eventUnregTimeOut.
    ''' </summary>
    Public Shared Event eventStopped()
    Public Shared Event eventError(ByVal message As String)
    Public Shared Event eventRecording()
    Public Shared Event eventPaused()
    Public Shared Event eventWebcamWindowClosed()
    Public Shared Event eventUnregTimeOut()

    ''' <summary>
    ''' Shared by every video recording, so its settings carry over from the previous one. For that
    ''' reason StartVideo sets each property it relies on again, for example Zoom back to 1.
    ''' </summary>
    Public Shared ReadOnly ScreenCapturer As New Capturer
    Public Shared ReadOnly CoreAudio As New ApowersoftCoreAudio.ApowersoftCoreAudio
    ''' <summary>
    ''' Stays Nothing until SetAudioSoundRecorder is called. The audio start, pause, resume and stop
    ''' paths use it without a check.
    ''' </summary>
    Public Shared ReadOnly Property SoundRecorder As AudioSoundRecorder.AudioSoundRecorder
    Public Shared ReadOnly Property Status As recordingStatus = recordingStatus.Stopped
    Public Shared Property CurrentRecordingAreaType As recordingAreaType
    Public Shared ReadOnly Property currentRecordingType As recordingType
    Public Shared ReadOnly Property currentRecordingFile As String = ""
    Public Shared Property currentRecordingWebcamWindow As frmWebcam

    Private Shared controlBar As frmControlBar
    Private Shared audioFeedback As PictureBox
    Private Shared audioWindow As frmRecordingAudio
    ''' <summary>
    ''' Measures audio recordings only. PauseRecording stops it and ResumeRecording restarts it, so
    ''' Duration leaves pauses out.
    ''' </summary>
    Private Shared ReadOnly audioClock As New Stopwatch
    ''' <summary>
    ''' Written by the VU meter handler and read by DrawAudioFeedback on every tick.
    ''' </summary>
    Private Shared audioLevel As Integer
    ''' <summary>
    ''' Runs only between Started() and StopRecording. Every 200 ms it checks whether the capturer
    ''' is still running and whether the time limit is reached, then updates the time and the level
    ''' display.
    ''' </summary>
    Private Shared WithEvents clock As New Timer With {.Interval = 200}

    ''' <summary>Seconds recorded, pauses left out.</summary>
    Public Shared ReadOnly Property Duration As Double
        Get
            Return If(currentRecordingType = recordingType.audio, audioClock.Elapsed.TotalSeconds, ScreenCapturer.RecordedSeconds)
        End Get
    End Property

    Public Shared Sub SetAudioSoundRecorder(ByVal r As AudioSoundRecorder.AudioSoundRecorder)
        _SoundRecorder = r
        ' Keeps the larger of the two channel peaks, so the level bar follows the louder channel.
        AddHandler r.VUMeterValueChange, Sub(sender, e) audioLevel = Math.Max(CInt(e.nPeakLeft), CInt(e.nPeakRight))
    End Sub

    ''' <summary>Hands the video codec, the bitrate and the audio codec of the options to the capturer.</summary>
    Public Shared Sub InitScreenRecordingVideoAudioFormat()
        ' Picks the codec whose name equals the configured one. When no name matches,
        ' CurrentWMVVideoCodec keeps whatever value it already had.
        For i As Integer = 0 To ScreenCapturer.WMVVideoCodecsCount - 1
            If ScreenCapturer.GetWMVVideoCodecName(i) = Config.recVideoCodec Then ScreenCapturer.CurrentWMVVideoCodec = i
        Next
        ' Val reads the leading number and gives 0 for text that does not start with one. For
        ' example, "1500" becomes 1,500,000.
        ScreenCapturer.WMVVideoBitrate = CInt(Val(Config.recVideoBitrate) * 1000)
        ' An index outside the capturer's codec list is ignored, so the earlier audio codec stays
        ' selected.
        If Config.recAudioCodecInt >= 0 AndAlso Config.recAudioCodecInt < ScreenCapturer.WMVAudioCodecsCount Then
            ScreenCapturer.CurrentWMVAudioCodec = Config.recAudioCodecInt
        End If
    End Sub

    ''' <summary>A new file name in the output folder; createFolder makes the folder if it is missing.</summary>
    Public Shared Function getAutoName(ByVal type As recordingType, ByVal createFolder As Boolean) As String
        If createFolder Then Directory.CreateDirectory(Config.recOutputFolder)
        Dim extension As String = If(type = recordingType.audio, Config.recRecordAudioFormat, "avi")
        ' The name has a resolution of one second, so two recordings started in the same second
        ' get the same base name; the loop below tells them apart.
        Dim name As String = String.Format("{0} {1:yyyy-MM-dd HH-mm-ss}", If(type = recordingType.audio, "Audio", "Recording"), DateTime.Now)
        Dim file As String = Path.Combine(Config.recOutputFolder, name & "." & extension)
        Dim n As Integer = 1
        ' Because n is raised before use, the first free alternative is "name (2).ext", then "name
        ' (3).ext", and so on until no file by that name exists.
        Do While IO.File.Exists(file)
            n += 1
            file = Path.Combine(Config.recOutputFolder, String.Format("{0} ({1}).{2}", name, n, extension))
        Loop
        Return file
    End Function

    Public Shared Sub ShowRecordingTips(ByVal type As recordingTipsType, ByVal owner As IWin32Window)
        Using tips As New frmRecordingTips(type)
            ' Only a Yes answer turns off the matching tip setting; any other result leaves it on.
            If tips.ShowDialog(owner) = DialogResult.Yes Then
                If type = recordingTipsType.fullScreen Then Config.recTipsFullscreenRecording = False Else Config.recTipsHotkey = False
            End If
        End Using
    End Sub

    ''' <summary>Records the rectangle (the whole screen when CurrentRecordingAreaType is FullScreen).</summary>
    Public Shared Sub StartRecording(ByVal type As recordingType, ByVal rect As Rectangle, ByVal outputFile As String)
        ' The rectangle is stored even for full screen, where the capturer's area type takes
        ' precedence.
        ScreenCapturer.CapturingType = If(CurrentRecordingAreaType = recordingAreaType.FullScreen, CaptureAreaType.FullScreen, CaptureAreaType.Rectangle)
        ScreenCapturer.CaptureRectangle = rect
        StartVideo(outputFile)
    End Sub

    ''' <summary>Records a box of the given size that follows the cursor.</summary>
    Public Shared Sub StartRecording(ByVal type As recordingType, ByVal size As Size, ByVal outputFile As String)
        ' Around the mouse only the size counts, so the rectangle is placed at Point.Empty.
        ScreenCapturer.CapturingType = CaptureAreaType.MouseAround
        ScreenCapturer.CaptureRectangle = New Rectangle(Point.Empty, size)
        StartVideo(outputFile)
    End Sub

    Private Shared Sub StartVideo(ByVal outputFile As String)
        ' Both video overloads reach this guard, which keeps a second start from disturbing a
        ' recording that is running or paused.
        If _Status <> recordingStatus.Stopped Then Return
        Try
            _currentRecordingType = recordingType.video
            _currentRecordingFile = If(outputFile = "", getAutoName(recordingType.video, True), outputFile)
            ' A frame rate that is zero, negative or not numeric falls back to 24.
            Dim fps As Double = Val(Config.recVideoFrameRate)
            ScreenCapturer.FPS = CSng(If(fps > 0, fps, 24))
            InitScreenRecordingVideoAudioFormat()
            ScreenCapturer.CaptureMouseCursor = Config.mouseEnabled
            ScreenCapturer.HighlightMouseCursor = Config.mouseHighlight
            ScreenCapturer.AudioEnabled = Config.recRecordSound
            ScreenCapturer.AudioDeviceName = If(Config.recAudioRecordFrom = ApowersoftCoreAudio.ApowersoftCoreAudio.RecordFrom.DeviceSound, CoreAudio.RecordingDevice.MicrophoneName, CoreAudio.PlaybackDevice.DefaultPlaybackDevice_Name)
            ScreenCapturer.Zoom = 1
            ScreenCapturer.OutputFileName = _currentRecordingFile
            ScreenCapturer.Run()
            ' Runs only after Run returned. If any step above throws, the status stays Stopped and
            ' eventError carries the message, though currentRecordingType and currentRecordingFile
            ' already hold the new values.
            Started()
        Catch ex As Exception
            Tools.log(ex.ToString)
            RaiseEvent eventError(ex.Message)
        End Try
    End Sub

    ''' <summary>Records sound from the Audio menu's source; feedback shows the time and level.</summary>
    Public Shared Sub StartRecording(ByVal type As recordingType, ByVal feedback As PictureBox, ByVal outputFile As String, ByVal owner As frmRecordingAudio)
        If _Status <> recordingStatus.Stopped Then Return
        Try
            _currentRecordingType = recordingType.audio
            CurrentRecordingAreaType = recordingAreaType.OnlyAudio
            _currentRecordingFile = If(outputFile = "", getAutoName(recordingType.audio, True), outputFile)
            audioFeedback = feedback
            audioWindow = owner
            Dim fromMicrophone As Boolean = Config.recAudioRecordFrom = ApowersoftCoreAudio.ApowersoftCoreAudio.RecordFrom.DeviceSound
            CoreAudio.Start(If(fromMicrophone, 1, 0))
            Dim device As Integer = If(fromMicrophone, CoreAudio.RecordingDevice.MicrophoneID, CoreAudio.RecordingDevice.VirtualRecordingDevice_ID)
            Dim channel As Integer = If(fromMicrophone, CoreAudio.RecordingDevice.MicrophoneChannelID, CoreAudio.RecordingDevice.VirtualRecordingDevice_Channel_ID)
            SoundRecorder.InitRecordingSystem()
            SoundRecorder.SetRecordingMode(AudioSoundRecorder.enumRecordingModes.enumRecordModeCreateWav)
            ' CShort throws OverflowException for a device or channel id above 32767, and the
            ' Catch below reports it as an error.
            Dim rc As AudioSoundRecorder.enumErrorCodes = SoundRecorder.StartFromDirectSoundDevice(CShort(device), CShort(channel), _currentRecordingFile)
            ' On a failed start the core audio session is stopped and the error code's name is
            ' sent. Returning here leaves the status Stopped, so the Finally block closes the
            ' audio window.
            If rc <> AudioSoundRecorder.enumErrorCodes.ERR_NOERROR Then
                CoreAudio.Stop()
                RaiseEvent eventError(rc.ToString())
                Return
            End If
            ' Reset before Start makes every audio recording's Duration begin at zero.
            audioClock.Reset()
            audioClock.Start()
            Started()
        Catch ex As Exception
            Tools.log(ex.ToString)
            RaiseEvent eventError(ex.Message)
        Finally
            ' A start that failed leaves no empty audio window.
            If _Status = recordingStatus.Stopped Then owner.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The common last step of both start paths. It is reached only after the engine has started,
    ''' so the status and the timer never run ahead of a failed start.
    ''' </summary>
    Private Shared Sub Started()
        _Status = recordingStatus.Started
        If Config.recBeepOnStartStopRecording Then Beep()
        clock.Start()
        RaiseEvent eventRecording()
    End Sub

    Public Shared Sub PauseRecording()
        If _Status <> recordingStatus.Started Then Return
        If currentRecordingType = recordingType.audio Then
            SoundRecorder.Pause()
            audioClock.Stop()
        Else
            ScreenCapturer.Pause()
        End If
        ' The status changes only after the engine call returns, so an engine that throws leaves
        ' the recording marked Started.
        _Status = recordingStatus.Paused
        RaiseEvent eventPaused()
    End Sub

    Public Shared Sub ResumeRecording()
        If _Status <> recordingStatus.Paused Then Return
        If currentRecordingType = recordingType.audio Then
            SoundRecorder.Resume()
            audioClock.Start()
        Else
            ScreenCapturer.Resume()
        End If
        _Status = recordingStatus.Started
        RaiseEvent eventRecording()
    End Sub

    ''' <summary>Resumes a paused recording, or pauses a running one.</summary>
    Public Shared Sub PauseOrResumeRecording()
        ' While Stopped this ends in PauseRecording, whose guard makes it do nothing.
        If _Status = recordingStatus.Paused Then ResumeRecording() Else PauseRecording()
    End Sub

    ''' <summary>Ends the file and raises eventStopped; does nothing while stopped.</summary>
    Public Shared Sub StopRecording()
        If _Status = recordingStatus.Stopped Then Return
        ' The status is set to Stopped first, so any StopRecording reached again while this one
        ' runs, for example through a window closed below, returns at once.
        _Status = recordingStatus.Stopped
        clock.Stop()
        If currentRecordingType = recordingType.audio Then
            SoundRecorder.Stop()
            audioClock.Stop()
            CoreAudio.Stop()
            ' The fields are cleared before Close, so nothing that runs during the close sees the
            ' old window or picture box.
            Dim window As frmRecordingAudio = audioWindow
            audioWindow = Nothing
            audioFeedback = Nothing
            If window IsNot Nothing Then window.Close()
        Else
            ScreenCapturer.Stop()
        End If
        If controlBar IsNot Nothing Then controlBar.Close()
        controlBar = Nothing
        If Config.recBeepOnStartStopRecording Then Beep()
        ' Only the capturer reports an error text. An audio stop never raises eventError here.
        If currentRecordingType = recordingType.video AndAlso ScreenCapturer.LastError <> "" Then RaiseEvent eventError(ScreenCapturer.LastError)
        RaiseEvent eventStopped()
    End Sub

    ''' <summary>Zooms a running video recording in or out around the cursor; the frame size stays.</summary>
    Public Shared Sub ZoomRecording(ByVal zoomIn As Boolean)
        If _Status = recordingStatus.Stopped OrElse currentRecordingType <> recordingType.video Then Return
        ' Each step multiplies or divides by 1.25, and the result is clamped to 1 through 4.
        ' Zooming in from 1 gives 1.25, 1.56, 1.95, 2.44, 3.05, 3.81, and then 4, because 4.77 is
        ' clamped. Zooming out at 1 stays at 1.
        ScreenCapturer.Zoom = CSng(Math.Max(1, Math.Min(4, If(zoomIn, ScreenCapturer.Zoom * 1.25, ScreenCapturer.Zoom / 1.25))))
    End Sub

    ''' <summary>
    ''' Places the control bar beside rect: below it, or above where there is no room below.
    ''' Returns False when neither fits (the bar is kept hidden then). Without arguments the bar of
    ''' the running recording is shown.
    ''' </summary>
    Public Shared Function ShowControlBar(Optional ByVal rect As Rectangle = Nothing, Optional ByVal bar As frmControlBar = Nothing) As Boolean
        ' An omitted rect is Rectangle.Empty. With no bar as well, the call only shows the kept
        ' bar again at full opacity.
        If rect.IsEmpty AndAlso bar Is Nothing Then
            If controlBar Is Nothing Then Return False
            controlBar.Opacity = 1
            controlBar.Show()
            Return True
        End If
        Dim size As Size = If(bar Is Nothing, frmControlBar.BarSize, bar.Size)
        Dim screen As Rectangle = Windows.Forms.Screen.FromRectangle(rect).Bounds
        ' The bar is right-aligned to rect, but never left of the screen. With screen
        ' 0,0,1920,1080, rect 100,100,800,600 and a 300 by 40 bar, the location is (600, 701),
        ' which fits because 741 is not more than 1080.
        Dim location As New Point(Math.Max(screen.Left, rect.Right - size.Width), rect.Bottom + 1)
        Dim fits As Boolean = True
        ' A rect whose bottom is 1070 would put the bar's bottom at 1111, so the bar moves above:
        ' with a top of 50 it lands at 9. With a top of 20 it would land at -21, so it cannot fit
        ' and goes to the top-right corner.
        If location.Y + size.Height > screen.Bottom Then
            location.Y = rect.Top - size.Height - 1
            If location.Y < screen.Top Then
                fits = False
                location = New Point(screen.Right - size.Width, screen.Top)
            End If
        End If
        ' The bar is kept as controlBar even when it does not fit, so a later call without
        ' arguments can show it. Without a bar, the call only reports whether one would fit.
        If bar IsNot Nothing Then
            controlBar = bar
            bar.StartPosition = FormStartPosition.Manual
            bar.Location = location
            If fits Then bar.Show()
        End If
        Return fits
    End Function

    ''' <summary>Called by frmWebcam when it closes: a running recording of it ends.</summary>
    Public Shared Sub WebcamWindowClosed()
        ' The window reference is cleared and the event raised whether or not a recording was
        ' running.
        If _Status <> recordingStatus.Stopped AndAlso CurrentRecordingAreaType = recordingAreaType.Webcam Then StopRecording()
        currentRecordingWebcamWindow = Nothing
        RaiseEvent eventWebcamWindowClosed()
    End Sub

    Private Shared Sub clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles clock.Tick
        If _Status = recordingStatus.Stopped Then Return
        ' The capturer can stop by itself. StopRecording then passes on its LastError, if it has
        ' one.
        If currentRecordingType = recordingType.video AndAlso Not ScreenCapturer.IsRunning Then
            StopRecording()
            Return
        End If
        ' An unregistered copy is stopped on the first tick at or past the limit, so by default
        ' within about 0.2 seconds of 180 recorded seconds.
        If Not Reg.Registered AndAlso Duration >= unregLimitSeconds Then
            StopRecording()
            RaiseEvent eventUnregTimeOut()
            Return
        End If
        If controlBar IsNot Nothing Then controlBar.ShowTime(Duration)
        If audioFeedback IsNot Nothing Then DrawAudioFeedback()
    End Sub

    Private Shared Sub DrawAudioFeedback()
        Dim size As Size = audioFeedback.ClientSize
        ' A picture box with no area, for example in a minimised window, gets no new image; this
        ' also keeps Bitmap from being given a zero size.
        If size.Width <= 0 OrElse size.Height <= 0 Then Return
        Dim image As New Bitmap(size.Width, size.Height)
        Using g As Graphics = Graphics.FromImage(image)
            g.Clear(Color.Black)
            ' The bar's width is in proportion to the level, reaching full width at 32767. For
            ' example, a level of 16384 in a 200 pixel box draws 100 pixels.
            g.FillRectangle(Brushes.LimeGreen, 0, size.Height - 6, CInt(size.Width * audioLevel / 32767), 6)
            Using f As New Font(FontFamily.GenericSansSerif, 14, FontStyle.Bold)
                TextRenderer.DrawText(g, Tools.FormatTimeFromSecondsToHHMMSS(Duration), f, New Rectangle(Point.Empty, size), Color.LimeGreen)
            End Using
        End Using
        ' The new image is set before the old one is disposed, so the picture box never holds a
        ' disposed image.
        Dim old As Image = audioFeedback.Image
        audioFeedback.Image = image
        If old IsNot Nothing Then old.Dispose()
    End Sub
End Class
