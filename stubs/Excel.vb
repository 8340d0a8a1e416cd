' Stand-in for Microsoft Excel's COM automation object ("Excel.Application"). Excel is a host
' program that can't be had here. The program's exporters reach it through
' CreateObject("Excel.Application") and use it late-bound, so this library gives a class with
' that ProgId. It has only the members those exporters call, and does the work with NPOI:
' workbooks are NPOI workbooks, and Copy/PasteSpecial copy cell values and number formats
' between them.
Namespace ExcelStandIn

    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Private ReadOnly _workbooks As Workbooks

        ' The range last Copy()'d, which PasteSpecial writes out.
        Friend CopiedRange As Range

        ' There are no prompts to show here.
        Public Property DisplayAlerts As Boolean = True

        Public Sub New()
            _workbooks = New Workbooks(Me)
        End Sub

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return _workbooks
            End Get
        End Property

        ' Forgets the copied range.
        Public Sub Quit()
            CopiedRange = Nothing
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly _app As Application

        Friend Sub New(ByVal app As Application)
            _app = app
        End Sub

        ' A new workbook with one empty sheet, named as Excel names it.
        Public Function Add() As Workbook
            Dim book As IWorkbook = New XSSFWorkbook()
            book.CreateSheet("Sheet1")
            Return New Workbook(_app, book)
        End Function

        ' Reads an .xls (HSSF) or .xlsx (XSSF) file; NPOI tells them apart by content.
        Public Function Open(ByVal path As String) As Workbook
            Using stream As New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Return New Workbook(_app, WorkbookFactory.Create(stream))
            End Using
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly App As Application
        Friend ReadOnly Book As IWorkbook
        Private ReadOnly _sheets As Sheets

        ' The cell style made in Book for each number format pasted into it.
        Friend ReadOnly Styles As New Dictionary(Of String, ICellStyle)

        Friend Sub New(ByVal app As Application, ByVal book As IWorkbook)
            Me.App = app
            Me.Book = book
            _sheets = New Sheets(Me)
        End Sub

        Public ReadOnly Property Sheets As Sheets
            Get
                Return _sheets
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return _sheets
            End Get
        End Property

        ' Writes .xlsx for a path ending in .xlsx and .xls (HSSF) for any other path; a path with
        ' no extension gets .xlsx, as in Excel. When the workbook is of the other kind, its sheets'
        ' cell values and number formats are copied into a new one first.
        Public Sub SaveAs(ByVal path As String)
            If IO.Path.GetExtension(path) = "" Then path = path & ".xlsx"
            Dim asXlsx As Boolean = String.Equals(IO.Path.GetExtension(path), ".xlsx", StringComparison.OrdinalIgnoreCase)
            Dim output As IWorkbook = Book
            Dim outputStyles As New Dictionary(Of String, ICellStyle)
            If asXlsx <> (TypeOf Book Is XSSFWorkbook) Then
                If asXlsx Then output = New XSSFWorkbook() Else output = New HSSFWorkbook()
                For i As Integer = 0 To Book.NumberOfSheets - 1
                    Dim source As ISheet = Book.GetSheetAt(i)
                    Dim target As ISheet = output.CreateSheet(source.SheetName)
                    Dim rows As IEnumerator = source.GetRowEnumerator()
                    While rows.MoveNext()
                        Dim row As IRow = rows.Current
                        For Each cell As ICell In row.Cells
                            Range.CopyValue(cell, target, row.RowNum, cell.ColumnIndex, outputStyles)
                        Next
                    End While
                Next
            End If
            Using stream As New FileStream(path, FileMode.Create, FileAccess.Write)
                output.Write(stream)
            End Using
        End Sub

        ' Nothing is held open.
        Public Sub Close()
        End Sub
    End Class

    ' A workbook's Sheets, which is also its Worksheets.
    Public Class Sheets
        Private ReadOnly _owner As Workbook

        Friend Sub New(ByVal owner As Workbook)
            _owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _owner.Book.NumberOfSheets
            End Get
        End Property

        ' 1-based, as in Excel.
        Default Public ReadOnly Property Item(ByVal index As Integer) As Worksheet
            Get
                Return New Worksheet(_owner, _owner.Book.GetSheetAt(index - 1))
            End Get
        End Property

        ' Inserts a new empty sheet before the given one and returns it. Like Excel, it takes the
        ' first free name of the form SheetN, counting on from the number of sheets.
        Public Function Add(ByVal before As Worksheet) As Worksheet
            Dim book As IWorkbook = _owner.Book
            Dim position As Integer = book.GetSheetIndex(before.Sheet)
            Dim n As Integer = book.NumberOfSheets + 1
            While book.GetSheetIndex("Sheet" & n) >= 0
                n = n + 1
            End While
            Dim sheet As ISheet = book.CreateSheet("Sheet" & n)
            book.SetSheetOrder(sheet.SheetName, position)
            Return New Worksheet(_owner, sheet)
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly Owner As Workbook
        Friend ReadOnly Sheet As ISheet

        Friend Sub New(ByVal owner As Workbook, ByVal sheet As ISheet)
            Me.Owner = owner
            Me.Sheet = sheet
        End Sub

        Public Property Name As String
            Get
                Return Sheet.SheetName
            End Get
            Set(ByVal value As String)
                ' Excel refuses names longer than 31 characters.
                If value.Length > 31 Then Throw New ArgumentException("Sheet name longer than 31 characters: " & value)
                Owner.Book.SetSheetName(Owner.Book.GetSheetIndex(Sheet), value)
            End Set
        End Property

        ' From the first to the last row and column that hold a value; A1 alone on an empty sheet.
        Public ReadOnly Property UsedRange As Range
            Get
                Dim firstRow As Integer = Integer.MaxValue
                Dim firstColumn As Integer = Integer.MaxValue
                Dim lastRow As Integer = 1
                Dim lastColumn As Integer = 1
                Dim rows As IEnumerator = Sheet.GetRowEnumerator()
                While rows.MoveNext()
                    Dim row As IRow = rows.Current
                    For Each cell As ICell In row.Cells
                        If cell.CellType <> CellType.Blank Then
                            firstRow = Math.Min(firstRow, row.RowNum + 1)
                            firstColumn = Math.Min(firstColumn, cell.ColumnIndex + 1)
                            lastRow = Math.Max(lastRow, row.RowNum + 1)
                            lastColumn = Math.Max(lastColumn, cell.ColumnIndex + 1)
                        End If
                    Next
                End While
                If firstRow = Integer.MaxValue Then Return New Range(Me, 1, 1, 1, 1)
                Return New Range(Me, firstRow, firstColumn, lastRow, lastColumn)
            End Get
        End Property

        ' 1-based, as in Excel.
        Public ReadOnly Property Cells(ByVal row As Integer, ByVal column As Integer) As Range
            Get
                Return New Range(Me, row, column, row, column)
            End Get
        End Property

        ' The block between two cells, whichever corners they are.
        Public Function Range(ByVal cell1 As Range, ByVal cell2 As Range) As Range
            Return New Range(Me, Math.Min(cell1.FirstRow, cell2.FirstRow), Math.Min(cell1.FirstColumn, cell2.FirstColumn),
                             Math.Max(cell1.LastRow, cell2.LastRow), Math.Max(cell1.LastColumn, cell2.LastColumn))
        End Function

        Public Sub Activate()
            Owner.Book.SetActiveSheet(Owner.Book.GetSheetIndex(Sheet))
        End Sub
    End Class

    ' A block of cells, with 1-based row and column numbers. Rows and Columns give the same block
    ' counted by rows or by columns; otherwise Count counts cells.
    Public Class Range
        Friend ReadOnly Owner As Worksheet
        Friend ReadOnly FirstRow, FirstColumn, LastRow, LastColumn As Integer
        Private ReadOnly _countBy As String

        Friend Sub New(ByVal owner As Worksheet, ByVal firstRow As Integer, ByVal firstColumn As Integer, ByVal lastRow As Integer, ByVal lastColumn As Integer, Optional ByVal countBy As String = "")
            Me.Owner = owner
            Me.FirstRow = firstRow
            Me.FirstColumn = firstColumn
            Me.LastRow = lastRow
            Me.LastColumn = lastColumn
            _countBy = countBy
        End Sub

        ' The number of its first row and of its first column.
        Public ReadOnly Property Row As Integer
            Get
                Return FirstRow
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return FirstColumn
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Owner, FirstRow, FirstColumn, LastRow, LastColumn, "rows")
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Owner, FirstRow, FirstColumn, LastRow, LastColumn, "columns")
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Dim rowCount As Integer = LastRow - FirstRow + 1
                Dim columnCount As Integer = LastColumn - FirstColumn + 1
                If _countBy = "rows" Then Return rowCount
                If _countBy = "columns" Then Return columnCount
                Return rowCount * columnCount
            End Get
        End Property

        ' Nothing to show here.
        Public Sub [Select]()
        End Sub

        Public Sub Copy()
            Owner.Owner.App.CopiedRange = Me
        End Sub

        ' As xlPasteAll (-4104), the one paste the callers ask for: writes the copied block's cell
        ' values and number formats with its top-left cell here. Cells that are empty in the
        ' copied block are left empty here too.
        Public Sub PasteSpecial(ByVal paste As Integer)
            Dim copied As Range = Owner.Owner.App.CopiedRange
            Dim source As ISheet = copied.Owner.Sheet
            Dim target As ISheet = Owner.Sheet
            For r As Integer = 0 To copied.LastRow - copied.FirstRow
                Dim sourceRow As IRow = source.GetRow(copied.FirstRow - 1 + r)
                For c As Integer = 0 To copied.LastColumn - copied.FirstColumn
                    Dim cell As ICell = Nothing
                    If sourceRow IsNot Nothing Then cell = sourceRow.GetCell(copied.FirstColumn - 1 + c)
                    CopyValue(cell, target, FirstRow - 1 + r, FirstColumn - 1 + c, Owner.Owner.Styles)
                Next
            Next
        End Sub

        ' Puts the value of cell (a formula's cached value) at 0-based row and column of target,
        ' with its number format through the style that styles holds for it in target's workbook,
        ' made there the first time. An empty cell clears the target cell.
        Friend Shared Sub CopyValue(ByVal cell As ICell, ByVal target As ISheet, ByVal row As Integer, ByVal column As Integer, ByVal styles As Dictionary(Of String, ICellStyle))
            Dim type As CellType = CellType.Blank
            If cell IsNot Nothing Then type = cell.CellType
            If type = CellType.Formula Then type = cell.CachedFormulaResultType
            Dim targetRow As IRow = target.GetRow(row)
            If type = CellType.Blank OrElse type = CellType.Unknown Then
                If targetRow IsNot Nothing AndAlso targetRow.GetCell(column) IsNot Nothing Then targetRow.RemoveCell(targetRow.GetCell(column))
                Return
            End If
            If targetRow Is Nothing Then targetRow = target.CreateRow(row)
            Dim targetCell As ICell = targetRow.CreateCell(column)
            Select Case type
                Case CellType.Numeric
                    targetCell.SetCellValue(cell.NumericCellValue)
                Case CellType.String
                    targetCell.SetCellValue(cell.StringCellValue)
                Case CellType.Boolean
                    targetCell.SetCellValue(cell.BooleanCellValue)
                Case CellType.Error
                    targetCell.SetCellErrorValue(cell.ErrorCellValue)
            End Select
            Dim format As String = cell.CellStyle.GetDataFormatString()
            If format = "" OrElse format = "General" Then Return
            Dim style As ICellStyle = Nothing
            If Not styles.TryGetValue(format, style) Then
                style = target.Workbook.CreateCellStyle()
                style.DataFormat = target.Workbook.CreateDataFormat().GetFormat(format)
                styles.Add(format, style)
            End If
            targetCell.CellStyle = style
        End Sub
    End Class

End Namespace
