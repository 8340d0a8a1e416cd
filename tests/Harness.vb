Imports System.ComponentModel
Imports System.Reflection
Imports NPOI.SS.UserModel

''' <summary>
''' What the tests share: Form1 built as the program builds it (its licence worker held busy so
''' that it never runs), the program's modal dialogs answered from a timer as a user would, and
''' workbooks made and read back with NPOI.
''' </summary>
Friend Module Harness

    ''' <summary>
    ''' Form1 shown, its Load run: the tabs are added and, since the worker is busy, the licence
    ''' check is not started, so neither it nor its completion runs.
    ''' </summary>
    Friend Function ShowForm1() As Form1
        Dim form As New Form1()
        Dim busy As New BackgroundWorker()
        AddHandler busy.DoWork, Sub() Threading.Thread.Sleep(Threading.Timeout.Infinite)
        busy.RunWorkerAsync()
        form.BackgroundWorker1 = busy
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Runs Form1's own completion of the licence worker as if the hardware DLL had answered
    ''' these IDs: every candidate is checked, none is registered, and 购买 is enabled.
    ''' </summary>
    Friend Sub FailLicenceCheck(ByVal form As Form1, ByVal hardwareIds As String)
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        GetType(Form1).GetField("strreturn", flags).SetValue(form, Runtime.InteropServices.Marshal.StringToHGlobalAnsi(hardwareIds))
        GetType(Form1).GetMethod("BackgroundWorker1_RunWorkerCompleted", flags).Invoke(form, {form.BackgroundWorker1, Nothing})
    End Sub

    ''' <summary>
    ''' Calls a control's protected On... method, as the window system would on a mouse event.
    ''' </summary>
    Friend Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    Friend Function LeftClickAt(ByVal x As Integer, ByVal y As Integer) As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
    End Function

    ''' <summary>
    ''' The form's control of that type whose Text is text, searched through its children.
    ''' </summary>
    Friend Function Find(Of T As Control)(ByVal parent As Control, ByVal text As String) As T
        For Each child As Control In parent.Controls
            If TypeOf child Is T AndAlso child.Text = text Then Return CType(child, T)
            Dim inner As T = Find(Of T)(child, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Answers Mono's save dialog: types the path as the file name and presses Save.
    ''' </summary>
    Friend Function SaveAs(ByVal path As String) As Action(Of Form)
        Return Sub(dialog)
                   For Each child As Control In dialog.Controls
                       If child.GetType() Is GetType(ComboBox) AndAlso CType(child, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then child.Text = path
                   Next
                   Find(Of Button)(dialog, "Save").PerformClick()
               End Sub
    End Function

    Friend Function Press(ByVal buttonText As String) As Action(Of Form)
        Return Sub(dialog) Find(Of Button)(dialog, buttonText).PerformClick()
    End Function

    Friend ReadOnly CloseIt As Action(Of Form) = Sub(dialog) dialog.Close()

    ''' <summary>
    ''' A new empty folder for one test's files.
    ''' </summary>
    Friend Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "merge-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Writes a workbook (.xls or .xlsx by the extension) whose sheets hold the given rows; a
    ''' Double stays a number, a Date is a number formatted yyyy-mm-dd, anything else is text.
    ''' </summary>
    Friend Function MakeWorkbook(ByVal file As String, ParamArray sheets As Object()()()) As String
        Dim book As IWorkbook = If(file.EndsWith(".xlsx"), CType(New NPOI.XSSF.UserModel.XSSFWorkbook(), IWorkbook), New NPOI.HSSF.UserModel.HSSFWorkbook())
        For s As Integer = 0 To sheets.Length - 1
            Dim sheet As ISheet = book.CreateSheet("S" & (s + 1))
            For r As Integer = 0 To sheets(s).Length - 1
                Dim row As IRow = sheet.CreateRow(r)
                For c As Integer = 0 To sheets(s)(r).Length - 1
                    If TypeOf sheets(s)(r)(c) Is Double Then
                        row.CreateCell(c).SetCellValue(CDbl(sheets(s)(r)(c)))
                    ElseIf TypeOf sheets(s)(r)(c) Is Date Then
                        row.CreateCell(c).SetCellValue(CDate(sheets(s)(r)(c)))
                        row.GetCell(c).CellStyle = book.CreateCellStyle()
                        row.GetCell(c).CellStyle.DataFormat = book.CreateDataFormat().GetFormat("yyyy-mm-dd")
                    Else
                        row.CreateCell(c).SetCellValue(CStr(sheets(s)(r)(c)))
                    End If
                Next
            Next
        Next
        Using stream As New FileStream(file, FileMode.Create)
            book.Write(stream)
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Every sheet of a workbook as its name and rows of cell values (numbers as Double, dates as
    ''' "2023-07-15 as " and their number format, text as String, empty cells as Nothing).
    ''' </summary>
    Friend Function ReadWorkbook(ByVal file As String) As List(Of KeyValuePair(Of String, List(Of List(Of Object))))
        Dim result As New List(Of KeyValuePair(Of String, List(Of List(Of Object))))
        Using stream As New FileStream(file, FileMode.Open, FileAccess.Read)
            Dim book As IWorkbook = WorkbookFactory.Create(stream)
            For s As Integer = 0 To book.NumberOfSheets - 1
                Dim sheet As ISheet = book.GetSheetAt(s)
                Dim rows As New List(Of List(Of Object))
                For r As Integer = 0 To sheet.LastRowNum
                    Dim values As New List(Of Object)
                    Dim row As IRow = sheet.GetRow(r)
                    If row IsNot Nothing Then
                        For c As Integer = 0 To row.LastCellNum - 1
                            Dim cell As ICell = row.GetCell(c)
                            If cell Is Nothing OrElse cell.CellType = CellType.Blank Then
                                values.Add(Nothing)
                            ElseIf cell.CellType = CellType.Numeric AndAlso DateUtil.IsCellDateFormatted(cell) Then
                                values.Add(cell.DateCellValue.ToString("yyyy-MM-dd") & " as " & cell.CellStyle.GetDataFormatString())
                            ElseIf cell.CellType = CellType.Numeric Then
                                values.Add(cell.NumericCellValue)
                            Else
                                values.Add(cell.StringCellValue)
                            End If
                        Next
                    End If
                    rows.Add(values)
                Next
                result.Add(New KeyValuePair(Of String, List(Of List(Of Object)))(sheet.SheetName, rows))
            Next
        End Using
        Return result
    End Function
End Module

''' <summary>
''' Answers the modal forms that open while it lives, one answer each in order, from a timer
''' that runs inside their message loops; a modal form with no answer left is closed. Seen holds
''' every modal form it answered.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly timer As New Timer With {.Interval = 150}
    Public ReadOnly Seen As New List(Of Form)

    Public Sub New(ParamArray answers As Action(Of Form)())
        For Each answer As Action(Of Form) In answers
            Me.answers.Enqueue(answer)
        Next
        AddHandler timer.Tick, AddressOf Answer
        timer.Start()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        Dim top As Form = Nothing
        For Each open As Form In Application.OpenForms
            If open.Modal AndAlso open.Visible Then top = open
        Next
        If top Is Nothing OrElse Seen.Contains(top) Then Return
        Seen.Add(top)
        If answers.Count > 0 Then answers.Dequeue()(top) Else top.Close()
    End Sub

    ''' <summary>
    ''' The messages of the MyBox notices seen, in order.
    ''' </summary>
    Public Function Notices() As List(Of String)
        Dim result As New List(Of String)
        For Each form As Form In Seen
            If TypeOf form Is MyBox Then result.Add(CType(form, MyBox).Label1.Text)
        Next
        Return result
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        timer.Dispose()
    End Sub
End Class
