Partial Public Class frmMain

#Region "Help and product links"

    Private Sub toolOnlineHelpClick(ByVal sender As Object, ByVal e As EventArgs)
        Tools.Open(App.urlSupport)
    End Sub

    ''' <summary>
    ''' Raised by p's help event, which AppLoad hooks up, and opens the same support address as the
    ''' Help menu item.
    ''' </summary>
    Private Sub p_eventHelp()
        Tools.Open(App.urlSupport)
    End Sub

    Private Sub toolOpenForumClick(ByVal sender As Object, ByVal e As EventArgs)
        Tools.Open(App.urlForum)
    End Sub

    Private Sub toolProVersionClick(ByVal sender As Object, ByVal e As EventArgs)
        Tools.Open(App.urlPurchase)
    End Sub

    Private Sub toolAboutClick(ByVal sender As Object, ByVal e As EventArgs)
        Tools.messageBox.showInformationMessagebox(String.Format("{0}{3}{1}{3}{3}{2}", App.Name, App.Version, App.Copyright, vbCrLf), Me)
    End Sub

    Private Sub llVersionInfoClick(ByVal sender As Object, ByVal e As EventArgs)
        ' The version link shows the same About message as the menu item.
        toolAboutClick(sender, e)
    End Sub

    Private Sub toolViewLogsClick(ByVal sender As Object, ByVal e As EventArgs)
        ViewLogs()
    End Sub

    Private Sub toolFreeScreenCaptureClick(ByVal sender As Object, ByVal e As EventArgs)
        Tools.Open(App.urlFreeScreenCaptureUrl)
    End Sub

    ''' <summary>
    ''' Both screen-capture menu items open the same address.
    ''' </summary>
    Private Sub toolScreenCaptureClick(ByVal sender As Object, ByVal e As EventArgs)
        Tools.Open(App.urlFreeScreenCaptureUrl)
    End Sub

    Private Sub toolVideoDownloaderClick(ByVal sender As Object, ByVal e As EventArgs)
        Tools.Open(App.OnlineVideoDownloaderUrl)
    End Sub

    Private Sub toolDVDCreaterClick(ByVal sender As Object, ByVal e As EventArgs)
        Tools.Open(App.DVDCreaterUrl)
    End Sub

    Private Sub toolFreeAudioRecorderClick(ByVal sender As Object, ByVal e As EventArgs)
        Tools.Open(App.AudioRecorderFreeUrl)
    End Sub

#End Region

#Region "Options"

    Private Sub toolOptionsClick(ByVal sender As Object, ByVal e As EventArgs)
        Using f As New frmOptions
            ' Hotkeys are registered again only when the dialog returns OK and reports that it
            ' needs this. Cancel keeps the current registrations, and Using disposes the dialog
            ' either way.
            If f.ShowDialog(Me) = DialogResult.OK AndAlso f.needRegisterHotkeys Then hotkeyRegisterAll()
        End Using
    End Sub

#End Region

#Region "Updates and registration"

    Private Sub showUpdates(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Any failure in the check lands in the Catch, which logs it and shows the failure
            ' text followed by ex.Message.
            Dim info As LorviVio.ZenvitorUpdater.UpdateInfo = LorviVio.ZenvitorUpdater.CheckForUpdates()
            If Not info.IsNewer Then
                Tools.messageBox.showInformationMessagebox(Lang.upLatestVersion, Me)
            ElseIf Tools.messageBox.showQueryMessagebox(Lang.upNewVersion.Replace("[#Version#]", info.Version.ToString()) & vbCrLf & info.Note, Me, False) = DialogResult.Yes Then
                Tools.Open(info.Url)
            End If
        Catch ex As Exception
            Tools.log(ex.ToString)
            Tools.messageBox.showErrorMessagebox(Lang.upCheckFailed & vbCrLf & ex.Message, Me)
        End Try
    End Sub

    ''' <summary>Asks for the e-mail and key and hands them to Reg.</summary>
    Private Sub showRegistration(ByVal sender As Object, ByVal e As EventArgs)
        Using f As New Form With {.Text = Lang.btnRegister & " - " & App.Name, .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False, .MinimizeBox = False, .StartPosition = FormStartPosition.CenterParent}
            ' The labels and the Register button are as wide as their texts; the boxes start after the wider label.
            Dim lblEmail As New Label With {.Text = Lang.regEmail & ":", .Left = 12, .Top = 15, .AutoSize = True}
            Dim lblKey As New Label With {.Text = Lang.regKey & ":", .Left = 12, .Top = 45, .AutoSize = True}
            ' The boxes start at 120 pixels or more. For example, labels 60 and 90 wide give
            ' max(120, 90 + 18) = 120, while a 110-wide label gives 128.
            Dim txtEmail As New TextBox With {.Left = Math.Max(120, Math.Max(lblEmail.PreferredWidth, lblKey.PreferredWidth) + 18), .Top = 12, .Width = 228}
            Dim txtKey As New TextBox With {.Left = txtEmail.Left, .Top = 42, .Width = 228}
            ' Cancel is right-aligned with the boxes, and Register is placed 6 pixels to its left.
            Dim btnCancel As New Button With {.Text = Lang.btnCancel, .Left = txtEmail.Right - 75, .Top = 76, .Width = 75, .DialogResult = DialogResult.Cancel}
            Dim btnOK As New Button With {.Text = Lang.btnRegister, .Top = 76, .DialogResult = DialogResult.OK}
            ' The Register button is 16 pixels wider than its text, but never narrower than 75.
            btnOK.Width = Math.Max(75, TextRenderer.MeasureText(btnOK.Text, btnOK.Font).Width + 16)
            btnOK.Left = btnCancel.Left - btnOK.Width - 6
            ' The client area ends 12 pixels past the right edge of the boxes.
            f.ClientSize = New Size(txtEmail.Right + 12, 110)
            f.Controls.AddRange({lblEmail, txtEmail, lblKey, txtKey, btnOK, btnCancel})
            f.AcceptButton = btnOK
            f.CancelButton = btnCancel
            ' Closing the dialog or pressing Cancel returns without calling Reg.
            If f.ShowDialog(Me) <> DialogResult.OK Then Return
            ' Both fields are trimmed before Reg checks them.
            If Reg.Register(txtEmail.Text.Trim(), txtKey.Text.Trim()) Then
                Tools.messageBox.showInformationMessagebox(Lang.regThanks, Me)
            Else
                Tools.messageBox.showErrorMessagebox(Lang.regInvalid, Me)
            End If
        End Using
    End Sub

    Private Sub eventInvokedLicense()
        ' AppLoad hooks this to Reg.eventInvokedLicense, so the Register item hides once the
        ' license is registered.
        toolRegister.Visible = Not Reg.Registered
    End Sub

    Private Sub timerReg_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timerReg.Tick
        ' The timer is turned off first, so it ticks once per enable. The flag set below keeps the
        ' reminder to one showing per run.
        timerReg.Enabled = False
        If Reg.Registered OrElse showdTrailReminderDialog Then Return
        showdTrailReminderDialog = True
        ' The reminder is modal, so this handler waits until the reminder closes.
        frmTrialReminder.ShowDialog(Me)
    End Sub

#End Region

#Region "Window"

    ''' <summary>Keeps the window's place and size for the next start.</summary>
    Private Sub AppMove(ByVal sender As Object, ByVal e As EventArgs)
        ' Minimized, maximized or hidden windows are skipped, so this handler saves only the
        ' bounds of a normal, visible window.
        If Me.WindowState <> FormWindowState.Normal OrElse Not Me.Visible Then Return
        ' This uses the same "X,Y,Width,Height" text that AppExit writes before saving the config.
        Config.locationMainWindow = String.Format("{0},{1},{2},{3}", Me.Location.X, Me.Location.Y, Me.Size.Width, Me.Size.Height)
    End Sub

#End Region

End Class
