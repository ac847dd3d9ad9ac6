''' <summary>
''' Takes a screenshot of a region the user drags, with drawing tools. (Filled by the screenshot issue.)
''' </summary>
Public Class selectScreenshotRegion
    Inherits Form

    Public Sub New()
        Throw New NotImplementedException("issue 5: screenshots")
    End Sub

    ''' <summary>An editor hotkey: EditToggle shows or hides the tool bar, the others pick their tool.</summary>
    Public Sub DoEditorHotkey(ByVal type As Var.hotkeyType)
        Throw New NotImplementedException("issue 5: screenshots")
    End Sub
End Class
