Imports System.IO
Imports System.Reflection

''' <summary>
''' Interface texts. Each key is a Shared field filled from Languages\&lt;Name&gt;.lang beside the
''' program ("key=value" lines); English is loaded first, so a key a translation lacks stays English.
''' </summary>
Public Class Lang
    ''' <summary>
    ''' Each field name is a key in the .lang files. Only public Shared String fields can be filled
    ''' by Load, and a key that no loaded file defines stays Nothing.
    ''' </summary>
    Public Shared btnAddToConvert, btnCancel, btnConvert, btnDelete, btnDeleteFromDisk, btnOK, btnOpenFolder, btnPause As String
    Public Shared btnPlay, btnRegister, btnRemove, btnRename, btnResetWarnings, btnResume, btnSelectAll, btnSettings As String
    Public Shared btnStart, btnStartRecording, btnStopRecording, btnVideoEdit, btnViewLogs, btnYes As String
    Public Shared commAbout, commBitrate, commCodec, commDuration, commExit, commFileName, commFormat, commFrameRate As String
    Public Shared commHelp, commIsStillRunning, commLanguage, commNone, commOnlineSupport, commOnlyAudio, commOpenMainWindow, commOptions As String
    Public Shared commOuputFolder, commProVersion, commReady, commRecord, commRegion, commRegionAroundMouse, commRegionFullScreen, commResetWarnings As String
    Public Shared commScreenshot, commShareOn, commShowRecordingToolbar, commSize, commTools, commUpdates, commWebCamera As String
    Public Shared editorArrow, editorEllipse, editorHighLight, editorPencil, editorRectangle, editorText, editorToggleEditorControlbar, editorZoomIn As String
    Public Shared editorZoomOut As String
    Public Shared optionsConvertCPUCoreNumber, optionsConvertConfirmRemove, optionsConvertConfirmStop, optionsConvertOpenfolder, optionsConvertPopupPrompt, optionsGeneralBuffers, optionsGeneralDisableScreenSaver, optionsGeneralHideDesktopIcons As String
    Public Shared optionsGeneralHideTaskbar, optionsGeneralHotkeyEnable, optionsGeneralHotkeyPause, optionsGeneralHotkeyScreenshot, optionsGeneralHotkeyStart, optionsGeneralHotkeyStop, optionsGeneralMinimizeToTray, optionsGeneralPriority As String
    Public Shared optionsGeneralPriorityHigh, optionsGeneralPriorityNormal, optionsGeneralPriorityRealtime, optionsGeneralSyncSound, optionsGeneralTidyUpVideo, optionsGeneralTitle, optionsGeneralTotalBuffer, optionsMouseEnabled As String
    Public Shared optionsMouseMoreSettings, optionsRecordingAudioFormat, optionsRecordingAudioInput, optionsRecordingAutoGenerateFileName, optionsRecordingBeep, optionsRecordingBothSystemSoundAndMicrophone, optionsRecordingMicrophone, optionsRecordingOpenSoundDialog As String
    Public Shared optionsRecordingShowBoundary, optionsRecordingShowCountdown, optionsRecordingShowToolbar, optionsRecordingSystemSound, optionsRecordingTitle, optionsRecordingVideoFormat, optionsScreenshotCaptureMouseCursor, optionsScreenshotHideMe As String
    Public Shared recordAudioRepeaterTips, recordVirtualSoundNotInstalled As String
    Public Shared scheduleAtTimeEveryDay, scheduleCreateScheduleTask, scheduleRecordCustomArea, scheduleRecordFullScreen, scheduleRecordOnlyAudio, scheduleRepeatStopAtCount, scheduleRepeatStopManually, scheduleWeeks As String
    Public Shared scheduleWeeksOn As String
    Public Shared scheduleTaskName, scheduleStartTime, scheduleDaily, scheduleRepeat, scheduleShutdown, btnAdd, btnChange As String
    Public Shared upAPIKey, upLatestVersion, upOpenPageAfterUpload, upPassword, upUpload, upUploadPrepare, upUploadPrepare1, upUploadPrepare2 As String
    Public Shared upUploadPrepare3, upUploadToYouTube, upUserName As String
    Public Shared tipsFullScreen, tipsHotkey, tipsDontShowAgain, trialReminder, installInstalling, optionsMouseHighlight As String
    Public Shared deleteConfirm, renameInvalid, renameExists As String
    Public Shared upNewVersion, upCheckFailed, regEmail, regKey, regInvalid, regThanks As String

    ''' <summary>
    ''' FileSafeName is the file name without ".lang", which is the value ChangeLanguage expects.
    ''' </summary>
    Public Class LanguageInfo
        Public Property FileSafeName As String
        Public Property DisplayName As String
        Public Property Image As Image
    End Class

    ''' <summary>
    ''' Raised after all texts are loaded, so handlers read the new values.
    ''' </summary>
    Public Shared Event LanguageChanged()

    ''' <summary>
    ''' Stays Nothing until InitLanguage runs.
    ''' </summary>
    Public Shared Languages As List(Of LanguageInfo)

    Public Shared ReadOnly Property LanguageFolder As String
        Get
            ' Language files are read from beside the program, not from the user's data folder.
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Languages")
        End Get
    End Property

    ''' <summary>
    ''' Runs on first use of Lang, so every field already holds English before any form reads it.
    ''' </summary>
    Shared Sub New()
        Load("English")
    End Sub

    ''' <summary>Lists the language files; DisplayName is each file's langDisplayName line.</summary>
    Public Shared Sub InitLanguage()
        ' Replaced on each call. If the folder is missing or a file fails to read, the error is
        ' logged and the list stays empty or partial.
        Languages = New List(Of LanguageInfo)
        Try
            ' Sorted by path, which orders the list by file name.
            For Each file As String In Directory.GetFiles(LanguageFolder, "*.lang").OrderBy(Function(f) f)
                Dim name As String = Path.GetFileNameWithoutExtension(file)
                ' 16 is the length of "langDisplayName=". Only the first such line counts, and a
                ' file without one shows its file name.
                Dim display As String = (From line In IO.File.ReadAllLines(file) Where line.StartsWith("langDisplayName=") Select line.Substring(16)).FirstOrDefault()
                Languages.Add(New LanguageInfo With {.FileSafeName = name, .DisplayName = If(display, name)})
            Next
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

    Public Shared Sub ChangeLanguage(ByVal langName As String)
        ' Reloading English first resets every key. When switching from one translation to another
        ' that lacks a key, that key shows English instead of the previous language's text.
        Load("English")
        ' The comparison is case-sensitive, so "english" would load English twice.
        If langName <> "English" Then Load(langName)
        RaiseEvent LanguageChanged()
    End Sub

    Private Shared Sub Load(ByVal langName As String)
        ' A missing file is only logged, and the fields keep whatever they held before.
        Dim file As String = Path.Combine(LanguageFolder, langName & ".lang")
        If Not IO.File.Exists(file) Then
            Tools.log("Language file not found: " & file)
            Return
        End If
        For Each line As String In IO.File.ReadAllLines(file, Text.Encoding.UTF8)
            Dim i As Integer = line.IndexOf("="c)
            ' The line is split at the first "=", so a text may contain "=". A line with no name
            ' is skipped.
            If i <= 0 Then Continue For
            ' Lookup is case-sensitive, and unknown keys are ignored. The String check keeps a
            ' line such as "Languages=x" from setting the non-string Languages field.
            Dim f As FieldInfo = GetType(Lang).GetField(line.Substring(0, i), BindingFlags.Public Or BindingFlags.Static)
            If f IsNot Nothing AndAlso f.FieldType Is GetType(String) Then f.SetValue(Nothing, line.Substring(i + 1))
        Next
    End Sub

    ''' <summary>
    ''' Places controls after their texts have changed: buttons grow to fit their caption, never
    ''' below the width the designer gave them.
    ''' </summary>
    Public Class Layout
        ''' <summary>
        ''' Gap is the space between neighbouring controls; Margin is the space from the container's
        ''' right edge.
        ''' </summary>
        Private Const Gap As Integer = 5, Margin As Integer = 10
        ''' <summary>
        ''' Records the width each control had when first seen, so that after repeated language
        ''' changes a button is measured against its designed width, not an already grown one.
        ''' </summary>
        Private Shared ReadOnly designWidths As New Dictionary(Of Control, Integer)

        Private Shared Sub FitWidth(ByVal c As Control)
            If Not TypeOf c Is ButtonBase Then Return
            If Not designWidths.ContainsKey(c) Then designWidths(c) = c.Width
            ' A button designed at 75 with text measuring 90 and no image becomes max(75, 90 + 16)
            ' = 106. Controls that are not buttons keep their width.
            c.Width = Math.Max(designWidths(c), TextRenderer.MeasureText(c.Text, c.Font).Width + 16 + If(DirectCast(c, ButtonBase).Image Is Nothing, 0, DirectCast(c, ButtonBase).Image.Width))
        End Sub

        ''' <summary>c1 goes to the right edge of its container; c2..c6 follow it leftwards.</summary>
        Public Shared Sub Align2RightWindow(ByVal form As Form, ByVal c1 As Control, ByVal c2 As Control, Optional ByVal c3 As Control = Nothing, Optional ByVal c4 As Control = Nothing, Optional ByVal c5 As Control = Nothing, Optional ByVal c6 As Control = Nothing)
            ' Suspending layout lets all the moves apply together.
            form.SuspendLayout()
            FitWidth(c1)
            ' In a container 400 wide, a c1 75 wide gets Left = 400 - 10 - 75 = 315. A c2 80 wide
            ' then gets Left = 315 - 5 - 80 = 230.
            c1.Left = c1.Parent.ClientSize.Width - Margin - c1.Width
            Dim previous As Control = c1
            For Each c As Control In {c2, c3, c4, c5, c6}
                ' Nothing entries are skipped, so no empty slot opens in the row.
                If c Is Nothing Then Continue For
                FitWidth(c)
                c.Left = previous.Left - Gap - c.Width
                previous = c
            Next
            form.ResumeLayout()
        End Sub

        ''' <summary>c2..c6 get the same right edge as c1.</summary>
        Public Shared Sub Align2Right(ByVal c1 As Control, ByVal c2 As Control, Optional ByVal c3 As Control = Nothing, Optional ByVal c4 As Control = Nothing, Optional ByVal c5 As Control = Nothing, Optional ByVal c6 As Control = Nothing)
            For Each c As Control In {c2, c3, c4, c5, c6}
                ' Only moves the controls and does not resize them, unlike Align2RightWindow.
                If c IsNot Nothing Then c.Left = c1.Right - c.Width
            Next
        End Sub

        ''' <summary>c2..c8 follow c1 in a row, each centred on c1's height.</summary>
        Public Shared Sub AlignInRow(ByVal c1 As Control, ByVal c2 As Control, Optional ByVal c3 As Control = Nothing, Optional ByVal c4 As Control = Nothing, Optional ByVal c5 As Control = Nothing, Optional ByVal c6 As Control = Nothing, Optional ByVal c7 As Control = Nothing, Optional ByVal c8 As Control = Nothing)
            Dim previous As Control = c1
            For Each c As Control In {c2, c3, c4, c5, c6, c7, c8}
                If c Is Nothing Then Continue For
                c.Left = previous.Right + Gap
                ' Centres each control on c1. With c1 at Top 10 and Height 30, a control 20 high
                ' gets Top = 10 + (30 - 20) \ 2 = 15. Integer division drops any odd pixel.
                c.Top = c1.Top + (c1.Height - c.Height) \ 2
                previous = c
            Next
        End Sub

        ''' <summary>Puts a box right after its label.</summary>
        Public Shared Sub AlignAfterLabel(ByVal label As Control, ByVal box As Control)
            ' Only Left changes; the vertical position is left as it is.
            box.Left = label.Right + Gap
        End Sub
    End Class
End Class
