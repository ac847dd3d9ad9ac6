''' <summary>
''' A full-screen window over a still picture of the screen, where the user drags the region to
''' record. Esc or a right click cancels.
''' </summary>
Public Class selectRecordRegion
    Inherits Form

    ''' <summary>
    ''' In screen coordinates: the dragged client rectangle moved by the window's location. It stays
    ''' empty until the first drag movement.
    ''' </summary>
    Public ReadOnly Property SelectedImageRect As Rectangle
    Private ReadOnly showSize As Boolean
    Private ReadOnly background As Bitmap
    Private start As Point
    Private dragging As Boolean

    Public Sub New(ByVal showSize As Boolean)
        Me.showSize = showSize
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.Manual
        Bounds = Screen.PrimaryScreen.Bounds
        ShowInTaskbar = False
        TopMost = True
        DoubleBuffered = True
        KeyPreview = True
        Cursor = Cursors.Cross
        ' The screen is captured in the constructor, before this window is shown, so the picture
        ' does not contain it.
        background = New Bitmap(Bounds.Width, Bounds.Height)
        Using g As Graphics = Graphics.FromImage(background)
            g.CopyFromScreen(Bounds.Location, Point.Empty, Bounds.Size)
        End Using
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        e.Graphics.DrawImageUnscaled(background, 0, 0)
        ' Moves the stored rectangle back into client coordinates for drawing.
        Dim selection As New Rectangle(SelectedImageRect.Location - New Size(Bounds.Location), SelectedImageRect.Size)
        ' Darkens everything outside the selection with 90-alpha black; while nothing is selected,
        ' the whole screen is darkened.
        Using shade As New SolidBrush(Color.FromArgb(90, Color.Black)), outside As New Region(ClientRectangle)
            outside.Exclude(selection)
            e.Graphics.FillRegion(shade, outside)
        End Using
        If selection.IsEmpty Then Return
        e.Graphics.DrawRectangle(Pens.Red, selection)
        ' The size is written above the top-left corner, and Math.Max keeps it from going above
        ' the top of the screen.
        If showSize Then e.Graphics.DrawString(String.Format("{0}x{1}", selection.Width, selection.Height), Font, Brushes.Red, selection.Left, Math.Max(0, selection.Top - Font.Height - 2))
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Right Then
            ' On a modal dialog, setting DialogResult closes it.
            DialogResult = DialogResult.Cancel
        ElseIf e.Button = MouseButtons.Left Then
            start = e.Location
            dragging = True
        End If
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        If Not dragging Then Return
        ' Min and max give a rectangle with positive width and height whichever way the mouse is
        ' dragged: a start of (300,200) and a mouse at (100,50) give 100,50 with size 200x150.
        Dim r As Rectangle = Rectangle.FromLTRB(Math.Min(start.X, e.X), Math.Min(start.Y, e.Y), Math.Max(start.X, e.X), Math.Max(start.Y, e.Y))
        r.Offset(Bounds.Location)
        ' Sets the backing field of the read-only property.
        _SelectedImageRect = r
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        If Not dragging OrElse e.Button <> MouseButtons.Left Then Return
        dragging = False
        ' Runs one more move at the release point, so the rectangle ends where the button went up
        ' even without a last move event.
        OnMouseMove(New MouseEventArgs(MouseButtons.Left, 0, e.X, e.Y, 0))
        ' A region smaller than 8 pixels either way (e.g. 5x40) keeps the window open, and the
        ' next drag starts over.
        If SelectedImageRect.Width >= 8 AndAlso SelectedImageRect.Height >= 8 Then DialogResult = DialogResult.OK
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Escape Then DialogResult = DialogResult.Cancel
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then background.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
