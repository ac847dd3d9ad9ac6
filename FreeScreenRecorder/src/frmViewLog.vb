''' <summary>
''' Shows the program's log (log.txt in the user's data folder).
''' </summary>
Public Class frmViewLog
    Inherits Form

    Private ReadOnly txtLog As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill}

    Public Sub New()
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(640, 400)
        Controls.Add(txtLog)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Text = Lang.btnViewLogs & " - " & App.Name
        Dim file As String = IO.Path.Combine(Config.UserAppDataPath, "log.txt")
        ' When there is no log file yet, the box stays empty.
        txtLog.Text = If(IO.File.Exists(file), IO.File.ReadAllText(file), "")
        ' Leaves no text selected and puts the caret after the last character.
        txtLog.Select(txtLog.TextLength, 0)
    End Sub
End Class
