' Declares the main window's form: its controls and components, the disposal of its component
' container, Win32 calls through user32.dll for reading and writing window attributes, releasing
' mouse capture and sending window messages, and the message, hit-test and style constants those
' calls work with. Each control field is declared WithEvents, so handlers bound with Handles
' clauses follow whichever object the field currently holds. The form also keeps state for region
' and screenshot selection, a hotkey table, the last list-view hit test and one schedule task.
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for designer-created components; Dispose releases it only on the explicit disposal
    ''' path and leaves it alone when the form is being finalized.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents turns each of these fields into a property underneath, so assigning a new object
    ''' detaches Handles-bound handlers from the old one and attaches them to the new one; while a
    ''' field is Nothing its handlers receive no events.
    ''' </summary>
    Friend WithEvents toolAudio As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolSystemSound As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolDeviceSound As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolBothSystemSoundAndDeviceSound As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolHelp As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolOnlineHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblOutput As System.Windows.Forms.Label
    Friend WithEvents txtOuput As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents toolNoneAudio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolstripLine2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolScreenshot As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents toolCaptureCursor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents p As WindowFrame
    Friend WithEvents pBackground As System.Windows.Forms.Panel
    Friend WithEvents pContent As System.Windows.Forms.Panel
    Friend WithEvents pToolbar As System.Windows.Forms.Panel
    ''' <summary>
    ''' Component of type AudioSoundRecorder held WithEvents, so the events it raises reach this
    ''' form's handlers through Handles clauses.
    ''' </summary>
    Friend WithEvents asr As AudioSoundRecorder.AudioSoundRecorder
    Friend WithEvents MyPanel1 As myPanel
    Friend WithEvents pControl As myPanel
    Friend WithEvents btnConvert As System.Windows.Forms.Button
    Friend WithEvents btnPlay As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnResize As System.Windows.Forms.PictureBox
    Friend WithEvents cmsTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuPause As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuShowRecordingToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuOpenMainWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrayIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents toolHideMeWhenScreenshot As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread through the message loop, so Tick handlers
    ''' for this and the other timers below can touch controls directly, but their ticks are delayed
    ''' while that thread is busy.
    ''' </summary>
    Friend WithEvents timerRecording As System.Windows.Forms.Timer
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnRename As System.Windows.Forms.Button
    Friend WithEvents editbox As System.Windows.Forms.TextBox
    Friend WithEvents cmsListview As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuPlay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuConvert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolRecord As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents toolRegion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolFullScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolAroundMouse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolWebcam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolstripLine1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolOnlyAudio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolTools As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolCreateScheduleRecordTask As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents statusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents llScheduleTaskInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblReadyInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents llVersionInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TimerScheduleTasks As System.Windows.Forms.Timer
    Friend WithEvents TimerScheduleTasksDuration As System.Windows.Forms.Timer
    Friend WithEvents menuOpenFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolViewLogs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents timerReg As System.Windows.Forms.Timer
    Friend WithEvents toolUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolAudioRecorderPro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolVideoDownloader As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnVideoEditor As System.Windows.Forms.Button
    Friend WithEvents menuVideoEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolProVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolVideoConverter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolRegister As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolDVDCreater As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolFreeAudioRecorder As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolOpenForum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents webBrowserPushContent As System.Windows.Forms.WebBrowser
    Friend WithEvents lvRecodList As lv
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolFreeScreenCapture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolScreenCapture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolUpload As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolUploadToYouTube As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolUploadSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnUpload As System.Windows.Forms.Button
    Friend WithEvents toolShareTo As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolUploadToServer As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' DebuggerNonUserCode lets the debugger step over this method when only user code is being
    ''' debugged.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form still releases its window handle and child controls
        ' even if disposing the component container throws.
        Try
            ' disposing is False when called from the finalizer, when managed objects may already
            ' be finalized, so the container is touched only on the explicit Dispose path; the
            ' Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region "Constant and variables."
    ''' <summary>
    ''' CharSet.Auto maps the entry point to the Unicode GetWindowLongW on current Windows; nIndex
    ''' selects the slot, such as the style or extended style, and the 32-bit result holds its
    ''' flags. HandleRef keeps the owning object alive until the call returns.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetWindowLong", CharSet:=CharSet.Auto)> _
    Public Shared Function GetWindowLong(ByVal hWnd As HandleRef, ByVal nIndex As Integer) As Integer
    End Function

    ''' <summary>
    ''' Writes dwNewLong into the slot chosen by nIndex and returns the value it replaced, typed
    ''' here as IntPtr; a read with GetWindowLong, a bit change and this write form the usual
    ''' read-modify-write of window styles.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SetWindowLong", CharSet:=CharSet.Auto)> _
    Public Shared Function SetWindowLong(ByVal hWnd As HandleRef, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As IntPtr
    End Function

    ''' <summary>
    ''' Releases the mouse capture held by a window of the calling thread; the Boolean is False when
    ''' the call fails.
    ''' </summary>
    <DllImport("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function

    ''' <summary>
    ''' Sends wMsg synchronously to the window's procedure and waits until it has been handled; the
    ''' declared Boolean reduces the message's result to nonzero versus zero.
    ''' </summary>
    <DllImport("user32.dll")> _
    Public Shared Function SendMessage(ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Window class style that adds a drop shadow; being a class style, it belongs in the class
    ''' style bits rather than the ordinary window style and takes effect when the window is
    ''' created.
    ''' </summary>
    Private Const CS_DROPSHADOW As Integer = &H20000

    Private selectRecordRegion As selectRecordRegion
    Private screenCapture As selectScreenshotRegion

    ''' <summary>
    ''' WM_NCHITTEST asks a window which part lies under a point, and the reply decides whether
    ''' Windows treats a press there as caption, client area or border; WM_SYSCOMMAND carries
    ''' window-menu and system commands such as move, size and close.
    ''' </summary>
    Private Const WM_NCHITTEST As Integer = &H84, WM_SYSCOMMAND As Integer = &H112
    ''' <summary>
    ''' WM_CLOSE asks a window to close through its normal closing path, so FormClosing handlers
    ''' still run and can cancel it.
    ''' </summary>
    Private Const WM_CLOSE As Integer = &H10

    ''' <summary>
    ''' Standard WM_NCHITTEST replies for the four edges and four corners; answering a point with
    ''' one of them makes Windows show the matching resize cursor and resize from that edge, which
    ''' lets a window without a system border be resized. For example, a point in the lower-right
    ''' corner answered with HTBOTTOMRIGHT (17) drags the right and bottom edges together.
    ''' </summary>
    Private Const HTLEFT As Integer = 10
    Private Const HTRIGHT As Integer = 11
    Private Const HTTOP As Integer = 12
    Private Const HTTOPLEFT As Integer = 13
    Private Const HTTOPRIGHT As Integer = 14
    Private Const HTBOTTOM As Integer = 15
    Private Const HTBOTTOMLEFT As Integer = 16
    Private Const HTBOTTOMRIGHT As Integer = 17

    ''' <summary>
    ''' Maps UInteger keys to strings; keys are unique, so Add with an existing key throws while the
    ''' indexer overwrites, and reading a missing key through the indexer throws
    ''' KeyNotFoundException, which TryGetValue avoids.
    ''' </summary>
    Private _allHotkeys As Dictionary(Of UInteger, String)

    ''' <summary>
    ''' Stores a ListView hit-test result, which records the item, subitem and location under a
    ''' point; Item is Nothing when the point falls on no row.
    ''' </summary>
    Private hitinfo As ListViewHitTestInfo

    ''' <summary>
    ''' Holds a single clsTasks reference from ScheduleTasks rather than a collection, so only one
    ''' task is kept here at a time.
    ''' </summary>
    Private ScheduleTask_Closest As ScheduleTasks.clsTasks

#End Region

End Class
