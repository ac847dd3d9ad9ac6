''' <summary>Recording a region, the full screen and around the mouse, with pause and stop.</summary>
Public Class RecordingTests
    ''' <summary>No tips, countdown or boundary: the recording starts at once.</summary>
    Public Shared Sub Quiet()
        ' Each switch turns off a step that would otherwise come between the click and the start
        ' of capture, or would change what is on screen, so a test's timings begin at the click; a
        ' test that needs one of these steps turns it back on after calling this.
        Config.recCountdownBeforeRecording = False
        Config.recTipsHotkey = False
        Config.recTipsFullscreenRecording = False
        Config.recShowBoundary = False
        Config.generalMinimizeWhenRecording = False
        Config.recBeepOnStartStopRecording = False
        Config.mouseEnabled = False
        ' CheckVideo depends on this rate, since it expects about Duration × 24 frames.
        Config.recVideoFrameRate = "24"
    End Sub

    ''' <summary>A borderless window of one colour, on top of the screen.</summary>
    Public Shared Function ShowColor(ByVal bounds As Rectangle, ByVal color As Color) As Form
        Dim f As New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual, .Bounds = bounds, .BackColor = color, .TopMost = True, .ShowInTaskbar = False}
        f.Show()
        ' Pumping half a second lets the window be drawn before any capture reads the screen; a
        ' capture taken sooner could miss it.
        Ui.Pump(0.5)
        Return f
    End Function

    ''' <summary>The frame count of an AVI the capturer wrote, its first frame and its last (from the index).</summary>
    Public Shared Function ReadAvi(ByVal file As String, ByRef firstFrame As Bitmap, Optional ByRef lastFrame As Bitmap = Nothing) As Integer
        Dim bytes As Byte() = IO.File.ReadAllBytes(file)
        Dim ascii As String = System.Text.Encoding.ASCII.GetString(bytes)
        ' "00dc" is the AVI chunk id of a compressed frame of stream 0. The first one found from
        ' byte 220 on is taken as the first frame: its size is four bytes after the id and its
        ' data starts eight bytes after it. Each frame is handed to Bitmap, so it must be a whole
        ' image that Bitmap can decode.
        Dim i As Integer = ascii.IndexOf("00dc", 220)
        firstFrame = New Bitmap(New MemoryStream(bytes, i + 8, BitConverter.ToInt32(bytes, i + 4)))
        ' The file's last eight bytes are taken as the offset and size of the last index entry. As
        ' AVI index offsets do, the offset counts from the "movi" tag, and adding 8 skips that
        ' chunk's id and size.
        lastFrame = New Bitmap(New MemoryStream(bytes, ascii.IndexOf("movi") + BitConverter.ToInt32(bytes, bytes.Length - 8) + 8, BitConverter.ToInt32(bytes, bytes.Length - 4)))
        ' The Int32 at byte 48 is taken as the frame count.
        Return BitConverter.ToInt32(bytes, 48)
    End Function

    Private Shared Function IsGreen(ByVal c As Color) As Boolean
        ' Lime (0, 255, 0) passes, and the loose limits leave room for colours that shift a little
        ' in the saved frames.
        Return c.G > 200 AndAlso c.R < 80 AndAlso c.B < 80
    End Function

    ''' <summary>Records for the given seconds, stops from the tray menu and checks the new file is on top of the list.</summary>
    Private Shared Function RecordFor(ByVal main As frmMain, ByVal seconds As Double) As String
        ' Five seconds is the longest wait for the start, and the pumped seconds count only from
        ' there.
        Assert.True(Ui.WaitFor(Function() ScreenRecording.Status = ScreenRecording.recordingStatus.Started, 5))
        Ui.Pump(seconds)
        ' Stop is clicked on the tray menu. The checks after it expect the status to be Stopped as
        ' soon as PerformClick returns, with the file already the first, selected row of the list
        ' and the first entry of RecordList.
        main.menuStop.PerformClick()
        Dim file As String = ScreenRecording.currentRecordingFile
        Assert.Equal(ScreenRecording.recordingStatus.Stopped, ScreenRecording.Status)
        Assert.Equal(IO.Path.GetFileName(file), main.lvRecodList.Items(0).Text)
        Assert.True(main.lvRecodList.Items(0).Selected)
        Assert.Equal(file, RecordList.Lists(0).file)
        Return file
    End Function

    Private Shared Sub CheckVideo(ByVal file As String, ByVal size As Size, ByVal greenAt As Point)
        Dim frame As Bitmap = Nothing
        Dim frames As Integer = ReadAvi(file, frame)
        Assert.Equal(size, frame.Size)
        Assert.True(IsGreen(frame.GetPixel(greenAt.X, greenAt.Y)), frame.GetPixel(greenAt.X, greenAt.Y).ToString())
        ' Example: a Duration of 1.5 s gives Floor(36) = 36, so 35 to 38 frames pass; the slack
        ' allows a frame more or less at either end.
        Assert.InRange(frames, Math.Floor(ScreenRecording.Duration * 24) - 1, Math.Floor(ScreenRecording.Duration * 24) + 2)
    End Sub

    <Fact>
    Public Sub EachAreaGivesAVideoOfItsPictureAtTheFrameRate()
        Ui.Run(Sub()
                   Dim main As frmMain = Ui.Main()
                   Quiet()
                   ' With the boundary on, the later check that no frmRegionBox is left shows that
                   ' the boundary window closes with the recording.
                   Config.recShowBoundary = True
                   Using marker As Form = ShowColor(New Rectangle(100, 100, 240, 200), Color.Lime)
                       ' Region: the selection is dragged inside the green window.
                       Dim pickRegion = Sub() Ui.Handle(Function(f) TypeOf f Is selectRecordRegion,
                                 Sub(f)
                                     ' The handlers are found as non-public instance methods on
                                     ' the selection window's type and invoked with left-button
                                     ' events, in place of a real drag. Example: 120,110 to
                                     ' 220,190 marks a 100×80 region inside the green window at
                                     ' 100,100–340,300.
                                     Dim drag = Sub(name As String, x As Integer, y As Integer) f.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
                                     drag("OnMouseDown", 120, 110)
                                     drag("OnMouseMove", 220, 190)
                                     drag("OnMouseUp", 220, 190)
                                 End Sub)
                       ' Asked for a name after the pick, a cancel starts nothing and brings back the hidden window.
                       Config.generalMinimizeWhenRecording = True
                       Config.recAutoGenerateOutputFilename = False
                       ' The pick handler and the answer to the name dialog are set up before the
                       ' Region click, since both windows appear only after it.
                       pickRegion()
                       Dim saveAsked = Ui.Answer(Function(f) f.GetType().Name = "DialogForm", DialogResult.Cancel)
                       main.toolRegion.PerformClick()
                       Config.recAutoGenerateOutputFilename = True
                       Config.generalMinimizeWhenRecording = False
                       ' saveAsked gives the dialog it answered, so a non-null value proves the
                       ' name was asked for.
                       Assert.NotNull(saveAsked())
                       ' generalMinimizeWhenRecording was on, so the window had been hidden;
                       ' cancelling must show it again and leave the status Stopped.
                       Assert.True(main.Visible)
                       Assert.Equal(ScreenRecording.recordingStatus.Stopped, ScreenRecording.Status)

                       pickRegion()
                       main.toolRegion.PerformClick()
                       ' The picture changes inside the border while it is recorded.
                       Assert.True(Ui.WaitFor(Function() ScreenRecording.Status = ScreenRecording.recordingStatus.Started, 5))
                       ' After 0.8 s of green the marker turns blue. The first frame (checked by
                       ' CheckVideo) must be green and the last one blue, which shows the screen
                       ' is read throughout the recording and not just once.
                       Ui.Pump(0.8)
                       marker.BackColor = Color.Blue
                       Dim file As String = RecordFor(main, 0.8)
                       ' Point 50,40 of the 100×80 frame is screen point 170,150, inside the
                       ' marker.
                       CheckVideo(file, New Size(100, 80), New Point(50, 40))
                       Dim first As Bitmap = Nothing, last As Bitmap = Nothing
                       ReadAvi(file, first, last)
                       Assert.True(last.GetPixel(50, 40).B > 200 AndAlso last.GetPixel(50, 40).G < 80, last.GetPixel(50, 40).ToString())
                       Assert.Empty(Application.OpenForms.OfType(Of frmRegionBox)())
                       Config.recShowBoundary = False
                       marker.BackColor = Color.Lime
                       ' The marker is repainted lime before the next capture reads it.
                       Ui.Pump(0.5)

                       main.toolFullScreen.PerformClick()
                       ' Point 200,180 of the full-screen frame lies inside the marker at
                       ' 100,100–340,300.
                       CheckVideo(RecordFor(main, 1.5), Screen.PrimaryScreen.Bounds.Size, New Point(200, 180))

                       Cursor.Position = New Point(220, 200)
                       main.toolAroundMouse.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = "320x240").PerformClick()
                       ' If the area is centred on the cursor at 220,200, it runs from 60,80 to
                       ' 380,320, so its middle pixel 160,120 is the cursor point, inside the
                       ' marker.
                       CheckVideo(RecordFor(main, 1.5), New Size(320, 240), New Point(160, 120))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ALowerBitrateGivesASmallerVideoOfTheSamePicture()
        Ui.Run(Sub()
                   Dim main As frmMain = Ui.Main()
                   Quiet()
                   ' Seed 1 makes the noise the same on every run. Random colours compress badly,
                   ' so a bitrate limit shows in the file size.
                   Dim rnd As New Random(1)
                   Dim noise As New Bitmap(200, 150)
                   For x As Integer = 0 To 199
                       For y As Integer = 0 To 149
                           noise.SetPixel(x, y, Color.FromArgb(rnd.Next(256), rnd.Next(256), rnd.Next(256)))
                       Next
                   Next
                   Using picture As Form = ShowColor(New Rectangle(300, 300, 200, 150), Color.Black)
                       picture.BackgroundImage = noise
                       Dim bytesPerFrame As New List(Of Double)
                       Try
                           ' Index 0 of bytesPerFrame is for 512 and index 1 for 20000, which the
                           ' assertion below relies on.
                           For Each bitrate As String In {"512", "20000"}
                               Config.recVideoBitrate = bitrate
                               main.toolFullScreen.PerformClick()
                               Dim file As String = RecordFor(main, 1.5)
                               Dim frame As Bitmap = Nothing
                               ' Dividing the file length by the frame count removes the effect of
                               ' the two recordings lasting slightly different times.
                               bytesPerFrame.Add(New FileInfo(file).Length / ReadAvi(file, frame))
                           Next
                       Finally
                           ' 15000 is put back whatever happened, so later tests record at that
                           ' bitrate.
                           Config.recVideoBitrate = "15000"
                       End Try
                       Assert.True(bytesPerFrame(0) < bytesPerFrame(1), String.Join(" ", bytesPerFrame))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub APauseIsLeftOutOfTheDuration()
        Ui.Run(Sub()
                   Dim main As frmMain = Ui.Main()
                   Quiet()
                   main.toolFullScreen.PerformClick()
                   Assert.True(Ui.WaitFor(Function() ScreenRecording.Status = ScreenRecording.recordingStatus.Started, 5))
                   ' The sequence is 1 s recording, 2 s paused, then 1 s recording, so only about
                   ' 2 s should count.
                   Ui.Pump(1)
                   main.menuPause.PerformClick()
                   Assert.Equal(ScreenRecording.recordingStatus.Paused, ScreenRecording.Status)
                   Ui.Pump(2)
                   main.menuPause.PerformClick()
                   Assert.Equal(ScreenRecording.recordingStatus.Started, ScreenRecording.Status)
                   Ui.Pump(1)
                   ' toolRecord is a split button; PerformButtonClick clicks its button part,
                   ' which stops the recording here.
                   main.toolRecord.PerformButtonClick()
                   ' Example: 1 + 1 = 2 s, inside 1.8 to 2.8 s; had the pause been counted, the
                   ' duration would be about 4 s.
                   Assert.InRange(ScreenRecording.Duration, 1.8, 2.8)
                   Dim frame As Bitmap = Nothing
                   ' At 24 frames per second, 2 s gives 48 frames; the range 40 to 70 allows for
                   ' timing slack.
                   Assert.InRange(ReadAvi(ScreenRecording.currentRecordingFile, frame), 40, 70)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheUnregisteredLimitEndsTheRecordingWithTheTrialReminder()
        Ui.Run(Sub()
                   Dim main As frmMain = Ui.Main()
                   Quiet()
                   ' A one-second limit makes the forced stop come quickly; the value 180 is put
                   ' back in Finally.
                   ScreenRecording.unregLimitSeconds = 1
                   Try
                       ' The reminder is answered with Cancel when it appears; the returned
                       ' function gives the form, or Nothing before it has shown.
                       Dim reminder = Ui.Answer(Function(f) TypeOf f Is frmTrialReminder, DialogResult.Cancel)
                       main.toolFullScreen.PerformClick()
                       Assert.True(Ui.WaitFor(Function() reminder() IsNot Nothing, 5))
                       Assert.Equal(ScreenRecording.recordingStatus.Stopped, ScreenRecording.Status)
                       Assert.InRange(ScreenRecording.Duration, 1, 1.5)
                   Finally
                       ScreenRecording.unregLimitSeconds = 180
                   End Try
               End Sub)
    End Sub
End Class
