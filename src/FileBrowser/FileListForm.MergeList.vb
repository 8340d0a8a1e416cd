' Manages two lists on the form: rows move between ListView1 and ListView2, and ListView2's rows
' are then merged into one workbook. Each row has a blank first column, a 1-based sequence number
' in column 1 and three copied columns. Column 2 is shown in status text and column 4 is read as a
' spreadsheet path. Move and remove handlers append to the target list with the next number, then
' renumber the source list so column 1 stays in step with position. The merge button disables the
' controls, checks the row count, clears every check and hands off to the Excel exporters or to
' SpreadsheetExport.SheetExporter depending on RadioButton1, then re-enables the controls.
Namespace FileBrowser
    Partial Friend Class FileListForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Moves the first selected row of ListView2 to the end of ListView1, numbering it one past
        ''' ListView1's count (3 rows there gives 4), then renumbers ListView2 to close the gap;
        ''' with nothing selected nothing happens.
        ''' </summary>
        Private Sub MoveSelectedResultRow(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
            If ListView2.SelectedItems.Count <> 0 Then
                ' The new item's own text stays empty, so the number added next lands in column 1
                ' and the copied values in columns 2 to 4, matching the source layout.
                Dim item As New ListViewItem
                item.SubItems.Add(CStr(ListView1.Items.Count + 1))
                ' Each column is copied in its own Try so a source row with fewer sub-items still
                ' yields a full row, with "" for every missing column.
                Try
                    item.SubItems.Add(ListView2.SelectedItems(0).SubItems(2).Text)
                Catch ex As Exception
                    item.SubItems.Add("")
                End Try
                Try
                    item.SubItems.Add(ListView2.SelectedItems(0).SubItems(3).Text)
                Catch ex As Exception
                    item.SubItems.Add("")
                End Try
                Try
                    item.SubItems.Add(ListView2.SelectedItems(0).SubItems(4).Text)
                Catch ex As Exception
                    item.SubItems.Add("")
                End Try
                ListView1.Items.Add(item)
                ListView2.SelectedItems(0).Remove()
                ' Only ListView2 is renumbered; the row added to ListView1 already got its number
                ' on append.
                For i As Integer = ListView2.Items.Count - 1 To 0 Step -1
                    Try
                        ListView2.Items(i).SubItems(1).Text = CStr(i + 1)
                    Catch ex As Exception
                    End Try
                Next
            End If
        End Sub

        ''' <summary>
        ''' Copying runs forward so moved rows keep their relative order, and each takes the running
        ''' count of ListView1, so two checked rows appended to a list of 3 become 4 and 5.
        ''' </summary>
        Private Sub MoveCheckedResultRows(sender As Object, e As EventArgs) Handles Button3.Click, ToolStripMenuItem4.Click
            For i As Integer = 0 To ListView2.Items.Count - 1
                If ListView2.Items(i).Checked Then
                    Dim item As New ListViewItem
                    item.SubItems.Add(CStr(ListView1.Items.Count + 1))
                    Try
                        item.SubItems.Add(ListView2.Items(i).SubItems(2).Text)
                    Catch ex As Exception
                        item.SubItems.Add("")
                    End Try
                    Try
                        item.SubItems.Add(ListView2.Items(i).SubItems(3).Text)
                    Catch ex As Exception
                        item.SubItems.Add("")
                    End Try
                    Try
                        item.SubItems.Add(ListView2.Items(i).SubItems(4).Text)
                    Catch ex As Exception
                        item.SubItems.Add("")
                    End Try
                    ListView1.Items.Add(item)
                End If
            Next
            ' Removal is a separate pass from the end because Remove shifts the indexes of later
            ' rows; removing while walking forward would skip the row after each removed one.
            For i As Integer = ListView2.Items.Count - 1 To 0 Step -1
                If ListView2.Items(i).Checked Then
                    ListView2.Items(i).Remove()
                End If
            Next
            ' Remaining rows are renumbered from their new positions, e.g. rows numbered 1, 3, 4
            ' become 1, 2, 3.
            For i As Integer = ListView2.Items.Count - 1 To 0 Step -1
                Try
                    ListView2.Items(i).SubItems(1).Text = CStr(i + 1)
                Catch ex As Exception
                End Try
            Next
        End Sub

        ''' <summary>
        ''' Mirror of MoveCheckedResultRows, moving checked rows from ListView1 to ListView2.
        ''' </summary>
        Private Sub MoveCheckedFileRows(sender As Object, e As EventArgs) Handles Button2.Click, ToolStripMenuItem8.Click
            For i As Integer = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).Checked Then
                    Dim item As New ListViewItem
                    ' New rows are created unchecked, so they are not picked up by a later move of
                    ' checked rows unless checked again.
                    item.SubItems.Add(CStr(ListView2.Items.Count + 1))
                    Try
                        item.SubItems.Add(ListView1.Items(i).SubItems(2).Text)
                    Catch ex As Exception
                        item.SubItems.Add("")
                    End Try
                    Try
                        item.SubItems.Add(ListView1.Items(i).SubItems(3).Text)
                    Catch ex As Exception
                        item.SubItems.Add("")
                    End Try
                    Try
                        item.SubItems.Add(ListView1.Items(i).SubItems(4).Text)
                    Catch ex As Exception
                        item.SubItems.Add("")
                    End Try
                    ListView2.Items.Add(item)
                End If
            Next
            For i As Integer = ListView1.Items.Count - 1 To 0 Step -1
                If ListView1.Items(i).Checked Then
                    ListView1.Items(i).Remove()
                End If
            Next
            For i As Integer = ListView1.Items.Count - 1 To 0 Step -1
                Try
                    ListView1.Items(i).SubItems(1).Text = CStr(i + 1)
                Catch ex As Exception
                End Try
            Next
        End Sub

        ''' <summary>
        ''' The controls stay disabled for the whole merge, including every dialog, and
        ''' EnableControls runs after the If so each branch ends with them re-enabled.
        ''' </summary>
        Private Sub OnMergeClicked(sender As Object, e As EventArgs) Handles Button4.Click
            DisableControls()
            ' Not binds tighter than And, so this reads (Not _initialized) And (count > 5): with
            ' the flag unset, six rows show the limit message while five go on to the merge.
            If Not RegistryAccess.RegistryHelper._initialized And ListView2.Items.Count > 5 Then
                Dim limitMessage As New MyBox("", "")
                limitMessage.ShowDialog()
            ElseIf ListView2.Items.Count > 0 Then
                ' A single row is reported instead of merged, so a merge needs at least two rows.
                If ListView2.Items.Count = 1 Then
                    Dim singleMessage As New MyBox("", "")
                    singleMessage.ShowDialog()
                Else
                    ' All checks are cleared first because the SheetExporter route checks each row
                    ' as it is read, so the checks afterwards show how far loading got.
                    For i As Integer = ListView2.Items.Count - 1 To 0 Step -1
                        ListView2.Items(i).Checked = False
                    Next
                    If RadioButton1.Checked Then
                        MergeThroughExcel()
                    Else
                        MergeThroughNpoi()
                    End If
                End If
            Else
                Dim emptyMessage As New MyBox("", "")
                emptyMessage.ShowDialog()
            End If
            EnableControls()
        End Sub

        Private Sub MergeThroughExcel()
            Dim exporter As New App.ListViewExport.ListViewExporter
            Dim alternateExporter As New Global.ListViewExport.ListViewExporter
            ' CheckBox3 chooses between the two exporter classes and CheckBox1 between the two
            ' methods of each, giving four combinations; each call gets ListView2, the chosen
            ' folder, the status label and 1, and the done message appears only when it returns
            ' True.
            If CheckBox1.Checked Then
                If CheckBox3.Checked Then
                    If alternateExporter.CopyAllSheetsAsNewSheets(ListView2, _selectedFolder, ToolStripStatusLabel2, 1) Then
                        Me.Focus()
                        Dim doneMessage As New MyBox("", "")
                        doneMessage.ShowDialog()
                    End If
                Else
                    If exporter.StackAllSheetsOnFirstSheet(ListView2, _selectedFolder, ToolStripStatusLabel2, 1) Then
                        Me.Focus()
                        Dim doneMessage As New MyBox("", "")
                        doneMessage.ShowDialog()
                    End If
                End If
            Else
                If CheckBox3.Checked Then
                    If alternateExporter.CopySheetsAsNewSheets(ListView2, _selectedFolder, ToolStripStatusLabel2, 1) Then
                        Me.Focus()
                        Dim doneMessage As New MyBox("", "")
                        doneMessage.ShowDialog()
                    End If
                Else
                    If exporter.StackRowsSheetBySheet(ListView2, _selectedFolder, ToolStripStatusLabel2, 1) Then
                        Me.Focus()
                        Dim doneMessage As New MyBox("", "")
                        doneMessage.ShowDialog()
                    End If
                End If
            End If
            ' Runs whether or not the export reported success.
            GC.Collect()
        End Sub

        Private Sub MergeThroughNpoi()
            ' One table slot per row in list order, so table i always belongs to row i.
            Dim tables(ListView2.Items.Count - 1) As DataTable
            Dim path As String
            For i As Integer = 0 To ListView2.Items.Count - 1
                Dim loaded As Boolean = False
                ' DoEvents lets the status label repaint between files; the caller has disabled
                ' the lists and buttons, so they can't be used while the loop runs.
                Application.DoEvents()
                tables(i) = New DataTable
                ' Column 4 is read here without a Try, so every row must have at least five
                ' sub-items.
                path = ListView2.Items(i).SubItems(4).Text
                tables(i) = SpreadsheetExport.SheetExporter.ReadExcelToTable(path, loaded)
                ' A failed read stops the whole merge: the status is cleared, nothing is exported,
                ' the GC.Collect at the end is skipped, and rows already read stay checked.
                If Not loaded Then
                    ToolStripStatusLabel2.Text = ""
                    Exit Sub
                End If
                ListView2.Items(i).Checked = True
                ' The status shows the 1-based row position followed by column 2 of that row.
                ToolStripStatusLabel2.Text = "" & CStr(i + 1) & "" & ListView2.Items(i).SubItems(2).Text
            Next
            ' Export starts only after every row has loaded, and the status is cleared only when
            ' the export reports success.
            If SpreadsheetExport.SheetExporter.ExportWorkbookWithDialog(tables, _selectedFolder, ToolStripStatusLabel2) Then
                Me.Focus()
                Dim doneMessage As New MyBox("", "")
                doneMessage.ShowDialog()
                ToolStripStatusLabel2.Text = ""
            End If
            GC.Collect()
        End Sub

        ''' <summary>
        ''' Called before a merge and paired with EnableControls after it, so the lists can't change
        ''' while the merge reads them.
        ''' </summary>
        Private Sub DisableControls()
            ListView1.Enabled = False
            ListView2.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            Label2.Enabled = False
            Label1.Enabled = False
            CheckBox1.Enabled = False
            CheckBox3.Enabled = False
        End Sub

        Private Sub EnableControls()
            ListView1.Enabled = True
            ListView2.Enabled = True
            Button1.Enabled = True
            Button2.Enabled = True
            Button3.Enabled = True
            Button4.Enabled = True
            RadioButton1.Enabled = True
            RadioButton2.Enabled = True
            Label2.Enabled = True
            Label1.Enabled = True
            ' CheckBox1 and CheckBox3 are re-enabled only in RadioButton1 mode. Otherwise they
            ' keep whatever state they had, which is disabled after DisableControls.
            If RadioButton1.Checked Then
                CheckBox1.Enabled = True
                CheckBox3.Enabled = True
            End If
        End Sub

        ''' <summary>
        ''' The list whose context menu holds this menu item.
        ''' </summary>
        Private Function MenuList(sender As Object) As ListView
            ' Items owned by ContextMenuStrip1 map to ListView1 and all others to ListView2;
            ' sender must be a ToolStripItem or CType throws.
            If CType(sender, ToolStripItem).Owner Is ContextMenuStrip1 Then
                Return ListView1
            End If
            Return ListView2
        End Function

        ''' <summary>
        ''' Rewrites column 1 as 1, 2, 3 and so on. Rows without that column are skipped.
        ''' </summary>
        Private Shared Sub Renumber(list As ListView)
            ' Each row gets its own index plus one, so the loop direction does not change the
            ' result.
            For i As Integer = list.Items.Count - 1 To 0 Step -1
                Try
                    list.Items(i).SubItems(1).Text = CStr(i + 1)
                Catch ex As Exception
                End Try
            Next
        End Sub

        ''' <summary>
        ''' Removes only the first selected row of the menu's list, then renumbers it. With nothing
        ''' selected the list is left as it is.
        ''' </summary>
        Private Sub RemoveSelectedRow(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click, ToolStripMenuItem1.Click
            Dim list As ListView = MenuList(sender)
            If list.SelectedItems.Count <> 0 Then
                list.SelectedItems(0).Remove()
                Renumber(list)
            End If
        End Sub

        ''' <summary>
        ''' Removes every checked row of the menu's list, from the end, then renumbers it.
        ''' </summary>
        Private Sub RemoveCheckedRows(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click, ToolStripMenuItem2.Click
            Dim list As ListView = MenuList(sender)
            ' Walks from the end since each Remove shifts the later rows down one place.
            For i As Integer = list.Items.Count - 1 To 0 Step -1
                If list.Items(i).Checked Then
                    list.Items(i).Remove()
                End If
            Next
            Renumber(list)
        End Sub

        ''' <summary>
        ''' Mirror of MoveSelectedResultRow: moves the first selected row of ListView1 to the end of
        ''' ListView2.
        ''' </summary>
        Private Sub MoveSelectedFileRow(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
            If ListView1.SelectedItems.Count <> 0 Then
                Dim item As New ListViewItem
                item.SubItems.Add(CStr(ListView2.Items.Count + 1))
                ' Copies the same three columns as the other move handlers, with "" for any column
                ' the source row lacks.
                For column As Integer = 2 To 4
                    Try
                        item.SubItems.Add(ListView1.SelectedItems(0).SubItems(column).Text)
                    Catch ex As Exception
                        item.SubItems.Add("")
                    End Try
                Next
                ListView2.Items.Add(item)
                ListView1.SelectedItems(0).Remove()
                ' ListView2 needs no renumbering because the new row was numbered one past its
                ' count on append.
                Renumber(ListView1)
            End If
        End Sub

        ''' <summary>
        ''' This and the two handlers below act on the checks of ListView2 only.
        ''' </summary>
        Private Sub SelectAllResults(sender As Object, e As EventArgs) Handles LinkLabel4.LinkClicked, SelectAllMenuItem.Click
            For i As Integer = 0 To ListView2.Items.Count - 1
                ListView2.Items(i).Checked = True
            Next
        End Sub

        Private Sub DeselectAllResults(sender As Object, e As EventArgs) Handles LinkLabel5.LinkClicked, DeselectAllMenuItem.Click
            For i As Integer = 0 To ListView2.Items.Count - 1
                ListView2.Items(i).Checked = False
            Next
        End Sub

        Private Sub InvertResultSelection(sender As Object, e As EventArgs) Handles LinkLabel6.LinkClicked, InvertSelectionMenuItem.Click
            For i As Integer = 0 To ListView2.Items.Count - 1
                ListView2.Items(i).Checked = Not ListView2.Items(i).Checked
            Next
        End Sub

    End Class
End Namespace
