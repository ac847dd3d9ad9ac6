''' <summary>
''' Draws the border around the region being recorded, just outside it, and closes when the
''' recording stops. The border is four thin windows, one per side, so nothing covers the region
''' itself, also where no window shape can be made (Mono on X11).
''' </summary>
Public Class frmRegionBox
    Inherits Form

    Private Const w As Integer = ScreenRecording.RegionBorderWidth
    ''' <summary>The bottom, left and right sides; this window is the top one.</summary>
    Private ReadOnly sides As New List(Of frmRegionBox)

    Public Sub New(ByVal rect As Rectangle, ByVal outputFile As String)
        Me.New(Rectangle.FromLTRB(rect.Left - w, rect.Top - w, rect.Right + w, rect.Top))
        Text = outputFile
        sides.Add(New frmRegionBox(Rectangle.FromLTRB(rect.Left - w, rect.Bottom, rect.Right + w, rect.Bottom + w)))
        sides.Add(New frmRegionBox(Rectangle.FromLTRB(rect.Left - w, rect.Top, rect.Left, rect.Bottom)))
        sides.Add(New frmRegionBox(Rectangle.FromLTRB(rect.Right, rect.Top, rect.Right + w, rect.Bottom)))
        AddHandler ScreenRecording.eventStopped, AddressOf Close
    End Sub

    Private Sub New(ByVal side As Rectangle)
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.Manual
        ShowInTaskbar = False
        TopMost = True
        BackColor = Color.Red
        Bounds = side
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        sides.ForEach(Sub(side) side.Show())
        MyBase.OnShown(e)
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        RemoveHandler ScreenRecording.eventStopped, AddressOf Close
        sides.ForEach(Sub(side) side.Close())
        MyBase.OnFormClosed(e)
    End Sub
End Class
