''' <summary>Recording only audio, and recording the webcam.</summary>
Public Class AudioWebcamTests
    ''' <summary>
    ''' Records two seconds of WAV-only audio, checks the file against its reported duration and its
    ''' list entry, then checks that an output folder that can't be created leaves no audio window
    ''' behind.
    ''' </summary>
    <Fact>
    Public Sub AnAudioRecordingIsAWavOfItsLengthAndIsListed()
        Ui.Run(Sub()
                   Dim main As frmMain = Ui.Main()
                   RecordingTests.Quiet()
                   main.toolOnlyAudio.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = "WAV").PerformClick()
                   Assert.Equal("wav", Config.recRecordAudioFormat)
                   Assert.Equal(ScreenRecording.recordingStatus.Started, ScreenRecording.Status)
                   Dim window As frmRecordingAudio = Application.OpenForms.OfType(Of frmRecordingAudio)().Single()
                   Ui.Pump(2)
                   Assert.NotNull(window.AudioRecorderVisualFeedbackPicturebox.Image)
                   window.Close()
                   Assert.Equal(ScreenRecording.recordingStatus.Stopped, ScreenRecording.Status)
                   Dim file As String = ScreenRecording.currentRecordingFile
                   Assert.EndsWith(".wav", file)
                   Dim bytes As Byte() = IO.File.ReadAllBytes(file)
                   Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(bytes, 0, 4))
                   ' In the canonical 44-byte RIFF header, bytes 40–43 hold the data chunk size
                   ' and bytes 28–31 hold the byte rate, so their quotient is the length in
                   ' seconds. For example, 16-bit stereo at 44100 Hz is 176400 bytes/s, and 352800
                   ' data bytes give 2.0 s.
                   Dim seconds As Double = BitConverter.ToInt32(bytes, 40) / BitConverter.ToInt32(bytes, 28)
                   ' The file may fall up to 0.2 s short of the measured duration but may run at
                   ' most 0.05 s past it.
                   Assert.InRange(seconds, ScreenRecording.Duration - 0.2, ScreenRecording.Duration + 0.05)
                   Assert.InRange(seconds, 1.8, 2.8)
                   Assert.Equal(IO.Path.GetFileName(file), main.lvRecodList.Items(0).Text)
                   ' The list shows the length as whole seconds in hh:mm:ss.
                   Assert.Equal("00:00:02", main.lvRecodList.Items(0).SubItems(1).Text)

                   ' An output folder that can't be made: the error is shown, and no empty audio window is left.
                   Dim outFolder As String = Config.recOutputFolder
                   ' A folder path that lies under an existing file can't be created, so starting
                   ' the recording must fail.
                   Config.recOutputFolder = Path.Combine(file, "out")
                   Try
                       main.toolOnlyAudio.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = "WAV").PerformClick()
                       Assert.Empty(Application.OpenForms.OfType(Of frmRecordingAudio)())
                       ' The failing folder path begins with the file's path, so the shown error
                       ' contains it.
                       Assert.Contains(file, main.lblReadyInfo.Text)
                   Finally
                       Config.recOutputFolder = outFolder
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub TheWebcamWindowRecordsItsPictureAndClosingItStopsAndReturnsToReady()
        Ui.Run(Sub()
                   Dim main As frmMain = Ui.Main()
                   RecordingTests.Quiet()
                   Dim closed As Boolean = False
                   ' The handler is kept in a variable so that RemoveHandler in Finally detaches
                   ' this same delegate. Without that, the closure would stay subscribed after the
                   ' test.
                   Dim onClosed As ScreenRecording.eventWebcamWindowClosedEventHandler = Sub() closed = True
                   AddHandler ScreenRecording.eventWebcamWindowClosed, onClosed
                   ' The number of Around Mouse size entries is taken before the webcam opens and
                   ' is compared again at the end, so the webcam must leave this menu as it found
                   ' it.
                   Dim sizes As Integer = main.toolAroundMouse.DropDownItems.Count
                   Try
                       main.toolWebcam.PerformClick()
                       Dim webcam As frmWebcam = ScreenRecording.currentRecordingWebcamWindow
                       Assert.NotNull(webcam)
                       Ui.Pump(1)
                       ' The Record button starts the open window's recording, and stops it again.
                       main.toolRecord.PerformButtonClick()
                       Assert.Equal(ScreenRecording.recordingAreaType.Webcam, ScreenRecording.CurrentRecordingAreaType)
                       Ui.Pump(1.5)
                       main.toolRecord.PerformButtonClick()
                       Dim frame As Bitmap = Nothing
                       RecordingTests.ReadAvi(ScreenRecording.currentRecordingFile, frame)
                       ' Webcam frames are 320×240.
                       Assert.Equal(New Size(320, 240), frame.Size)
                       Dim c As Color = frame.GetPixel(300, 220)
                       ' The pixel near the bottom-right corner must be close to DimGray in red
                       ' and grey (G≈B). The colour text becomes the failure message.
                       Assert.True(Math.Abs(c.R - Color.DimGray.R) < 20 AndAlso Math.Abs(c.G - c.B) < 20, c.ToString())
                       Assert.Equal(IO.Path.GetFileName(ScreenRecording.currentRecordingFile), main.lvRecodList.Items(0).Text)

                       ' A third click starts a new recording with the window still open. Closing
                       ' the window must stop that recording, raise the closed event, clear the
                       ' current window and bring the status back to Ready.
                       main.toolRecord.PerformButtonClick()
                       Assert.Equal(ScreenRecording.recordingStatus.Started, ScreenRecording.Status)
                       webcam.Close()
                       Assert.Equal(ScreenRecording.recordingStatus.Stopped, ScreenRecording.Status)
                       Assert.True(closed)
                       Assert.Null(ScreenRecording.currentRecordingWebcamWindow)
                       Assert.Equal(Lang.commReady, main.lblReadyInfo.Text)
                       Assert.Equal(sizes, main.toolAroundMouse.DropDownItems.Count)
                   Finally
                       RemoveHandler ScreenRecording.eventWebcamWindowClosed, onClosed
                   End Try
               End Sub)
    End Sub
End Class
