Imports System.IO

Partial Public Class frmMain

#Region "Recordings list"

    ''' <summary>
    ''' The item whose name is being edited, set by BeginRename and cleared by EndRename; while it
    ''' is Nothing, EndRename does nothing.
    ''' </summary>
    Private renamingItem As lvItem

    Private Sub btnPlay_Click(ByVal sender As Object, ByVal e As EventArgs)
        OperateListview.Play()
    End Sub

    Private Sub menuPlay_Click(ByVal sender As Object, ByVal e As EventArgs)
        OperateListview.Play()
    End Sub

    Private Sub btnRemoveFromList_Click(ByVal sender As Object, ByVal e As EventArgs)
        OperateListview.Remove()
    End Sub

    Private Sub menuRemove_Click(ByVal sender As Object, ByVal e As EventArgs)
        OperateListview.Remove()
    End Sub

    Private Sub btnDeleteFromList_Click(ByVal sender As Object, ByVal e As EventArgs)
        OperateListview.Delete()
    End Sub

    Private Sub menuDelete_Click(ByVal sender As Object, ByVal e As EventArgs)
        OperateListview.Delete()
    End Sub

    Private Sub menuSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs)
        OperateListview.SelectAll()
    End Sub

    Private Sub menuOpenFolder_Click(ByVal sender As Object, ByVal e As EventArgs)
        OperateListview.OpenFolder()
    End Sub

    Private Sub btnOpenFolder_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The folder is created first so that it can be opened even before anything was saved
        ' there; CreateDirectory leaves an existing folder untouched.
        Directory.CreateDirectory(Config.recOutputFolder)
        Tools.Open(Config.recOutputFolder)
    End Sub

    Private Sub btnAddToconvert_Click(ByVal sender As Object, ByVal e As EventArgs)
        StartConverting()
    End Sub

    Private Sub menuConvert_Click(ByVal sender As Object, ByVal e As EventArgs)
        StartConverting()
    End Sub

    Private Sub toolVideoConverterClick(ByVal sender As Object, ByVal e As EventArgs)
        StartConverting()
    End Sub

    Private Sub btnVideoEditor_Click(ByVal sender As Object, ByVal e As EventArgs)
        Tools.Open(App.VideoEditorUrl)
    End Sub

    Private Sub menuVideoEditor_Click(ByVal sender As Object, ByVal e As EventArgs)
        Tools.Open(App.VideoEditorUrl)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs)
        Using dlg As New FolderBrowserDialog With {.SelectedPath = Config.recOutputFolder}
            ' The text box changes only when the dialog returns OK, so cancelling keeps the
            ' current path.
            If dlg.ShowDialog(Me) = DialogResult.OK Then txtOuput.Text = dlg.SelectedPath
        End Using
    End Sub

    Private Sub outputFolderChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The path is trimmed, so spaces around a typed folder path are not stored in Config.
        Config.recOutputFolder = txtOuput.Text.Trim()
    End Sub

    Private Sub lvRecodList_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lvRecodList.MouseDown
        ' Keeps what was under the pointer at the last mouse press, so that BeginRename can prefer
        ' that item over the first selected one.
        hitinfo = lvRecodList.HitTest(e.Location)
    End Sub

    Private Sub btnRenameFromList_Click(ByVal sender As Object, ByVal e As EventArgs)
        BeginRename()
    End Sub

    Private Sub menuRename_Click(ByVal sender As Object, ByVal e As EventArgs)
        BeginRename()
    End Sub

    ''' <summary>Opens editbox over the name of the item clicked last, or of the first selected one.</summary>
    Private Sub BeginRename()
        If lvRecodList.SelectedItems.Count = 0 Then Return
        renamingItem = DirectCast(lvRecodList.SelectedItems(0), lvItem)
        ' The clicked item wins only if it is still selected. For example, with items 2 and 5
        ' selected and item 5 clicked last, item 5 is renamed; a press on empty space leaves item
        ' 2.
        If hitinfo IsNot Nothing AndAlso hitinfo.Item IsNot Nothing AndAlso hitinfo.Item.Selected Then renamingItem = DirectCast(hitinfo.Item, lvItem)
        Dim bounds As Rectangle = renamingItem.GetBounds(ItemBoundsPortion.Label)
        ' Label bounds are relative to the list view, so its Left and Top are added. The box then
        ' reaches the right edge of the first column: a label at x 20 in a column 200 wide gives
        ' width 180.
        editbox.Bounds = New Rectangle(lvRecodList.Left + bounds.Left, lvRecodList.Top + bounds.Top, lvRecodList.Columns(0).Width - bounds.Left, Math.Max(editbox.Height, bounds.Height))
        ' Only the bare name is editable; EndRename appends the old extension again.
        editbox.Text = Path.GetFileNameWithoutExtension(renamingItem.Info.file)
        editbox.Visible = True
        editbox.BringToFront()
        editbox.Focus()
        editbox.SelectAll()
    End Sub

    ''' <summary>Closes editbox; with commit the file takes the new name (its extension kept).</summary>
    Private Sub EndRename(ByVal commit As Boolean)
        ' Visible and renamingItem are cleared before Rename runs, so a second call, such as a
        ' LostFocus that follows Enter, returns here.
        If Not editbox.Visible OrElse renamingItem Is Nothing Then Return
        editbox.Visible = False
        Dim item As lvItem = renamingItem
        renamingItem = Nothing
        ' The new name is the typed text plus the old extension; for example, "clip" typed over
        ' "rec1.mp4" gives "clip.mp4".
        If commit Then OperateListview.Rename(item, editbox.Text & Path.GetExtension(item.Info.file))
        lvRecodList.Focus()
    End Sub

    ''' <summary>
    ''' Clicking or tabbing away commits the edit, just like Enter.
    ''' </summary>
    Private Sub editbox_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        EndRename(True)
    End Sub

    Private Sub editbox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key keeps Enter and Escape from reaching the box as typed input.
            e.SuppressKeyPress = True
            EndRename(True)
        ElseIf e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            EndRename(False)
        End If
    End Sub

    ''' <summary>
    ''' Control keys such as Backspace still work even though the invalid set contains control
    ''' characters; printable ones like "/" or "?" are dropped.
    ''' </summary>
    Private Sub editbox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Characters a file name can't hold are not typed at all.
        If Path.GetInvalidFileNameChars().Contains(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

#End Region

End Class
