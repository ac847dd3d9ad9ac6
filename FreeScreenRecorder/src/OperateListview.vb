Imports System.IO

''' <summary>
''' What the main window does to the recordings selected in its list.
''' </summary>
Public Class OperateListview
    Public Shared lv As lv
    Public Shared owner As frmMain

    Private Shared Function Selected() As List(Of lvItem)
        Return lv.SelectedItems.Cast(Of lvItem)().ToList()
    End Function

    ''' <summary>Opens the first selected recording with the system's player.</summary>
    Public Shared Sub Play()
        Dim items As List(Of lvItem) = Selected()
        If items.Count > 0 Then Tools.Open(items(0).Info.file)
    End Sub

    ''' <summary>Takes the selected recordings off the list; the files stay.</summary>
    Public Shared Sub Remove()
        lv.BeginUpdate()
        For Each item As lvItem In Selected()
            RecordList.Lists.Remove(item.Info)
            lv.Items.Remove(item)
        Next
        lv.EndUpdate()
    End Sub

    ''' <summary>Asks, then deletes the selected recordings from the disk and the list.</summary>
    Public Shared Sub Delete()
        Dim items As List(Of lvItem) = Selected()
        If items.Count = 0 Then Return
        If Tools.messageBox.showQueryMessagebox(Lang.deleteConfirm, owner, False) <> DialogResult.Yes Then Return
        For Each item As lvItem In items
            Try
                File.Delete(item.Info.file)
            Catch ex As Exception
                Tools.log(ex.ToString)
            End Try
        Next
        Remove()
    End Sub

    ''' <summary>Opens the folder of the first selected recording, or the output folder.</summary>
    Public Shared Sub OpenFolder()
        Dim items As List(Of lvItem) = Selected()
        If items.Count = 0 Then
            Tools.Open(Config.recOutputFolder)
        ElseIf Environment.OSVersion.Platform = PlatformID.Win32NT Then
            Process.Start("explorer.exe", String.Format("/select,""{0}""", items(0).Info.file))
        Else
            Tools.Open(Path.GetDirectoryName(items(0).Info.file))
        End If
    End Sub

    Public Shared Sub SelectAll()
        For Each item As ListViewItem In lv.Items
            item.Selected = True
        Next
    End Sub

    ''' <summary>Renames the recording on disk and in the list; an empty or taken name is refused.</summary>
    Public Shared Function Rename(ByVal item As lvItem, ByVal newName As String) As Boolean
        newName = newName.Trim()
        If Path.GetFileNameWithoutExtension(newName) = "" OrElse newName.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then
            Tools.messageBox.showErrorMessagebox(Lang.renameInvalid, owner)
            Return False
        End If
        Dim target As String = Path.Combine(Path.GetDirectoryName(item.Info.file), newName)
        If target = item.Info.file Then Return True
        If File.Exists(target) OrElse Directory.Exists(target) Then
            Tools.messageBox.showErrorMessagebox(Lang.renameExists, owner)
            Return False
        End If
        Try
            File.Move(item.Info.file, target)
        Catch ex As Exception
            Tools.log(ex.ToString)
            Tools.messageBox.showErrorMessagebox(ex.Message, owner)
            Return False
        End Try
        item.Info.file = target
        item.Refresh()
        Return True
    End Function
End Class
