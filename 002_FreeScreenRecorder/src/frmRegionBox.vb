''' <summary>
''' Draws the border around the region being recorded, just outside it, and closes when the
''' recording stops.
''' </summary>
Public Class frmRegionBox
    Inherits Form

    Public Sub New(ByVal rect As Rectangle, ByVal outputFile As String)
        Dim w As Integer = ScreenRecording.RegionBolderWidth
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.Manual
        ShowInTaskbar = False
        TopMost = True
        BackColor = Color.Red
        Text = outputFile
        Bounds = Rectangle.Inflate(rect, w, w)
        ' Only the frame is part of the window, so the region itself stays visible and clickable.
        Dim frame As New Region(New Rectangle(Point.Empty, Bounds.Size))
        frame.Exclude(New Rectangle(w, w, rect.Width, rect.Height))
        Region = frame
        AddHandler ScreenRecording.eventStopped, AddressOf Close
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        RemoveHandler ScreenRecording.eventStopped, AddressOf Close
        MyBase.OnFormClosed(e)
    End Sub
End Class
