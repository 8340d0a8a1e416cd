' Fills a list view with files from a folder the user picks, optionally walking its subfolders,
' and lets the user check, uncheck or invert its rows. Checked rows are moved to a second list,
' the result list, and both lists keep a running number in subitem 1 that starts at 1. A merge
' action then passes the result list and the chosen folder to a ListViewExporter. The folder pick
' sets _selectedFolder, which the merge reads later, and _itemIndex is shared by the folder load
' and AddFileItem, so numbering carries on through recursive calls. Column widths of both lists
' stay fixed.
Imports System.IO

Namespace App.FileBrowser
Partial Class MainForm
    Inherits System.Windows.Forms.Form


    Private Sub ChooseFolderAndLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActionButton1.Click
        If FolderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            GetFileListView(Me).Items.Clear()
            _selectedFolder = FolderBrowser.SelectedPath
            SetToolStripItemText(GetStatusLabel1(Me), LookupResource(4798) & _selectedFolder)
            ' Resetting the counter before the scan gives the first file number 1, because
            ' AddFileItem increments it before using it.
            _itemIndex = 0
            DisableControls()
            ' A folder that is gone or denies access is passed over; any other exception ends the
            ' scan, but the entries already added stay listed and EnableControls still runs.
            Try
                LoadDirectory(FolderBrowser.SelectedPath)
            Catch ex As Exception
            End Try
            EnableControls()
        End If
    End Sub

    Private Sub AddFileItem(ByVal filePath As String)
        _itemIndex += 1
        ' A new item starts with an empty first column. Subitems 1 to 4 then hold the number,
        ' name, size and full path, and MoveCheckedFileRows reads them by these indexes.
        Dim item As New ListViewItem
        item.SubItems.Add(CStr(_itemIndex))
        item.SubItems.Add(Path.GetFileName(filePath))
        ' Size in kilobytes: bytes are divided by 1024 as a Double, and CLng then rounds to the
        ' nearest whole number, with halves going to the even one. So 1536 bytes shows 2, 2560
        ' bytes also shows 2, and files under 512 bytes show 0.
        item.SubItems.Add(CStr(CLng(FileLen(filePath) / 1024)) & LookupResource(5240))
        item.SubItems.Add(filePath)
        GetFileListView(Me).Items.Add(item)
        ' DoEvents processes pending window messages, so the list repaints while a long scan is
        ' still adding rows.
        Application.DoEvents()
    End Sub

    Private Sub LoadDirectory(ByVal folderPath As String)
        'Buscador recursivo de archivos
        If Not folderPath Is Nothing Then
            Dim folder As New DirectoryInfo(folderPath)
            Try
                ' Every file matching the first pattern is listed before any file matching the
                ' second pattern at the later GetFiles call.
                Dim files As FileInfo() = folder.GetFiles(LookupResource(5248))
                For Each fi As FileInfo In files
                    AddFileItem(fi.FullName)
                    Application.DoEvents()
                Next
                Dim moreFiles As FileInfo() = folder.GetFiles(LookupResource(5262))
                For Each fi As FileInfo In moreFiles
                    AddFileItem(fi.FullName)
                Next
                ' Recursion runs only when the option box is checked. Each subfolder call has its
                ' own Try, so a missing or denied subfolder is skipped and the loop goes on to its
                ' siblings. An error in this folder's own GetFiles skips everything after it in
                ' this folder.
                If GetOptionCheckBox(Me).Checked Then
                    Dim subfolders As DirectoryInfo() = folder.GetDirectories()
                    Dim index As Integer = 0
                    While index < subfolders.Length
                        Dim subfolder As DirectoryInfo = subfolders(index)

                        LoadDirectory(subfolder.FullName)
                        Application.DoEvents()
                        index += 1
                    End While
                End If
            Catch u As DirectoryNotFoundException
            Catch u As UnauthorizedAccessException
            End Try
        End If
    End Sub

    Private Sub OnColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles FileListView.ColumnWidthChanging
        ' Setting NewWidth to the column's current width and cancelling the change keeps each
        ' column at its set width when the user drags a divider.
        e.NewWidth = GetListViewColumns(GetFileListView(Me)).Item(e.ColumnIndex).Width
        e.Cancel = True
    End Sub

    Private Sub OnDetailsColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ResultListView.ColumnWidthChanging
        ' The result list gets the same fixed-width rule as the file list.
        e.NewWidth = GetListViewColumns(GetResultListView(Me)).Item(e.ColumnIndex).Width
        e.Cancel = True
    End Sub

    Private Sub OnSelectAllLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ActionLink1.LinkClicked
        Dim i As Integer = 0
        Dim total As Integer = GetFileListView(Me).Items.Count - 1
        While i <= total
            GetFileListView(Me).Items(i).Checked = True
            i += 1
        End While
    End Sub

    Private Sub OnClearSelectionLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ActionLink2.LinkClicked
        Dim i As Integer = 0
        Dim total As Integer = GetFileListView(Me).Items.Count - 1
        While i <= total
            GetFileListView(Me).Items(i).Checked = False
            i += 1
        End While
    End Sub

    Private Sub OnInvertSelectionLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ActionLink3.LinkClicked
        Dim i As Integer = 0
        Dim total As Integer = GetFileListView(Me).Items.Count - 1
        ' Each row's check state is flipped, so checked rows become unchecked and the others
        ' become checked; an empty list runs no iterations.
        While i <= total
            If GetFileListView(Me).Items(i).Checked = True Then
                GetFileListView(Me).Items(i).Checked = False
            Else
                GetFileListView(Me).Items(i).Checked = True
            End If
            i += 1
        End While

    End Sub

    Private Sub MoveCheckedFileRows(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActionButton2.Click, AddSelectedMenuItem.Click
        Dim item As ListViewItem
        Dim i As Integer = 0
        Dim lastIndex As Integer = GetFileListView(Me).Items.Count - 1
        ' This first pass copies every checked row before any row is removed, so index i stays
        ' valid. The new number is the result count plus one, so with 3 result rows already
        ' present the first copied row gets 4. A missing source subitem is copied as an empty
        ' string, which keeps four columns in every result row.
        While i <= lastIndex
            If GetFileListView(Me).Items(i).Checked Then
                item = New ListViewItem
                item.SubItems.Add(CStr(GetResultListView(Me).Items.Count + 1))
                Try
                    item.SubItems.Add(GetFileListView(Me).Items(i).SubItems(2).Text)
                Catch ex As Exception
                    item.SubItems.Add("")
                End Try
                Try
                    item.SubItems.Add(GetFileListView(Me).Items(i).SubItems(3).Text)
                Catch ex As Exception
                    item.SubItems.Add("")
                End Try
                Try
                    item.SubItems.Add(GetFileListView(Me).Items(i).SubItems(4).Text)
                Catch ex As Exception
                    item.SubItems.Add("")
                End Try
                GetResultListView(Me).Items.Add(item)
            End If

            i = i + 1
        End While

        ' Removal walks from the end, so removing a row never shifts the index of a row not yet
        ' visited.
        Dim index As Integer = GetFileListView(Me).Items.Count - 1
        While index >= 0
            If GetFileListView(Me).Items(index).Checked Then
                GetFileListView(Me).Items(index).Remove()
            End If
            index = index - 1
        End While

        ' The remaining rows are renumbered by position. For example, of 5 rows with rows 2 and 4
        ' moved, the three left become 1, 2 and 3.
        Dim num As Integer = GetFileListView(Me).Items.Count - 1
        While num >= 0
            Try
                GetFileListView(Me).Items(num).SubItems(1).Text = CStr(num + 1)
            Catch ex As Exception
            End Try
            num = num - 1
        End While

    End Sub


    ''' <summary>
    ''' Merges the files of the result list side by side, each file's columns to the right of the
    ''' last, as FileListForm.OnMergeClicked merges by row: the same notices and the same
    ''' limit while unregistered, and the controls enabled again on every path.
    ''' </summary>
    Private Sub OnMergeClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActionButton4.Click
        DisableControls()
        ' The limit applies only when the flag is False and there are more than 5 rows; with 5 or
        ' fewer rows the merge goes on as usual.
        If Not RegistryAccess.RegistryHelper._initialized And GetResultListView(Me).Items.Count > 5 Then
            Dim limitMessage As New MyBox("", "")
            limitMessage.ShowDialog()
        ElseIf GetResultListView(Me).Items.Count > 0 Then
            If GetResultListView(Me).Items.Count = 1 Then
                Dim singleMessage As New MyBox("", "")
                singleMessage.ShowDialog()
            Else
                ' All result rows are unchecked before the export runs.
                For i As Integer = GetResultListView(Me).Items.Count - 1 To 0 Step -1
                    GetResultListView(Me).Items(i).Checked = False
                Next
                ' The export runs only when the first mode button is on; otherwise only the
                ' controls are re-enabled. The done notice shows only when PlaceColumnsSideBySide
                ' returns True.
                If ModeRadioButton1.Checked Then
                    Dim exporter As New App.ListViewExport.ListViewExporter
                    If exporter.PlaceColumnsSideBySide(GetResultListView(Me), _selectedFolder, StatusLabel2, 1) Then
                        Me.Focus()
                        Dim doneMessage As New MyBox("", "")
                        doneMessage.ShowDialog()
                    End If
                End If
            End If
        Else
            Dim emptyMessage As New MyBox("", "")
            emptyMessage.ShowDialog()
        End If
        EnableControls()
    End Sub

End Class
End Namespace
