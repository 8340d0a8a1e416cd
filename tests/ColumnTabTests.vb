''' <summary>
''' Job 8: the merge-by-column tab (App.FileBrowser.MainForm) as Form1 holds it, the tab shown
''' first. Its listing lists nothing (its patterns are hidden strings), so rows are placed in
''' FileListView as the listing would place them.
''' </summary>
<TestFixture>
Public Class ColumnTabTests
    ''' <summary>
    ''' SetUp makes these again before each test, so each test has its own Form1, tab and folder.
    ''' </summary>
    Private form As Form1
    Private tab As App.FileBrowser.MainForm
    Private folder As String

    <SetUp>
    Public Sub ShowColumnTab()
        ' The column tab's TabItem is the tab shown first.
        form = ShowForm1()
        tab = form.mergeByColumn
        folder = NewFolder()
    End Sub

    <TearDown>
    Public Sub CloseMain()
        ' Disposing the form also disposes the tab, so no test sees another test's rows.
        form.Dispose()
    End Sub

    ''' <summary>
    ''' Adds rows to FileListView as AddFileItem does: blank, number, name, size, full path.
    ''' </summary>
    Private Sub Place(ParamArray names As String())
        For Each name As String In names
            Dim file As String = Path.Combine(folder, name)
            Dim item As New ListViewItem
            ' The number is the row's 1-based position when it is added. The blank first column is
            ' the item's own Text.
            item.SubItems.Add(CStr(tab.FileListView.Items.Count + 1))
            item.SubItems.Add(name)
            item.SubItems.Add(KB(file))
            item.SubItems.Add(file)
            tab.FileListView.Items.Add(item)
        Next
    End Sub

    Private Function Both() As String
        ' Lists FileListView, then ResultListView, in the form the asserts use, for example "1
        ' d.xlsx / 1 a.xlsx|2 b.xlsx".
        Return Listed(tab.FileListView) & " / " & Listed(tab.ResultListView)
    End Function

    ''' <summary>
    ''' Files f1.xlsx to fN.xlsx, placed, and moved to ResultListView in that order.
    ''' </summary>
    Private Sub PlaceInResults(ByVal count As Integer)
        For i As Integer = 1 To count
            ' Each workbook has the header "n" over the value i. Merging f1 to f5 therefore gives
            ' "n,n,n,n,n / 1,2,3,4,5".
            MakeWorkbook(Path.Combine(folder, "f" & i & ".xlsx"), {New Object() {"n"}, New Object() {CDbl(i)}})
            Place("f" & i & ".xlsx")
        Next
        ' The link checks every placed row, so ActionButton2 moves all of them to ResultListView
        ' in their order.
        ClickLink(tab.ActionLink1)
        tab.ActionButton2.PerformClick()
    End Sub

    Private Function MergeShowsOnlyANotice() As Boolean
        Using answers As New Dialogs()
            tab.ActionButton4.PerformClick()
            ' This is true only when exactly one dialog appeared and it was a notice, so no save
            ' dialog was shown.
            Return answers.Seen.Count = 1 And answers.Notices().Count = 1
        End Using
    End Function

    <Test>
    Public Sub Job8a_ActionButton1ClearsTheListAndListsNothingSinceItsPatternsAreHidden()
        MakeBooks(folder, "a.xlsx")
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        MakeBooks(Path.Combine(folder, "sub"), "b.xls")
        Place("a.xlsx")
        Dim states As List(Of String) = Watch(tab.ActionButton1, tab.FileListView)
        ' Subfolders are included, and a file lies in both the folder and sub, yet nothing is
        ' listed.
        tab.OptionCheckBox.Checked = True
        tab.FolderBrowser.SelectedPath = folder
        Using answers As New Dialogs(Press("OK"))
            tab.ActionButton1.PerformClick()
        End Using
        Assert.That(tab.FileListView.Items.Count, [Is].EqualTo(0))
        Assert.That(tab.StatusLabel1.Text, [Is].EqualTo(folder))
        ' The last two states show the button disabled while the listing runs on an empty list,
        ' then enabled again with the list still empty.
        Assert.That(states.GetRange(states.Count - 2, 2), [Is].EqualTo({"False/0", "True/0"}))
    End Sub

    <Test>
    Public Sub Job8b_ButtonsMoveCheckedRowsAndLinksAndMenusMarkThem()
        MakeBooks(folder, "a.xlsx", "b.xlsx", "c.xlsx", "d.xlsx")
        Place("a.xlsx", "b.xlsx", "c.xlsx", "d.xlsx")
        For Each name As String In {"a.xlsx", "b.xlsx", "c.xlsx"}
            RowOf(tab.FileListView, name).Checked = True
        Next
        tab.ActionButton2.PerformClick()
        ' Moved rows are numbered from 1 in ResultListView, and d.xlsx, left alone, is renumbered
        ' 1.
        Assert.That(Both(), [Is].EqualTo("1 d.xlsx / 1 a.xlsx|2 b.xlsx|3 c.xlsx"))
        RowOf(tab.ResultListView, "a.xlsx").Checked = True
        tab.ActionButton3.PerformClick()
        ' A row moved back goes to the end of FileListView, and both lists are renumbered.
        Assert.That(Both(), [Is].EqualTo("1 d.xlsx|2 a.xlsx / 1 b.xlsx|2 c.xlsx"))
        Dim expected As String = "x-|-- -x|-- xx|-- --|-- xx|-- --|-- xx|-- --|--"
        ' The same expected marks for both lists show that each list's links and menu items mark
        ' rows alike.
        Assert.That(MarkSteps(tab.FileListView, tab.ResultListView, tab.ActionLink1, tab.ActionLink2, tab.ActionLink3, tab.SelectAllContextItem, tab.DeselectAllContextItem, tab.InvertSelectionContextItem), [Is].EqualTo(expected))
        Assert.That(MarkSteps(tab.ResultListView, tab.FileListView, tab.ActionLink6, tab.ActionLink5, tab.ActionLink4, tab.SelectAllMenuItem, tab.DeselectAllMenuItem, tab.InvertSelectionMenuItem), [Is].EqualTo(expected))
        Assert.That(Resizes(tab.FileListView) Or Resizes(tab.ResultListView), [Is].False, "columns keep their widths")
    End Sub

    <Test>
    Public Sub ColumnTab_MenuMovesAndRemovalsRenumberBothLists()
        MakeBooks(folder, "a.xls", "b.xls", "c.xls", "d.xls", "e.xls", "f.xls", "g.xls")
        Place("a.xls", "b.xls", "c.xls", "d.xls", "e.xls", "f.xls", "g.xls")
        RowOf(tab.FileListView, "b.xls").Selected = True
        ' DeleteItemMenuItem removes the selected row and DeleteSelectedMenuItem removes the
        ' checked rows; neither moves them.
        tab.DeleteItemMenuItem.PerformClick()
        Assert.That(Both(), [Is].EqualTo("1 a.xls|2 c.xls|3 d.xls|4 e.xls|5 f.xls|6 g.xls / "))
        RowOf(tab.FileListView, "c.xls").Checked = True
        tab.DeleteSelectedMenuItem.PerformClick()
        Assert.That(Both(), [Is].EqualTo("1 a.xls|2 d.xls|3 e.xls|4 f.xls|5 g.xls / "))
        RowOf(tab.FileListView, "d.xls").Selected = True
        ' AddItemMenuItem moves the selected row and AddSelectedMenuItem moves the checked rows,
        ' appending them after d.xls.
        tab.AddItemMenuItem.PerformClick()
        Assert.That(Both(), [Is].EqualTo("1 a.xls|2 e.xls|3 f.xls|4 g.xls / 1 d.xls"))
        For Each name As String In {"a.xls", "f.xls", "g.xls"}
            RowOf(tab.FileListView, name).Checked = True
        Next
        tab.AddSelectedMenuItem.PerformClick()
        Assert.That(Both(), [Is].EqualTo("1 e.xls / 1 d.xls|2 a.xls|3 f.xls|4 g.xls"))
        RowOf(tab.ResultListView, "a.xls").Selected = True
        ' In ResultListView, SelectMenuItem removes the selected row and EditMenuItem removes the
        ' checked rows. ViewMenuItem and ToolsMenuItem move rows back to FileListView instead.
        tab.SelectMenuItem.PerformClick()
        Assert.That(Both(), [Is].EqualTo("1 e.xls / 1 d.xls|2 f.xls|3 g.xls"))
        RowOf(tab.ResultListView, "d.xls").Checked = True
        tab.EditMenuItem.PerformClick()
        Assert.That(Both(), [Is].EqualTo("1 e.xls / 1 f.xls|2 g.xls"))
        RowOf(tab.ResultListView, "f.xls").Selected = True
        tab.ViewMenuItem.PerformClick()
        Assert.That(Both(), [Is].EqualTo("1 e.xls|2 f.xls / 1 g.xls"))
        RowOf(tab.ResultListView, "g.xls").Checked = True
        tab.ToolsMenuItem.PerformClick()
        Assert.That(Both(), [Is].EqualTo("1 e.xls|2 f.xls|3 g.xls / "))
    End Sub

    <Test>
    Public Sub Job8c_ActionButton4PutsEachFilesColumnsRightOfThePreviousFiles()
        ' a.xlsx has an empty first column and a second sheet. The result keeps the empty column
        ' and only the first sheet's cells, and b.xls's columns begin right after qty.
        MakeWorkbook(Path.Combine(folder, "a.xlsx"), {New Object() {Nothing, "item", "qty"}, New Object() {Nothing, "pen", 2.0}, New Object() {Nothing, "ink", 5.0}},
                                                     {New Object() {"note"}, New Object() {"a2"}})
        MakeWorkbook(Path.Combine(folder, "b.xls"), {New Object() {"code", "price", "since"}, New Object() {"c1", 15.0, #7/15/2023#}})
        Place("a.xlsx", "b.xls")
        ClickLink(tab.ActionLink1)
        tab.ActionButton2.PerformClick()
        Dim result As String = Path.Combine(NewFolder(), "merged.xlsx")
        Using answers As New Dialogs(SaveAs(result))
            ' Two dialogs answer the action: the save dialog, then one notice whose text is empty.
            tab.ActionButton4.PerformClick()
            Assert.That(answers.Seen.Count, [Is].EqualTo(2), "the save dialog, then the notice")
            Assert.That(answers.Notices(), [Is].EqualTo({""}), "done, and no error")
        End Using
        ' b.xls has two rows and a.xlsx three, so the last row ends at ink,5. The date keeps its
        ' number format.
        Assert.That(Sheets(result), [Is].EqualTo({"Sheet1: ,item,qty,code,price,since / ,pen,2,c1,15,2023-07-15 as yyyy-mm-dd / ,ink,5"}))
        ' Both merged rows end up checked, the mark that each file was read.
        Assert.That(Marks(tab.ResultListView), [Is].EqualTo("xx"))
        Assert.That(tab.ActionButton4.Enabled And tab.ModeRadioButton1.Enabled And tab.ResultListView.Enabled, [Is].True)
    End Sub

    <Test>
    Public Sub Job8c_OneFileOrNoneGetsOnlyANotice()
        PlaceInResults(1)
        Assert.That(MergeShowsOnlyANotice(), [Is].True, "one file")
        Assert.That(Marks(tab.ResultListView), [Is].EqualTo("-"))
        ' ActionLink6 checks the one result row, and EditMenuItem removes it, leaving
        ' ResultListView empty.
        ClickLink(tab.ActionLink6)
        tab.EditMenuItem.PerformClick()
        Assert.That(MergeShowsOnlyANotice(), [Is].True, "no file")
        Assert.That(tab.ActionButton4.Enabled And tab.ActionButton1.Enabled, [Is].True)
    End Sub

    <Test>
    Public Sub Job8c_UnregisteredFiveFilesMergeAndSixAreRefusedBeforeAnythingIsRead()
        ' Six files get only the notice, and no row is checked, so none was read.
        PlaceInResults(6)
        Assert.That(MergeShowsOnlyANotice(), [Is].True)
        Assert.That(Marks(tab.ResultListView), [Is].EqualTo("------"), "no file was read")
        RowOf(tab.ResultListView, "f6.xlsx").Selected = True
        ' Removing f6 leaves five files, which merge into an .xls, one column per file in list
        ' order.
        tab.SelectMenuItem.PerformClick()
        Dim result As String = Path.Combine(NewFolder(), "five.xls")
        Using answers As New Dialogs(SaveAs(result))
            tab.ActionButton4.PerformClick()
        End Using
        Assert.That(Marks(tab.ResultListView), [Is].EqualTo("xxxxx"))
        Assert.That(Sheets(result), [Is].EqualTo({"Sheet1: n,n,n,n,n / 1,2,3,4,5"}))
    End Sub
End Class
