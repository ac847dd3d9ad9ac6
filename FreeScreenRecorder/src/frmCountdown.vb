''' <summary>
''' Counts 3, 2, 1 in the middle of the region about to be recorded, then closes.
''' </summary>
Public Class frmCountdown
    Inherits Form

    Private count As Integer = 3
    Private WithEvents timer As New Timer With {.Interval = 1000}

    Public Sub New(ByVal rect As Rectangle)
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.Manual
        ShowInTaskbar = False
        TopMost = True
        BackColor = Color.Black
        ForeColor = Color.White
        Opacity = 0.8
        Size = New Size(120, 120)
        ' An empty rect, which around-mouse mode passes, centres the countdown on the primary
        ' screen.
        If rect.IsEmpty Then rect = Screen.PrimaryScreen.Bounds
        ' Integer division centres the 120-pixel box, so for (100,100,640,480) it lands at
        ' (360,280).
        Location = New Point(rect.Left + (rect.Width - Width) \ 2, rect.Top + (rect.Height - Height) \ 2)
        Font = New Font(FontFamily.GenericSansSerif, 48, FontStyle.Bold)
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        ' The timer starts only once the form is shown, so 3 stays up for a full second.
        timer.Start()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        TextRenderer.DrawText(e.Graphics, count.ToString(), Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub

    ''' <summary>
    ''' Each one-second tick lowers count: 2 and 1 are repainted, and 0 sets DialogResult, which
    ''' ends ShowDialog after about three seconds.
    ''' </summary>
    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        count -= 1
        If count > 0 Then
            Invalidate()
        Else
            timer.Stop()
            DialogResult = DialogResult.OK
        End If
    End Sub
End Class
