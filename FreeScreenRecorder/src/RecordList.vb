Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' The recordings of the main window's list, kept in RecordList.xml.
''' </summary>
Public Class RecordList
    Public Class listInfo
        Public Property file As String
        ''' <summary>Seconds, pauses left out.</summary>
        Public Property duration As Double
        ''' <summary>Bytes.</summary>
        Public Property size As Long
    End Class

    Public Shared Lists As List(Of listInfo)

    Public Shared ReadOnly Property fileRecordList As String
        Get
            Return Path.Combine(Config.UserAppDataPath, "RecordList.xml")
        End Get
    End Property

    ''' <summary>Reads the list; entries whose file is gone are dropped.</summary>
    Public Shared Sub Load()
        Lists = New List(Of listInfo)
        If Not File.Exists(fileRecordList) Then Return
        Using s As FileStream = File.OpenRead(fileRecordList)
            Lists = CType(New XmlSerializer(GetType(List(Of listInfo))).Deserialize(s), List(Of listInfo))
        End Using
        Lists.RemoveAll(Function(li) Not File.Exists(li.file))
    End Sub

    Public Shared Sub Save()
        If Lists Is Nothing Then Return
        Directory.CreateDirectory(Config.UserAppDataPath)
        Using s As FileStream = File.Create(fileRecordList)
            Call New XmlSerializer(GetType(List(Of listInfo))).Serialize(s, Lists)
        End Using
    End Sub

    ''' <summary>Puts a new recording at the top of the list, with the duration ScreenRecording measured.</summary>
    Public Shared Function getListInfo(ByVal file As String) As listInfo
        If String.IsNullOrEmpty(file) OrElse Not IO.File.Exists(file) Then Return Nothing
        Dim li As New listInfo With {.file = file, .duration = ScreenRecording.Duration, .size = New FileInfo(file).Length}
        Lists.Insert(0, li)
        Return li
    End Function
End Class
