Partial Public Class frmMain

#Region "Help and product links"

    Private Sub toolOnlineHelpClick(ByVal sender As Object, ByVal e As EventArgs)
        Tools.Open(App.urlSupport)
    End Sub

    Private Sub pevents_eventHelp()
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
        toolAboutClick(sender, e)
    End Sub

    Private Sub toolViewLogsClick(ByVal sender As Object, ByVal e As EventArgs)
        ViewLogs()
    End Sub

    Private Sub toolFreeScreenCaptureClick(ByVal sender As Object, ByVal e As EventArgs)
        Tools.Open(App.urlFreeScreenCaptureUrl)
    End Sub

    Private Sub toolScreenCaptureClick(ByVal sender As Object, ByVal e As EventArgs)
        Tools.Open(App.urlFreeScreenCaptureUrl)
    End Sub

    Private Sub toolVideoDownloaderClick(ByVal sender As Object, ByVal e As EventArgs)
        Tools.Open(App.OnlineVideoDownloaderUrl)
    End Sub

    Private Sub toolDVDCreaterlClick(ByVal sender As Object, ByVal e As EventArgs)
        Tools.Open(App.DVDCreaterUrl)
    End Sub

    Private Sub toolFreeAudioRecorderClick(ByVal sender As Object, ByVal e As EventArgs)
        Tools.Open(App.AudioRecorderFreeUrl)
    End Sub

#End Region

#Region "Options"

    Private Sub toolOptionsClick(ByVal sender As Object, ByVal e As EventArgs)
        Using f As New frmOptions
            If f.ShowDialog(Me) = DialogResult.OK AndAlso f.needRegisterHotkeys Then hotkeyRegisterAll()
        End Using
    End Sub

#End Region

#Region "Updates and registration"

    Private Sub showUpdates(ByVal sender As Object, ByVal e As EventArgs)
        Try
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
        Using f As New Form With {.Text = Lang.btnRegister & " - " & App.Name, .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False, .MinimizeBox = False, .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(360, 110)}
            Dim txtEmail As New TextBox With {.Left = 120, .Top = 12, .Width = 228}
            Dim txtKey As New TextBox With {.Left = 120, .Top = 42, .Width = 228}
            Dim btnOK As New Button With {.Text = Lang.btnRegister, .Left = 192, .Top = 76, .Width = 75, .DialogResult = DialogResult.OK}
            Dim btnCancel As New Button With {.Text = Lang.btnCancel, .Left = 273, .Top = 76, .Width = 75, .DialogResult = DialogResult.Cancel}
            f.Controls.AddRange({New Label With {.Text = Lang.regEmail & ":", .Left = 12, .Top = 15, .Width = 105}, txtEmail,
                                 New Label With {.Text = Lang.regKey & ":", .Left = 12, .Top = 45, .Width = 105}, txtKey, btnOK, btnCancel})
            f.AcceptButton = btnOK
            f.CancelButton = btnCancel
            If f.ShowDialog(Me) <> DialogResult.OK Then Return
            If Reg.Register(txtEmail.Text.Trim(), txtKey.Text.Trim()) Then
                Tools.messageBox.showInformationMessagebox(Lang.regThanks, Me)
            Else
                Tools.messageBox.showErrorMessagebox(Lang.regInvalid, Me)
            End If
        End Using
    End Sub

    Private Sub eventInvokedLicense()
        toolRegister.Visible = Not Reg.Registered
    End Sub

    Private Sub timerReg_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timerReg.Tick
        timerReg.Enabled = False
        If Reg.Registered OrElse showdTrailReminderDialog Then Return
        showdTrailReminderDialog = True
        frmTrialReminder.ShowDialog(Me)
    End Sub

#End Region

#Region "Window"

    ''' <summary>Keeps the window's place and size for the next start.</summary>
    Private Sub AppMove(ByVal sender As Object, ByVal e As EventArgs)
        If Me.WindowState <> FormWindowState.Normal OrElse Not Me.Visible Then Return
        Config.locationMainWindow = String.Format("{0},{1},{2},{3}", Me.Location.X, Me.Location.Y, Me.Size.Width, Me.Size.Height)
    End Sub

    Private loadedOnce As Boolean = False

    ''' <summary>
    ''' Raises Load once, as Windows does. Mono raises it again when a changed ShowInTaskbar (AppHide,
    ''' AppActive) makes the window anew; AppLoad would then run twice, adding its handlers again and
    ''' reloading the schedule tasks under a running one. The list made anew loses its column header
    ''' until it is updated.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        If loadedOnce Then
            lvRecodList.BeginUpdate()
            lvRecodList.EndUpdate()
            Return
        End If
        loadedOnce = True
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>
    ''' Under Mono, the window recreated while hidden (AppHide) is put on the screen unpainted;
    ''' showing and hiding it once takes it off again.
    ''' </summary>
    Private Sub frmMain_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.HandleCreated
        If Me.Visible OrElse Me.ShowInTaskbar Then Return
        BeginInvoke(New Action(Sub()
                                   If Me.Visible Then Return
                                   Me.Visible = True
                                   Me.Visible = False
                               End Sub))
    End Sub

#End Region

End Class
