' Lets the user pick a folder and fills ListView1 with one row per file, giving a running number,
' the name, the size in kilobytes and the full path, and descends into subfolders when CheckBox2
' is checked. The click handler resets the list and the shared _fileCount, calls DisableControls,
' runs the recursive LoadFiles walk, then calls EnableControls. AddListItem bumps _fileCount for
' each row, so numbering runs across the whole walk. DoEvents calls keep the form painting during
' long walks. Other handlers lock column widths and check, uncheck or toggle every row.
Imports System
Imports System.IO

Namespace FileBrowser
Partial Friend Class FileListForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Zeroing _fileCount first makes numbering restart at 1 for each chosen folder; swallowing
    ''' exceptions from LoadFiles ensures EnableControls is still reached.
    ''' </summary>
    Private Sub ChooseFolderAndLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click

        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then

            ListView1.Items.Clear()
            _selectedFolder = FolderBrowserDialog1.SelectedPath

            ToolStripStatusLabel1.Text = "" & _selectedFolder

            _fileCount = 0

            DisableControls()

            Try

                LoadFiles(FolderBrowserDialog1.SelectedPath)

            Catch ex As Exception
            End Try

            EnableControls()

        End If

    End Sub


    Private Sub AddListItem(ByVal filePath As String)

        Dim lvi As ListViewItem
        _fileCount = _fileCount + 1
        lvi = New ListViewItem
        ' The item's own text stays empty, so the number, name, size and path fill subitems 1 to 4
        ' after it.
        lvi.SubItems.Add(CStr(_fileCount))
        lvi.SubItems.Add(Path.GetFileName(filePath))
        ' The division gives a Double and CLng rounds half to even: 1536 bytes gives 1.5, shown as
        ' 2; 2560 gives 2.5, shown as 2; 512 gives 0.
        lvi.SubItems.Add(CStr(CLng(FileLen(filePath) / 1024)) & "")
        lvi.SubItems.Add(filePath)

        ListView1.Items.Add(lvi)
        Application.DoEvents()

    End Sub

    Private Sub LoadFiles(ByVal folderPath As String)

        ' A Nothing path returns at once, leaving the list unchanged.
        If folderPath Is Nothing Then Exit Sub

        Dim folder As New IO.DirectoryInfo(folderPath)
        Dim file As IO.FileInfo
        Dim subfolder As IO.DirectoryInfo

        ' A folder that is gone or denies access is passed over. Any other exception leaves the
        ' whole walk and is swallowed by the caller; rows already added stay listed.
        Try

            For Each file In folder.GetFiles("*.*")
                AddListItem(file.FullName)
                Application.DoEvents()
            Next

            ' Recursion is depth-first: a folder's own files are listed before any of its
            ' subfolders' files, and each subfolder is fully walked before the next.
            If CheckBox2.Checked Then

                For Each subfolder In folder.GetDirectories
                    LoadFiles(subfolder.FullName)
                    Application.DoEvents()
                Next

            End If

        Catch E1 As System.IO.DirectoryNotFoundException

        Catch E2 As System.UnauthorizedAccessException

        End Try

    End Sub


    ''' <summary>
    ''' Restoring the current width and cancelling the change stops the user resizing any column of
    ''' ListView1.
    ''' </summary>
    Private Sub OnPrimaryColumnWidthChanging(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListView1.ColumnWidthChanging

        e.NewWidth = ListView1.Columns(e.ColumnIndex).Width

        e.Cancel = True

    End Sub

    ''' <summary>
    ''' Same lock, applied to ListView2.
    ''' </summary>
    Private Sub OnSecondaryColumnWidthChanging(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListView2.ColumnWidthChanging

        e.NewWidth = ListView2.Columns(e.ColumnIndex).Width

        e.Cancel = True

    End Sub

    Private Sub SelectAllItems(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.LinkClicked, SelectAllMenuItem1.Click

        Dim i As Integer
        Dim lastIndex As Integer
        ' With no rows, lastIndex is -1 and the loop does not run.
        lastIndex = ListView1.Items.Count - 1

        For i = 0 To lastIndex

            ListView1.Items(i).Checked = True

        Next i

    End Sub


    Private Sub DeselectAllItems(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel2.LinkClicked, DeselectAllMenuItem1.Click

        Dim i As Integer

        For i = 0 To ListView1.Items.Count - 1

            ListView1.Items(i).Checked = False

        Next i

    End Sub

    ''' <summary>
    ''' Each row is flipped on its own, so the checked set becomes its complement; with no rows the
    ''' loop does not run.
    ''' </summary>
    Private Sub InvertSelection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel3.LinkClicked, InvertSelectionMenuItem1.Click

        Dim i As Integer
        Dim lastIndex As Integer
        lastIndex = ListView1.Items.Count - 1

        For i = 0 To lastIndex

            ListView1.Items(i).Checked = Not ListView1.Items(i).Checked

        Next i

    End Sub


End Class
End Namespace
