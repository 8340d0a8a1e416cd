' Moves spreadsheet data between files and DataTables using NPOI. ReadExcelToTable picks the XSSF
' or HSSF reader from the file extension and copies the first sheet into a DataTable with
' letter-named columns. It reports success through a ByRef flag and shows errors in a dialog.
' ExportWorkbookWithDialog stacks an array of DataTables into a single HSSF sheet, updating a
' status label as it goes. It then asks for a target path, serializes the workbook to a
' MemoryStream and passes it to WriteStreamToFile.
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel

Namespace SpreadsheetExport
''' <summary>
''' Holds only shared functions, so callers use it without creating an instance.
''' </summary>
Friend Class SheetExporter

    ''' <summary>
    ''' Graba un stream a archvio
    ''' </summary>
    ''' <param name="stream">Stream a grabar</param>
    ''' <param name="s_file">Archivo donde escribir stream</param>
    ''' <returns>True/False</returns>
    Public Shared Function WriteStreamToFile(ByVal stream As Object, ByVal s_file As Object) As Boolean
        Dim fs As FileStream
        ' FileMode.Create creates the file, or truncates it if it exists, so a longer old file
        ' leaves no trailing bytes.
        fs = New FileStream(CType(s_file, String), FileMode.Create, FileAccess.Write)

        ' stream must be a MemoryStream and s_file a String, or the casts throw.
        Dim bytes() As Byte = CType(stream, MemoryStream).ToArray

        ' ToArray copies the whole buffer no matter where the stream's position is, so a stream
        ' left at its end after workbook.Write is still written in full.
        fs.Write(bytes, 0, bytes.Length)
        fs.Flush()
        fs.Close()
        fs.Dispose()

        bytes = Nothing
        ' Reaching this line means success; any failure leaves the function as an exception rather
        ' than as a False result.
        Return True
    End Function

    ''' <summary>
    ''' Returns the first sheet as a DataTable of strings, or Nothing when any error or unsupported
    ''' extension occurs; p_result is True only when a table is returned.
    ''' </summary>
    Public Shared Function ReadExcelToTable(ByVal filePath As Object, ByRef p_result As Boolean) As DataTable

        Dim s_Ext As String
        Dim s_archivo As String

        ' Cleared first so that every early exit through a catch or the unsupported-extension
        ' branch leaves it False.
        p_result = False

        s_archivo = CType(filePath, String)
        s_Ext = Path.GetExtension(CType(filePath, String))

        Try
            s_archivo = CType(filePath, String)

            ' The extension from Path.GetExtension includes its leading dot, and it is matched
            ' against a resource string to choose the XSSF reader; the next branch chooses HSSF
            ' the same way.
            If s_Ext = ResourceStore.StringResources.eeh(1208) Then

                Dim l_Stream As FileStream
                Try
                    l_Stream = New FileStream(s_archivo, FileMode.Open, FileAccess.Read)
                    Dim w As XSSFWorkbook
                    ' The workbook constructor reads the stream, so the file is closed before the
                    ' sheet is walked.
                    Using l_Stream
                        w = New XSSFWorkbook(l_Stream)
                    End Using
                    Dim xssfworkbookSheet As XSSFSheet
                    xssfworkbookSheet = CType(w.GetSheetAt(0), XSSFSheet)
                    Dim xssfworkbookSheetEnumerator As System.Collections.IEnumerator
                    xssfworkbookSheetEnumerator = xssfworkbookSheet.GetRowEnumerator

                    Dim dt As System.Data.DataTable
                    dt = New System.Data.DataTable
                    ' Column count comes from the sheet's first row only; a LastCellNum of 3 gives
                    ' columns A, B and C. If row 0 is absent, GetRow returns Nothing and the catch
                    ' handles it.
                    For cpt As Integer = 0 To xssfworkbookSheet.GetRow(0).LastCellNum - 1
                        dt.Columns.Add(Convert.ToChar(65 + cpt).ToString())
                    Next

                    ' The row enumerator yields only rows that exist in the sheet, so blank rows
                    ' in between produce no DataRow.
                    While xssfworkbookSheetEnumerator.MoveNext()
                        Dim currentSheetRow As XSSFRow
                        currentSheetRow = CType(xssfworkbookSheetEnumerator.Current, XSSFRow)
                        Dim dr As System.Data.DataRow
                        dr = dt.NewRow

                        ' A later row with more cells than the first row indexes past the table's
                        ' columns, and that exception lands in the catch below.
                        For indexCell As Integer = 0 To currentSheetRow.LastCellNum - 1
                            Dim currentSheetCell As XSSFCell
                            currentSheetCell = CType(currentSheetRow.GetCell(indexCell), XSSFCell)
                            If currentSheetCell Is Nothing Then
                                dr(indexCell) = Nothing
                            Else
                                ' Every value is stored as the cell's string form, not as a typed
                                ' number or date.
                                dr(indexCell) = currentSheetCell.ToString
                            End If
                        Next

                        dt.Rows.Add(dr)

                    End While
                    ' Drops the first enumerated row, treating it as a header; a sheet with a
                    ' header and 10 data rows yields 10 DataRows.
                    dt.Rows.RemoveAt(0)
                    p_result = True

                    ReadExcelToTable = dt
                    Exit Function

                Catch ex As Exception
                    ' After this dialog the function falls through with no assignment and so
                    ' returns Nothing.
                    p_result = False
                    Dim fm As New MyBox(ResourceStore.StringResources.eeh(1500), ResourceStore.StringResources.eeh(1462))
                    fm.ShowDialog()
                End Try
            ElseIf s_Ext = ResourceStore.StringResources.eeh(1540) Then

                ' Mirrors the XSSF branch with the HSSF types, including column naming and header
                ' removal.
                Try
                    Dim l_Stream As FileStream
                    l_Stream = New FileStream(s_archivo, FileMode.Open, FileAccess.Read)
                    Dim w As HSSFWorkbook
                    Using l_Stream
                        w = New HSSFWorkbook(l_Stream)
                    End Using
                    Dim hssfworkbookSheet As HSSFSheet
                    hssfworkbookSheet = CType(w.GetSheetAt(0), HSSFSheet)
                    Dim hssfworkbookSheetEnumerator As System.Collections.IEnumerator
                    hssfworkbookSheetEnumerator = hssfworkbookSheet.GetRowEnumerator
                    Dim dt As System.Data.DataTable
                    dt = New System.Data.DataTable
                    For cpt As Integer = 0 To hssfworkbookSheet.GetRow(0).LastCellNum - 1
                        dt.Columns.Add(Convert.ToChar(65 + cpt).ToString())
                    Next
                    While hssfworkbookSheetEnumerator.MoveNext()
                        Dim currentSheetRow As HSSFRow
                        currentSheetRow = CType(hssfworkbookSheetEnumerator.Current, HSSFRow)
                        Dim dr As System.Data.DataRow
                        dr = dt.NewRow
                        For indexCell As Integer = 0 To currentSheetRow.LastCellNum - 1
                            Dim currentSheetCell As HSSFCell
                            currentSheetCell = CType(currentSheetRow.GetCell(indexCell), HSSFCell)
                            If currentSheetCell Is Nothing Then
                                dr(indexCell) = Nothing
                            Else
                                dr(indexCell) = currentSheetCell.ToString
                            End If
                        Next
                        dt.Rows.Add(dr)
                    End While
                    dt.Rows.RemoveAt(0)
                    p_result = True

                    ReadExcelToTable = dt
                    Exit Function

                Catch ex As Exception
                    p_result = False
                    Dim fm As New MyBox(ResourceStore.StringResources.eeh(1500), ResourceStore.StringResources.eeh(1462))
                    fm.ShowDialog()
                End Try
            Else
                ' Any other extension is rejected without opening the file.
                p_result = False
                Dim fm As New MyBox(ResourceStore.StringResources.eeh(1552), ResourceStore.StringResources.eeh(1462))
                fm.ShowDialog()
            End If
        Catch ex As System.Exception
            ' Catches failures outside the inner blocks, such as a bad path passed to
            ' Path.GetExtension.
            p_result = False
            Dim fm As New MyBox(ResourceStore.StringResources.eeh(1552), ResourceStore.StringResources.eeh(1462))
            fm.ShowDialog()
        Finally
        End Try

    End Function

    ''' <summary>
    ''' p_DataTables must be an Object array of DataTables; all tables are appended to one sheet
    ''' under a single header row.
    ''' </summary>
    Public Shared Function ExportWorkbookWithDialog(ByVal p_DataTables As Object, ByVal p_Path As Object, ByRef p_Estado As ToolStripStatusLabel) As Boolean
        Dim sfdArchivo As SaveFileDialog
        Dim workbook As HSSFWorkbook
        Dim hssfsheetSheet As HSSFSheet
        Dim hssf_headerrowSheet As HSSFRow
        Dim hssf_rowSheet As HSSFRow
        Dim l_ms As MemoryStream

        Dim lastTable As Long = 0
        Dim row_cpt As Long = 0
        Dim tableIndex As Long
        Dim headerColumn As Integer
        Dim rowIndex As Integer
        Dim column As Integer

        ' UBound gives the last index, so with three tables lastTable is 2 and the loop runs 0 to 2.
        lastTable = UBound(CType(p_DataTables, Array), 1)

        '-------------------------------------------------------
        '   Generando el libro según el documento seleccionado
        '-------------------------------------------------------

        workbook = New HSSFWorkbook
        ' A single sheet receives every table.
        hssfsheetSheet = CType(workbook.CreateSheet(ResourceStore.StringResources.eeh(1634)), HSSFSheet)
        ' Row 0 is reserved for headers; data rows start at index 1.
        hssf_headerrowSheet = CType(hssfsheetSheet.CreateRow(0), HSSFRow)

        For tableIndex = 0 To lastTable

            ' Shows the total table count and the current 1-based table number between two
            ' resource strings.
            p_Estado.Text = ResourceStore.StringResources.eeh(1650) & CStr(lastTable + 1) & _
                ResourceStore.StringResources.eeh(1728) & CStr(tableIndex + 1)

            ' Headers come only from the first table; later tables are written by column position
            ' under those headers.
            If tableIndex = 0 Then
                For headerColumn = 0 To CType(CType(p_DataTables, Object())(CInt(tableIndex)), DataTable).Columns.Count - 1
                    hssf_headerrowSheet.CreateCell(headerColumn).SetCellValue(CType(CType(p_DataTables, Object())(CInt(tableIndex)), DataTable).Columns(headerColumn).ColumnName)
                Next
            End If

            For rowIndex = 0 To CType(CType(p_DataTables, Object())(CInt(tableIndex)), DataTable).Rows.Count - 1

                ' Counts data rows across all tables, so row numbering continues from one table to
                ' the next instead of restarting.
                row_cpt += 1

                ' Stops at the HSSF row limit: header row 0 plus data rows 1 to 65535 fit, so the
                ' 65536th data row aborts the export without saving.
                If row_cpt >= 65536 Then
                    p_Estado.Text = ResourceStore.StringResources.eeh(1734)
                    ExportWorkbookWithDialog = False
                    Exit Function
                End If

                hssf_rowSheet = CType(hssfsheetSheet.CreateRow(CInt(row_cpt)), HSSFRow)

                For column = 0 To CType(CType(p_DataTables, Object())(CInt(tableIndex)), DataTable).Columns.Count - 1
                    ' Each value is written as text through ToString, so numbers and dates lose
                    ' their type in the sheet.
                    hssf_rowSheet.CreateCell(column).SetCellValue(CType(CType(p_DataTables, Object())(CInt(tableIndex)), DataTable).Rows(rowIndex)(column).ToString)
                Next
            Next
        Next

        sfdArchivo = New SaveFileDialog
        sfdArchivo.Title = ResourceStore.StringResources.eeh(1244)
        sfdArchivo.FileName = ResourceStore.StringResources.eeh(1252)
        sfdArchivo.Filter = ResourceStore.StringResources.eeh(1848)
        sfdArchivo.DefaultExt = ResourceStore.StringResources.eeh(1234)
        sfdArchivo.InitialDirectory = CType(p_Path, String)
        ' Restores the process working directory after the dialog closes.
        sfdArchivo.RestoreDirectory = True

        If sfdArchivo.ShowDialog() = DialogResult.OK Then
            ' Any existing file at the chosen path is deleted before the new one is written.
            If Dir(sfdArchivo.FileName, FileAttribute.Normal) <> "" Then
                Kill(sfdArchivo.FileName)
            End If

            l_ms = New MemoryStream()
            ' Serializes the whole workbook into memory first, and the bytes then go to disk in
            ' one write.
            workbook.Write(l_ms)
            WriteStreamToFile(l_ms, sfdArchivo.FileName)
            workbook = Nothing
            l_ms.Close()
            l_ms.Dispose()

            ExportWorkbookWithDialog = True
        Else
            ' When the dialog is cancelled, the built workbook is discarded and the status label
            ' shows a resource message.
            workbook = Nothing
            p_Estado.Text = ResourceStore.StringResources.eeh(1898)
            ExportWorkbookWithDialog = False
        End If

    End Function

End Class
End Namespace
