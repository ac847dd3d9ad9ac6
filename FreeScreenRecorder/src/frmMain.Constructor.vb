' Builds the main recorder window and holds some of its window state. The constructor sets the
' icon and title, attaches the Load, Shown, FormClosing, Resize and Move handlers, and, when
' App.isOnlineVersion is set, reads "-app" switches from the command line into App, Config and
' VideoUploader.Settings. Start-up stops with End unless at least ten arguments are present, the
' -appFolder value matches the startup path, and the website, folder, version, app ID and parent
' ID are all given. After those checks pass, the parent process is killed and, with fewer than 14
' arguments, the Java cache is cleared. ResizeWindow widens the form to fit the toolbar's buttons.
Option Strict Off
Imports FreeScreenRecorder.ScheduleTasks
Imports System.Text
Imports BytescoutScreenCapturingLibrary
Imports System.Threading
Imports System.Runtime.InteropServices
Imports Google.YouTube
Imports FreeScreenRecorder.VideoUploader
Imports System.IO.Path
Imports System.Web.HttpUtility
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private ScreenCapturingComponentInstalled As Boolean = False
    Private VirtualSoundCardInstalled As Boolean = False
    Private WithEvents toolStrip As ToolStrip
    Public Property needShutdownComputer As Boolean = False
    Private Sub ShowTaskbarMenu()

    End Sub
