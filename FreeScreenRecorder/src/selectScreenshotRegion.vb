Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

''' <summary>
''' A full-screen window over a still picture of the screen, where the user drags the region to
''' take, draws on it with the tool bar docked to it, and saves it as PNG into the output folder and
''' on the clipboard. Esc or a right click cancels.
''' </summary>
Public Class selectScreenshotRegion
    Inherits Form

    ''' <summary>The still picture of the screen, with the cursor when Config.screenshotIncludeMouse is set.</summary>
    Private ReadOnly background As Bitmap
    ''' <summary>The dragged region, in client coordinates.</summary>
    Private selection As Rectangle
    ''' <summary>
    ''' Records which button went down inside this window; a button-up without a matching press here
    ''' does nothing.
    ''' </summary>
    Private mouseStatus As ButtonStatus = ButtonStatus.None
    ''' <summary>The tool picked on the tool bar; None drags a new region.</summary>
    Private currentStyle As DrawStyle = DrawStyle.None
    Private start As Point
    ''' <summary>The strokes over the selection, oldest first; the last one may still be drawn.</summary>
    Private ReadOnly operates As New List(Of OperateObject)
    ''' <summary>
    ''' The stroke colour, width and text font are fixed; every tool except the highlighter uses
    ''' them.
    ''' </summary>
    Private ReadOnly drawColor As Color = Color.Red
    Private ReadOnly drawLineWidth As Integer = 2
    Private ReadOnly textFont As New Font(FontFamily.GenericSansSerif, 16)
    ''' <summary>
    ''' Hidden and undocked, so that PlaceToolBar can position it next to the selection. It keeps
    ''' the default cursor, unlike the cross over the picture.
    ''' </summary>
    Private ReadOnly toolBar As New ToolStrip With {.Dock = DockStyle.None, .GripStyle = ToolStripGripStyle.Hidden, .Visible = False, .Cursor = Cursors.Default}
    ''' <summary>Where the user types a text before it is drawn.</summary>
    Private ReadOnly editText As New TextBox With {.Visible = False, .Width = 200}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.Manual
        Bounds = Screen.PrimaryScreen.Bounds
        ShowInTaskbar = False
        TopMost = True
        DoubleBuffered = True
        KeyPreview = True
        Cursor = Cursors.Cross
        If Config.screenshotHideMainWindow Then
            ' The main window has just been hidden: let it leave the screen before the picture is taken.
            Application.DoEvents()
            Threading.Thread.Sleep(300)
        End If
        background = New Bitmap(Bounds.Width, Bounds.Height)
        Using g As Graphics = Graphics.FromImage(background)
            g.CopyFromScreen(Bounds.Location, Point.Empty, Bounds.Size)
            ' The cursor is drawn as the default arrow at the mouse position, converted to client
            ' coordinates, whatever shape the cursor had.
            If Config.screenshotIncludeMouse Then Cursors.Default.Draw(g, New Rectangle(MousePosition - New Size(Bounds.Location), Cursors.Default.Size))
        End Using

        Dim names As New Dictionary(Of DrawStyle, String) From {
            {DrawStyle.Rectangle, Lang.editorRectangle}, {DrawStyle.Ellipse, Lang.editorEllipse}, {DrawStyle.Arrow, Lang.editorArrow},
            {DrawStyle.Line, Lang.editorPencil}, {DrawStyle.Text, Lang.editorText}, {DrawStyle.HighLight, Lang.editorHighLight}}
        For Each pair In names
            Dim style As DrawStyle = pair.Key
            ' The Tag holds the tool, so SelectTool can check the matching button.
            toolBar.Items.Add(New ToolStripButton(pair.Value, Nothing, Sub() SelectTool(style)) With {.Tag = style})
        Next
        toolBar.Items.Add(New ToolStripSeparator)
        ' OK saves the shot; Cancel closes without saving.
        toolBar.Items.Add(Lang.btnOK, Nothing, AddressOf btnSave_Click)
        toolBar.Items.Add(Lang.btnCancel, Nothing, Sub() Close())
        ' Same font and colour as the drawn text, so the typed text looks as it will once drawn.
        editText.Font = textFont
        editText.ForeColor = drawColor
        Controls.Add(toolBar)
        Controls.Add(editText)
    End Sub

    ''' <summary>An editor hotkey: EditToggle shows or hides the tool bar, the others pick their tool.</summary>
    Public Sub DoEditorHotkey(ByVal type As Var.hotkeyType)
        Select Case type
            Case Var.hotkeyType.EditToggle
                ' Only shows or hides the tool bar, and only once there is a selection. It stays
                ' where PlaceToolBar last put it.
                If Not selection.IsEmpty Then toolBar.Visible = Not toolBar.Visible
            Case Var.hotkeyType.EditRectangle
                SelectTool(DrawStyle.Rectangle)
            Case Var.hotkeyType.EditEllipse
                SelectTool(DrawStyle.Ellipse)
            Case Var.hotkeyType.EditArrow
                SelectTool(DrawStyle.Arrow)
            Case Var.hotkeyType.EditPen
                SelectTool(DrawStyle.Line)
            Case Var.hotkeyType.EditHighLight
                SelectTool(DrawStyle.HighLight)
            Case Var.hotkeyType.EditText
                SelectTool(DrawStyle.Text)
        End Select
    End Sub

    ''' <summary>Picks the tool that the next drag over the selection draws with.</summary>
    Private Sub SelectTool(ByVal style As DrawStyle)
        ' Text still being typed is first put on the picture, so it is not lost with the tool
        ' change.
        EndText()
        currentStyle = style
        For Each button In toolBar.Items.OfType(Of ToolStripButton)()
            ' Equals compares the boxed tool values, so only the picked tool's button is checked,
            ' and none for DrawStyle.None.
            button.Checked = Equals(button.Tag, style)
        Next
    End Sub

    ''' <summary>Docks the tool bar below the selection, above it where there is no room, else inside its bottom.</summary>
    Private Sub PlaceToolBar()
        Dim size As Size = toolBar.PreferredSize
        Dim dock As DrawToolsDockStyle = DrawToolsDockStyle.BottomUp
        ' Example: on a 1080-pixel-high screen with a 25-pixel tool bar, a selection ending at
        ' 1070 has no room below (1095 > 1080). The bar goes above if the selection's top is at
        ' least 25, and otherwise inside its bottom edge.
        If selection.Bottom + size.Height <= ClientSize.Height Then
            dock = DrawToolsDockStyle.Bottom
        ElseIf selection.Top >= size.Height Then
            dock = DrawToolsDockStyle.Top
        End If
        ' Lines the bar's right edge up with the selection's right edge, held inside the screen
        ' and never left of 0.
        Dim x As Integer = Math.Max(0, Math.Min(selection.Right, ClientSize.Width) - size.Width)
        Select Case dock
            Case DrawToolsDockStyle.Bottom
                toolBar.Location = New Point(x, selection.Bottom)
            Case DrawToolsDockStyle.Top
                toolBar.Location = New Point(x, selection.Top - size.Height)
            Case Else
                toolBar.Location = New Point(x, selection.Bottom - size.Height)
        End Select
        toolBar.Visible = True
    End Sub

    ''' <summary>Puts the text being typed on the picture.</summary>
    Private Sub EndText()
        If Not editText.Visible Then Return
        ' The editor is visible only between OnMouseDown adding the empty text stroke and this
        ' method. OnMouseDown and SelectTool call this method first, so no other stroke can be
        ' added meanwhile, and the last stroke is the text one.
        Dim typed As OperateObject = operates.Last()
        Dim note As DrawTextData = typed.Data
        note.Text = editText.Text
        ' The text's rectangle is where the editor stood, with the measured size of the text, so
        ' it is drawn where it was typed.
        note.TextRect = New Rectangle(editText.Location, TextRenderer.MeasureText(note.Text, note.Font))
        note.Completed = True
        ' An empty text leaves no stroke behind.
        If note.Text = "" Then operates.Remove(typed)
        editText.Visible = False
        editText.Text = ""
        Invalidate()
    End Sub

    ''' <summary>Paints the strokes, each with its colour and width, moved back by offset.</summary>
    Private Sub DrawOperates(ByVal g As Graphics, ByVal offset As Point)
        ' Strokes are stored in client coordinates. Moving by -offset maps them into a bitmap
        ' whose origin is the selection's corner; OnPaint passes Point.Empty.
        g.TranslateTransform(-offset.X, -offset.Y)
        For Each o As OperateObject In operates
            Using pen As New Pen(o.Color, o.LineWidth), brush As New SolidBrush(o.Color)
                Select Case o.OperateType
                    Case OperateType.DrawRectangle
                        g.DrawRectangle(pen, CType(o.Data, Rectangle))
                    Case OperateType.DrawEllipse
                        g.DrawEllipse(pen, CType(o.Data, Rectangle))
                    Case OperateType.HighLight
                        g.FillRectangle(brush, CType(o.Data, Rectangle))
                    Case OperateType.DrawArrow
                        Dim ends As Point() = o.Data
                        ' The arrow head sits at the second point, where the drag ended.
                        pen.CustomEndCap = New AdjustableArrowCap(4, 4)
                        g.DrawLine(pen, ends(0), ends(1))
                    Case OperateType.DrawLine
                        Dim points As List(Of Point) = o.Data
                        ' DrawLines needs at least two points; a click without moving leaves only
                        ' one.
                        If points.Count > 1 Then g.DrawLines(pen, points.ToArray())
                    Case OperateType.DrawText
                        Dim note As DrawTextData = o.Data
                        ' Text is drawn only once it is completed, so it does not show twice while
                        ' the editor still holds it.
                        If note.Completed Then TextRenderer.DrawText(g, note.Text, note.Font, note.TextRect, o.Color)
                End Select
            End Using
        Next
        g.ResetTransform()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        e.Graphics.DrawImageUnscaled(background, 0, 0)
        Using shade As New SolidBrush(Color.FromArgb(90, Color.Black)), outside As New Region(ClientRectangle)
            outside.Exclude(selection)
            e.Graphics.FillRegion(shade, outside)
        End Using
        If selection.IsEmpty Then Return
        ' The clip hides any part of a stroke that was dragged outside the selection, matching the
        ' saved bitmap, which holds only the selection.
        e.Graphics.SetClip(selection)
        DrawOperates(e.Graphics, Point.Empty)
        e.Graphics.ResetClip()
        ' The frame lies one pixel outside the selection, so it does not cover the picture.
        e.Graphics.DrawRectangle(Pens.DodgerBlue, selection.X - 1, selection.Y - 1, selection.Width + 1, selection.Height + 1)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        ' Any click first puts typed text on the picture.
        EndText()
        If e.Button = MouseButtons.Right Then mouseStatus = ButtonStatus.RightDown
        If e.Button <> MouseButtons.Left Then Return
        mouseStatus = ButtonStatus.LeftDown
        start = e.Location
        If currentStyle = DrawStyle.None Then
            ' With no tool picked, a press starts a new selection, and the tool bar is hidden
            ' until the button is released.
            toolBar.Visible = False
        ElseIf Not selection.Contains(start) Then
            ' A press outside the selection with a tool picked is ignored: moving and releasing do
            ' nothing.
            mouseStatus = ButtonStatus.None
        ElseIf currentStyle = DrawStyle.Text Then
            ' The text stroke starts empty; EndText fills in its text and rectangle.
            operates.Add(New OperateObject(OperateType.DrawText, drawColor, New DrawTextData("", textFont, Rectangle.Empty), drawLineWidth))
            editText.Location = start
            editText.Visible = True
            editText.Focus()
        ElseIf currentStyle = DrawStyle.Line Then
            operates.Add(New OperateObject(OperateType.DrawLine, drawColor, New List(Of Point) From {start}, drawLineWidth))
        ElseIf currentStyle = DrawStyle.Arrow Then
            operates.Add(New OperateObject(OperateType.DrawArrow, drawColor, New Point() {start, start}, drawLineWidth))
        ElseIf currentStyle = DrawStyle.HighLight Then
            ' The highlighter fills a translucent yellow rectangle with alpha 100 instead of the
            ' fixed colour.
            operates.Add(New OperateObject(OperateType.HighLight, Color.FromArgb(100, Color.Yellow), Rectangle.Empty, drawLineWidth))
        Else
            operates.Add(New OperateObject(If(currentStyle = DrawStyle.Ellipse, OperateType.DrawEllipse, OperateType.DrawRectangle), drawColor, Rectangle.Empty, drawLineWidth))
        End If
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        If mouseStatus <> ButtonStatus.LeftDown Then Return
        Dim r As Rectangle = Rectangle.FromLTRB(Math.Min(start.X, e.X), Math.Min(start.Y, e.Y), Math.Max(start.X, e.X), Math.Max(start.Y, e.Y))
        If currentStyle = DrawStyle.None Then
            ' A click, or a drag along a straight line, selects nothing.
            selection = If(r.Width > 0 AndAlso r.Height > 0, r, Rectangle.Empty)
        Else
            ' The last stroke is the one OnMouseDown added for this drag.
            Dim o As OperateObject = operates.Last()
            Select Case o.OperateType
                Case OperateType.DrawLine
                    ' The pencil adds every point the mouse passes.
                    CType(o.Data, List(Of Point)).Add(e.Location)
                Case OperateType.DrawArrow
                    ' The arrow always runs from the press point to the current mouse point.
                    o.Data = New Point() {start, e.Location}
                Case OperateType.DrawRectangle, OperateType.DrawEllipse, OperateType.HighLight
                    ' Shapes and the highlight use the rectangle normalized by min and max.
                    o.Data = r
            End Select
        End If
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        ' A right button closes the window only when it was also pressed here.
        If e.Button = MouseButtons.Right AndAlso mouseStatus = ButtonStatus.RightDown Then
            mouseStatus = ButtonStatus.RightUp
            Close()
        ElseIf e.Button = MouseButtons.Left AndAlso mouseStatus = ButtonStatus.LeftDown Then
            ' Runs one more move at the release point, so the selection or stroke ends there.
            OnMouseMove(e)
            mouseStatus = ButtonStatus.LeftUp
            ' The tool bar is placed only after a new selection; it is not moved while drawing.
            If currentStyle = DrawStyle.None AndAlso Not selection.IsEmpty Then PlaceToolBar()
        End If
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Close()
        ElseIf e.KeyCode = Keys.Enter Then
            ' KeyPreview lets the form see Enter before the text box does, so Enter puts the typed
            ' text on the picture.
            EndText()
        End If
    End Sub

    ''' <summary>Writes the selection with its strokes as PNG into the output folder and puts it on the clipboard.</summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            EndText()
            ' Without a selection there is nothing to save.
            If selection.IsEmpty Then Return
            Dim shot As New Bitmap(selection.Width, selection.Height)
            Using g As Graphics = Graphics.FromImage(shot)
                ' Copies the selected part of the screen picture into a bitmap of the selection's
                ' size, starting at its corner.
                g.DrawImage(background, New Rectangle(Point.Empty, selection.Size), selection, GraphicsUnit.Pixel)
                ' Strokes are moved back by the selection's corner, and the bitmap's bounds cut
                ' off anything outside it.
                DrawOperates(g, selection.Location)
            End Using
            IO.Directory.CreateDirectory(Config.recOutputFolder)
            ' Milliseconds in the file name keep two shots taken in the same second apart.
            shot.Save(IO.Path.Combine(Config.recOutputFolder, String.Format("Screenshot {0:yyyy-MM-dd HH-mm-ss-fff}.png", DateTime.Now)), ImageFormat.Png)
            ' Not disposed: under Mono the clipboard reads the picture when it is pasted.
            Clipboard.SetImage(shot)
            Close()
        Catch ex As Exception
            Tools.log(ex.ToString)
        End Try
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        ' The font is shared by the editor and the text strokes, so it is disposed together with
        ' the screen picture only when the window closes.
        background.Dispose()
        textFont.Dispose()
        MyBase.OnFormClosed(e)
    End Sub
End Class
