Partial Public Class frmMain

#Region "Schedule tasks"

    Private Sub ToolCreateScheduleRecordTaskClick(ByVal sender As Object, ByVal e As EventArgs)
        CreateScheduleRecordTask()
    End Sub

    Private Sub llScheduleTaskInfoClick(ByVal sender As Object, ByVal e As EventArgs)
        CreateScheduleRecordTask()
    End Sub

    ''' <summary>Shows the next task in llScheduleTaskInfo. (Filled by the schedule issue.)</summary>
    Private Sub RefreshScheduleTaskStauts()
        llScheduleTaskInfo.Text = ""
    End Sub

#End Region

End Class
