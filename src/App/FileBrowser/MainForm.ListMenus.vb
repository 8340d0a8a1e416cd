' Moves rows back and forth between two list views, one returned by GetFileListView and one by
' GetResultListView, and checks, unchecks, inverts or deletes rows in each. A moved row is rebuilt
' as a new ListViewItem. Its first subitem is left empty, subitem 1 holds a 1-based position
' number, and subitems 2 to 4 are copied from the source row. After every removal, the list that
' lost rows is renumbered in subitem 1 so its positions run from 1 to Count. Both views are
' fetched again on each access, and no state is kept here beyond what the controls hold.
Namespace App.FileBrowser
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies every checked row of the result list to the end of the file list, and then deletes
    ''' those rows from the result list. The forward pass keeps the original order. For example, if
    ''' the file list has 3 rows and result rows 1 and 4 are checked, they arrive as file rows
    ''' numbered "4" and "5".
    ''' </summary>
    Private Sub MoveCheckedResultRows(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActionButton3.Click, ToolsMenuItem.Click
        Dim newItem As ListViewItem

        For x As Integer = 0 To GetResultListView(Me).Items.Count - 1
            If GetResultListView(Me).Items(x).Checked Then
                newItem = New ListViewItem
                ' Count is read before this row is added, so Count + 1 is exactly the position the
                ' new row will take.
                newItem.SubItems.Add(CStr(GetFileListView(Me).Items.Count + 1))
                ' Indexing a subitem that the source row lacks throws ArgumentOutOfRangeException.
                ' The catch adds an empty string instead, so the new row always ends up with five
                ' subitems and its columns stay aligned.
                Try
                    newItem.SubItems.Add(GetResultListView(Me).Items(x).SubItems(2).Text)
                Catch ex As Exception
                    newItem.SubItems.Add("")
                End Try
                Try
                    newItem.SubItems.Add(GetResultListView(Me).Items(x).SubItems(3).Text)
                Catch ex As Exception
                    newItem.SubItems.Add("")
                End Try
                Try
                    newItem.SubItems.Add(GetResultListView(Me).Items(x).SubItems(4).Text)
                Catch ex As Exception
                    newItem.SubItems.Add("")
                End Try
                GetFileListView(Me).Items.Add(newItem)
            End If
        Next

        ' Deletion runs from the end so that removing row y does not shift the indices of rows
        ' still to be visited. A forward loop would skip the row that follows each removed one.
        For y As Integer = GetResultListView(Me).Items.Count - 1 To 0 Step -1
            If GetResultListView(Me).Items(y).Checked Then
                GetResultListView(Me).Items(y).Remove()
            End If
        Next

        ' Each remaining row gets its index plus one, so rows left at indices 0 and 1 read "1" and
        ' "2". The empty catch skips rows with fewer than two subitems.
        For z As Integer = GetResultListView(Me).Items.Count - 1 To 0 Step -1
            Try
                GetResultListView(Me).Items(z).SubItems(1).Text = CStr(z + 1)
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' The three link handlers and the three main-menu handlers further down change check marks on
    ''' the result list, not the file list.
    ''' </summary>
    Private Sub SelectAllOnLinkClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ActionLink6.LinkClicked
        For x As Integer = 0 To GetResultListView(Me).Items.Count - 1
            GetResultListView(Me).Items(x).Checked = True
        Next
    End Sub

    Private Sub DeselectAllOnLinkClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ActionLink5.LinkClicked
        For x As Integer = 0 To GetResultListView(Me).Items.Count - 1
            GetResultListView(Me).Items(x).Checked = False
        Next
    End Sub

    Private Sub InvertSelectionOnLinkClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ActionLink4.LinkClicked
        For x As Integer = 0 To GetResultListView(Me).Items.Count - 1
            GetResultListView(Me).Items(x).Checked = Not GetResultListView(Me).Items(x).Checked
        Next
    End Sub

    ''' <summary>
    ''' The three context-menu handlers change check marks on the file list only.
    ''' </summary>
    Private Sub SelectAllEntries(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllContextItem.Click
        For x As Integer = 0 To GetFileListView(Me).Items.Count - 1
            GetFileListView(Me).Items(x).Checked = True
        Next
    End Sub

    Private Sub DeselectAllEntries(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeselectAllContextItem.Click
        For x As Integer = 0 To GetFileListView(Me).Items.Count - 1
            GetFileListView(Me).Items(x).Checked = False
        Next
    End Sub

    Private Sub InvertEntrySelection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvertSelectionContextItem.Click
        For x As Integer = 0 To GetFileListView(Me).Items.Count - 1
            GetFileListView(Me).Items(x).Checked = Not GetFileListView(Me).Items(x).Checked
        Next
    End Sub

    Private Sub SelectAllItems(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllMenuItem.Click
        For x As Integer = 0 To GetResultListView(Me).Items.Count - 1
            GetResultListView(Me).Items(x).Checked = True
        Next
    End Sub

    Private Sub DeselectAllItems(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeselectAllMenuItem.Click
        For x As Integer = 0 To GetResultListView(Me).Items.Count - 1
            GetResultListView(Me).Items(x).Checked = False
        Next
    End Sub

    Private Sub InvertItemSelection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvertSelectionMenuItem.Click
        For x As Integer = 0 To GetResultListView(Me).Items.Count - 1
            GetResultListView(Me).Items(x).Checked = Not GetResultListView(Me).Items(x).Checked
        Next
    End Sub

    ''' <summary>
    ''' Only the first entry of SelectedItems is removed, even when several rows are selected. With
    ''' nothing selected, the method returns and leaves the list untouched.
    ''' </summary>
    Private Sub RemoveSelectedFileRow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteItemMenuItem.Click
        Dim hasSelection As Boolean = GetFileListView(Me).SelectedItems.Count <> 0
        If Not hasSelection Then
            Exit Sub
        End If

        GetFileListView(Me).SelectedItems(0).Remove()

        ' The rows after the removed one move up by one, so all rows are renumbered from their new
        ' indices.
        For x As Integer = GetFileListView(Me).Items.Count - 1 To 0 Step -1
            Try
                GetFileListView(Me).Items(x).SubItems(1).Text = CStr(x + 1)
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Deletes every checked file row from the end backwards, then renumbers what is left.
    ''' </summary>
    Private Sub RemoveCheckedFileRows(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSelectedMenuItem.Click
        For x As Integer = GetFileListView(Me).Items.Count - 1 To 0 Step -1
            If GetFileListView(Me).Items(x).Checked Then
                GetFileListView(Me).Items(x).Remove()
            End If
        Next

        For y As Integer = GetFileListView(Me).Items.Count - 1 To 0 Step -1
            Try
                GetFileListView(Me).Items(y).SubItems(1).Text = CStr(y + 1)
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Despite its handler name, this moves the first selected file row to the end of the result
    ''' list, numbering it as result Count + 1, and then deletes it from the file list.
    ''' </summary>
    Private Sub MoveSelectedFileRow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddItemMenuItem.Click
        Dim newItem As ListViewItem
        Dim hasSelection As Boolean = GetFileListView(Me).SelectedItems.Count <> 0
        If Not hasSelection Then
            Exit Sub
        End If

        newItem = New ListViewItem
        newItem.SubItems.Add(CStr(GetResultListView(Me).Items.Count + 1))
        Try
            newItem.SubItems.Add(GetFileListView(Me).SelectedItems(0).SubItems(2).Text)
        Catch ex As Exception
            newItem.SubItems.Add("")
        End Try
        Try
            newItem.SubItems.Add(GetFileListView(Me).SelectedItems(0).SubItems(3).Text)
        Catch ex As Exception
            newItem.SubItems.Add("")
        End Try
        Try
            newItem.SubItems.Add(GetFileListView(Me).SelectedItems(0).SubItems(4).Text)
        Catch ex As Exception
            newItem.SubItems.Add("")
        End Try
        ' The copy is completed before the source row is removed, because afterwards
        ' SelectedItems(0) would no longer refer to that row.
        GetResultListView(Me).Items.Add(newItem)

        GetFileListView(Me).SelectedItems(0).Remove()

        ' Only the file list, which lost the row, is renumbered. The appended result row already
        ' carries its number.
        For x As Integer = GetFileListView(Me).Items.Count - 1 To 0 Step -1
            Try
                GetFileListView(Me).Items(x).SubItems(1).Text = CStr(x + 1)
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' This is the result-list counterpart of RemoveSelectedFileRow. It removes the first selected
    ''' result row and renumbers the rows that remain.
    ''' </summary>
    Private Sub RemoveSelectedResultRow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectMenuItem.Click
        Dim hasSelection As Boolean = GetResultListView(Me).SelectedItems.Count <> 0
        If Not hasSelection Then
            Exit Sub
        End If

        GetResultListView(Me).SelectedItems(0).Remove()

        For x As Integer = GetResultListView(Me).Items.Count - 1 To 0 Step -1
            Try
                GetResultListView(Me).Items(x).SubItems(1).Text = CStr(x + 1)
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Deletes all checked result rows from the end backwards and then renumbers the survivors.
    ''' Unlike MoveCheckedResultRows, nothing is copied to the file list.
    ''' </summary>
    Private Sub RemoveCheckedResultRows(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMenuItem.Click
        For x As Integer = GetResultListView(Me).Items.Count - 1 To 0 Step -1
            If GetResultListView(Me).Items(x).Checked Then
                GetResultListView(Me).Items(x).Remove()
            End If
        Next

        For y As Integer = GetResultListView(Me).Items.Count - 1 To 0 Step -1
            Try
                GetResultListView(Me).Items(y).SubItems(1).Text = CStr(y + 1)
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' This is the reverse of MoveSelectedFileRow. The first selected result row is appended to the
    ''' file list as number file Count + 1, then removed from the result list.
    ''' </summary>
    Private Sub MoveSelectedResultRow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewMenuItem.Click
        Dim newItem As ListViewItem
        Dim hasSelection As Boolean = GetResultListView(Me).SelectedItems.Count <> 0
        If Not hasSelection Then
            Exit Sub
        End If

        newItem = New ListViewItem
        newItem.SubItems.Add(CStr(GetFileListView(Me).Items.Count + 1))
        Try
            newItem.SubItems.Add(GetResultListView(Me).SelectedItems(0).SubItems(2).Text)
        Catch ex As Exception
            newItem.SubItems.Add("")
        End Try
        Try
            newItem.SubItems.Add(GetResultListView(Me).SelectedItems(0).SubItems(3).Text)
        Catch ex As Exception
            newItem.SubItems.Add("")
        End Try
        Try
            newItem.SubItems.Add(GetResultListView(Me).SelectedItems(0).SubItems(4).Text)
        Catch ex As Exception
            newItem.SubItems.Add("")
        End Try
        GetFileListView(Me).Items.Add(newItem)

        GetResultListView(Me).SelectedItems(0).Remove()

        ' Renumbering covers the result list only. The file list gained a row at its end, so its
        ' existing numbers stay valid.
        For x As Integer = GetResultListView(Me).Items.Count - 1 To 0 Step -1
            Try
                GetResultListView(Me).Items(x).SubItems(1).Text = CStr(x + 1)
            Catch ex As Exception
            End Try
        Next
    End Sub

End Class
End Namespace
