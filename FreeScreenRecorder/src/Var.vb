''' <summary>
''' Values the whole program shares.
''' </summary>
Public Module Var
    Public ReadOnly Property screenWidth As Integer
        Get
            Return Screen.PrimaryScreen.Bounds.Width
        End Get
    End Property

    Public ReadOnly Property screenHeight As Integer
        Get
            Return Screen.PrimaryScreen.Bounds.Height
        End Get
    End Property

    Public report As New UsageReport

    ''' <summary>The list index of each hotkey in the options equals its value, so the order is fixed.</summary>
    Public Enum hotkeyType
        RecordingStart
        RecordingPauseResume
        RecordingStop
        RecordingScreen
        EditToggle
        EditRectangle
        EditEllipse
        EditArrow
        EditPen
        EditHighLight
        EditText
        ZoomIn
        ZoomOut
    End Enum
End Module

''' <summary>
''' The usage report. The maker's report server can't be had, so the report goes to the log.
''' </summary>
Public Class UsageReport
    Public ReadOnly Property getOs As String
        Get
            Return String.Format("OS: {0}, {1} bit, .NET {2}", Environment.OSVersion, If(Environment.Is64BitOperatingSystem, 64, 32), Environment.Version)
        End Get
    End Property

    Public Sub StartReport(ByVal email As String, ByVal appType As String)
        Tools.log(String.Format("Usage report: {0} {1}, registered to '{2}', type '{3}', {4}", App.reportName, App.Version, email, appType, getOs))
    End Sub
End Class
