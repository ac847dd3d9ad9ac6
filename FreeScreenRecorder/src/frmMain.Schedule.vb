Partial Public Class frmMain

#Region "Schedule tasks"

    Private Sub ToolCreateScheduleRecordTaskClick(ByVal sender As Object, ByVal e As EventArgs)
        CreateScheduleRecordTask()
    End Sub

    Private Sub llScheduleTaskInfoClick(ByVal sender As Object, ByVal e As EventArgs)
        CreateScheduleRecordTask()
    End Sub

    ''' <summary>
    ''' Finds the task that starts next (ScheduleTask_Closest, due in DateDiff_Closest seconds) and
    ''' shows it in llScheduleTaskInfo. While a task runs, it stays the closest one.
    ''' </summary>
    Private Sub RefreshScheduleTaskStatus()
        Try
            If TimerScheduleTasksDuration.Enabled Then Return
            ScheduleTask_Closest = Nothing
            DateDiff_Closest = Long.MaxValue
            For Each task As ScheduleTasks.clsTasks In ScheduleTasks.Tasks
                Dim diff As Long = CLng(Math.Ceiling((task.next_time - Now).TotalSeconds))
                If diff < DateDiff_Closest Then
                    ScheduleTask_Closest = task
                    DateDiff_Closest = diff
                End If
            Next
            If ScheduleTask_Closest Is Nothing Then
                llScheduleTaskInfo.Text = Lang.scheduleCreateScheduleTask
            Else
                llScheduleTaskInfo.Text = String.Format("{0}: {1} ({2})", ScheduleTask_Closest.name, ScheduleTask_Closest.next_time, Tools.FormatTimeFromSecondsToHHMMSS(Math.Max(0, DateDiff_Closest)))
            End If
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

    ''' <summary>Starts the closest task once its time has come, when no other recording runs.</summary>
    Private Sub TimerScheduleTasks_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerScheduleTasks.Tick
        Try
            RefreshScheduleTaskStatus()
            If TimerScheduleTasksDuration.Enabled OrElse ScheduleTask_Closest Is Nothing OrElse DateDiff_Closest > 0 Then Return
            If ScreenRecording.Status <> ScreenRecording.recordingStatus.Stopped Then Return
            Tools.log("Schedule task: " & ScheduleTask_Closest.name)
            Select Case ScheduleTask_Closest.action
                Case ScheduleTasks.enumTaskAction.custom
                    StartRecording(ScreenRecording.recordingAreaType.Region, ScheduleTask_Closest.region)
                Case ScheduleTasks.enumTaskAction.audio
                    StartRecording(ScreenRecording.recordingAreaType.OnlyAudio, Rectangle.Empty)
                Case Else
                    StartRecording(ScreenRecording.recordingAreaType.FullScreen, My.Computer.Screen.Bounds)
            End Select
            task_running_seconds = 0
            TimerScheduleTasksDuration.Enabled = True
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Stops the running task's recording after its duration; a recording already stopped was
    ''' stopped by the user. The task then moves on or is done, and a task that shuts the computer
    ''' down does so once no repeat follows.
    ''' </summary>
    Private Sub TimerScheduleTasksDuration_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerScheduleTasksDuration.Tick
        Try
            task_running_seconds += 1
            Dim stoppedByUser As Boolean = ScreenRecording.Status = ScreenRecording.recordingStatus.Stopped
            If Not stoppedByUser AndAlso task_running_seconds < ScheduleTask_Closest.duration Then Return
            TimerScheduleTasksDuration.Enabled = False
            ScreenRecording.StopRecording()
            Dim task As ScheduleTasks.clsTasks = ScheduleTask_Closest
            If Not ScheduleTasks.TaskRunEnded(task, Now, stoppedByUser) Then ScheduleTasks.Tasks.Remove(task)
            ScheduleTasks.SaveTask()
            RefreshScheduleTaskStatus()
            ' TaskRunEnded sets repeatedCount back to 0 when no repeat follows.
            If task.shutdown AndAlso task.repeatedCount = 0 Then
                needShutdownComputer = True
                AppExit()
            End If
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

#End Region

End Class
