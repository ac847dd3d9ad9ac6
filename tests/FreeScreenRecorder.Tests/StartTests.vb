''' <summary>The start of the program, its settings and the language switch.</summary>
Public Class StartTests
    Private Shared Function StartMain() As frmMain
        Install.VirtualSoundCard.Install()
        Ui.Answer(Function(f) TypeOf f Is frmTrialReminder, DialogResult.Cancel)
        Dim main As New frmMain
        main.Show()
        Ui.Pump(1.5)
        Return main
    End Function

    <Fact>
    Public Sub StartShowsTheWindowWithLangTextsAndTheSavedList()
        Ui.Run(Sub()
                   Config.appLanguage = "English"
                   Dim kept As String = Path.Combine(Ui.Root, "kept.avi")
                   File.WriteAllText(kept, "x")
                   RecordList.Lists = New List(Of RecordList.listInfo) From {New RecordList.listInfo With {.file = kept, .duration = 65, .size = 1}}
                   RecordList.Save()
                   Dim main As frmMain = StartMain()
                   Assert.True(main.Visible)
                   Assert.Equal(Lang.commRecord, main.toolRecord.Text)
                   Assert.Equal("Record", main.toolRecord.Text)
                   Assert.Equal(1, main.lvRecodList.Items.Count)
                   Assert.Equal("kept.avi", main.lvRecodList.Items(0).Text)
                   Assert.Equal("00:01:05", main.lvRecodList.Items(0).SubItems(1).Text)
                   main.Dispose()
               End Sub)
    End Sub
End Class
