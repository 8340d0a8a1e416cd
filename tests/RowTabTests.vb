''' <summary>
''' Job 7: the merge-by-row tab (FileBrowser.FileListForm) as Form1 holds it, its row tab clicked
''' first as a user would.
''' </summary>
<TestFixture>
Public Class RowTabTests
    ''' <summary>
    ''' Each test gets a new Form1 from ShowForm1, so the licence check never runs, and a new folder
    ''' for its workbooks.
    ''' </summary>
    Private form As Form1
    Private tab As FileBrowser.FileListForm
    Private folder As String

    ''' <summary>
    ''' A click five pixels inside the second tab header goes through the protected mouse handler,
    ''' so the tab control reacts as it would to a user. mergeByRow is read only after that click.
    ''' </summary>
    <SetUp>
    Public Sub ShowRowTab()
        form = ShowForm1()
        Dim second As Rectangle = form.TabControl1.GetTabBounds(1)
        Raise(form.TabControl1, "OnMouseClick", LeftClickAt(second.X + 5, second.Y + 5))
        tab = form.mergeByRow
        folder = NewFolder()
    End Sub

    ''' <summary>
    ''' Disposing the form after each test means no form from one test stays open into the next.
    ''' </summary>
    <TearDown>
    Public Sub CloseMain()
        form.Dispose()
    End Sub

    ''' <summary>
    ''' Button1 shows the folder dialog. Setting SelectedPath first makes the dialog open on the
    ''' test folder, and the queued answer presses OK.
    ''' </summary>
    Private Sub LoadFolder()
        tab.FolderBrowserDialog1.SelectedPath = folder
        Using answers As New Dialogs(Press("OK"))
            tab.Button1.PerformClick()
        End Using
    End Sub

    ''' <summary>
    ''' Lists the folder, then moves its rows to ListView2 one by one with Button2, so that
    ''' ListView2 holds them in this order whatever order the folder lists them in.
    ''' </summary>
    Private Sub Choose(ParamArray names As String())
        LoadFolder()
        For Each name As String In names
            ' RowOf throws if a name is not in ListView1, so every name passed must be a workbook
            ' in the folder.
            RowOf(tab.ListView1, name).Checked = True
            tab.Button2.PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' Merges ListView2 with Button4 in Excel mode with these boxes, saving to a new file.
    ''' </summary>
    Private Function Merge(ByVal box1 As Boolean, ByVal box3 As Boolean, ByVal extension As String) As String
        ' Both boxes are set on every call, so one merge's choices never carry into the next
        ' within a test.
        tab.CheckBox1.Checked = box1
        tab.CheckBox3.Checked = box3
        Dim result As String = Path.Combine(NewFolder(), "merged" & extension)
        Using answers As New Dialogs(SaveAs(result))
            tab.Button4.PerformClick()
            ' The one queued answer goes to the save dialog. The notice that follows finds the
            ' queue empty and is closed by the timer.
            Assert.That(answers.Seen.Count, [Is].EqualTo(2), "the save dialog, then the notice")
            Assert.That(answers.Notices(), [Is].EqualTo({""}), "done, and no error")
        End Using
        ' The expected marks assume two rows, so this helper fits the two-file tests.
        Assert.That(Marks(tab.ListView2), [Is].EqualTo("xx"), "each row checked as its file is done")
        Return result
    End Function

    <Test>
    Public Sub Job7a_Button1ListsTheFolderAndSubfoldersOnlyWithCheckBox2()
        ' One workbook sits at the top of the folder and one in a subfolder; CheckBox2 decides
        ' whether the scan goes down into it.
        Dim top As String = MakeWorkbook(Path.Combine(folder, "a.xlsx"), {New Object() {"item"}})
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        Dim inner As String = MakeWorkbook(Path.Combine(folder, "sub", "b.xls"), {New Object() {"item"}})
        ' Watch is hooked before the load so it records Button1's Enabled changes, including the
        ' program's own pair around the listing after the folder dialog closes.
        Dim states As List(Of String) = Watch(tab.Button1, tab.ListView1)
        tab.CheckBox2.Checked = True
        LoadFolder()
        ' Each row holds an empty first cell, the running number, the name, the size from KB and
        ' the full path. The subfolder's file comes after the top one.
        Assert.That(Cells(tab.ListView1), [Is].EqualTo({"|1|a.xlsx|" & KB(top) & "|" & top, "|2|b.xls|" & KB(inner) & "|" & inner}))
        Assert.That(states.GetRange(states.Count - 2, 2), [Is].EqualTo({"False/0", "True/2"}), "off before the first row, on after the last")
        Assert.That(tab.ToolStripStatusLabel1.Text, [Is].EqualTo(folder))
        tab.CheckBox2.Checked = False
        LoadFolder()
        ' With CheckBox2 off, b.xls in the subfolder is no longer listed, and a.xlsx is numbered 1
        ' again instead of continuing from the previous load.
        Assert.That(Listed(tab.ListView1), [Is].EqualTo("1 a.xlsx"), "the list is cleared and numbered from 1 again")
        ' p and q each get a workbook and an inner folder with mode 0, which grants no read, write
        ' or search access.
        For Each name As String In {"p", "q"}
            MakeBooks(Directory.CreateDirectory(Path.Combine(folder, name)).FullName, name & ".xls")
            chmod(Directory.CreateDirectory(Path.Combine(folder, name, "denied")).FullName, 0)
        Next
        tab.CheckBox2.Checked = True
        ' Root reads every folder, so the scan runs as nobody, a user whom "denied" shuts out.
        seteuid(65534)
        Try
            LoadFolder()
        Finally
            ' Going back to uid 0 in Finally keeps the rest of the run, teardown included, under
            ' root even if the load throws.
            seteuid(0)
        End Try
        ' EquivalentTo ignores order, so only the set of names is checked. b.xls in sub is still
        ' found beside p.xls and q.xls, while the two denied folders add nothing.
        Assert.That((From item As ListViewItem In tab.ListView1.Items Select item.SubItems(2).Text), [Is].EquivalentTo({"a.xlsx", "b.xls", "p.xls", "q.xls"}), "a folder that denies access is passed over")
    End Sub

    ''' <summary>
    ''' Both declarations call the C library directly; their return codes are never checked here.
    ''' </summary>
    Private Declare Function chmod Lib "libc" (ByVal path As String, ByVal mode As Integer) As Integer
    Private Declare Function seteuid Lib "libc" (ByVal uid As Integer) As Integer

    <Test>
    Public Sub Job7b_ButtonsMoveCheckedRowsAndLinksAndMenusMarkThem()
        MakeBooks(folder, "a.xlsx", "b.xlsx", "c.xlsx", "d.xlsx")
        Choose("a.xlsx", "b.xlsx", "c.xlsx", "d.xlsx")
        Assert.That(Listed(tab.ListView2), [Is].EqualTo("1 a.xlsx|2 b.xlsx|3 c.xlsx|4 d.xlsx"))
        RowOf(tab.ListView2, "b.xlsx").Checked = True
        RowOf(tab.ListView2, "d.xlsx").Checked = True
        ' Button3 moves the checked rows of ListView2 back to ListView1, and both lists are
        ' renumbered from 1 in their remaining order.
        tab.Button3.PerformClick()
        Assert.That(Listed(tab.ListView1), [Is].EqualTo("1 b.xlsx|2 d.xlsx"))
        Assert.That(Listed(tab.ListView2), [Is].EqualTo("1 a.xlsx|2 c.xlsx"))
        ' Each step shows two rows of one list and two of the other. Checking the first row gives
        ' x-, invert gives -x, all gives xx and none gives --. From -- the menu's invert gives xx.
        ' The other list stays -- throughout.
        Dim expected As String = "x-|-- -x|-- xx|-- --|-- xx|-- --|-- xx|-- --|--"
        Assert.That(MarkSteps(tab.ListView1, tab.ListView2, tab.LinkLabel1, tab.LinkLabel2, tab.LinkLabel3, tab.SelectAllMenuItem1, tab.DeselectAllMenuItem1, tab.InvertSelectionMenuItem1), [Is].EqualTo(expected))
        ' The same steps run on ListView2, using links 4 to 6 and the menu items without a number,
        ' with ListView1 as the untouched list.
        Assert.That(MarkSteps(tab.ListView2, tab.ListView1, tab.LinkLabel4, tab.LinkLabel5, tab.LinkLabel6, tab.SelectAllMenuItem, tab.DeselectAllMenuItem, tab.InvertSelectionMenuItem), [Is].EqualTo(expected))
        ' Or on Booleans evaluates both calls, so both lists are checked for a width change.
        Assert.That(Resizes(tab.ListView1) Or Resizes(tab.ListView2), [Is].False, "columns keep their widths")
    End Sub

    <Test>
    Public Sub RowTab_MenuMovesAndRemovalsRenumberBothLists()
        MakeBooks(folder, "a.xls", "b.xls", "c.xls", "d.xls", "e.xls", "f.xls")
        Choose("a.xls", "b.xls", "c.xls", "d.xls", "e.xls", "f.xls")
        ' Items 3 and 4 move selected and checked rows from ListView2 to ListView1. Items 5 and 6
        ' remove selected and checked rows from ListView1. Items 7 and 8 move rows from ListView1
        ' to ListView2. Items 1 and 2 remove rows from ListView2.
        RowOf(tab.ListView2, "b.xls").Selected = True
        tab.ToolStripMenuItem3.PerformClick()
        Assert.That(Listed(tab.ListView1) & " / " & Listed(tab.ListView2), [Is].EqualTo("1 b.xls / 1 a.xls|2 c.xls|3 d.xls|4 e.xls|5 f.xls"))
        For Each name As String In {"a.xls", "d.xls", "e.xls"}
            RowOf(tab.ListView2, name).Checked = True
        Next
        tab.ToolStripMenuItem4.PerformClick()
        ' Moved rows are added after the rows already there, in list order, so a, d and e follow b
        ' and take the numbers 2 to 4.
        Assert.That(Listed(tab.ListView1) & " / " & Listed(tab.ListView2), [Is].EqualTo("1 b.xls|2 a.xls|3 d.xls|4 e.xls / 1 c.xls|2 f.xls"))
        RowOf(tab.ListView1, "a.xls").Selected = True
        tab.ToolStripMenuItem5.PerformClick()
        Assert.That(Listed(tab.ListView1), [Is].EqualTo("1 b.xls|2 d.xls|3 e.xls"))
        RowOf(tab.ListView1, "d.xls").Checked = True
        tab.ToolStripMenuItem6.PerformClick()
        Assert.That(Listed(tab.ListView1), [Is].EqualTo("1 b.xls|2 e.xls"))
        RowOf(tab.ListView1, "b.xls").Selected = True
        tab.ToolStripMenuItem7.PerformClick()
        Assert.That(Listed(tab.ListView1) & " / " & Listed(tab.ListView2), [Is].EqualTo("1 e.xls / 1 c.xls|2 f.xls|3 b.xls"))
        RowOf(tab.ListView1, "e.xls").Checked = True
        tab.ToolStripMenuItem8.PerformClick()
        Assert.That(Listed(tab.ListView1) & " / " & Listed(tab.ListView2), [Is].EqualTo(" / 1 c.xls|2 f.xls|3 b.xls|4 e.xls"))
        RowOf(tab.ListView2, "f.xls").Selected = True
        tab.ToolStripMenuItem1.PerformClick()
        Assert.That(Listed(tab.ListView2), [Is].EqualTo("1 c.xls|2 b.xls|3 e.xls"))
        RowOf(tab.ListView2, "c.xls").Checked = True
        RowOf(tab.ListView2, "e.xls").Checked = True
        tab.ToolStripMenuItem2.PerformClick()
        Assert.That(Listed(tab.ListView2), [Is].EqualTo("1 b.xls"))
    End Sub

    ''' <summary>
    ''' Each file: sheet S1 with a header row and data (a.xlsx's from row 2), sheet S2 with another
    ''' header and data.
    ''' </summary>
    Private Sub MakeTwoSheetBooks()
        ' a.xlsx starts with an empty row, so its header is the second row. b.xls has a date cell,
        ' written with the yyyy-mm-dd format, after its number.
        MakeWorkbook(Path.Combine(folder, "a.xlsx"), {New Object() {}, New Object() {"item", "qty"}, New Object() {"pen", 2.0}, New Object() {"ink", 5.0}},
                                                     {New Object() {"note"}, New Object() {"a2"}})
        MakeWorkbook(Path.Combine(folder, "b.xls"), {New Object() {"item", "qty"}, New Object() {"cap", 15.0, #7/15/2023#}},
                                                    {New Object() {"note"}, New Object() {"b2"}, New Object() {"b3"}})
        ' Choose fixes ListView2's order as a.xlsx, then b.xls. That order sets the order of rows
        ' and sheets in every merged result below.
        Choose("a.xlsx", "b.xls")
    End Sub

    <Test>
    Public Sub Job7c_ExcelModeStacksRows_SheetOneWithoutBoxes_EverySheetWithCheckBox1()
        MakeTwoSheetBooks()
        ' Without boxes, only each file's first sheet goes into one Sheet1. All of a.xlsx's rows
        ' stay, the empty first row included. b.xls loses its first row, the repeated header. The
        ' date keeps its format.
        Assert.That(Sheets(Merge(False, False, ".xlsx")), [Is].EqualTo({"Sheet1:  / item,qty / pen,2 / ink,5 / cap,15,2023-07-15 as yyyy-mm-dd"}))
        ' CheckBox1 adds the other sheets in file order, a's two and then b's two. The first row
        ' of every sheet after the first file is dropped, so b's note row goes too.
        Assert.That(Sheets(Merge(True, False, ".xls")), [Is].EqualTo({"Sheet1:  / item,qty / pen,2 / ink,5 / note / a2 / cap,15,2023-07-15 as yyyy-mm-dd / b2 / b3"}),
                    "the first file keeps each sheet's first row, later files drop it")
        Assert.That(tab.Button4.Enabled And tab.CheckBox1.Enabled And tab.ListView2.Enabled, [Is].True)
    End Sub

    <Test>
    Public Sub Job7c_ExcelModeGivesSheetsOfTheirOwn_FirstSheetsWithCheckBox3_EverySheetWithBoth()
        MakeTwoSheetBooks()
        ' CheckBox3 copies each chosen sheet to a sheet of its own, keeping every row. Each is
        ' named by its file's name without extension plus a count that runs on across files. An
        ' empty Sheet1 is left last.
        Assert.That(Sheets(Merge(False, True, ".xls")), [Is].EqualTo({"a(1):  / item,qty / pen,2 / ink,5", "b(2): item,qty / cap,15,2023-07-15 as yyyy-mm-dd", "Sheet1: "}))
        Assert.That(Sheets(Merge(True, True, ".xlsx")), [Is].EqualTo({"a(1):  / item,qty / pen,2 / ink,5", "a(2): note / a2", "b(3): item,qty / cap,15,2023-07-15 as yyyy-mm-dd", "b(4): note / b2 / b3", "Sheet1: "}))
    End Sub

    <Test>
    Public Sub Job7d_NpoiModeRefusesTheFirstFileWithANoticeAndSavesNothing()
        MakeTwoSheetBooks()
        ' Checking RadioButton2 changes the merge mode from the one Merge uses. With no answers
        ' queued, the timer closes the notice, and a Seen count of 1 shows that no save dialog
        ' opened.
        tab.RadioButton2.Checked = True
        Using answers As New Dialogs()
            tab.Button4.PerformClick()
            Assert.That(answers.Seen.Count, [Is].EqualTo(1), "no save dialog")
            Assert.That(answers.Notices(), [Is].EqualTo({""}))
        End Using
        ' No row is checked, so no file was marked done, and the button and list are usable again.
        Assert.That(Marks(tab.ListView2), [Is].EqualTo("--"))
        Assert.That(tab.Button4.Enabled And tab.ListView2.Enabled, [Is].True)
    End Sub

    <Test>
    Public Sub Job7e_OneFileOrNoneGetsOnlyANotice()
        MakeBooks(folder, "a.xlsx")
        Choose("a.xlsx")
        ' The loop runs first with one chosen file and then, after ToolStripMenuItem1 removes it,
        ' with none. Each pass must end in a single notice and leave Button4, Button1 and
        ' CheckBox3 enabled.
        For Each count As Integer In {1, 0}
            Using answers As New Dialogs()
                tab.Button4.PerformClick()
                Assert.That(answers.Seen.Count = 1 And answers.Notices().Count = 1, [Is].True, count & " file(s): a notice only")
            End Using
            Assert.That(Marks(tab.ListView2), [Is].EqualTo(New String("-"c, count)))
            Assert.That(tab.Button4.Enabled And tab.Button1.Enabled And tab.CheckBox3.Enabled, [Is].True)
            ' In this single-line If, both statements after Then belong to it, so the removal
            ' happens only on the first pass, which empties ListView2 for the second.
            If count = 1 Then RowOf(tab.ListView2, "a.xlsx").Selected = True : tab.ToolStripMenuItem1.PerformClick()
        Next
    End Sub

    <Test>
    Public Sub Job7e_UnregisteredFiveFilesMergeAndSixAreRefusedBeforeAnythingIsRead()
        ' Each of the six files holds a header n and its own number, so the merged sheet shows
        ' which files got in.
        Dim names As New List(Of String)
        For i As Integer = 1 To 6
            names.Add("f" & i & ".xlsx")
            MakeWorkbook(Path.Combine(folder, names(i - 1)), {New Object() {"n"}, New Object() {CDbl(i)}})
        Next
        Choose(names.ToArray())
        ' ShowForm1 keeps the licence check from running, so the form stays unregistered. Six
        ' files then give only a notice, and no row is marked.
        Using answers As New Dialogs()
            tab.Button4.PerformClick()
            Assert.That(answers.Seen.Count = 1 And answers.Notices().Count = 1, [Is].True, "a notice only")
        End Using
        Assert.That(Marks(tab.ListView2), [Is].EqualTo("------"), "no file was read")
        Assert.That(tab.Button4.Enabled, [Is].True)
        ' Removing f6 leaves five files, which are merged. The header comes from f1, and each
        ' later file adds only its number.
        RowOf(tab.ListView2, "f6.xlsx").Selected = True
        tab.ToolStripMenuItem1.PerformClick()
        Dim result As String = Path.Combine(NewFolder(), "five.xlsx")
        Using answers As New Dialogs(SaveAs(result))
            tab.Button4.PerformClick()
        End Using
        Assert.That(Marks(tab.ListView2), [Is].EqualTo("xxxxx"))
        Assert.That(Sheets(result), [Is].EqualTo({"Sheet1: n / 1 / 2 / 3 / 4 / 5"}))
    End Sub
End Class

''' <summary>
''' What the tab tests share: the lists as text, clicks on links, and workbooks as text.
''' </summary>
Friend Module TabTestHelpers

    Friend Sub ClickLink(ByVal link As LinkLabel)
        ' Raising the protected handler with the label's first link stands for a click on the link
        ' text.
        Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
    End Sub

    ''' <summary>
    ''' Whether a drag of column 2's border would change its width.
    ''' </summary>
    Friend Function Resizes(ByVal list As ListView) As Boolean
        Dim width As Integer = list.Columns(2).Width
        ' The request is 40 pixels wider than the current width, and NewWidth starts at that wider
        ' value. At width 100 the request is 140, so a handler that only cancels still leaves 140
        ' and the result is True; only Cancel plus NewWidth set back to 100 gives False.
        Dim e As New ColumnWidthChangingEventArgs(2, width + 40)
        Raise(list, "OnColumnWidthChanging", e)
        Return Not e.Cancel Or e.NewWidth <> width
    End Function

    ''' <summary>
    ''' The control's Enabled and the list's row count at each change of Enabled. A modal dialog
    ''' turns it off and on too, so the program's own changes are the last ones after a dialog.
    ''' </summary>
    Friend Function Watch(ByVal control As Control, ByVal list As ListView) As List(Of String)
        Dim states As New List(Of String)
        ' The row count is read at the moment of each change, so False/0 means the button went off
        ' before any row was added.
        AddHandler control.EnabledChanged, Sub() states.Add(control.Enabled & "/" & list.Items.Count)
        Return states
    End Function

    ''' <summary>
    ''' Marks of the list and of the other list after each step: first row checked, then the
    ''' invert, all and none links, then the invert, none, all and none menu items.
    ''' </summary>
    Friend Function MarkSteps(ByVal list As ListView, ByVal other As ListView, ByVal allLink As LinkLabel, ByVal noneLink As LinkLabel, ByVal invertLink As LinkLabel,
                              ByVal allItem As ToolStripItem, ByVal noneItem As ToolStripItem, ByVal invertItem As ToolStripItem) As String
        ' The menu steps are PerformClick delegates, which run the items' click handling without
        ' opening their menu.
        Dim steps As Action() = {Sub() list.Items(0).Checked = True, Sub() ClickLink(invertLink), Sub() ClickLink(allLink), Sub() ClickLink(noneLink),
                                 AddressOf invertItem.PerformClick, AddressOf noneItem.PerformClick, AddressOf allItem.PerformClick, AddressOf noneItem.PerformClick}
        Dim seen As New List(Of String)
        For Each [step] As Action In steps
            [step]()
            seen.Add(Marks(list) & "|" & Marks(other))
        Next
        Return String.Join(" ", seen)
    End Function

    Friend Sub MakeBooks(ByVal folder As String, ParamArray names As String())
        For Each name As String In names
            ' Each workbook holds a header row and one data row with the file's own name and 1.
            MakeWorkbook(Path.Combine(folder, name), {New Object() {"item", "qty"}, New Object() {name, 1.0}})
        Next
    End Sub

    Friend Function KB(ByVal file As String) As String
        ' Math.Round rounds halves to even: 1536 bytes give 1.5, which rounds to 2, and 2560 bytes
        ' give 2.5, which also rounds to 2.
        Return Math.Round(New FileInfo(file).Length / 1024).ToString()
    End Function

    Friend Function RowOf(ByVal list As ListView, ByVal name As String) As ListViewItem
        ' Column 2 holds the file name. First throws when no row has that name, which fails the
        ' test at that point.
        Return (From item As ListViewItem In list.Items Where item.SubItems(2).Text = name).First()
    End Function

    ''' <summary>
    ''' Each row as its number and name: "1 a.xlsx|2 b.xls".
    ''' </summary>
    Friend Function Listed(ByVal list As ListView) As String
        Return String.Join("|", From item As ListViewItem In list.Items Select item.SubItems(1).Text & " " & item.SubItems(2).Text)
    End Function

    Friend Function Cells(ByVal list As ListView) As String()
        ' Every subitem, the row's own text first, is joined with |.
        Return (From item As ListViewItem In list.Items Select String.Join("|", From cell As ListViewItem.ListViewSubItem In item.SubItems Select cell.Text)).ToArray()
    End Function

    ''' <summary>
    ''' Each row's check mark: "x" checked, "-" not.
    ''' </summary>
    Friend Function Marks(ByVal list As ListView) As String
        Return String.Concat(From item As ListViewItem In list.Items Select If(item.Checked, "x", "-"))
    End Function

    ''' <summary>
    ''' Each sheet as "name: row / row", a row's cells joined by commas.
    ''' </summary>
    Friend Function Sheets(ByVal file As String) As String()
        ' String.Join writes an empty cell as nothing between commas, and an empty row as nothing
        ' between slashes.
        Return (From sheet In ReadWorkbook(file) Select sheet.Key & ": " & String.Join(" / ", From row In sheet.Value Select String.Join(",", row))).ToArray()
    End Function
End Module
