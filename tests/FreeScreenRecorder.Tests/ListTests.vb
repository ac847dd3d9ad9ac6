''' <summary>The recordings list and the output folder.</summary>
Public Class ListTests
    ''' <summary>Puts a new file at the top of the list, as a stopped recording does, and selects only it.</summary>
    Private Shared Function AddRecording(ByVal main As frmMain, ByVal name As String) As lvItem
        ' Names are taken relative to Config.recOutputFolder, and the folder is created if it is
        ' missing.
        Dim file As String = Path.Combine(Config.recOutputFolder, name)
        Directory.CreateDirectory(Config.recOutputFolder)
        ' The file's content is its own name, so a later read can show that a file wasn't
        ' overwritten.
        IO.File.WriteAllText(file, name)
        Dim item As New lvItem(RecordList.getListInfo(file))
        main.lvRecodList.Items.Insert(0, item)
        ' Clearing the selection first makes the list buttons act on the new item alone.
        main.lvRecodList.SelectedItems.Clear()
        item.Selected = True
        Return item
    End Function

    Private Shared Sub Rename(ByVal main As frmMain, ByVal newName As String)
        main.btnRename.PerformClick()
        Assert.True(main.editbox.Visible)
        main.editbox.Text = newName
        ' OnKeyDown is protected, so it is called through reflection to deliver Enter, which
        ' commits the edit box.
        GetType(TextBox).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.editbox, {New KeyEventArgs(Keys.Enter)})
        Assert.False(main.editbox.Visible)
    End Sub

    <Fact>
    Public Sub RenameRenamesOnDiskAndInTheListAndIsRefusedOnAClash()
        Ui.Run(Sub()
                   Dim main As frmMain = Ui.Main()
                   AddRecording(main, "taken.avi")
                   Dim item As lvItem = AddRecording(main, "first.avi")
                   ' The new name is given without an extension, and the list entry keeps ".avi".
                   Rename(main, "second")
                   Assert.Equal("second.avi", item.Text)
                   Assert.True(File.Exists(Path.Combine(Config.recOutputFolder, "second.avi")))
                   Assert.False(File.Exists(Path.Combine(Config.recOutputFolder, "first.avi")))
                   ' The list as kept for the next start has the new name.
                   RecordList.Save()
                   ' Save then Load round-trips the list, so the renamed path must survive a
                   ' restart.
                   RecordList.Load()
                   Assert.Contains(RecordList.Lists, Function(li) li.file = item.Info.file)

                   Dim message = Ui.AnswerMessageBox(DialogResult.OK)
                   ' Renaming to an existing name must show Lang.renameExists and change nothing.
                   Rename(main, "taken")
                   Assert.Equal(Lang.renameExists, message())
                   Assert.Equal("second.avi", item.Text)
                   ' "taken.avi" still holds its own name, so it was not overwritten by the clash.
                   Assert.Equal("taken.avi", File.ReadAllText(Path.Combine(Config.recOutputFolder, "taken.avi")))
                   Assert.True(File.Exists(item.Info.file))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheFileAndRemoveKeepsIt()
        Ui.Run(Sub()
                   Dim main As frmMain = Ui.Main()
                   Dim kept As lvItem = AddRecording(main, "kept-on-disk.avi")
                   ' Remove takes the entry out of the list view and out of RecordList.Lists, but
                   ' leaves the file on disk.
                   main.btnRemove.PerformClick()
                   Assert.DoesNotContain(kept, main.lvRecodList.Items.Cast(Of ListViewItem)())
                   Assert.DoesNotContain(kept.Info, RecordList.Lists)
                   Assert.True(File.Exists(kept.Info.file))

                   Dim deleted As lvItem = AddRecording(main, "deleted.avi")
                   ' Answering No to the delete question keeps the file. Answering Yes then
                   ' deletes both the file and the entry.
                   Ui.AnswerMessageBox(DialogResult.No)
                   main.menuDelete.PerformClick()
                   Assert.True(File.Exists(deleted.Info.file))
                   Ui.AnswerMessageBox(DialogResult.Yes)
                   main.btnDelete.PerformClick()
                   Assert.False(File.Exists(deleted.Info.file))
                   Assert.DoesNotContain(deleted, main.lvRecodList.Items.Cast(Of ListViewItem)())
               End Sub)
    End Sub

    <Fact>
    Public Sub PlayOpenFolderConvertAndTheOutputFolder()
        Ui.Run(Sub()
                   Dim main As frmMain = Ui.Main()
                   Dim item As lvItem = AddRecording(main, "played.avi")
                   main.btnPlay.PerformClick()
                   main.menuOpenFolder.PerformClick()
                   main.btnConvert.PerformClick()
                   ' The test waits for the converter page, then checks that Play opened the file
                   ' and Open Folder opened the output folder.
                   Assert.True(Ui.WaitFor(Function() Ui.Opened().Contains(App.OnlineConverterUrl), 5))
                   Assert.Contains(item.Info.file, Ui.Opened())
                   Assert.Contains(Config.recOutputFolder, Ui.Opened())

                   Dim folder As String = Config.recOutputFolder
                   ' Typing in the output box updates Config.recOutputFolder at once, and new auto
                   ' names are placed under the new folder. The old folder is put back afterwards.
                   main.txtOuput.Text = Path.Combine(Ui.Root, "elsewhere")
                   Assert.Equal(Path.Combine(Ui.Root, "elsewhere"), Config.recOutputFolder)
                   Assert.StartsWith(Config.recOutputFolder, ScreenRecording.getAutoName(ScreenRecording.recordingType.video, False))
                   main.txtOuput.Text = folder
               End Sub)
    End Sub
End Class
