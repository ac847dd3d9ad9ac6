''' <summary>
''' Tells an unregistered user that the recording ended at the trial's limit, and offers the Pro
''' version.
''' </summary>
Public Class frmTrialReminder
    Inherits Form

    Private ReadOnly lblNote As New Label With {.Left = 12, .Top = 12, .Size = New Size(396, 70)}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        MinimizeBox = False
        ' TopMost keeps the reminder above the other windows, including a full-screen one.
        TopMost = True
        ClientSize = New Size(420, 124)
        Dim btnBuy As New Button With {.Left = 212, .Top = 88, .Width = 115}
        Dim btnClose As New Button With {.Left = 333, .Top = 88, .Width = 75, .DialogResult = DialogResult.Cancel}
        AddHandler btnBuy.Click, Sub() Tools.Open(App.urlPurchase)
        Controls.AddRange({lblNote, btnBuy, btnClose})
        AddHandler Load, Sub()
                             Text = App.Name
                             ' The limit in seconds becomes minutes with at most one decimal; 300
                             ' gives "5" and 90 gives "1.5". "/" divides as Double, so the half
                             ' minute is kept.
                             lblNote.Text = Lang.trialReminder.Replace("[#Minutes#]", (ScreenRecording.unregLimitSeconds / 60).ToString("0.#"))
                             btnBuy.Text = Lang.commProVersion
                             btnClose.Text = Lang.btnOK
                         End Sub
        ' Esc closes the dialog like the OK button.
        CancelButton = btnClose
    End Sub
End Class
