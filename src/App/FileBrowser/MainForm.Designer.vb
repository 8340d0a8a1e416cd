Namespace App.FileBrowser
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Me.ResultContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.SelectMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ViewMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.SelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeselectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InvertSelectionMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RightPanel = New System.Windows.Forms.Panel
        Me.OptionCheckBox = New System.Windows.Forms.CheckBox
        Me.ResultListView = New System.Windows.Forms.ListView
        Me.ResultColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ResultColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ResultColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ResultColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ModeRadioButton1 = New System.Windows.Forms.RadioButton
        Me.ModeRadioButton2 = New System.Windows.Forms.RadioButton
        Me.ActionButton1 = New System.Windows.Forms.Button
        Me.ActionButton2 = New System.Windows.Forms.Button
        Me.ActionButton3 = New System.Windows.Forms.Button
        Me.ActionButton4 = New System.Windows.Forms.Button
        Me.FileListView = New System.Windows.Forms.ListView
        Me.FileColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.FileColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.FileColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.FileColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.DeleteItemMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteSelectedMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.AddItemMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddSelectedMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.SelectAllContextItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeselectAllContextItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InvertSelectionContextItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusBar = New System.Windows.Forms.StatusStrip
        Me.StatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.FileOpenDialog = New System.Windows.Forms.OpenFileDialog
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog
        Me.MainToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.BottomPanel = New System.Windows.Forms.Panel
        Me.ActionLink3 = New System.Windows.Forms.LinkLabel
        Me.ActionLink2 = New System.Windows.Forms.LinkLabel
        Me.ActionLink1 = New System.Windows.Forms.LinkLabel
        Me.ActionLink4 = New System.Windows.Forms.LinkLabel
        Me.ActionLink5 = New System.Windows.Forms.LinkLabel
        Me.ActionLink6 = New System.Windows.Forms.LinkLabel
        Me.RightSplitter = New System.Windows.Forms.Splitter
        Me.CountLabel = New System.Windows.Forms.Label
        Me.LeftPanel = New System.Windows.Forms.Panel
        Me.LeftSplitter = New System.Windows.Forms.Splitter
        Me.HintLabel = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Dim resultCheckColumn As System.Windows.Forms.ColumnHeader = New System.Windows.Forms.ColumnHeader
        Dim fileCheckColumn As System.Windows.Forms.ColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.ResultContextMenu.SuspendLayout()
        Me.RightPanel.SuspendLayout()
        Me.ContextMenu.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.BottomPanel.SuspendLayout()
        Me.LeftPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'resultCheckColumn
        '
        resultCheckColumn.Text = ""
        resultCheckColumn.Width = 23
        '
        'fileCheckColumn
        '
        fileCheckColumn.Text = ""
        fileCheckColumn.Width = 23
        '
        'ResultContextMenu
        '
        Me.ResultContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectMenuItem, Me.EditMenuItem, Me.MenuSeparator2, Me.ViewMenuItem, Me.ToolsMenuItem, Me.MenuSeparator3, Me.SelectAllMenuItem, Me.DeselectAllMenuItem, Me.InvertSelectionMenuItem})
        Me.ResultContextMenu.Name = LookupResource(2154)
        Me.ResultContextMenu.Size = New System.Drawing.Size(217, 170)
        '
        'SelectMenuItem
        '
        Me.SelectMenuItem.Name = LookupResource(3036)
        Me.SelectMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.SelectMenuItem.Text = LookupResource(3076)
        '
        'EditMenuItem
        '
        Me.EditMenuItem.Name = LookupResource(3126)
        Me.EditMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.EditMenuItem.Text = LookupResource(3166)
        '
        'MenuSeparator2
        '
        Me.MenuSeparator2.Name = LookupResource(3218)
        Me.MenuSeparator2.Size = New System.Drawing.Size(213, 6)
        '
        'ViewMenuItem
        '
        Me.ViewMenuItem.Name = LookupResource(3260)
        Me.ViewMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.ViewMenuItem.Text = LookupResource(3300)
        '
        'ToolsMenuItem
        '
        Me.ToolsMenuItem.Name = LookupResource(3338)
        Me.ToolsMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.ToolsMenuItem.Text = LookupResource(3378)
        '
        'MenuSeparator3
        '
        Me.MenuSeparator3.Name = LookupResource(3424)
        Me.MenuSeparator3.Size = New System.Drawing.Size(213, 6)
        '
        'SelectAllMenuItem
        '
        Me.SelectAllMenuItem.Name = LookupResource(3466)
        Me.SelectAllMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.SelectAllMenuItem.Text = LookupResource(3508)
        '
        'DeselectAllMenuItem
        '
        Me.DeselectAllMenuItem.Name = LookupResource(3532)
        Me.DeselectAllMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.DeselectAllMenuItem.Text = LookupResource(3576)
        '
        'InvertSelectionMenuItem
        '
        Me.InvertSelectionMenuItem.Name = LookupResource(3604)
        Me.InvertSelectionMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.InvertSelectionMenuItem.Text = LookupResource(3646)
        '
        'RightPanel
        '
        Me.RightPanel.Controls.Add(Me.OptionCheckBox)
        Me.RightPanel.Controls.Add(Me.ResultListView)
        Me.RightPanel.Controls.Add(Me.ModeRadioButton2)
        Me.RightPanel.Controls.Add(Me.ModeRadioButton1)
        Me.RightPanel.Controls.Add(Me.ActionButton4)
        Me.RightPanel.Controls.Add(Me.ActionButton3)
        Me.RightPanel.Controls.Add(Me.ActionButton2)
        Me.RightPanel.Controls.Add(Me.ActionButton1)
        Me.RightPanel.Controls.Add(Me.FileListView)
        Me.RightPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RightPanel.Location = New System.Drawing.Point(0, 29)
        Me.RightPanel.Name = LookupResource(210)
        Me.RightPanel.Size = New System.Drawing.Size(774, 326)
        Me.RightPanel.TabIndex = 89
        '
        'OptionCheckBox
        '
        Me.OptionCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.OptionCheckBox.Location = New System.Drawing.Point(330, 48)
        Me.OptionCheckBox.Name = LookupResource(3684)
        Me.OptionCheckBox.Size = New System.Drawing.Size(108, 24)
        Me.OptionCheckBox.TabIndex = 149
        Me.OptionCheckBox.Text = LookupResource(3706)
        Me.OptionCheckBox.UseVisualStyleBackColor = True
        '
        'ResultListView
        '
        Me.ResultListView.BackgroundImageTiled = True
        Me.ResultListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultListView.CheckBoxes = True
        Me.ResultListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {resultCheckColumn, Me.ResultColumnHeader1, Me.ResultColumnHeader2, Me.ResultColumnHeader3, Me.ResultColumnHeader4})
        Me.ResultListView.ContextMenuStrip = Me.ResultContextMenu
        Me.ResultListView.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResultListView.Dock = System.Windows.Forms.DockStyle.Right
        Me.ResultListView.Font = New System.Drawing.Font(CStr(LookupResource(3722)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultListView.FullRowSelect = True
        Me.ResultListView.GridLines = True
        Me.ResultListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ResultListView.Location = New System.Drawing.Point(449, 0)
        Me.ResultListView.MultiSelect = False
        Me.ResultListView.Name = LookupResource(3740)
        Me.ResultListView.ShowItemToolTips = True
        Me.ResultListView.Size = New System.Drawing.Size(325, 326)
        Me.ResultListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ResultListView.TabIndex = 146
        Me.ResultListView.UseCompatibleStateImageBehavior = False
        Me.ResultListView.View = System.Windows.Forms.View.Details
        '
        'ResultColumnHeader1
        '
        Me.ResultColumnHeader1.Text = LookupResource(3762)
        Me.ResultColumnHeader1.Width = 56
        '
        'ResultColumnHeader2
        '
        Me.ResultColumnHeader2.Text = LookupResource(3770)
        Me.ResultColumnHeader2.Width = 164
        '
        'ResultColumnHeader3
        '
        Me.ResultColumnHeader3.Text = LookupResource(3780)
        Me.ResultColumnHeader3.Width = 67
        '
        'ResultColumnHeader4
        '
        Me.ResultColumnHeader4.Text = LookupResource(3788)
        Me.ResultColumnHeader4.Width = 0
        '
        'ModeRadioButton2
        '
        Me.ModeRadioButton2.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.ModeRadioButton2.Enabled = False
        Me.ModeRadioButton2.Location = New System.Drawing.Point(330, 234)
        Me.ModeRadioButton2.Name = LookupResource(3810)
        Me.ModeRadioButton2.Size = New System.Drawing.Size(121, 39)
        Me.ModeRadioButton2.TabIndex = 145
        Me.ModeRadioButton2.Text = LookupResource(3838)
        Me.MainToolTip.SetToolTip(Me.ModeRadioButton2, LookupResource(3854))
        Me.ModeRadioButton2.UseVisualStyleBackColor = True
        '
        'ModeRadioButton1
        '
        Me.ModeRadioButton1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.ModeRadioButton1.AutoSize = True
        Me.ModeRadioButton1.Checked = True
        Me.ModeRadioButton1.Location = New System.Drawing.Point(330, 199)
        Me.ModeRadioButton1.Name = LookupResource(4076)
        Me.ModeRadioButton1.Size = New System.Drawing.Size(95, 16)
        Me.ModeRadioButton1.TabIndex = 144
        Me.ModeRadioButton1.TabStop = True
        Me.ModeRadioButton1.Text = LookupResource(4104)
        Me.MainToolTip.SetToolTip(Me.ModeRadioButton1, LookupResource(4120))
        Me.ModeRadioButton1.UseVisualStyleBackColor = True
        '
        'ActionButton4
        '
        Me.ActionButton4.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.ActionButton4.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.ActionButton4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ActionButton4.ForeColor = System.Drawing.Color.White
        Me.ActionButton4.Location = New System.Drawing.Point(330, 287)
        Me.ActionButton4.Name = LookupResource(4166)
        Me.ActionButton4.Size = New System.Drawing.Size(108, 29)
        Me.ActionButton4.TabIndex = 143
        Me.ActionButton4.Text = LookupResource(4184)
        Me.ActionButton4.UseVisualStyleBackColor = False
        '
        'ActionButton3
        '
        Me.ActionButton3.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.ActionButton3.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.ActionButton3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ActionButton3.ForeColor = System.Drawing.Color.White
        Me.ActionButton3.Location = New System.Drawing.Point(330, 135)
        Me.ActionButton3.Name = LookupResource(4196)
        Me.ActionButton3.Size = New System.Drawing.Size(108, 29)
        Me.ActionButton3.TabIndex = 142
        Me.ActionButton3.Text = LookupResource(4214)
        Me.ActionButton3.UseVisualStyleBackColor = False
        '
        'ActionButton2
        '
        Me.ActionButton2.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.ActionButton2.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.ActionButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ActionButton2.ForeColor = System.Drawing.Color.White
        Me.ActionButton2.Location = New System.Drawing.Point(330, 93)
        Me.ActionButton2.Name = LookupResource(4238)
        Me.ActionButton2.Size = New System.Drawing.Size(108, 29)
        Me.ActionButton2.TabIndex = 141
        Me.ActionButton2.Text = LookupResource(4256)
        Me.ActionButton2.UseVisualStyleBackColor = False
        '
        'ActionButton1
        '
        Me.ActionButton1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.ActionButton1.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.ActionButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ActionButton1.ForeColor = System.Drawing.Color.White
        Me.ActionButton1.Location = New System.Drawing.Point(330, 6)
        Me.ActionButton1.Name = LookupResource(392)
        Me.ActionButton1.Size = New System.Drawing.Size(108, 36)
        Me.ActionButton1.TabIndex = 140
        Me.ActionButton1.Text = LookupResource(4280)
        Me.ActionButton1.UseVisualStyleBackColor = False
        '
        'FileListView
        '
        Me.FileListView.BackgroundImageTiled = True
        Me.FileListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FileListView.CheckBoxes = True
        Me.FileListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {fileCheckColumn, Me.FileColumnHeader1, Me.FileColumnHeader2, Me.FileColumnHeader3, Me.FileColumnHeader4})
        Me.FileListView.ContextMenuStrip = Me.ContextMenu
        Me.FileListView.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FileListView.Dock = System.Windows.Forms.DockStyle.Left
        Me.FileListView.Font = New System.Drawing.Font(CStr(LookupResource(3722)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileListView.FullRowSelect = True
        Me.FileListView.GridLines = True
        Me.FileListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.FileListView.Location = New System.Drawing.Point(0, 0)
        Me.FileListView.MultiSelect = False
        Me.FileListView.Name = LookupResource(4296)
        Me.FileListView.ShowItemToolTips = True
        Me.FileListView.Size = New System.Drawing.Size(318, 326)
        Me.FileListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.FileListView.TabIndex = 79
        Me.FileListView.UseCompatibleStateImageBehavior = False
        Me.FileListView.View = System.Windows.Forms.View.Details
        '
        'FileColumnHeader1
        '
        Me.FileColumnHeader1.Text = LookupResource(3762)
        Me.FileColumnHeader1.Width = 56
        '
        'FileColumnHeader2
        '
        Me.FileColumnHeader2.Text = LookupResource(3770)
        Me.FileColumnHeader2.Width = 161
        '
        'FileColumnHeader3
        '
        Me.FileColumnHeader3.Text = LookupResource(3780)
        Me.FileColumnHeader3.Width = 66
        '
        'FileColumnHeader4
        '
        Me.FileColumnHeader4.Text = LookupResource(3788)
        Me.FileColumnHeader4.Width = 0
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteItemMenuItem, Me.DeleteSelectedMenuItem, Me.MenuSeparator1, Me.AddItemMenuItem, Me.AddSelectedMenuItem, Me.MenuSeparator4, Me.SelectAllContextItem, Me.DeselectAllContextItem, Me.InvertSelectionContextItem})
        Me.ContextMenu.Name = LookupResource(2154)
        Me.ContextMenu.Size = New System.Drawing.Size(217, 170)
        '
        'DeleteItemMenuItem
        '
        Me.DeleteItemMenuItem.Name = LookupResource(4318)
        Me.DeleteItemMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.DeleteItemMenuItem.Text = LookupResource(3076)
        '
        'DeleteSelectedMenuItem
        '
        Me.DeleteSelectedMenuItem.Name = LookupResource(4364)
        Me.DeleteSelectedMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.DeleteSelectedMenuItem.Text = LookupResource(3166)
        '
        'MenuSeparator1
        '
        Me.MenuSeparator1.Name = LookupResource(4412)
        Me.MenuSeparator1.Size = New System.Drawing.Size(213, 6)
        '
        'AddItemMenuItem
        '
        Me.AddItemMenuItem.Name = LookupResource(4454)
        Me.AddItemMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.AddItemMenuItem.Text = LookupResource(3300)
        '
        'AddSelectedMenuItem
        '
        Me.AddSelectedMenuItem.Name = LookupResource(4500)
        Me.AddSelectedMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.AddSelectedMenuItem.Text = LookupResource(3378)
        '
        'MenuSeparator4
        '
        Me.MenuSeparator4.Name = LookupResource(4548)
        Me.MenuSeparator4.Size = New System.Drawing.Size(213, 6)
        '
        'SelectAllContextItem
        '
        Me.SelectAllContextItem.Name = LookupResource(4590)
        Me.SelectAllContextItem.Size = New System.Drawing.Size(216, 22)
        Me.SelectAllContextItem.Text = LookupResource(3508)
        '
        'DeselectAllContextItem
        '
        Me.DeselectAllContextItem.Name = LookupResource(4634)
        Me.DeselectAllContextItem.Size = New System.Drawing.Size(216, 22)
        Me.DeselectAllContextItem.Text = LookupResource(3576)
        '
        'InvertSelectionContextItem
        '
        Me.InvertSelectionContextItem.Name = LookupResource(4680)
        Me.InvertSelectionContextItem.Size = New System.Drawing.Size(216, 22)
        Me.InvertSelectionContextItem.Text = LookupResource(3646)
        '
        'StatusBar
        '
        Me.StatusBar.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel1, Me.StatusLabel2})
        Me.StatusBar.Location = New System.Drawing.Point(0, 40)
        Me.StatusBar.Name = LookupResource(4724)
        Me.StatusBar.Size = New System.Drawing.Size(774, 26)
        Me.StatusBar.TabIndex = 88
        Me.StatusBar.Text = LookupResource(4724)
        '
        'StatusLabel1
        '
        Me.StatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.StatusLabel1.Name = LookupResource(4752)
        Me.StatusLabel1.Size = New System.Drawing.Size(63, 21)
        Me.StatusLabel1.Text = LookupResource(4798)
        '
        'StatusLabel2
        '
        Me.StatusLabel2.Name = LookupResource(4812)
        Me.StatusLabel2.Size = New System.Drawing.Size(35, 21)
        Me.StatusLabel2.Text = LookupResource(4858)
        '
        'FileOpenDialog
        '
        Me.FileOpenDialog.FileName = LookupResource(4868)
        '
        'BottomPanel
        '
        Me.BottomPanel.BackColor = System.Drawing.Color.White
        Me.BottomPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BottomPanel.Controls.Add(Me.ActionLink3)
        Me.BottomPanel.Controls.Add(Me.ActionLink2)
        Me.BottomPanel.Controls.Add(Me.ActionLink1)
        Me.BottomPanel.Controls.Add(Me.StatusBar)
        Me.BottomPanel.Controls.Add(Me.ActionLink4)
        Me.BottomPanel.Controls.Add(Me.ActionLink5)
        Me.BottomPanel.Controls.Add(Me.ActionLink6)
        Me.BottomPanel.Controls.Add(Me.RightSplitter)
        Me.BottomPanel.Controls.Add(Me.CountLabel)
        Me.BottomPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomPanel.Location = New System.Drawing.Point(0, 355)
        Me.BottomPanel.Name = LookupResource(4902)
        Me.BottomPanel.Size = New System.Drawing.Size(774, 66)
        Me.BottomPanel.TabIndex = 88
        '
        'ActionLink3
        '
        Me.ActionLink3.BackColor = System.Drawing.Color.Transparent
        Me.ActionLink3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ActionLink3.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ActionLink3.Location = New System.Drawing.Point(127, 15)
        Me.ActionLink3.Name = LookupResource(4918)
        Me.ActionLink3.Size = New System.Drawing.Size(62, 13)
        Me.ActionLink3.TabIndex = 2
        Me.ActionLink3.TabStop = True
        Me.ActionLink3.Text = LookupResource(4942)
        '
        'ActionLink2
        '
        Me.ActionLink2.BackColor = System.Drawing.Color.Transparent
        Me.ActionLink2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ActionLink2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ActionLink2.Location = New System.Drawing.Point(58, 15)
        Me.ActionLink2.Name = LookupResource(4950)
        Me.ActionLink2.Size = New System.Drawing.Size(55, 13)
        Me.ActionLink2.TabIndex = 1
        Me.ActionLink2.TabStop = True
        Me.ActionLink2.Text = LookupResource(4974)
        '
        'ActionLink1
        '
        Me.ActionLink1.BackColor = System.Drawing.Color.Transparent
        Me.ActionLink1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ActionLink1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ActionLink1.Location = New System.Drawing.Point(4, 15)
        Me.ActionLink1.Name = LookupResource(334)
        Me.ActionLink1.Size = New System.Drawing.Size(50, 13)
        Me.ActionLink1.TabIndex = 0
        Me.ActionLink1.TabStop = True
        Me.ActionLink1.Text = LookupResource(4984)
        '
        'ActionLink4
        '
        Me.ActionLink4.BackColor = System.Drawing.Color.Transparent
        Me.ActionLink4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ActionLink4.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ActionLink4.Location = New System.Drawing.Point(612, 15)
        Me.ActionLink4.Name = LookupResource(4992)
        Me.ActionLink4.Size = New System.Drawing.Size(47, 13)
        Me.ActionLink4.TabIndex = 5
        Me.ActionLink4.TabStop = True
        Me.ActionLink4.Text = LookupResource(4942)
        '
        'ActionLink5
        '
        Me.ActionLink5.BackColor = System.Drawing.Color.Transparent
        Me.ActionLink5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ActionLink5.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ActionLink5.Location = New System.Drawing.Point(665, 15)
        Me.ActionLink5.Name = LookupResource(5016)
        Me.ActionLink5.Size = New System.Drawing.Size(47, 13)
        Me.ActionLink5.TabIndex = 4
        Me.ActionLink5.TabStop = True
        Me.ActionLink5.Text = LookupResource(4974)
        '
        'ActionLink6
        '
        Me.ActionLink6.BackColor = System.Drawing.Color.Transparent
        Me.ActionLink6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ActionLink6.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ActionLink6.Location = New System.Drawing.Point(731, 15)
        Me.ActionLink6.Name = LookupResource(5040)
        Me.ActionLink6.Size = New System.Drawing.Size(33, 13)
        Me.ActionLink6.TabIndex = 3
        Me.ActionLink6.TabStop = True
        Me.ActionLink6.Text = LookupResource(4984)
        '
        'RightSplitter
        '
        Me.RightSplitter.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.RightSplitter.Dock = System.Windows.Forms.DockStyle.Top
        Me.RightSplitter.Enabled = False
        Me.RightSplitter.Location = New System.Drawing.Point(0, 0)
        Me.RightSplitter.Name = LookupResource(5064)
        Me.RightSplitter.Size = New System.Drawing.Size(774, 2)
        Me.RightSplitter.TabIndex = 6
        Me.RightSplitter.TabStop = False
        '
        'CountLabel
        '
        Me.CountLabel.BackColor = System.Drawing.Color.Transparent
        Me.CountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.CountLabel.Location = New System.Drawing.Point(225, 11)
        Me.CountLabel.Name = LookupResource(554)
        Me.CountLabel.Size = New System.Drawing.Size(326, 25)
        Me.CountLabel.TabIndex = 2
        Me.CountLabel.Text = LookupResource(5086)
        '
        'LeftPanel
        '
        Me.LeftPanel.BackColor = System.Drawing.Color.White
        Me.LeftPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LeftPanel.Controls.Add(Me.LeftSplitter)
        Me.LeftPanel.Controls.Add(Me.HintLabel)
        Me.LeftPanel.Controls.Add(Me.TitleLabel)
        Me.LeftPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.LeftPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftPanel.Name = LookupResource(226)
        Me.LeftPanel.Size = New System.Drawing.Size(774, 29)
        Me.LeftPanel.TabIndex = 87
        '
        'LeftSplitter
        '
        Me.LeftSplitter.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.LeftSplitter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LeftSplitter.Enabled = False
        Me.LeftSplitter.Location = New System.Drawing.Point(0, 27)
        Me.LeftSplitter.Name = LookupResource(5152)
        Me.LeftSplitter.Size = New System.Drawing.Size(774, 2)
        Me.LeftSplitter.TabIndex = 2
        Me.LeftSplitter.TabStop = False
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.BackColor = System.Drawing.Color.Transparent
        Me.HintLabel.ForeColor = System.Drawing.Color.Blue
        Me.HintLabel.Location = New System.Drawing.Point(563, 8)
        Me.HintLabel.Name = LookupResource(282)
        Me.HintLabel.Size = New System.Drawing.Size(77, 12)
        Me.HintLabel.TabIndex = 1
        Me.HintLabel.Text = LookupResource(5174)
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.ForeColor = System.Drawing.Color.Blue
        Me.TitleLabel.Location = New System.Drawing.Point(116, 8)
        Me.TitleLabel.Name = LookupResource(308)
        Me.TitleLabel.Size = New System.Drawing.Size(77, 12)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = LookupResource(5190)
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(774, 421)
        Me.Controls.Add(Me.RightPanel)
        Me.Controls.Add(Me.BottomPanel)
        Me.Controls.Add(Me.LeftPanel)
        Me.Name = LookupResource(5206)
        Me.Text = LookupResource(4184)
        Me.ResultContextMenu.ResumeLayout(False)
        Me.RightPanel.ResumeLayout(False)
        Me.RightPanel.PerformLayout()
        Me.ContextMenu.ResumeLayout(False)
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.BottomPanel.ResumeLayout(False)
        Me.BottomPanel.PerformLayout()
        Me.LeftPanel.ResumeLayout(False)
        Me.LeftPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ResultContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeselectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvertSelectionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RightPanel As System.Windows.Forms.Panel
    Friend WithEvents OptionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ResultListView As System.Windows.Forms.ListView
    Friend WithEvents ResultColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ResultColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ResultColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ResultColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ModeRadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents ModeRadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents ActionButton1 As System.Windows.Forms.Button
    Friend WithEvents ActionButton2 As System.Windows.Forms.Button
    Friend WithEvents ActionButton3 As System.Windows.Forms.Button
    Friend WithEvents ActionButton4 As System.Windows.Forms.Button
    Friend WithEvents FileListView As System.Windows.Forms.ListView
    Friend WithEvents FileColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents FileColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents FileColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents FileColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend Shadows WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteItemMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteSelectedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddItemMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddSelectedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllContextItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeselectAllContextItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvertSelectionContextItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FileOpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents MainToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents BottomPanel As System.Windows.Forms.Panel
    Friend WithEvents ActionLink3 As System.Windows.Forms.LinkLabel
    Friend WithEvents ActionLink2 As System.Windows.Forms.LinkLabel
    Friend WithEvents ActionLink1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ActionLink4 As System.Windows.Forms.LinkLabel
    Friend WithEvents ActionLink5 As System.Windows.Forms.LinkLabel
    Friend WithEvents ActionLink6 As System.Windows.Forms.LinkLabel
    Friend WithEvents RightSplitter As System.Windows.Forms.Splitter
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents LeftPanel As System.Windows.Forms.Panel
    Friend WithEvents LeftSplitter As System.Windows.Forms.Splitter
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
End Class
End Namespace
