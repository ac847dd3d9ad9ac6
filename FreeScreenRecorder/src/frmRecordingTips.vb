''' <summary>
''' A tip shown before recording: how to stop a full-screen recording, or the recording hotkeys.
''' Returns Yes when the user asks not to see it again.
''' </summary>
Public Class frmRecordingTips
    Inherits Form

    Private ReadOnly cbDontShow As New CheckBox With {.AutoSize = True, .Left = 12}

    Public Sub New(ByVal type As ScreenRecording.recordingTipsType)
        Text = App.Name
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        MinimizeBox = False
        TopMost = True
        Dim hotkeys As String = String.Format("{0}: {1}{6}{2}: {3}{6}{4}: {5}", Lang.optionsGeneralHotkeyStart, Config.hotkeyRecordingStart, Lang.optionsGeneralHotkeyPause, Config.hotkeyRecordingPause, Lang.optionsGeneralHotkeyStop, Config.hotkeyRecordingStop, vbCrLf)
        Dim tip As String = If(type = ScreenRecording.recordingTipsType.fullScreen, Lang.tipsFullScreen, Lang.tipsHotkey)
        ' The label is as high as its wrapped text; what sits below it follows.
        Dim label As New Label With {.Text = tip & vbCrLf & vbCrLf & hotkeys, .Left = 12, .Top = 12, .Width = 396}
        label.Height = TextRenderer.MeasureText(label.Text, label.Font, label.Size, TextFormatFlags.WordBreak).Height
        Controls.Add(label)
        cbDontShow.Text = Lang.tipsDontShowAgain
        cbDontShow.Top = label.Bottom + 6
        Dim btnOK As New Button With {.Text = Lang.btnOK, .Left = 333, .Top = label.Bottom + 8, .Width = 75}
        ClientSize = New Size(420, btnOK.Bottom + 15)
        AddHandler btnOK.Click, Sub() DialogResult = If(cbDontShow.Checked, DialogResult.Yes, DialogResult.OK)
        Controls.AddRange({cbDontShow, btnOK})
        AcceptButton = btnOK
    End Sub
End Class
