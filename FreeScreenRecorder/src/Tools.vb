Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' The program's helpers; LorviVio.Tools adds UrlEncode and UrlDecode.
''' </summary>
Public Class Tools
    Inherits LorviVio.Tools

    ''' <summary>
    ''' Serialises appends from different threads of this process onto the one log file.
    ''' </summary>
    Private Shared ReadOnly logLock As New Object

    ''' <summary>Appends a timestamped line to log.txt in the user's data folder.</summary>
    Public Shared Sub log(ByVal text As String)
        ' Every failure, including failing to create the folder, is swallowed, so logging never
        ' throws into its caller.
        Try
            SyncLock logLock
                Directory.CreateDirectory(Config.UserAppDataPath)
                File.AppendAllText(Path.Combine(Config.UserAppDataPath, "log.txt"), String.Format("{0:yyyy-MM-dd HH:mm:ss} {1}{2}", DateTime.Now, text, Environment.NewLine))
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Opens an address or a file with the system's opener.</summary>
    Public Shared Shadows Sub Open(ByVal urlOrPath As String)
        ' A failed open is only logged, so callers never see an exception from this method.
        Try
            LorviVio.Tools.Open(urlOrPath)
        Catch ex As Exception
            log(String.Format("Open {0}: {1}", urlOrPath, ex.Message))
        End Try
    End Sub

    Public Shared Function isXP() As Boolean
        ' Major version 5 covers Windows 2000 as well as XP.
        Return Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso Environment.OSVersion.Version.Major = 5
    End Function

    ''' <summary>Asks where to save; returns "" when cancelled.</summary>
    Public Shared Function getSaveFileName(ByVal filter As String, ByVal defaultFileName As String, ByVal initialDir As String) As String
        Using dlg As New SaveFileDialog
            dlg.Filter = filter
            dlg.FileName = Path.GetFileName(defaultFileName)
            ' With no initialDir, the dialog starts in the default file's folder. A bare file name
            ' has no folder, and then the dialog's own default folder is used.
            dlg.InitialDirectory = If(initialDir = "", Path.GetDirectoryName(defaultFileName), initialDir)
            If dlg.ShowDialog() = DialogResult.OK Then Return dlg.FileName
        End Using
        Return ""
    End Function

    ''' <summary>Reads a size such as "640x480" out of a text; Size.Empty when there is none.</summary>
    Public Shared Function getRegionSize(ByVal text As String) As Size
        ' Only the first match counts, with x, X, × or * as separator. For example, "Size 1280 x
        ' 720 px" gives 1280 by 720. Digit runs beyond the Integer range make CInt throw.
        Dim m As Match = Regex.Match(text, "(\d+)\s*[xX×*]\s*(\d+)")
        If Not m.Success Then Return Size.Empty
        Return New Size(CInt(m.Groups(1).Value), CInt(m.Groups(2).Value))
    End Function

    Public Shared Function FormatTimeFromSecondsToHHMMSS(ByVal seconds As Double) As String
        ' Seconds are rounded, and negatives become 0. Hours come from TotalHours, so they go past
        ' 24: 3725.4 gives 01:02:05, and 90000 gives 25:00:00.
        Dim t As TimeSpan = TimeSpan.FromSeconds(Math.Max(0, Math.Round(seconds)))
        Return String.Format("{0:00}:{1:00}:{2:00}", Math.Floor(t.TotalHours), t.Minutes, t.Seconds)
    End Function

    ''' <summary>The keys a hotkey can end with, as listboxItem writes them.</summary>
    Public Shared Function GetAllValidKeys() As String()
        ' Sixty names in this order: A to Z, D0 to D9, F1 to F12, then the twelve named keys. The
        ' digits carry the "D" prefix that the Keys enumeration uses for them.
        Dim keys As New List(Of String)
        For c As Integer = Asc("A") To Asc("Z")
            keys.Add(Chr(c))
        Next
        For d As Integer = 0 To 9
            keys.Add("D" & d)
        Next
        For f As Integer = 1 To 12
            keys.Add("F" & f)
        Next
        keys.AddRange({"Up", "Down", "Left", "Right", "Home", "End", "PageUp", "PageDown", "Insert", "Delete", "Space", "Pause"})
        Return keys.ToArray()
    End Function

    ''' <summary>Opens Windows' sound settings (there is none elsewhere; the failure is logged).</summary>
    Public Shared Sub OpenSystemAudioControlPanel()
        Try
            ' Runs the sound control panel with tab index 1 as its argument. A failure is only
            ' logged.
            Process.Start("control.exe", "mmsys.cpl,,1")
        Catch ex As Exception
            log("Sound settings: " & ex.Message)
        End Try
    End Sub

    Public Class Base64
        Public Shared Function Decoder(ByVal s As String) As String
            ' Text that is not valid Base64 throws FormatException, which reaches the caller.
            Return Encoding.UTF8.GetString(Convert.FromBase64String(s))
        End Function
    End Class

    Public Class PlaySound
        ''' <summary>Plays one second of a 440 Hz tone, for the sound test of the options.</summary>
        Public Shared Sub Test()
            Try
                Const rate As Integer = 22050
                Dim ms As New MemoryStream
                Dim w As New BinaryWriter(ms)
                ' Writes a PCM WAV header for 16-bit mono at 22050 Hz. The RIFF size is 36 plus
                ' the data bytes, so 36 + 44100 = 44136. The fmt chunk is 16 bytes long, and the
                ' byte rate is 44100 with a block align of 2. The data chunk then holds 44100
                ' bytes.
                w.Write(Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + rate * 2) : w.Write(Encoding.ASCII.GetBytes("WAVEfmt "))
                w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(rate) : w.Write(rate * 2) : w.Write(CShort(2)) : w.Write(CShort(16))
                w.Write(Encoding.ASCII.GetBytes("data")) : w.Write(rate * 2)
                For i As Integer = 0 To rate - 1
                    ' 22050 samples make one second, which holds 440 full sine cycles. The samples
                    ' reach at most ±8000, well inside the 16-bit range.
                    w.Write(CShort(Math.Sin(2 * Math.PI * 440 * i / rate) * 8000))
                Next
                ' Rewinds to the header, because the player reads from the stream's current
                ' position.
                ms.Position = 0
                ' Background mode returns at once while the tone plays.
                My.Computer.Audio.Play(ms, AudioPlayMode.Background)
            Catch ex As Exception
                log("Sound test: " & ex.Message)
            End Try
        End Sub
    End Class

    ''' <summary>The program's message boxes; messageBoxStyle picks the icon.</summary>
    Public Class messageBox
        Private Shared Function Show(ByVal text As String, ByVal owner As IWin32Window, ByVal style As messageBoxStyle, ByVal buttons As MessageBoxButtons) As DialogResult
            ' The style is used as an index into this array, so it must lie between 0 and 2, and
            ' the order of its values decides which icon appears.
            Dim icons As MessageBoxIcon() = {MessageBoxIcon.Error, MessageBoxIcon.Information, MessageBoxIcon.Question}
            Return Windows.Forms.MessageBox.Show(owner, text, App.Name, buttons, icons(style))
        End Function

        Public Shared Function showQueryMessagebox(ByVal text As String, ByVal owner As IWin32Window, ByVal showCancel As Boolean) As DialogResult
            Return Show(text, owner, messageBoxStyle.Question, If(showCancel, MessageBoxButtons.YesNoCancel, MessageBoxButtons.YesNo))
        End Function

        Public Shared Sub showInformationMessagebox(ByVal text As String, ByVal owner As IWin32Window)
            Show(text, owner, messageBoxStyle.Information, MessageBoxButtons.OK)
        End Sub

        Public Shared Sub showErrorMessagebox(ByVal text As String, ByVal owner As IWin32Window)
            Show(text, owner, messageBoxStyle.Critical, MessageBoxButtons.OK)
        End Sub

        Public Shared Sub ShowHelpMessageBox(ByVal text As String, ByVal owner As IWin32Window)
            Show(text, owner, messageBoxStyle.Information, MessageBoxButtons.OK)
        End Sub

        ''' <summary>Asks whether to end the program: OK or Cancel.</summary>
        Public Shared Function ShowExitConfirm() As DialogResult
            ' Shown without an owner window.
            Return Show(String.Format("{0} {1}?", Lang.commExit, App.Name), Nothing, messageBoxStyle.Question, MessageBoxButtons.OKCancel)
        End Function
    End Class
End Class
