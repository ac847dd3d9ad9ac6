Imports AForge.Controls
Imports AForge.Video

''' <summary>
''' Shows the webcam's picture; Start records that picture as a video through ScreenRecording.
''' Closing the window ends a running recording of it.
''' </summary>
Public Class frmWebcam
    Inherits Form

    Private ReadOnly camera As New VideoCaptureDevice
    Private ReadOnly player As New VideoSourcePlayer With {.Left = 12, .Top = 12, .SizeMode = PictureBoxSizeMode.StretchImage}
    Private ReadOnly btnRecord As New Button With {.Width = 150}

    Public Sub New()
        Text = Lang.commWebCamera & " - " & App.Name
        FormBorderStyle = FormBorderStyle.FixedSingle
        MaximizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        ' The player takes the camera's frame size, and the window is sized from it: 12 pixels of
        ' margin on each side (24) and 56 more in height for the top margin and the button row. A
        ' 640x480 frame gives a 664x536 client area.
        player.Size = camera.FrameSize
        ClientSize = New Size(player.Width + 24, player.Height + 56)
        ' 162 is the button's width of 150 plus a 12-pixel margin, so the button sits flush right,
        ' 10 pixels below the picture.
        btnRecord.Location = New Point(ClientSize.Width - 162, player.Bottom + 10)
        Controls.AddRange({player, btnRecord})
        AddHandler btnRecord.Click, Sub() StartRecording()
        ' These handlers sit on shared ScreenRecording events; OnFormClosed removes them again, so
        ' a closed window is no longer called.
        AddHandler ScreenRecording.eventStopped, AddressOf ShowState
        AddHandler ScreenRecording.eventRecording, AddressOf ShowState
        player.VideoSource = camera
        ShowState()
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' Tells ScreenRecording which window shows the webcam picture.
        ScreenRecording.currentRecordingWebcamWindow = Me
        player.Start()
    End Sub

    ''' <summary>Starts recording the camera's picture, or stops a running recording of it.</summary>
    Public Sub StartRecording()
        ' Acts as a toggle. While a webcam recording runs, it is stopped. A recording of another
        ' area type is left running, and nothing new starts.
        If ScreenRecording.Status <> ScreenRecording.recordingStatus.Stopped Then
            If ScreenRecording.CurrentRecordingAreaType = ScreenRecording.recordingAreaType.Webcam Then ScreenRecording.StopRecording()
            Return
        End If
        ScreenRecording.CurrentRecordingAreaType = ScreenRecording.recordingAreaType.Webcam
        ' The recorded area is the player's client rectangle in screen coordinates, i.e. where the
        ' picture is drawn on screen.
        ScreenRecording.StartRecording(ScreenRecording.recordingType.video, player.RectangleToScreen(player.ClientRectangle), "")
    End Sub

    Private Sub ShowState()
        ' The button reads "Stop" only while a recording runs and that recording is of the webcam.
        Dim recording As Boolean = ScreenRecording.Status <> ScreenRecording.recordingStatus.Stopped AndAlso ScreenRecording.CurrentRecordingAreaType = ScreenRecording.recordingAreaType.Webcam
        btnRecord.Text = If(recording, Lang.btnStopRecording, Lang.btnStartRecording)
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        RemoveHandler ScreenRecording.eventStopped, AddressOf ShowState
        RemoveHandler ScreenRecording.eventRecording, AddressOf ShowState
        ' Asks the player's video source to stop, then lets ScreenRecording know that the window
        ' has closed.
        player.SignalToStop()
        ScreenRecording.WebcamWindowClosed()
        MyBase.OnFormClosed(e)
    End Sub
End Class
