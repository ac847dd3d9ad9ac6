''' <summary>
''' Installs the virtual sound card that records system sound, then closes.
''' </summary>
Public Class frmInstall
    Inherits Form

    Public Sub New()
        Text = App.Name
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(360, 80)
        Controls.Add(New Label With {.Text = Lang.installInstalling, .Left = 12, .Top = 12, .Width = 336})
        Controls.Add(New ProgressBar With {.Style = ProgressBarStyle.Marquee, .Left = 12, .Top = 40, .Width = 336})
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        ' DoEvents lets the label and marquee paint before the install runs on this thread.
        Application.DoEvents()
        Try
            Install.VirtualSoundCard.Install()
            DialogResult = DialogResult.OK
        Catch ex As Exception
            Tools.log(ex.ToString)
            DialogResult = DialogResult.Abort
        End Try
    End Sub
End Class
