''' <summary>
''' The recording toolbar beside the region: pause or resume, stop, and the time recorded.
''' ScreenRecording places it and closes it when the recording stops.
''' </summary>
Public Class frmControlBar
    Inherits Form

    Public Shared ReadOnly BarSize As New Size(260, 30)
    Private ReadOnly lblTime As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .ForeColor = Color.White, .Text = "00:00:00"}
    Private ReadOnly btnPause As New Button With {.Dock = DockStyle.Left, .Width = 90, .FlatStyle = FlatStyle.Flat, .ForeColor = Color.White}
    Private ReadOnly btnStop As New Button With {.Dock = DockStyle.Right, .Width = 90, .FlatStyle = FlatStyle.Flat, .ForeColor = Color.White}

    Public Sub New(ByVal location As Point, ByVal size As Size)
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.Manual
        ShowInTaskbar = False
        TopMost = True
        BackColor = Color.FromArgb(45, 95, 160)
        Me.Size = BarSize
        ' Below the region, at its right edge, until ScreenRecording.ShowControlBar places it.
        Me.Location = New Point(location.X + size.Width - BarSize.Width, location.Y + size.Height)
        btnStop.Text = Lang.btnStopRecording
        Controls.AddRange({lblTime, btnPause, btnStop})
        AddHandler btnPause.Click, AddressOf PauseClick
        AddHandler btnStop.Click, Sub() ScreenRecording.StopRecording()
        ShowTime(0)
    End Sub

    ''' <summary>Shows the time recorded and what the pause button does now.</summary>
    Public Sub ShowTime(ByVal seconds As Double)
        lblTime.Text = Tools.FormatTimeFromSecondsToHHMMSS(seconds)
        btnPause.Text = If(ScreenRecording.Status = ScreenRecording.recordingStatus.Paused, Lang.btnResume, Lang.btnPause)
    End Sub

    Private Sub PauseClick(ByVal sender As Object, ByVal e As EventArgs)
        ScreenRecording.PauseOrResumeRecording()
        ShowTime(ScreenRecording.Duration)
    End Sub
End Class
