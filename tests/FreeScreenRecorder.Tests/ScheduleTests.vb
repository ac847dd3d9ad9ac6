''' <summary>Scheduled recording tasks: their dialog, the status line, the timers and the next-start rule.</summary>
Public Class ScheduleTests
    ''' <summary>
    ''' Each test starts with no tasks, both in memory and in the saved task file, so a task left by
    ''' an earlier test cannot fire.
    ''' </summary>
    Private Shared Function StartMain(Optional ByVal minimize As Boolean = False) As frmMain
        ' Minimized, the window is hidden while recording and shown again after.
        RecordingTests.Quiet()
        Config.generalMinimizeWhenRecording = minimize
        ScheduleTasks.Tasks.Clear()
        ScheduleTasks.SaveTask()
        Return Ui.Main()
    End Function

    ''' <summary>Opens the dialog from the Tools menu, runs act in it, then closes it with OK.</summary>
    Private Shared Sub InDialog(ByVal main As frmMain, ByVal act As Action(Of frmScheduleTask))
        Dim failure As Exception = Nothing
        Dim timer As New Timer With {.Interval = 50}
        ' The timer polls every 50 ms for a visible frmScheduleTask, because the dialog only
        ' exists once the menu click below has opened it.
        AddHandler timer.Tick, Sub()
                                   Dim f As frmScheduleTask = Application.OpenForms.OfType(Of frmScheduleTask)().FirstOrDefault(Function(o) o.Visible)
                                   If f Is Nothing Then Return
                                   ' The timer is stopped first so act runs only once, even if act
                                   ' pumps messages and another tick would come.
                                   timer.Stop()
                                   Try
                                       act(f)
                                   Catch ex As Exception
                                       ' An exception thrown inside the Tick handler would not
                                       ' reach the test, so it is kept and rethrown after the
                                       ' click returns.
                                       failure = ex
                                   End Try
                                   ' OK is clicked even after a failure, so the dialog closes and
                                   ' the menu click can return.
                                   f.btnOK.PerformClick()
                               End Sub
        timer.Start()
        main.toolCreateScheduleRecordTask.PerformClick()
        If failure IsNot Nothing Then Throw failure
    End Sub

    ''' <summary>Adds a task starting in two seconds for two seconds, in the dialog.</summary>
    Private Shared Sub AddTaskSoon(ByVal f As frmScheduleTask, ByVal name As String)
        f.txtName.Text = name
        ' Two seconds ahead leaves time to close the dialog before the task is due.
        f.dtpStart.Value = Now.AddSeconds(2)
        ' The duration picker holds a date; today plus two seconds sets its time part to 00:00:02,
        ' a two-second duration.
        f.dtpDuration.Value = Date.Today.AddSeconds(2)
        f.btnAdd.PerformClick()
    End Sub

    <Fact>
    Public Sub DueTaskRecordsForItsDurationAndIsListed()
        Ui.Run(Sub()
                   Dim main As frmMain = StartMain(True)
                   Dim seen As New List(Of ScreenRecording.recordingStatus)
                   Dim watch As New Timer With {.Interval = 100}
                   ' A status is added only when it differs from the last one seen, so the list
                   ' becomes the sequence of changes: Stopped, Started, Stopped.
                   AddHandler watch.Tick, Sub() If seen.Count = 0 OrElse seen.Last() <> ScreenRecording.Status Then seen.Add(ScreenRecording.Status)
                   watch.Start()
                   InDialog(main, Sub(f) AddTaskSoon(f, "Soon"))
                   Assert.StartsWith("Soon: ", main.llScheduleTaskInfo.Text)
                   Assert.Contains("<name>Soon</name>", File.ReadAllText(ScheduleTasks.fileTasks))
                   ' The wait allows up to 10 s: about 2 s until the task is due and 2 s of
                   ' recording, plus slack.
                   Assert.True(Ui.WaitFor(Function() seen.Count >= 3, 10))
                   ' The extra pumping gives the program time after the stop to remove the task
                   ' and show the hidden window again.
                   Ui.Pump(1.5)
                   watch.Stop()
                   ' StartMain(True) hid the window while recording, and it must be shown again.
                   Assert.True(main.Visible)
                   Assert.Equal({ScreenRecording.recordingStatus.Stopped, ScreenRecording.recordingStatus.Started, ScreenRecording.recordingStatus.Stopped}, seen.ToArray())
                   Assert.InRange(ScreenRecording.Duration, 1, 4)
                   Assert.Contains(RecordList.Lists, Function(l) l.file = ScreenRecording.currentRecordingFile)
                   ' A task without repeats is removed after its run, both from memory and from
                   ' the saved file.
                   Assert.Empty(ScheduleTasks.Tasks)
                   Assert.DoesNotContain("Soon", File.ReadAllText(ScheduleTasks.fileTasks))
                   Assert.Equal(Lang.scheduleCreateScheduleTask, main.llScheduleTaskInfo.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub RepeatStoppedByTheUserEndsTheTask()
        Ui.Run(Sub()
                   Dim main As frmMain = StartMain()
                   InDialog(main, Sub(f)
                                      f.rbRepeatManually.Checked = True
                                      AddTaskSoon(f, "Loop")
                                  End Sub)
                   Assert.True(Ui.WaitFor(Function() ScreenRecording.Status = ScreenRecording.recordingStatus.Started, 5))
                   ' Stopping by hand, rather than by the task's duration, is what ends a repeat
                   ' set to run until stopped manually.
                   ScreenRecording.StopRecording()
                   ' Waiting 2.5 s gives a further run time to start if the task were still
                   ' active.
                   Ui.Pump(2.5)
                   Assert.Equal(ScreenRecording.recordingStatus.Stopped, ScreenRecording.Status)
                   Assert.Empty(ScheduleTasks.Tasks)
               End Sub)
    End Sub

    <Fact>
    Public Sub DialogChangesAndDeletesTheSelectedTask()
        Ui.Run(Sub()
                   Dim main As frmMain = StartMain()
                   Dim listed As String = ""
                   InDialog(main, Sub(f)
                                      f.txtName.Text = "Week"
                                      f.rbAudio.Checked = True
                                      f.cbDaily.Checked = True
                                      ' cbWeeks(1) is Monday, as the expected tool tip shows.
                                      f.cbWeeks(1).Checked = True
                                      f.btnAdd.PerformClick()
                                      f.txtName.Text = "Monday audio"
                                      ' btnChange applies the new name to the task just added,
                                      ' which is the first row.
                                      f.btnChange.PerformClick()
                                      ' These are read inside the dialog, before OK closes it: the
                                      ' name, the fourth column (the record type) and the tool tip
                                      ' listing the weekdays.
                                      listed = f.lvTasks.Items(0).Text & "|" & f.lvTasks.Items(0).SubItems(3).Text & "|" & f.lvTasks.Items(0).ToolTipText
                                  End Sub)
                   Assert.Equal("Monday audio|" & Lang.scheduleRecordOnlyAudio & "|" & Lang.scheduleWeeksOn & ": Monday", listed)
                   Dim task As ScheduleTasks.clsTasks = ScheduleTasks.Tasks.Single()
                   ' With only Monday ticked, the next start must fall on a Monday.
                   Assert.Equal(DayOfWeek.Monday, task.next_time.DayOfWeek)
                   Assert.StartsWith("Monday audio: ", main.llScheduleTaskInfo.Text)
                   ' Reloading from the file shows the change was saved, not just kept in memory.
                   ScheduleTasks.LoadTask()
                   Assert.Equal("Monday audio", ScheduleTasks.Tasks.Single().name)
                   InDialog(main, Sub(f)
                                      ' The row has to be selected before Delete acts on it.
                                      f.lvTasks.Items(0).Selected = True
                                      f.btnDelete.PerformClick()
                                  End Sub)
                   ScheduleTasks.LoadTask()
                   Assert.Empty(ScheduleTasks.Tasks)
               End Sub)
    End Sub

    <Fact>
    Public Sub NextStartKeepsWeekdaysAndRepeats()
        ' 1 May 2024 is a Wednesday.
        Dim daily As New ScheduleTasks.clsTasks With {.daily = True, .start_time = #1/1/2000 10:00:00 AM#, .weeksOn = New List(Of String) From {"1", "3"}}
        ' On a listed day before 10:00, the start is that same day.
        Assert.Equal(#5/1/2024 10:00:00 AM#, ScheduleTasks.NextStartTime(daily, #5/1/2024 9:00:00 AM#))
        ' One second past the start time, Thursday to Sunday are not listed, so the next start is
        ' Monday 6 May.
        Assert.Equal(#5/6/2024 10:00:00 AM#, ScheduleTasks.NextStartTime(daily, #5/1/2024 10:00:01 AM#))
        daily.weeksOn.Clear()
        ' With no weekdays listed, a daily task starts the next day.
        Assert.Equal(#5/2/2024 10:00:00 AM#, ScheduleTasks.NextStartTime(daily, #5/1/2024 11:00:00 AM#))
        Dim once As New ScheduleTasks.clsTasks With {.start_time = #5/1/2024 9:00:00 AM#}
        ' A one-off task keeps its start time even when that time is already past.
        Assert.Equal(#5/1/2024 9:00:00 AM#, ScheduleTasks.NextStartTime(once, #5/3/2024#))

        ' Stop after 2: the second run ends a one-off task; a daily one waits for the next day.
        Dim twice As New ScheduleTasks.clsTasks With {.start_time = #5/1/2024 9:00:00 AM#, .repeatEnabled = True, .repeatStopManually = False, .repeatStopCount = 2}
        ' True means the task has another run to make. next_time becomes the time passed in, so
        ' the repeat starts at once.
        Assert.True(ScheduleTasks.TaskRunEnded(twice, #5/1/2024 9:01:00 AM#, False))
        Assert.Equal(#5/1/2024 9:01:00 AM#, twice.next_time)
        ' The second run reaches repeatStopCount 2, so the result is False and the task is over.
        Assert.False(ScheduleTasks.TaskRunEnded(twice, #5/1/2024 9:02:00 AM#, False))
        twice.daily = True
        ' This is the first run of the daily task, and its result is not checked.
        ScheduleTasks.TaskRunEnded(twice, #5/1/2024 9:01:00 AM#, False)
        Assert.True(ScheduleTasks.TaskRunEnded(twice, #5/1/2024 9:02:00 AM#, False))
        ' After its last repeat, a daily task moves to the next day's start time, and its count
        ' returns to 0 for that day.
        Assert.Equal(#5/2/2024 9:00:00 AM#, twice.next_time)
        Assert.Equal(0, twice.repeatedCount)

        ' Until stopped manually: runs on until the user stops one.
        Dim endless As New ScheduleTasks.clsTasks With {.repeatEnabled = True, .repeatStopManually = True}
        For i As Integer = 1 To 5
            Assert.True(ScheduleTasks.TaskRunEnded(endless, #5/1/2024#.AddMinutes(i), False))
        Next
        ' A third argument of True, meaning the user stopped the run, ends even an endless repeat.
        Assert.False(ScheduleTasks.TaskRunEnded(endless, #5/1/2024 1:00:00 AM#, True))
    End Sub
End Class
