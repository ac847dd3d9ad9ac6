''' <summary>
''' The scheduled recording tasks. (Filled by the schedule issue.)
''' </summary>
Public Class frmScheduleTask
    Inherits Form

    Public Sub New()
        Throw New NotImplementedException("issue 8: scheduled recording tasks")
    End Sub
End Class
