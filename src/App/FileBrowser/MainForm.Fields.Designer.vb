Namespace App.FileBrowser
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents _secondContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _firstMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _secondMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _secondSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _thirdMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _fourthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _thirdSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _secondPanel As System.Windows.Forms.Panel
    Friend WithEvents _secondListView As System.Windows.Forms.ListView
    Friend WithEvents _secondListColumn5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _secondListColumn6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _secondListColumn8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _secondListColumn10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _secondRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _firstRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _button4 As System.Windows.Forms.Button
    Friend WithEvents _button3 As System.Windows.Forms.Button
    Friend WithEvents _button2 As System.Windows.Forms.Button
    Friend WithEvents _button1 As System.Windows.Forms.Button
End Class
End Namespace
