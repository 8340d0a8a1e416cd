Namespace FileBrowser
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FileListForm
    Inherits System.Windows.Forms.Form

    Private _resource As Object

    Friend WithEvents _listContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _deleteItemMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deleteSelectedMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorOne As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _addItemMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _addSelectedMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorFour As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _selectAllMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deselectAllMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _invertSelectionMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _folderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _bottomPanel As System.Windows.Forms.Panel
    Friend WithEvents _panelThreeCaption As System.Windows.Forms.Label
    Friend WithEvents _linkLabelFour As System.Windows.Forms.LinkLabel
    Friend WithEvents _linkLabelFive As System.Windows.Forms.LinkLabel
    Friend WithEvents _linkLabelSix As System.Windows.Forms.LinkLabel
    Friend WithEvents _linkLabelThree As System.Windows.Forms.LinkLabel
    Friend WithEvents _linkLabelTwo As System.Windows.Forms.LinkLabel
    Friend WithEvents _linkLabelOne As System.Windows.Forms.LinkLabel
    Friend WithEvents _topPanel As System.Windows.Forms.Panel
    Friend WithEvents _label2Field As System.Windows.Forms.Label
    Friend WithEvents _label1Field As System.Windows.Forms.Label
    Friend WithEvents _openFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents _contextMenuStrip2Field As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _itemMenuOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _itemMenuTwo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _itemSeparatorTwo As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _itemMenuThree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _itemMenuFour As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _itemSeparatorThree As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _selectAllItems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deselectAllItems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _invertItems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _middlePanel As System.Windows.Forms.Panel
    Friend WithEvents _checkBox1Field As System.Windows.Forms.CheckBox
    Friend WithEvents _listView2Field As System.Windows.Forms.ListView
    Friend WithEvents _columnHeader5Field As System.Windows.Forms.ColumnHeader
    Friend WithEvents _columnHeader6Field As System.Windows.Forms.ColumnHeader
    Friend WithEvents _columnHeader8Field As System.Windows.Forms.ColumnHeader
    Friend WithEvents _radioButton2Field As System.Windows.Forms.RadioButton
    Friend WithEvents _radioButton1Field As System.Windows.Forms.RadioButton
    Friend WithEvents _button4Field As System.Windows.Forms.Button
    Friend WithEvents _button3Field As System.Windows.Forms.Button
    Friend WithEvents _button2Control As System.Windows.Forms.Button
    Friend WithEvents _button1Control As System.Windows.Forms.Button
    Friend WithEvents _listView1Control As System.Windows.Forms.ListView
    Friend WithEvents _statusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents _statusLabelOne As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _statusLabelTwo As System.Windows.Forms.ToolStripStatusLabel
    Private _searchText As Object
    Private _fileCount As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _resource IsNot Nothing Then
                _resource.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
