Imports System.Reflection

''' <summary>The Screenshot button: a region of a still picture of the screen, drawn on, saved as PNG or cancelled.</summary>
Public Class ScreenshotTests
    ''' <summary>
    ''' Every pixel of the plain form has this colour, and Inked counts the pixels that differ from
    ''' it.
    ''' </summary>
    Private Shared ReadOnly Plain As Color = Color.FromArgb(0, 128, 255)

    ''' <summary>
    ''' Runs body on the run's main window, put over a plain form of a known colour at 200,200
    ''' (400x300), with the screenshot settings off and an output folder of its own.
    ''' </summary>
    Private Shared Sub OverPlainForm(ByVal folder As String, ByVal body As Action(Of frmMain))
        Ui.Run(Sub()
                   ' The output folder is saved here and restored in Finally, so later tests write
                   ' to the usual folder.
                   Dim outFolder As String = Config.recOutputFolder
                   ' The plain form covers 200,200 to 600,500. The main window at 150,150 overlaps
                   ' its top-left corner, so a region there shows the main window unless it is
                   ' hidden.
                   Using plainForm As New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual, .Bounds = New Rectangle(200, 200, 400, 300), .BackColor = Plain, .ShowInTaskbar = False}
                       plainForm.Show()
                       Dim main As frmMain = Ui.Main()
                       main.Location = New Point(150, 150)
                       main.BringToFront()
                       ' Each test gets its own folder under Ui.Root, so the file lookups and the
                       ' check that no folder was made see only this test's output.
                       Config.recOutputFolder = Path.Combine(Ui.Root, folder)
                       Config.screenshotHideMainWindow = False
                       Config.screenshotIncludeMouse = False
                       ' Half a second lets both windows be drawn before a screenshot is taken.
                       Ui.Pump(0.5)
                       Try
                           body(main)
                       Finally
                           Config.recOutputFolder = outFolder
                           ' Any screenshot window is closed here, so a failing body does not
                           ' leave one over later tests.
                           Application.OpenForms.OfType(Of selectScreenshotRegion)().ToList().ForEach(Sub(f) f.Close())
                       End Try
                   End Using
               End Sub)
    End Sub

    ''' <summary>Clicks the Screenshot button and returns the window it opens.</summary>
    Private Shared Function Screenshot(ByVal main As frmMain) As selectScreenshotRegion
        main.toolScreenshot.PerformButtonClick()
        ' Single fails if the click opened no window or more than one.
        Dim shot As selectScreenshotRegion = Application.OpenForms.OfType(Of selectScreenshotRegion)().Single()
        Ui.Pump(0.3)
        Return shot
    End Function

    ''' <summary>Hands the form an event through its own handler (OnMouseDown, OnKeyDown ...), as the mouse and keyboard would.</summary>
    Private Shared Sub Send(ByVal f As Form, ByVal handler As String, ByVal e As EventArgs)
        ' The method is looked up on Control, where OnMouseDown and the other handlers are
        ' declared. Invoking this virtual method runs the form's own override, as a real event
        ' would.
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {e})
    End Sub

    Private Shared Sub Drag(ByVal f As Form, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        Send(f, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x1, y1, 0))
        ' The move carries a click count of 0, as during a real drag with the button held down.
        Send(f, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x2, y2, 0))
        Send(f, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x2, y2, 0))
    End Sub

    Private Shared Function Tool(ByVal f As Form, ByVal text As String) As ToolStripItem
        ' Tools are found by their Lang text, so these tests follow the language in use; Single
        ' fails if the bar is missing or a text appears twice.
        Return f.Controls.OfType(Of ToolStrip)().Single().Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = text)
    End Function

    ''' <summary>Pixels of the saved picture within r that are not the plain colour.</summary>
    Private Shared Function Inked(ByVal png As Bitmap, ByVal r As Rectangle) As Integer
        ' Example: an untouched 10×10 area gives 0, and each pixel of a line or letter adds 1.
        Return (From x In Enumerable.Range(r.X, r.Width) From y In Enumerable.Range(r.Y, r.Height) Where png.GetPixel(x, y).ToArgb() <> Plain.ToArgb()).Count()
    End Function

    <Fact>
    Public Sub SaveWritesTheRegionWithARectangleAndATextWhileTheMainWindowIsHidden()
        OverPlainForm("saved", Sub(main)
                                   ' The click turns hiding on for this test, since OverPlainForm
                                   ' turned it off.
                                   main.toolHideMeWhenScreenshot.PerformClick()
                                   Dim shot As selectScreenshotRegion = Screenshot(main)
                                   Assert.False(main.Visible)
                                   ' Screen 250,250 to 450,400 gives a 200×150 region; screen
                                   ' point x,y becomes point x−250,y−250 in the saved picture.
                                   Drag(shot, 250, 250, 450, 400)
                                   Tool(shot, Lang.editorRectangle).PerformClick()
                                   ' The rectangle runs from 30,30 to 80,80 in picture
                                   ' coordinates.
                                   Drag(shot, 280, 280, 330, 330)
                                   Tool(shot, Lang.editorText).PerformClick()
                                   ' A click without a drag, at picture point 100,100, places the
                                   ' text box.
                                   Drag(shot, 350, 350, 350, 350)
                                   shot.Controls.OfType(Of TextBox)().Single().Text = "Hi"
                                   Tool(shot, Lang.btnOK).PerformClick()
                                   Assert.True(Ui.WaitFor(Function() main.Visible, 5))
                                   ' Taken before the main window was gone, the region would show it, not the plain form.
                                   Using png As New Bitmap(Directory.GetFiles(Config.recOutputFolder, "Screenshot *.png").Single())
                                       Assert.Equal(New Size(200, 150), png.Size)
                                       ' Rows 0 to 24 contain no drawing, so any ink there would
                                       ' come from the main window.
                                       Assert.Equal(0, Inked(png, New Rectangle(0, 0, 200, 25)))
                                       ' Red at 30,50 on the left edge and at 55,80 on the bottom
                                       ' edge shows the rectangle's outline is drawn in red.
                                       Assert.Equal(Color.Red.ToArgb(), png.GetPixel(30, 50).ToArgb())
                                       Assert.Equal(Color.Red.ToArgb(), png.GetPixel(55, 80).ToArgb())
                                       ' The inside of the outline, 35,35 to 75,75, is left
                                       ' unfilled.
                                       Assert.Equal(0, Inked(png, New Rectangle(35, 35, 40, 40)))
                                       ' The text "Hi" from 100,100 must mark between 20 and 800
                                       ' of the 1000 pixels in this box.
                                       Assert.InRange(Inked(png, New Rectangle(100, 100, 40, 25)), 20, 800)
                                   End Using
                                   ' Saving also puts the picture on the clipboard.
                                   Assert.True(Clipboard.ContainsImage())
                               End Sub)
    End Sub

    <Fact>
    Public Sub AClickEscOrARightClickWritesNothing()
        OverPlainForm("cancelled", Sub(main)
                                       ' The main window is hidden while the screenshot window is
                                       ' open, and it must be back after each cancel.
                                       Config.screenshotHideMainWindow = True
                                       Dim shot As selectScreenshotRegion = Screenshot(main)
                                       Dim bar As ToolStrip = shot.Controls.OfType(Of ToolStrip)().Single()
                                       ' A click, or a drag along a line, selects nothing: no tool bar, and OK keeps waiting.
                                       Drag(shot, 300, 300, 300, 300)
                                       ' A drag from 300,300 to 400,300 has no height, so it does
                                       ' not make a region either.
                                       Drag(shot, 300, 300, 400, 300)
                                       Assert.False(bar.Visible)
                                       Tool(shot, Lang.btnOK).PerformClick()
                                       Assert.False(shot.IsDisposed)
                                       ' That log line would show the save handler ran; its
                                       ' absence shows OK did nothing without a region.
                                       Assert.DoesNotContain("btnSave_Click", File.ReadAllText(Path.Combine(Config.UserAppDataPath, "log.txt")))
                                       Drag(shot, 250, 250, 450, 400)
                                       Assert.True(bar.Visible)
                                       Tool(shot, Lang.editorEllipse).PerformClick()
                                       Drag(shot, 280, 280, 330, 330)
                                       ' Escape closes the window even after something was drawn.
                                       Send(shot, "OnKeyDown", New KeyEventArgs(Keys.Escape))
                                       Assert.True(shot.IsDisposed)
                                       Assert.True(main.Visible)
                                       shot = Screenshot(main)
                                       ' A right-button press and release also closes the window.
                                       Send(shot, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 300, 300, 0))
                                       Send(shot, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 300, 300, 0))
                                       Assert.True(shot.IsDisposed)
                                       ' None of the three cases saved anything, so the output
                                       ' folder was never created.
                                       Assert.False(Directory.Exists(Config.recOutputFolder))
                                   End Sub)
    End Sub

    <Fact>
    Public Sub CaptureMouseCursorPutsTheCursorInThePicture()
        OverPlainForm("cursor", Sub(main)
                                    Config.screenshotHideMainWindow = True
                                    ' This click turns cursor capture on, which OverPlainForm
                                    ' turned off.
                                    main.toolCaptureCursor.PerformClick()
                                    ' The cursor at screen 300,300 becomes picture point 50,50
                                    ' once the region is picked below.
                                    Cursor.Position = New Point(300, 300)
                                    Dim shot As selectScreenshotRegion = Screenshot(main)
                                    Drag(shot, 250, 250, 450, 400)
                                    Tool(shot, Lang.btnOK).PerformClick()
                                    Using png As New Bitmap(Directory.GetFiles(Config.recOutputFolder).Single())
                                        ' The cursor drawn at 50,50 must mark between 20 and 400
                                        ' of the 400 pixels in that box, while an area away from
                                        ' it stays plain.
                                        Assert.InRange(Inked(png, New Rectangle(50, 50, 20, 20)), 20, 400)
                                        Assert.Equal(0, Inked(png, New Rectangle(100, 100, 50, 50)))
                                    End Using
                                End Sub)
    End Sub

    <Fact>
    Public Sub EditorHotkeysToggleTheToolBarAndPickTools()
        OverPlainForm("hotkeys", Sub(main)
                                     Dim shot As selectScreenshotRegion = Screenshot(main)
                                     Drag(shot, 250, 250, 450, 400)
                                     Dim bar As ToolStrip = shot.Controls.OfType(Of ToolStrip)().Single()
                                     ' xdotool sends real key presses through the desktop after
                                     ' moving the pointer to 700,700, so the hotkeys are tested as
                                     ' a user would press them.
                                     Dim press = Sub(keys As String) Process.Start("xdotool", "mousemove 700 700 key " & keys).WaitForExit()
                                     ' This returns the texts of all checked buttons; exactly one
                                     ' tool is expected to be checked at a time.
                                     Dim picked = Function() bar.Items.OfType(Of ToolStripButton)().Where(Function(b) b.Checked).Select(Function(b) b.Text).ToArray()
                                     press("ctrl+shift+e")
                                     ' Ctrl+Shift+E hides the bar, and pressing it again shows it.
                                     Assert.True(Ui.WaitFor(Function() Not bar.Visible, 5))
                                     press("ctrl+shift+e")
                                     Assert.True(Ui.WaitFor(Function() bar.Visible, 5))
                                     press("ctrl+shift+p")
                                     ' Ctrl+Shift+P picks the pencil and Ctrl+Shift+H the
                                     ' highlighter, each leaving only itself checked.
                                     Assert.True(Ui.WaitFor(Function() picked().SequenceEqual({Lang.editorPencil}), 5))
                                     press("ctrl+shift+h")
                                     Assert.True(Ui.WaitFor(Function() picked().SequenceEqual({Lang.editorHighLight}), 5))
                                 End Sub)
    End Sub
End Class
