' Each public method copies worksheet data from every file listed in a ListView into one new Excel
' workbook, then lets the user choose where to save it. Excel is driven by late-bound automation.
' Each row's file is opened by the path in column 4, and its used cells are copied through the
' clipboard and pasted into the new workbook. Rows are checked as they are finished, and the
' status label shows progress. The first two methods give every copied sheet its own new sheet;
' the third stacks sheet i of each file side by side on sheet i of the result.
Namespace ListViewExport
    Friend Class ListViewExporter
        ''' <summary>
        ''' Copies at most maxSheets leading sheets from each listed file, each onto its own sheet.
        ''' It returns True only when the user confirms the save dialog and SaveAs succeeds, and
        ''' False on cancel, on maxSheets of 0 or on any exception.
        ''' </summary>
        Public Function CopySheetsAsNewSheets(ByRef list As ListView, folder As String, ByRef status As ToolStripStatusLabel, Optional maxSheets As Byte = 1) As Boolean
            ' Keeps the folder exactly as passed, for the dialog's starting directory, before a
            ' trailing backslash is appended below.
            Dim startFolder As String = folder
            ' Running count of copied sheets across all files. It picks the destination sheet
            ' position and numbers the sheet names, so names stay distinct even when two files
            ' share a base name.
            Dim sheetIndex As Integer = 0
            Dim i As Long
            Dim index As Integer
            Dim filePath As String
            Dim rowCount, columnCount As Long
            Dim copyCount As Byte
            Dim excel, workbook, range, sheet, source As Object
            Dim fileName As String
            Dim dialog As SaveFileDialog
            Dim columnCounts() As Integer

            Try
                ' The trailing backslash lets folder & "~" & fileName form a path inside the
                ' folder in the cancel branch.
                If Right(folder, 1) <> "\" Then
                    folder = folder & "\"
                End If
                ' A Byte can only be 0 here, and returning before CreateObject means no Excel
                ' instance is started.
                If maxSheets < 1 Then
                    Return False
                End If

                ' Excel's objects are held in Object variables, so every member call on them is
                ' resolved at run time.
                excel = CreateObject("excel.application")
                workbook = excel.Workbooks.Add()
                columnCounts = New Integer(maxSheets) {}
                For i = 1 To maxSheets - workbook.Sheets.Count
                Next

                If list.Items.Count >= 0 Then
                    For index = 0 To list.Items.Count - 1
                        ' Lets the form repaint the status label and stay responsive while each
                        ' file is processed.
                        System.Windows.Forms.Application.DoEvents()
                        ' Column 4 holds the full path that is opened; column 2 holds the name
                        ' shown in the status text.
                        filePath = list.Items(index).SubItems(4).Text
                        status.Text = "File " & CStr(index + 1) & ": " & list.Items(index).SubItems(2).Text
                        source = excel.Workbooks.Open(filePath)
                        ' Takes the smaller of the file's sheet count and maxSheets: with
                        ' maxSheets 5, a 2-sheet file copies 2 sheets and a 7-sheet file copies 5.
                        copyCount = CByte(IIf(source.Sheets.Count < maxSheets, source.Sheets.Count, maxSheets))
                        For i = 1 To copyCount
                            ' Sheets.Add with a sheet argument inserts before that sheet, so the
                            ' current last sheet stays last. Starting from a one-sheet workbook,
                            ' the first copy lands at position 1 and the second at 2, matching
                            ' sheetIndex.
                            workbook.Sheets.Add(workbook.Sheets(workbook.Sheets.Count))
                            sheetIndex = sheetIndex + 1
                            ' For example, the third sheet copied overall, from
                            ' C:\data\Report.xlsx, is named "Report(3)".
                            workbook.Sheets(sheetIndex).Name = IO.Path.GetFileNameWithoutExtension(filePath) & "(" & sheetIndex.ToString() & ")"
                            sheet = source.Sheets(i)
                            ' UsedRange may start below row 1, so the last used row is its first
                            ' row plus its row count minus one. A used range of B3:D10 gives 3 + 8
                            ' - 1 = 10, and the column line gives 2 + 3 - 1 = 4.
                            rowCount = CLng(sheet.UsedRange.Row + sheet.UsedRange.Rows.Count - 1)
                            columnCount = CLng(sheet.UsedRange.Column + sheet.UsedRange.Columns.Count - 1)
                            ' Range.Select only works on the active sheet, so the sheet is
                            ' activated first.
                            sheet.Activate()
                            ' Copying from A1 rather than from the used range's corner keeps every
                            ' cell at the same address on the destination.
                            range = sheet.Range(sheet.Cells(1, 1), sheet.Cells(rowCount, columnCount))
                            range.Select()
                            range.Copy()
                            ' -4104 is Excel's xlPasteAll, which pastes values, formulas and
                            ' formats together.
                            workbook.Sheets(sheetIndex).Cells(1, 1).PasteSpecial(-4104)
                        Next
                        ' Replaces the clipboard contents so the copied range is no longer held
                        ' there when the source workbook closes.
                        Clipboard.SetDataObject(DBNull.Value)
                        source.Close()
                        ' Checked marks rows already copied; if a later file fails, the earlier
                        ' rows stay checked.
                        list.Items(index).Checked = True
                    Next
                End If

                ' The temporary file's extension follows the first row's name: a name ending in
                ' ".xlsx" gives "temp.xlsx", anything else gives "temp.xls".
                If Right(list.Items(0).SubItems(2).Text, 5) = ".xlsx" Then
                    fileName = "temp.xlsx"
                Else
                    fileName = "temp.xls"
                End If

                dialog = New SaveFileDialog
                dialog.Title = "Khai báo biên bản xuất excel..."
                dialog.FileName = "E-CV-"
                dialog.Filter = ""
                dialog.InitialDirectory = startFolder
                dialog.RestoreDirectory = True
                If dialog.ShowDialog() = DialogResult.OK Then
                    ' An existing file at the chosen path is deleted first, so SaveAs writes to a
                    ' free name.
                    If Dir(dialog.FileName, FileAttribute.Normal) <> "" Then
                        Kill(dialog.FileName)
                    End If
                    workbook.SaveAs(dialog.FileName)
                    workbook.Close()
                    status.Text = "Done"
                    ' Quitting after Close ends the hidden Excel process, and the Nothing
                    ' assignments then drop this method's references to Excel objects.
                    excel.Quit()
                    columnCounts = Nothing
                    range = Nothing
                    sheet = Nothing
                    workbook = Nothing
                    source = Nothing
                    Return True
                Else
                    ' On cancel the workbook is still saved, to "~temp.xls" or "~temp.xlsx" in the
                    ' folder, so Close finds no unsaved changes. That copy is deleted right after.
                    workbook.SaveAs(folder & "~" & fileName)
                    workbook.Close()
                    Kill(folder & "~" & fileName)
                    status.Text = "Cancelled"
                    excel.Quit()
                    columnCounts = Nothing
                    range = Nothing
                    sheet = Nothing
                    workbook = Nothing
                    source = Nothing
                    Return False
                End If
            Catch ex As Exception
                ' Excel closes the workbooks unsaved and quits, so no hidden instance stays behind.
                If excel IsNot Nothing Then
                    excel.DisplayAlerts = False
                    excel.Quit()
                End If
                columnCounts = Nothing
                range = Nothing
                sheet = Nothing
                workbook = Nothing
                source = Nothing
                ' Shows the full exception text, stack trace included, in a MyBox dialog, after
                ' which the method returns False.
                Dim errorForm As New MyBox(ex.ToString(), "Thanh tra")
                errorForm.ShowDialog()
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Like CopySheetsAsNewSheets, but copies all sheets of each file. maxSheets only sets how many
        ''' sheets the new workbook starts with.
        ''' </summary>
        Public Function CopyAllSheetsAsNewSheets(ByRef list As ListView, folder As String, ByRef status As ToolStripStatusLabel, Optional maxSheets As Byte = 1) As Boolean
            ' Same flow as CopySheetsAsNewSheets; only the number of sheets taken from each file
            ' differs.
            Dim startFolder As String = folder
            Dim sheetIndex As Integer = 0
            Dim i As Long
            Dim index As Integer
            Dim filePath As String
            Dim rowCount, columnCount As Long
            Dim copyCount As Byte
            Dim excel, workbook, range, sheet, source As Object
            Dim fileName As String
            Dim dialog As SaveFileDialog
            Dim columnCounts() As Integer

            Try
                If Right(folder, 1) <> "\" Then
                    folder = folder & "\"
                End If
                If maxSheets < 1 Then
                    Return False
                End If

                excel = CreateObject("excel.application")
                workbook = excel.Workbooks.Add()
                columnCounts = New Integer(maxSheets) {}
                ' Adds sheets until the new workbook holds maxSheets. For example, one default
                ' sheet with maxSheets 3 adds two, and a workbook that already has that many gets
                ' none.
                For i = 1 To maxSheets - workbook.Sheets.Count
                    workbook.Sheets.Add(workbook.Sheets(workbook.Sheets.Count))
                Next

                If list.Items.Count >= 0 Then
                    For index = 0 To list.Items.Count - 1
                        System.Windows.Forms.Application.DoEvents()
                        filePath = list.Items(index).SubItems(4).Text
                        status.Text = "File " & CStr(index + 1) & ": " & list.Items(index).SubItems(2).Text
                        source = excel.Workbooks.Open(filePath)
                        ' Takes every sheet of the source, whatever maxSheets is.
                        copyCount = CByte(source.Sheets.Count)
                        For i = 1 To copyCount
                            ' Each copy adds one sheet, so the workbook always has a sheet at
                            ' position sheetIndex to name and paste into.
                            workbook.Sheets.Add(workbook.Sheets(workbook.Sheets.Count))
                            sheetIndex = sheetIndex + 1
                            workbook.Sheets(sheetIndex).Name = IO.Path.GetFileNameWithoutExtension(filePath) & "(" & sheetIndex.ToString() & ")"
                            sheet = source.Sheets(i)
                            rowCount = CLng(sheet.UsedRange.Row + sheet.UsedRange.Rows.Count - 1)
                            columnCount = CLng(sheet.UsedRange.Column + sheet.UsedRange.Columns.Count - 1)
                            sheet.Activate()
                            range = sheet.Range(sheet.Cells(1, 1), sheet.Cells(rowCount, columnCount))
                            range.Select()
                            range.Copy()
                            workbook.Sheets(sheetIndex).Cells(1, 1).PasteSpecial(-4104)
                        Next
                        ' Clears the copied range from the clipboard before the source closes, as
                        ' in the first method.
                        Clipboard.SetDataObject(DBNull.Value)
                        source.Close()
                        list.Items(index).Checked = True
                    Next
                End If

                If Right(list.Items(0).SubItems(2).Text, 5) = ".xlsx" Then
                    fileName = "temp.xlsx"
                Else
                    fileName = "temp.xls"
                End If

                dialog = New SaveFileDialog
                dialog.Title = "Khai báo biên bản xuất excel..."
                dialog.FileName = "E-CV-"
                dialog.Filter = ""
                dialog.InitialDirectory = startFolder
                dialog.RestoreDirectory = True
                If dialog.ShowDialog() = DialogResult.OK Then
                    If Dir(dialog.FileName, FileAttribute.Normal) <> "" Then
                        Kill(dialog.FileName)
                    End If
                    workbook.SaveAs(dialog.FileName)
                    workbook.Close()
                    status.Text = "Done"
                    excel.Quit()
                    columnCounts = Nothing
                    range = Nothing
                    sheet = Nothing
                    workbook = Nothing
                    source = Nothing
                    Return True
                Else
                    workbook.SaveAs(folder & "~" & fileName)
                    workbook.Close()
                    Kill(folder & "~" & fileName)
                    status.Text = "Cancelled"
                    excel.Quit()
                    columnCounts = Nothing
                    range = Nothing
                    sheet = Nothing
                    workbook = Nothing
                    source = Nothing
                    Return False
                End If
            Catch ex As Exception
                ' Excel closes the workbooks unsaved and quits, so no hidden instance stays behind.
                If excel IsNot Nothing Then
                    excel.DisplayAlerts = False
                    excel.Quit()
                End If
                columnCounts = Nothing
                range = Nothing
                sheet = Nothing
                workbook = Nothing
                source = Nothing
                Dim errorForm As New MyBox(ex.ToString(), "Thanh tra")
                errorForm.ShowDialog()
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Instead of creating sheets, pastes sheet i of every file onto sheet i of the new
        ''' workbook, placing each file's block to the right of the previous one. Save, cancel and
        ''' error handling match the other two methods.
        ''' </summary>
        Public Function PlaceSheetsSideBySide(ByRef list As ListView, folder As String, ByRef status As ToolStripStatusLabel, Optional maxSheets As Byte = 1) As Boolean
            Dim startFolder As String = folder
            Dim i As Long
            Dim index As Integer
            Dim filePath As String
            Dim rowCount, columnCount As Long
            Dim copyCount As Byte
            Dim excel, workbook, range, sheet, source As Object
            Dim fileName As String
            Dim dialog As SaveFileDialog
            Dim columnCounts() As Integer

            Try
                If Right(folder, 1) <> "\" Then
                    folder = folder & "\"
                End If
                If maxSheets < 1 Then
                    Return False
                End If

                excel = CreateObject("excel.application")
                workbook = excel.Workbooks.Add()
                ' columnCounts(i) holds the last used column on destination sheet i. Index 0 is
                ' unused and indexes 1 to maxSheets all start at 0, so the first file pastes at
                ' column 1.
                columnCounts = New Integer(maxSheets) {}
                ' Makes sure destination sheets 1 to maxSheets exist, because copyCount below
                ' never exceeds maxSheets.
                For i = 1 To maxSheets - workbook.Sheets.Count
                    workbook.Sheets.Add(workbook.Sheets(workbook.Sheets.Count))
                Next

                If list.Items.Count >= 0 Then
                    For index = 0 To list.Items.Count - 1
                        System.Windows.Forms.Application.DoEvents()
                        filePath = list.Items(index).SubItems(4).Text
                        status.Text = "File " & CStr(index + 1) & ": " & list.Items(index).SubItems(2).Text
                        source = excel.Workbooks.Open(filePath)
                        ' Capping at maxSheets keeps i within both columnCounts and the sheets
                        ' created above.
                        copyCount = CByte(IIf(source.Sheets.Count < maxSheets, source.Sheets.Count, maxSheets))
                        For i = 1 To copyCount
                            ' Unlike the other methods, no sheet is added: the data goes to the
                            ' existing sheet with the same number as the source sheet.
                            sheet = source.Sheets(i)
                            rowCount = CLng(sheet.UsedRange.Row + sheet.UsedRange.Rows.Count - 1)
                            columnCount = CLng(sheet.UsedRange.Column + sheet.UsedRange.Columns.Count - 1)
                            sheet.Activate()
                            range = sheet.Range(sheet.Cells(1, 1), sheet.Cells(rowCount, columnCount))
                            range.Select()
                            range.Copy()
                            ' For example, file A's sheet 1 used through column D pastes at column
                            ' 1 and leaves columnCounts(1) at 4, so file B's sheet 1 then pastes
                            ' from column 5.
                            workbook.Sheets(i).Cells(1, columnCounts(i) + 1).PasteSpecial(-4104)
                            ' Measured from the destination's used range after the paste, so the
                            ' next file's block starts after whatever is now rightmost on this
                            ' sheet.
                            columnCounts(i) = CInt(workbook.Sheets(i).UsedRange.Column + workbook.Sheets(i).UsedRange.Columns.Count - 1)
                        Next
                        Clipboard.SetDataObject(DBNull.Value)
                        source.Close()
                        ' Marks the row as done; if a later file fails, this row stays checked.
                        list.Items(index).Checked = True
                    Next
                End If

                If Right(list.Items(0).SubItems(2).Text, 5) = ".xlsx" Then
                    fileName = "temp.xlsx"
                Else
                    fileName = "temp.xls"
                End If

                dialog = New SaveFileDialog
                dialog.Title = "Khai báo biên bản xuất excel..."
                dialog.FileName = "E-CV-"
                dialog.Filter = ""
                dialog.InitialDirectory = startFolder
                dialog.RestoreDirectory = True
                If dialog.ShowDialog() = DialogResult.OK Then
                    If Dir(dialog.FileName, FileAttribute.Normal) <> "" Then
                        Kill(dialog.FileName)
                    End If
                    workbook.SaveAs(dialog.FileName)
                    workbook.Close()
                    status.Text = "Done"
                    excel.Quit()
                    columnCounts = Nothing
                    range = Nothing
                    sheet = Nothing
                    workbook = Nothing
                    source = Nothing
                    Return True
                Else
                    ' Saving to the temporary path before Close avoids leaving unsaved changes,
                    ' and the file is deleted right after.
                    workbook.SaveAs(folder & "~" & fileName)
                    workbook.Close()
                    Kill(folder & "~" & fileName)
                    status.Text = "Cancelled"
                    excel.Quit()
                    columnCounts = Nothing
                    range = Nothing
                    sheet = Nothing
                    workbook = Nothing
                    source = Nothing
                    Return False
                End If
            Catch ex As Exception
                ' Excel closes the workbooks unsaved and quits, so no hidden instance stays behind.
                If excel IsNot Nothing Then
                    excel.DisplayAlerts = False
                    excel.Quit()
                End If
                columnCounts = Nothing
                range = Nothing
                sheet = Nothing
                workbook = Nothing
                source = Nothing
                Dim errorForm As New MyBox(ex.ToString(), "Thanh tra")
                errorForm.ShowDialog()
                Return False
            End Try
        End Function
    End Class
End Namespace
