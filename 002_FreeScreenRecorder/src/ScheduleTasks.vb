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
    End Class

    Public Shared Tasks As New List(Of clsTasks)

    Public Shared ReadOnly Property fileTasks As String
        Get
            Return Path.Combine(Config.UserAppDataPath, "ScheduleTasks.xml")
        End Get
    End Property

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
