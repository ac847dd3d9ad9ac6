Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' Scheduled recordings, kept in ScheduleTasks.xml.
''' </summary>
Public Class ScheduleTasks
    Public Enum enumTaskAction
        fullscreen
        custom
        audio
    End Enum

    Public Class clsTasks
        Public Property name As String = ""
        Public Property start_time As Date
        ''' <summary>Seconds.</summary>
        Public Property duration As Integer = 60
        Public Property action As enumTaskAction = enumTaskAction.fullscreen
        Public Property region As Rectangle
        Public Property shutdown As Boolean
        Public Property daily As Boolean
        ''' <summary>Days the daily task runs on, "0" (Sunday) to "6"; empty means every day.</summary>
        Public Property weeksOn As New List(Of String)
        Public Property repeatEnabled As Boolean
        Public Property repeatStopManually As Boolean = True
        Public Property repeatStopCount As Integer = 1
        ''' <summary>Runs done so far of a repeating task.</summary>
        Public Property repeatedCount As Integer
        ''' <summary>When the task starts next (set by NextStartTime and TaskRunEnded).</summary>
        Public Property next_time As Date
    End Class

    Public Shared Tasks As New List(Of clsTasks)

    Public Shared ReadOnly Property fileTasks As String
        Get
            Return Path.Combine(Config.UserAppDataPath, "ScheduleTasks.xml")
        End Get
    End Property

    ''' <summary>
    ''' A task's first start at or after the given time: a daily task at its time of day on the next
    ''' of its weekdays (any day when none is set), another task at its start time.
    ''' </summary>
    Public Shared Function NextStartTime(ByVal task As clsTasks, ByVal after As Date) As Date
        If Not task.daily Then Return task.start_time
        For days As Integer = 0 To 7
            Dim t As Date = after.Date.AddDays(days) + task.start_time.TimeOfDay
            If t >= after AndAlso (task.weeksOn.Count = 0 OrElse task.weeksOn.Contains(CStr(CInt(t.DayOfWeek)))) Then Return t
        Next
        Return Date.MaxValue
    End Function

    ''' <summary>
    ''' Moves a task on after a run that ended at endTime: a repeat with runs left starts again at
    ''' once, unless the user stopped the run; else repeatedCount goes back to 0 and a daily task
    ''' waits for its next day. False when the task is done.
    ''' </summary>
    Public Shared Function TaskRunEnded(ByVal task As clsTasks, ByVal endTime As Date, ByVal stoppedByUser As Boolean) As Boolean
        task.repeatedCount += 1
        If task.repeatEnabled AndAlso Not stoppedByUser AndAlso (task.repeatStopManually OrElse task.repeatedCount < task.repeatStopCount) Then
            task.next_time = endTime
            Return True
        End If
        task.repeatedCount = 0
        task.next_time = NextStartTime(task, endTime)
        Return task.daily
    End Function

    Public Shared Sub LoadTask()
        Tasks = New List(Of clsTasks)
        Try
            If Not File.Exists(fileTasks) Then Return
            Using s As FileStream = File.OpenRead(fileTasks)
                Tasks = CType(New XmlSerializer(GetType(List(Of clsTasks))).Deserialize(s), List(Of clsTasks))
            End Using
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

    Public Shared Sub SaveTask()
        Try
            Directory.CreateDirectory(Config.UserAppDataPath)
            Using s As FileStream = File.Create(fileTasks)
                Call New XmlSerializer(GetType(List(Of clsTasks))).Serialize(s, Tasks)
            End Using
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub
End Class
