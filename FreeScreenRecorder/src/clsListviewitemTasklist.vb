' Turns one scheduled task into a ListView row: the name as the item text, then subitems for
' start, duration, action, shutdown and daily, in that order. That order must match the ListView's
' columns. It also builds a description from the repeat settings and chosen weekdays, and shows it
' as the tooltip.
Imports LorviVio

Public Class clsListviewitemTasklist
    Inherits ListViewItem
    Public Property Task As ScheduleTasks.clsTasks
    Public Property Description As String = ""
    Public Sub New(cTask As ScheduleTasks.clsTasks)
        Task = cTask
        Text = cTask.name
        If cTask.daily Then
            ' A daily task shows only its time of day, placed into a localized sentence at the
            ' [#Time#] token.
            SubItems.Add(Lang.scheduleAtTimeEveryDay.Replace("[#Time#]", cTask.start_time.ToLongTimeString()))
        Else
            SubItems.Add(cTask.start_time.ToString())
        End If
        SubItems.Add(Tools.FormatTimeFromSecondsToHHMMSS(cTask.duration))
        ' There is no Case Else, so an action outside these three adds no subitem, and the later
        ' columns shift left by one.
        Select Case cTask.action
            Case ScheduleTasks.enumTaskAction.fullscreen
                SubItems.Add(Lang.scheduleRecordFullScreen)
            Case ScheduleTasks.enumTaskAction.custom
                SubItems.Add(String.Format("{0} ({1}x{2})", Lang.scheduleRecordCustomArea, cTask.region.Width, cTask.region.Height))
            Case ScheduleTasks.enumTaskAction.audio
                SubItems.Add(Lang.scheduleRecordOnlyAudio)
        End Select
        If cTask.shutdown Then
            SubItems.Add(Lang.btnYes)
        Else
            ' Empty strings rather than skipped subitems keep the shutdown and daily columns in
            ' place.
            SubItems.Add("")
        End If
        If cTask.daily Then
            SubItems.Add(Lang.btnYes)
        Else
            SubItems.Add("")
        End If

        Dim strDescription As String = ""
        If cTask.repeatEnabled Then
            ' State image 0 marks repeating tasks; other tasks keep the default state image.
            Me.StateImageIndex = 0
            If cTask.repeatStopManually Then
                strDescription = Lang.scheduleRepeatStopManually
            Else
                ' A stop count of 3 gives the localized label followed by ": 3".
                strDescription = String.Format("{0}: {1}", Lang.scheduleRepeatStopAtCount, cTask.repeatStopCount)
            End If
        End If
        If cTask.daily Then
            Dim weeksOn As String = ""
            Dim weeks As String() = {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
            Dim translatedWeeks As String() = Lang.scheduleWeeks.Split(New Char() {","c})
            ' Translated weekday names are used only when the localized list splits into exactly
            ' seven entries; otherwise the English names stay.
            If translatedWeeks.Length = 7 Then weeks = translatedWeeks
            For Each sweek As String In cTask.weeksOn
                ' Each weeksOn entry must be the text of an index from 0 to 6, with 0 meaning
                ' Sunday.
                weeksOn &= weeks(CInt(sweek)).Trim() & ", "
            Next
            ' For weeksOn {"1","3"} the loop builds "Monday, Wednesday, "; Trim removes the
            ' trailing space and the comma trim gives "Monday, Wednesday", which then follows the
            ' localized label.
            weeksOn = Lang.scheduleWeeksOn & ": " & weeksOn.Trim().Trim(New Char() {","c})
            If Not strDescription = "" Then
                ' When repeat text already exists, the weekday line goes below it after a line
                ' break.
                strDescription &= vbCrLf & weeksOn
            Else
                strDescription = weeksOn
            End If
        End If
        ' The same text is stored in Description and shown as the tooltip.
        Description = strDescription
        ToolTipText = strDescription
    End Sub
End Class
