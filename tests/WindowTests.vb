''' <summary>
''' Jobs 2 to 6: Form1's chrome, its tabs, and the dialogs it opens, through Form1 as the program
''' builds it.
''' </summary>
<TestFixture>
Public Class WindowTests
    ''' <summary>
    ''' Rebuilt by ShowMain before each test and disposed by CloseMain after it, so no test sees the
    ''' form, its menus or its dialogs as an earlier test left them.
    ''' </summary>
    Private form As Form1

    <SetUp>
    Public Sub ShowMain()
        form = ShowForm1()
    End Sub

    <TearDown>
    Public Sub CloseMain()
        form.Dispose()
    End Sub

    <Test>
    Public Sub Job2_HeaderButtonsOpenTheMenuAndClose()
        ' A mouse-down on PngButton3 is what opens the two-item context menu; 购买 must still be
        ' disabled because no licence check has failed yet.
        Raise(form.PngButton3, "OnMouseDown", LeftClickAt(1, 1))
        Assert.That(form.ContextMenuStrip1.Visible, [Is].True)
        Assert.That(form.BuyToolStripMenuItem.Enabled, [Is].False, "购买 waits for the licence check to fail")
        Assert.That(form.ContextMenuStrip1.Items.Count, [Is].EqualTo(2))
        form.ContextMenuStrip1.Close()
        Raise(form.PngButton1, "OnMouseClick", LeftClickAt(1, 1))
        ' The form counts as closed whether the PngButton1 click disposed it or only hid it.
        Assert.That(form.IsDisposed OrElse Not form.Visible, [Is].True)
    End Sub

    <Test>
    Public Sub Job2_ShadowFollowsItsMainForm()
        Dim shadow As New SkinForm(form)
        form.Location = New Point(100, 120)
        form.Size = New Size(400, 300)
        ' The shadow keeps a 5-pixel margin on every side: 100 - 5 = 95, 120 - 5 = 115, 400 + 10 =
        ' 410 and 300 + 10 = 310.
        Assert.That(shadow.Bounds, [Is].EqualTo(New Rectangle(95, 115, 410, 310)))
        Assert.That(CloseIsCancelled(form), [Is].True, "a cancelled close keeps Form1 and its own shadow")
        form.Location = New Point(60, 70)
        ' The assertion expects exactly one owned form, the shadow, and it must follow a move with
        ' the same offset: (60 - 5, 70 - 5) = (55, 65).
        Assert.That(form.OwnedForms(0).Location, [Is].EqualTo(New Point(55, 65)))
    End Sub

    ''' <summary>
    ''' Closes the form while a Closing handler cancels it: whether the form and the shadow that
    ''' it owns are still there.
    ''' </summary>
    Private Function CloseIsCancelled(ByVal target As Form) As Boolean
        ' While attached, this handler cancels every close of the target, whatever triggered it.
        Dim keepOpen As ComponentModel.CancelEventHandler = Sub(s, e) e.Cancel = True
        AddHandler target.Closing, keepOpen
        target.Close()
        ' The handler is detached at once, so later closes in the test and in TearDown go through.
        RemoveHandler target.Closing, keepOpen
        ' OwnedForms.Length = 1 means the shadow is still the only owned form; a disposed shadow
        ' also makes the result False.
        Return target.Visible And target.OwnedForms.Length = 1 AndAlso Not target.OwnedForms(0).IsDisposed
    End Function

    <Test>
    Public Sub Job3_ColumnTabFirstAndAClickShowsTheRowTab()
        Dim tabs As TabControl = form.TabControl1
        Assert.That(form.columnPage.Form, [Is].SameAs(form.mergeByColumn))
        Assert.That(form.rowPage.Form, [Is].SameAs(form.mergeByRow))
        ' The order matters: the column page must come first, then the row page.
        Assert.That(tabs.Controls, [Is].EqualTo({form.columnPage, form.rowPage}))
        Assert.That(form.rowPage.Visible, [Is].False)
        Dim changes As Integer = 0
        AddHandler tabs.SelectedItemChanged, Sub() changes += 1
        ' GetTabBounds(1) gives the second tab's rectangle; the click lands 5 pixels inside its
        ' top-left corner.
        Dim second As Rectangle = tabs.GetTabBounds(1)
        Raise(tabs, "OnMouseClick", LeftClickAt(second.X + 5, second.Y + 5))
        Assert.That(tabs.SelectedItem, [Is].SameAs(form.rowPage))
        Assert.That(form.rowPage.Visible And Not form.columnPage.Visible, [Is].True)
        Assert.That(changes, [Is].EqualTo(1))
        Assert.That(form.mergeByRow.ContainsFocus, [Is].True, "Form1's handler focuses the page's form")
        ' A second click on the already selected tab must not raise SelectedItemChanged again, so
        ' the counter stays at 1.
        Raise(tabs, "OnMouseClick", LeftClickAt(second.X + 5, second.Y + 5))
        Assert.That(changes, [Is].EqualTo(1), "a click on the selected tab changes nothing")
    End Sub

    <Test>
    Public Sub Job4_InstructionsCloseFromButton1AndWithNoFromTheHeader()
        Dim kept As Boolean
        ' The test expects the first About dialog to close through Button1 and the second through
        ' the header button.
        Using answers As New Dialogs(Sub(d)
                                         kept = CloseIsCancelled(d)
                                         CType(d, App.Forms.AboutForm).Button1.PerformClick()
                                     End Sub,
                                     Sub(d) Raise(CType(d, App.Forms.AboutForm).PngButton1, "OnClick", EventArgs.Empty))
            form.ImportantToolStripMenuItem.PerformClick()
            form.ImportantToolStripMenuItem.PerformClick()
            Assert.That(answers.Seen.Count, [Is].EqualTo(2))
            Assert.That(answers.Seen(0).Visible Or answers.Seen(1).Visible, [Is].False)
            ' Closing from the header button leaves DialogResult.No on the dialog.
            Assert.That(answers.Seen(1).DialogResult, [Is].EqualTo(DialogResult.No))
        End Using
        Assert.That(kept, [Is].True, "a cancelled close keeps the dialog and its shadow")
    End Sub

    <Test>
    Public Sub Job5_RegistrationShowsTheMachineCodeAndAWrongOrEmptyKeyFails()
        ' Only after this failed check does the purchase item become enabled.
        FailLicenceCheck(form, "00-11-22-33-44-55|")
        Assert.That(form.BuyToolStripMenuItem.Enabled, [Is].True)
        Dim codes As New List(Of String)
        ' Each handler built here records the machine code shown in TextBox1, types the given key
        ' into TextBox2 and submits it with Button1.
        Dim typeKey As Func(Of String, Action(Of Form)) =
            Function(key) Sub(d)
                              Dim setup As Setup.SetupForm = CType(d, Setup.SetupForm)
                              codes.Add(setup.TextBox1.Text)
                              setup.TextBox2.Text = key
                              setup.Button1.PerformClick()
                          End Sub
        ' Three menu clicks are expected to meet five dialogs: wrong key, its notice, empty key,
        ' its notice, then a setup form closed from its header.
        Using answers As New Dialogs(typeKey("0123456789"), CloseIt, typeKey(""), CloseIt,
                                     Sub(d) Raise(CType(d, Setup.SetupForm).PngButton1, "OnClick", EventArgs.Empty))
            For i As Integer = 1 To 3
                form.BuyToolStripMenuItem.PerformClick()
            Next
            Assert.That(answers.Notices(), [Is].EqualTo({"注册失败!", "注册失败!"}))
            Assert.That(answers.Seen.Count, [Is].EqualTo(5), "the header button shows no notice")
        End Using
        ' Mid is 1-based, so this takes the first 17 characters of the hash of the text before the
        ' "|".
        Assert.That(codes(0), [Is].EqualTo(Mid(FileHashing.FileHasher.HashText("00-11-22-33-44-55"), 1, 17)))
        ' Neither failed key may write a registry value or initialize the helper.
        Assert.That(RegistryAccess.RegistryHelper.ReadRegistryValue(), [Is].Empty)
        Assert.That(RegistryAccess.RegistryHelper._initialized, [Is].False)
        Assert.That(form.BuyToolStripMenuItem.Enabled, [Is].True)
    End Sub

    <Test>
    Public Sub Job6_NoticeShowsItsMessageAndClosesFromEitherButton()
        Using answers As New Dialogs(Sub(d) CType(d, MyBox).Button1.PerformClick(),
                                     Sub(d) Raise(CType(d, MyBox).PngButton1, "OnClick", EventArgs.Empty))
            Dim first As New MyBox("完成", "point")
            first.ShowDialog()
            Dim second As New MyBox("again")
            second.ShowDialog()
            Assert.That(answers.Notices(), [Is].EqualTo({"完成", "again"}))
            Assert.That(first.Text, [Is].EqualTo("point"))
            Assert.That(first.Visible Or second.Visible, [Is].False)
        End Using
    End Sub
End Class