#Region "  Window Drag & Move"
    Private showdTrailReminderDialog As Boolean = False
    Private closedByUserClick As Boolean = False
    Private hidedToTray As Boolean = False
    ''' <summary>
    ''' ORs the CS_DROPSHADOW class style into the base parameters, so every style bit the base form
    ''' already set is kept.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim parm As System.Windows.Forms.CreateParams = MyBase.CreateParams
            parm.ClassStyle = parm.ClassStyle Or CS_DROPSHADOW
            Return parm
        End Get
    End Property
    Private showedBalloonTip As Boolean = False
#End Region
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.logo
        Me.Text = App.Name
        p.Text = Me.Text
        Try
            ' Handlers are attached in the constructor, so they are in place before Load and Shown
            ' fire.
            AddHandler Me.Load, AddressOf AppLoad
            AddHandler Me.Shown, AddressOf AppShown
            AddHandler Me.FormClosing, AddressOf AppClosing
            AddHandler Me.Resize, AddressOf AppResize
            AddHandler Me.Move, AddressOf AppMove
            If App.isOnlineVersion Then
                ' Only "lang" has a non-empty default, but it reaches Config.appOnlineLanguage
                ' only when an -appLang value is read.
                Dim website = ""
                Dim folder = ""
                Dim version = ""
                Dim appid = ""
                Dim parentid = ""
                Dim lang = "English"
                Dim member = ""
                Dim hash = ""
                Dim cmds = System.Environment.GetCommandLineArgs()
                ' With fewer than ten arguments the Else branch below calls End, so the online
                ' build cannot start without them.
                If Not cmds Is Nothing AndAlso cmds.Length >= 10 Then
                    ' Each switch is matched with StartsWith on the current argument, and its
                    ' value is taken from the next argument with double quotes removed and
                    ' whitespace trimmed. The value argument is itself tested against every switch
                    ' on the following pass.
                    For i As Integer = 0 To cmds.Length - 1
                        If cmds(i).StartsWith("-appWebsite") Then
                            website = cmds(i + 1).Replace("""", "").Trim()
                        End If
                        If cmds(i).StartsWith("-appFolder") Then
                            folder = cmds(i + 1).Replace("""", "").Trim()
                        End If
                        If cmds(i).StartsWith("-appVersion") Then
                            version = cmds(i + 1).Replace("""", "").Trim()
                        End If
                        If cmds(i).StartsWith("-appID") Then
                            appid = cmds(i + 1).Replace("""", "").Trim()
                        End If
                        If cmds(i).StartsWith("-appParentID") Then
                            parentid = cmds(i + 1).Replace("""", "").Trim()
                        End If
                        If cmds(i).StartsWith("-appLang") Then
                            lang = cmds(i + 1).Replace("""", "").Trim()
                            ' A value that begins with "-app" means the switch was followed
                            ' directly by another switch, so the value counts as empty and nothing
                            ' is stored.
                            If lang.StartsWith("-app") Then lang = ""
                            If Not lang = "" Then
                                Config.appOnlineLanguage = lang
                            End If
                        End If
                        If cmds(i).StartsWith("-appUser") Then
                            member = cmds(i + 1).Replace("""", "").Trim()
                            If member.StartsWith("-app") Then member = ""
                        End If
                        If cmds(i).StartsWith("-appHash") Then
                            hash = cmds(i + 1).Replace("""", "").Trim()
                            If hash.StartsWith("-app") Then hash = ""
                        End If
                        If cmds(i).StartsWith("-appType") Then
                            Dim appType As String = cmds(i + 1).Replace("""", "").Trim.ToLower
                            appType = appType.Replace("www", "").Trim("."c)
                            App.appOnlineType = appType
                        End If
                        If cmds(i).StartsWith("-appIdentify") Then
                            Dim appIdentify = cmds(i + 1).Replace("""", "").Trim()
                            If appIdentify.StartsWith("-app") Then appIdentify = ""
                            If Not appIdentify = "" Then
                                App.AppType = appIdentify
                            End If
                        End If
                        If cmds(i).StartsWith("-appUploadYTUser") Then
                            Dim ytuser = cmds(i + 1).Replace("""", "").Trim()
                            If ytuser.StartsWith("-app") Then ytuser = ""
                            If Not ytuser = "" Then
                                VideoUploader.Settings.YouTubeUserName = ytuser
                            End If
                        End If
                        If cmds(i).StartsWith("-appUploadYTPass") Then
                            Dim ytpass = cmds(i + 1).Replace("""", "").Trim()
                            If ytpass.StartsWith("-app") Then ytpass = ""
                            If Not ytpass = "" Then
                                ' The password value goes through Tools.Base64.Decoder twice
                                ' before it is stored.
                                VideoUploader.Settings.YouTubePassword = Tools.Base64.Decoder(Tools.Base64.Decoder(ytpass))
                            End If
                        End If
                        If cmds(i).StartsWith("-appUploadYTAPI") Then
                            Dim ytapi = cmds(i + 1).Replace("""", "").Trim()
                            If ytapi.StartsWith("-app") Then ytapi = ""
                            If Not ytapi = "" Then
                                VideoUploader.Settings.YouTubeAPIKey = ytapi
                            End If
                        End If
                        If cmds(i).StartsWith("-appAPIProUser") Then
                            Dim apiProUser = cmds(i + 1).Replace("""", "").Trim()
                            If apiProUser.StartsWith("-app") Then apiProUser = ""
                            ' Only the exact value "yes" sets App.APIProUser; any other value
                            ' leaves it unchanged.
                            If Not apiProUser = "" AndAlso apiProUser = "yes" Then
                                App.APIProUser = True
                            End If
                        End If
                        If cmds(i).StartsWith("-appArgs") Then
                            Dim appargs = cmds(i + 1).Replace("""", "").Trim()
                            If appargs.StartsWith("-app") Then appargs = ""
                            If Not appargs = "" Then
                                App.AppArgs = appargs
                            End If
                        End If
                    Next
                    ' Both paths have every backslash removed and are lowercased, so
                    ' "C:\Apps\Rec\" and "c:\apps\rec" both become "c:appsrec" and match.
                    Dim sFolder = folder.Replace("\", "").ToLower.Trim
                    Dim sPath = Application.StartupPath.Replace("\", "").ToLower.Trim
                    ' Any mismatch or empty required value ends the process at once with End.
                    If sFolder <> sPath OrElse website = "" OrElse folder = "" OrElse version = "" OrElse appid = "" OrElse parentid = "" Then
                        End
                    Else
                        If App.appOnlineType.ToLower.Contains("videograbber.net") Then
                            ' Runs only when the cleaned -appType value contains this domain, and
                            ' passes in the -appUser and -appHash values.
                            Reg.VerifyVideograbber(member, hash)
                        End If
                        Try
                            ' The parent ID string is converted to an Integer implicitly under
                            ' Option Strict Off. A non-numeric ID or a process that is gone
                            ' throws, and the empty Catch lets start-up go on.
                            Dim ProcParent As Process = Process.GetProcessById(parentid)
                            If ProcParent.HasExited = False Then
                                ProcParent.Kill()
                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            ' Only runs with 10 to 13 arguments, because the outer check already
                            ' required at least ten.
                            If cmds.Length < 14 Then
                                Install.Java.clearCache()
                            End If
                        Catch ex As Exception

                        End Try

                    End If
                Else
                    End
                End If
            End If
        Catch ex As Exception
            ' Any other exception in the constructor is logged, and the form is still created.
            Tools.log(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Adds up the widths of split, plain and drop-down buttons, matched by exact type name, so
    ''' separators, labels and derived types are not counted. It then adds 40 and only ever grows
    ''' the form. Example: three 80-wide buttons and one 100-wide split button give 380, so a
    ''' 300-wide form becomes 380 and a 500-wide form stays as it is.
    ''' </summary>
    Private Sub ResizeWindow()
        Try
            Dim i = 0
            For Each item In toolStrip.Items
                Dim t = item.GetType.Name
                If t = "ToolStripSplitButton" Then
                    i += DirectCast(item, ToolStripSplitButton).Width
                End If
                If t = "ToolStripButton" Then
                    i += DirectCast(item, ToolStripButton).Width
                End If
                If t = "ToolStripDropDownButton" Then
                    i += DirectCast(item, ToolStripDropDownButton).Width
                End If
            Next
            i += 40
            If i > Me.Width Then
                Me.Width = i
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private space As Integer = 10
    Private task_running_seconds As Long = 0
    ''' <summary>
    ''' Starts at Long.MaxValue, the largest value a Long can hold, so any real difference compared
    ''' against it is smaller.
    ''' </summary>
    Private DateDiff_Closest As Long = Long.MaxValue
    Private crossIcon As Boolean = False


    ''' <summary>
    ''' The field initializer binds delegateHotkeyAction to RunHotkeyAction once for each form
    ''' instance.
    ''' </summary>
    Private hotkeyAction As New delegateHotkeyAction(AddressOf RunHotkeyAction)
End Class
