''' <summary>
''' The scheduled recording tasks: their list, and the fields to add, change or delete one. Each
''' change is saved to ScheduleTasks.xml at once.
''' </summary>
Public Class frmScheduleTask
    Inherits Form

    ''' <summary>
    ''' Each item is a clsListviewitemTasklist that holds its task. MultiSelect is off, so
    ''' SelectedTask reads at most one item. HideSelection is off, so the chosen row stays marked
    ''' while the fields below are edited.
    ''' </summary>
    Friend ReadOnly lvTasks As New ListView With {.Left = 12, .Top = 12, .Size = New Size(716, 150), .View = View.Details, .FullRowSelect = True, .HideSelection = False, .MultiSelect = False, .ShowItemToolTips = True}
    Friend ReadOnly txtName As New TextBox With {.Left = 120, .Top = 172, .Width = 220}
    Friend ReadOnly dtpStart As New DateTimePicker With {.Left = 120, .Top = 200, .Width = 170, .Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm:ss", .ShowUpDown = True}
    ''' <summary>
    ''' Only the time of day of this picker is used, as a duration counted from midnight; 01:30:00
    ''' stands for 5400 seconds.
    ''' </summary>
    Friend ReadOnly dtpDuration As New DateTimePicker With {.Left = 420, .Top = 200, .Width = 90, .Format = DateTimePickerFormat.Custom, .CustomFormat = "HH:mm:ss", .ShowUpDown = True}
    Friend ReadOnly rbFullScreen As New RadioButton With {.AutoSize = True, .Checked = True}
    Friend ReadOnly rbCustom As New RadioButton With {.AutoSize = True}
    Friend ReadOnly rbAudio As New RadioButton With {.AutoSize = True}
    Friend ReadOnly btnRegion As New Button With {.AutoSize = True, .Width = 30, .Text = "..."}
    Friend ReadOnly cbDaily As New CheckBox With {.AutoSize = True}
    ''' <summary>
    ''' Seven boxes, index 0 to 6 in the order of the names in scheduleWeeks (Sunday first in the
    ''' English names). A checked box is stored in weeksOn as its index written as a string, "0" to
    ''' "6". The boxes are created in New.
    ''' </summary>
    Friend ReadOnly cbWeeks(6) As CheckBox
    Friend ReadOnly rbNoRepeat As New RadioButton With {.AutoSize = True, .Checked = True}
    Friend ReadOnly rbRepeatManually As New RadioButton With {.AutoSize = True}
    Friend ReadOnly rbRepeatCount As New RadioButton With {.AutoSize = True}
    ''' <summary>
    ''' Holds 1 to 999. ShowTask copies repeatStopCount into it, and ReadFields reads it back even
    ''' when the count option is not chosen.
    ''' </summary>
    Friend ReadOnly nudRepeatCount As New NumericUpDown With {.Width = 50, .Minimum = 1, .Maximum = 999}
    Friend ReadOnly cbShutdown As New CheckBox With {.AutoSize = True, .Left = 12, .Top = 320}
    Friend ReadOnly btnAdd As New Button With {.AutoSize = True, .Width = 75}
    ''' <summary>
    ''' Change and Delete are enabled only while a row is selected; lvTasks_SelectedIndexChanged
    ''' switches them.
    ''' </summary>
    Friend ReadOnly btnChange As New Button With {.AutoSize = True, .Width = 75, .Enabled = False}
    Friend ReadOnly btnDelete As New Button With {.AutoSize = True, .Width = 75, .Enabled = False}
    ''' <summary>
    ''' Nothing is left to save when OK is pressed, since Add, Change and Delete each save
    ''' ScheduleTasks at once.
    ''' </summary>
    Friend ReadOnly btnOK As New Button With {.Left = 653, .Top = 354, .Width = 75, .DialogResult = DialogResult.OK}
    Private ReadOnly lblName As New Label With {.Left = 12, .Top = 175, .AutoSize = True}
    Private ReadOnly lblStart As New Label With {.Left = 12, .Top = 203, .AutoSize = True}
    Private ReadOnly lblDuration As New Label With {.Left = 320, .Top = 203, .AutoSize = True}
    Private ReadOnly lblWeeksOn As New Label With {.AutoSize = True, .Margin = New Padding(20, 6, 0, 0)}
    Private ReadOnly lblRepeat As New Label With {.AutoSize = True, .Margin = New Padding(0, 6, 0, 0)}
    ''' <summary>The area a custom-area task records; the whole screen until one is selected.</summary>
    Private customRegion As Rectangle = Screen.PrimaryScreen.Bounds

    ''' <summary>
    ''' The layout is built in code: four flow panels hold the action, weekday, repeat and button
    ''' rows, and the rest is placed by fixed coordinates.
    ''' </summary>
    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        ClientSize = New Size(740, 390)
        ' The week boxes start disabled; the CheckedChanged handler on cbDaily enables them.
        For i As Integer = 0 To 6
            cbWeeks(i) = New CheckBox With {.AutoSize = True, .Enabled = False}
        Next
        Dim flAction As New FlowLayoutPanel With {.Left = 12, .Top = 230, .Size = New Size(716, 30)}
        flAction.Controls.AddRange({rbFullScreen, rbCustom, btnRegion, rbAudio})
        Dim flDaily As New FlowLayoutPanel With {.Left = 12, .Top = 260, .Size = New Size(716, 30)}
        flDaily.Controls.AddRange({cbDaily, lblWeeksOn})
        ' The seven boxes are added after lblWeeksOn, so they follow the "Weeks on:" label in the
        ' row.
        flDaily.Controls.AddRange(cbWeeks)
        Dim flRepeat As New FlowLayoutPanel With {.Left = 12, .Top = 290, .Size = New Size(716, 30)}
        flRepeat.Controls.AddRange({lblRepeat, rbNoRepeat, rbRepeatManually, rbRepeatCount, nudRepeatCount})
        Dim flButtons As New FlowLayoutPanel With {.Left = 9, .Top = 351, .Size = New Size(400, 32)}
        flButtons.Controls.AddRange({btnAdd, btnChange, btnDelete})
        Controls.AddRange({lvTasks, lblName, txtName, lblStart, dtpStart, lblDuration, dtpDuration, flAction, flDaily, flRepeat, cbShutdown, flButtons, btnOK})
        ' Esc closes the dialog with the OK result as well.
        CancelButton = btnOK

        ' The texts and the list are built on VisibleChanged rather than Load, so they are
        ' refreshed each time the same form is shown again.
        AddHandler VisibleChanged, AddressOf frmScheduleTask_VisibleChanged
        AddHandler lvTasks.SelectedIndexChanged, AddressOf lvTasks_SelectedIndexChanged
        ' Keeps every week box's Enabled state equal to cbDaily.Checked; ShowTask setting
        ' cbDaily.Checked runs this too.
        AddHandler cbDaily.CheckedChanged, Sub() Array.ForEach(cbWeeks, Sub(c) c.Enabled = cbDaily.Checked)
        AddHandler btnRegion.Click, AddressOf btnRegion_Click
        AddHandler btnAdd.Click, AddressOf btnAdd_Click
        AddHandler btnChange.Click, AddressOf btnChange_Click
        AddHandler btnDelete.Click, AddressOf btnDelete_Click
    End Sub

    ''' <summary>Each time the dialog opens: the texts of the current language, the tasks as they are now, and the fields of a new task.</summary>
    Private Sub frmScheduleTask_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' VisibleChanged also fires when the dialog is hidden; only showing needs the refresh.
        If Not Visible Then Return
        Try
            Text = Lang.scheduleCreateScheduleTask
            ' The columns are cleared first, so that showing the dialog again does not add a
            ' second set of six.
            lvTasks.Columns.Clear()
            lvTasks.Columns.Add(Lang.scheduleTaskName, 130)
            lvTasks.Columns.Add(Lang.scheduleStartTime, 150)
            lvTasks.Columns.Add(Lang.commDuration, 70)
            lvTasks.Columns.Add(Lang.commRecord, 160)
            lvTasks.Columns.Add(Lang.scheduleShutdown, 120)
            lvTasks.Columns.Add(Lang.scheduleDaily, 60)
            lblName.Text = Lang.scheduleTaskName
            lblStart.Text = Lang.scheduleStartTime
            lblDuration.Text = Lang.commDuration
            rbFullScreen.Text = Lang.scheduleRecordFullScreen
            rbAudio.Text = Lang.scheduleRecordOnlyAudio
            cbDaily.Text = Lang.scheduleDaily
            lblWeeksOn.Text = Lang.scheduleWeeksOn & ":"
            ' As in clsListviewitemTasklist: a translation without seven names falls back to English.
            Dim weeks As String() = Lang.scheduleWeeks.Split(","c)
            If weeks.Length <> 7 Then weeks = {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
            For i As Integer = 0 To 6
                cbWeeks(i).Text = weeks(i).Trim()
            Next
            lblRepeat.Text = Lang.scheduleRepeat & ":"
            rbNoRepeat.Text = Lang.commNone
            rbRepeatManually.Text = Lang.scheduleRepeatStopManually
            rbRepeatCount.Text = Lang.scheduleRepeatStopAtCount
            cbShutdown.Text = Lang.scheduleShutdown
            btnAdd.Text = Lang.btnAdd
            btnChange.Text = Lang.btnChange
            btnDelete.Text = Lang.btnDelete
            btnOK.Text = Lang.btnOK
            ' No row is selected, so Change and Delete are disabled and the fields are left alone;
            ' ShowTask then fills them for a new task.
            FillList(Nothing)
            ' The new task starts one minute from now; its other fields keep the values clsTasks
            ' gives them.
            ShowTask(New ScheduleTasks.clsTasks With {.start_time = Now.AddMinutes(1)})
        Catch ex As Exception
            ' A failure is only logged, and the dialog stays open.
            Tools.log(ex.ToString)
        End Try
    End Sub

    Private Sub ShowRegion()
        ' Shows the chosen size in the option's text, e.g. "(1920x1080)".
        rbCustom.Text = String.Format("{0} ({1}x{2})", Lang.scheduleRecordCustomArea, customRegion.Width, customRegion.Height)
    End Sub

    ''' <summary>Lists the tasks, selecting the given one.</summary>
    Private Sub FillList(ByVal selected As ScheduleTasks.clsTasks)
        ' BeginUpdate and EndUpdate keep the list from redrawing once per added item.
        lvTasks.BeginUpdate()
        lvTasks.Items.Clear()
        For Each task As ScheduleTasks.clsTasks In ScheduleTasks.Tasks
            ' The row is selected by object identity (Is), so after Add or Change the same task
            ' object is found again. With Nothing, no row is selected.
            lvTasks.Items.Add(New clsListviewitemTasklist(task)).Selected = task Is selected
        Next
        lvTasks.EndUpdate()
        ' Called directly so that the buttons and fields match the new selection, including when
        ' no row is selected at all.
        lvTasks_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Function SelectedTask() As ScheduleTasks.clsTasks
        If lvTasks.SelectedItems.Count = 0 Then Return Nothing
        ' Every item comes from FillList as a clsListviewitemTasklist, so the cast finds its task.
        Return DirectCast(lvTasks.SelectedItems(0), clsListviewitemTasklist).Task
    End Function

    ''' <summary>A selected task fills the fields, so that it can be changed.</summary>
    Private Sub lvTasks_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim task As ScheduleTasks.clsTasks = SelectedTask()
        btnChange.Enabled = task IsNot Nothing
        btnDelete.Enabled = task IsNot Nothing
        ' When the selection is cleared, the fields keep their content, so the same values can be
        ' added as a new task.
        If task IsNot Nothing Then ShowTask(task)
    End Sub

    ''' <summary>Fills the fields from the task; a new one when the dialog opens.</summary>
    Private Sub ShowTask(ByVal task As ScheduleTasks.clsTasks)
        txtName.Text = task.name
        dtpStart.Value = task.start_time
        ' Seconds are added to today's midnight; a duration of 5400 shows as 01:30:00.
        dtpDuration.Value = Date.Today.AddSeconds(task.duration)
        rbFullScreen.Checked = task.action = ScheduleTasks.enumTaskAction.fullscreen
        rbCustom.Checked = task.action = ScheduleTasks.enumTaskAction.custom
        rbAudio.Checked = task.action = ScheduleTasks.enumTaskAction.audio
        ' customRegion is replaced only by a custom-area task, so a full-screen or audio task
        ' leaves the region chosen before in place.
        If task.action = ScheduleTasks.enumTaskAction.custom Then customRegion = task.region
        ShowRegion()
        cbDaily.Checked = task.daily
        For i As Integer = 0 To 6
            ' weeksOn holds the day indexes as strings, so box i is checked when it contains "i".
            cbWeeks(i).Checked = task.weeksOn.Contains(CStr(i))
        Next
        ' The three options split repeatEnabled and repeatStopManually, and exactly one of them
        ' ends up checked: not enabled gives none, enabled and manual gives manual stop, enabled
        ' and not manual gives a stop at the count.
        rbNoRepeat.Checked = Not task.repeatEnabled
        rbRepeatManually.Checked = task.repeatEnabled AndAlso task.repeatStopManually
        rbRepeatCount.Checked = task.repeatEnabled AndAlso Not task.repeatStopManually
        nudRepeatCount.Value = task.repeatStopCount
        cbShutdown.Checked = task.shutdown
    End Sub

    ''' <summary>Puts the fields into the task and sets its next start.</summary>
    Private Sub ReadFields(ByVal task As ScheduleTasks.clsTasks)
        task.name = txtName.Text
        task.start_time = dtpStart.Value
        ' Converts the picker's time of day to whole seconds; 00:45:30 gives 2730.
        task.duration = CInt(dtpDuration.Value.TimeOfDay.TotalSeconds)
        ' Custom area is tested first, then audio; otherwise the task records full screen.
        task.action = If(rbCustom.Checked, ScheduleTasks.enumTaskAction.custom, If(rbAudio.Checked, ScheduleTasks.enumTaskAction.audio, ScheduleTasks.enumTaskAction.fullscreen))
        ' The region is stored whatever the action is, not only for custom-area tasks.
        task.region = customRegion
        task.daily = cbDaily.Checked
        ' Collects the indexes of the checked boxes, e.g. Monday and Friday give {"1", "5"}. They
        ' are stored even when Daily is off.
        task.weeksOn = (From i In Enumerable.Range(0, 7) Where cbWeeks(i).Checked Select CStr(i)).ToList()
        task.repeatEnabled = Not rbNoRepeat.Checked
        task.repeatStopManually = rbRepeatManually.Checked
        task.repeatStopCount = CInt(nudRepeatCount.Value)
        task.shutdown = cbShutdown.Checked
        ' A task that was added or changed counts its repeats from zero again.
        task.repeatedCount = 0
        ' The next start is worked out by ScheduleTasks.NextStartTime from the task's new settings
        ' and the current time.
        task.next_time = ScheduleTasks.NextStartTime(task, Now)
    End Sub

    Private Sub btnRegion_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' True makes the selector draw the region's size. Using disposes it, and with it its
            ' screen picture.
            Using selector As New selectRecordRegion(True)
                If selector.ShowDialog(Me) = DialogResult.OK Then
                    ' The selector gives the region in screen coordinates.
                    customRegion = selector.SelectedImageRect
                    ' Choosing a region also picks the custom-area option.
                    rbCustom.Checked = True
                    ShowRegion()
                End If
            End Using
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim task As New ScheduleTasks.clsTasks
            ' A new task object is filled from the fields, appended, saved, and then selected
            ' again in the refilled list.
            ReadFields(task)
            ScheduleTasks.Tasks.Add(task)
            ScheduleTasks.SaveTask()
            FillList(task)
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

    Private Sub btnChange_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim task As ScheduleTasks.clsTasks = SelectedTask()
            ' The Change button is enabled only while a row is selected; this returns when none
            ' is.
            If task Is Nothing Then Return
            ReadFields(task)
            ScheduleTasks.SaveTask()
            FillList(task)
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Delete is enabled only while a row is selected; see lvTasks_SelectedIndexChanged.
            ScheduleTasks.Tasks.Remove(SelectedTask())
            ScheduleTasks.SaveTask()
            ' Afterwards no row is selected and Change and Delete are disabled, while the fields
            ' still show the deleted task.
            FillList(Nothing)
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
End Class
