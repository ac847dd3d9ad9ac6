''' <summary>
''' Shown while only audio is recorded: the time and level, pause or resume, and stop. Closing it
''' ends the recording.
''' </summary>
Public Class frmRecordingAudio
    Inherits Form

    Public ReadOnly AudioRecorderVisualFeedbackPicturebox As New PictureBox With {.Left = 12, .Top = 12, .Size = New Size(296, 60)}
    Private ReadOnly btnPause As New Button With {.Left = 12, .Top = 80, .Width = 142}
    Private ReadOnly btnStop As New Button With {.Left = 166, .Top = 80, .Width = 142}

    Public Sub New()
        Text = Lang.commOnlyAudio & " - " & App.Name
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterScreen
        TopMost = True
        ClientSize = New Size(320, 114)
        btnPause.Text = Lang.btnPause
        btnStop.Text = Lang.btnStopRecording
        Controls.AddRange({AudioRecorderVisualFeedbackPicturebox, btnPause, btnStop})
        ' Stop only calls StopRecording; OnFormClosing does the same when the window closes.
        AddHandler btnStop.Click, Sub() ScreenRecording.StopRecording()
        AddHandler btnPause.Click, AddressOf PauseClick
    End Sub

    Private Sub PauseClick(ByVal sender As Object, ByVal e As EventArgs)
        ScreenRecording.PauseOrResumeRecording()
        ' The label follows the status read after the toggle: Paused shows Resume, any other
        ' status shows Pause.
        btnPause.Text = If(ScreenRecording.Status = ScreenRecording.recordingStatus.Paused, Lang.btnResume, Lang.btnPause)
    End Sub

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' Closing stops only an audio recording that is still running, so closing after Stop, or
        ' during another recording type, leaves the recorder alone.
        If ScreenRecording.Status <> ScreenRecording.recordingStatus.Stopped AndAlso ScreenRecording.currentRecordingType = ScreenRecording.recordingType.audio Then ScreenRecording.StopRecording()
        MyBase.OnFormClosing(e)
    End Sub
End Class
