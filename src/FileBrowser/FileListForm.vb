Namespace FileBrowser
Partial Class FileListForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so Handles clauses elsewhere in this class can bind to these controls;
    ''' assigning a new instance moves those handlers to it.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 删除单项ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除选中项ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 添加单项ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 添加选中项ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 全选ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全取消ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 反选ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Overridable so a derived form can supply a different dialog.
    ''' </summary>
    Friend Overridable Function GetFolderDialog() As System.Windows.Forms.FolderBrowserDialog
        Return _folderBrowser
    End Function

    ''' <summary>
    ''' Nothing is accepted here, and GetFolderDialog then returns Nothing.
    ''' </summary>
    Friend Overridable Sub SetFolderDialog(value As System.Windows.Forms.FolderBrowserDialog)
        _folderBrowser = value
    End Sub

    Friend Overridable Function GetHintTooltip() As System.Windows.Forms.ToolTip
        Return _toolTip
    End Function

    Friend Overridable Sub SetHintTooltip(value As System.Windows.Forms.ToolTip)
        _toolTip = value
    End Sub

    Private Shared Function GetString(ByVal index As Integer) As String
        Return CStr(Global.ResourceStore.StringResources.eeh(index))
    End Function

    Private Shared Function GetThemeColor() As System.Drawing.Color
        Return System.Drawing.Color.White
    End Function
End Class
End Namespace
