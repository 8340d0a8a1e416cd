Namespace FileBrowser
Partial Friend Class FileListForm
    Inherits System.Windows.Forms.Form

    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim ColumnHeader5 As System.Windows.Forms.ColumnHeader
        Dim ColumnHeader6 As System.Windows.Forms.ColumnHeader
        Me._resource = New System.ComponentModel.Container()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._resource)
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselectAllMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvertSelectionMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._resource)
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me._resource)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvertSelectionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.FormItem1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.FormItem2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.FormItem3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.FormItem4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColumnHeader5
        '
        ColumnHeader5.Text = "No"
        ColumnHeader5.Width = 23
        '
        'ColumnHeader6
        '
        ColumnHeader6.Text = "No"
        ColumnHeader6.Width = 23
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripSeparator4, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripSeparator5, Me.SelectAllMenuItem1, Me.DeselectAllMenuItem1, Me.InvertSelectionMenuItem1})
        Me.ContextMenuStrip1.Name = GetString(2154)
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(217, 170)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = GetString(4318)
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(216, 22)
        Me.ToolStripMenuItem5.Text = GetString(3076)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = GetString(4364)
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(216, 22)
        Me.ToolStripMenuItem6.Text = GetString(3166)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = GetString(4412)
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(213, 6)
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = GetString(4454)
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(216, 22)
        Me.ToolStripMenuItem7.Text = GetString(3300)
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = GetString(4500)
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(216, 22)
        Me.ToolStripMenuItem8.Text = GetString(3378)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = GetString(4548)
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(213, 6)
        '
        'SelectAllMenuItem1
        '
        Me.SelectAllMenuItem1.Name = GetString(4590)
        Me.SelectAllMenuItem1.Size = New System.Drawing.Size(216, 22)
        Me.SelectAllMenuItem1.Text = GetString(3508)
        '
        'DeselectAllMenuItem1
        '
        Me.DeselectAllMenuItem1.Name = GetString(4634)
        Me.DeselectAllMenuItem1.Size = New System.Drawing.Size(216, 22)
        Me.DeselectAllMenuItem1.Text = GetString(3576)
        '
        'InvertSelectionMenuItem1
        '
        Me.InvertSelectionMenuItem1.Name = GetString(4680)
        Me.InvertSelectionMenuItem1.Size = New System.Drawing.Size(216, 22)
        Me.InvertSelectionMenuItem1.Text = GetString(3646)
        '
        'RadioButton2
        '
        Me.RadioButton2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadioButton2.Location = New System.Drawing.Point(330, 255)
        Me.RadioButton2.Name = GetString(3810)
        Me.RadioButton2.Size = New System.Drawing.Size(116, 31)
        Me.RadioButton2.TabIndex = 145
        Me.RadioButton2.Text = GetString(3838)
        Me.ToolTip1.SetToolTip(Me.RadioButton2, GetString(5364))
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(330, 173)
        Me.RadioButton1.Name = GetString(4076)
        Me.RadioButton1.Size = New System.Drawing.Size(95, 16)
        Me.RadioButton1.TabIndex = 144
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = GetString(4104)
        Me.ToolTip1.SetToolTip(Me.RadioButton1, GetString(4120))
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = GetThemeColor()
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.LinkLabel3)
        Me.Panel2.Controls.Add(Me.LinkLabel2)
        Me.Panel2.Controls.Add(Me.LinkLabel1)
        Me.Panel2.Controls.Add(Me.StatusStrip1)
        Me.Panel2.Controls.Add(Me.LinkLabel6)
        Me.Panel2.Controls.Add(Me.LinkLabel5)
        Me.Panel2.Controls.Add(Me.LinkLabel4)
        Me.Panel2.Controls.Add(Me.Splitter2)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 382)
        Me.Panel2.Name = GetString(4902)
        Me.Panel2.Size = New System.Drawing.Size(769, 66)
        Me.Panel2.TabIndex = 84
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel3.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel3.Location = New System.Drawing.Point(127, 15)
        Me.LinkLabel3.Name = GetString(4918)
        Me.LinkLabel3.Size = New System.Drawing.Size(50, 13)
        Me.LinkLabel3.TabIndex = 2
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = GetString(4942)
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel2.Location = New System.Drawing.Point(58, 15)
        Me.LinkLabel2.Name = GetString(4950)
        Me.LinkLabel2.Size = New System.Drawing.Size(57, 13)
        Me.LinkLabel2.TabIndex = 1
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = GetString(4974)
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel1.Location = New System.Drawing.Point(4, 15)
        Me.LinkLabel1.Name = GetString(334)
        Me.LinkLabel1.Size = New System.Drawing.Size(50, 13)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = GetString(4984)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 40)
        Me.StatusStrip1.Name = GetString(4724)
        Me.StatusStrip1.Size = New System.Drawing.Size(769, 26)
        Me.StatusStrip1.TabIndex = 88
        Me.StatusStrip1.Text = GetString(4724)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = GetString(4752)
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(63, 21)
        Me.ToolStripStatusLabel1.Text = GetString(4798)
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = GetString(4812)
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(35, 21)
        Me.ToolStripStatusLabel2.Text = GetString(4858)
        '
        'LinkLabel6
        '
        Me.LinkLabel6.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel6.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel6.Location = New System.Drawing.Point(595, 15)
        Me.LinkLabel6.Name = GetString(4992)
        Me.LinkLabel6.Size = New System.Drawing.Size(44, 13)
        Me.LinkLabel6.TabIndex = 5
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = GetString(4942)
        '
        'LinkLabel5
        '
        Me.LinkLabel5.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel5.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel5.Location = New System.Drawing.Point(658, 15)
        Me.LinkLabel5.Name = GetString(5016)
        Me.LinkLabel5.Size = New System.Drawing.Size(47, 13)
        Me.LinkLabel5.TabIndex = 4
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = GetString(4974)
        '
        'LinkLabel4
        '
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel4.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel4.Location = New System.Drawing.Point(721, 15)
        Me.LinkLabel4.Name = GetString(5040)
        Me.LinkLabel4.Size = New System.Drawing.Size(36, 13)
        Me.LinkLabel4.TabIndex = 3
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = GetString(4984)
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Enabled = False
        Me.Splitter2.Location = New System.Drawing.Point(0, 0)
        Me.Splitter2.Name = GetString(5064)
        Me.Splitter2.Size = New System.Drawing.Size(769, 2)
        Me.Splitter2.TabIndex = 6
        Me.Splitter2.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(225, 11)
        Me.Label3.Name = GetString(554)
        Me.Label3.Size = New System.Drawing.Size(326, 25)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = GetString(5086)
        '
        'Panel1
        '
        Me.Panel1.BackColor = GetThemeColor()
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Splitter1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = GetString(226)
        Me.Panel1.Size = New System.Drawing.Size(769, 29)
        Me.Panel1.TabIndex = 83
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(0, 27)
        Me.Splitter1.Name = GetString(5152)
        Me.Splitter1.Size = New System.Drawing.Size(769, 2)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(563, 8)
        Me.Label2.Name = GetString(282)
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = GetString(5174)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(116, 8)
        Me.Label1.Name = GetString(308)
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = GetString(5190)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = GetString(4868)
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripSeparator2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripSeparator3, Me.SelectAllMenuItem, Me.DeselectAllMenuItem, Me.InvertSelectionMenuItem})
        Me.ContextMenuStrip2.Name = GetString(2154)
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(217, 170)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = GetString(3036)
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(216, 22)
        Me.ToolStripMenuItem1.Text = GetString(3076)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = GetString(3126)
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(216, 22)
        Me.ToolStripMenuItem2.Text = GetString(3166)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = GetString(3218)
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(213, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = GetString(3260)
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(216, 22)
        Me.ToolStripMenuItem3.Text = GetString(3300)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = GetString(3338)
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(216, 22)
        Me.ToolStripMenuItem4.Text = GetString(3378)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = GetString(3424)
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(213, 6)
        '
        'SelectAllMenuItem
        '
        Me.SelectAllMenuItem.Name = GetString(3466)
        Me.SelectAllMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.SelectAllMenuItem.Text = GetString(3508)
        '
        'DeselectAllMenuItem
        '
        Me.DeselectAllMenuItem.Name = GetString(3532)
        Me.DeselectAllMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.DeselectAllMenuItem.Text = GetString(3576)
        '
        'InvertSelectionMenuItem
        '
        Me.InvertSelectionMenuItem.Name = GetString(3604)
        Me.InvertSelectionMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.InvertSelectionMenuItem.Text = GetString(3646)
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.CheckBox3)
        Me.Panel3.Controls.Add(Me.CheckBox2)
        Me.Panel3.Controls.Add(Me.CheckBox1)
        Me.Panel3.Controls.Add(Me.ListView2)
        Me.Panel3.Controls.Add(Me.RadioButton2)
        Me.Panel3.Controls.Add(Me.RadioButton1)
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.ListView1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 29)
        Me.Panel3.Name = GetString(210)
        Me.Panel3.Size = New System.Drawing.Size(769, 353)
        Me.Panel3.TabIndex = 86
        '
        'CheckBox2
        '
        Me.CheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox2.Location = New System.Drawing.Point(332, 48)
        Me.CheckBox2.Name = GetString(3684)
        Me.CheckBox2.Size = New System.Drawing.Size(103, 28)
        Me.CheckBox2.TabIndex = 148
        Me.CheckBox2.Text = GetString(3706)
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.Location = New System.Drawing.Point(341, 197)
        Me.CheckBox1.Name = GetString(5404)
        Me.CheckBox1.Size = New System.Drawing.Size(99, 27)
        Me.CheckBox1.TabIndex = 147
        Me.CheckBox1.Text = GetString(5426)
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ListView2
        '
        Me.ListView2.BackgroundImageTiled = True
        Me.ListView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView2.CheckBoxes = True
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader5, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListView2.ContextMenuStrip = Me.ContextMenuStrip2
        Me.ListView2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView2.Dock = System.Windows.Forms.DockStyle.Right
        Me.ListView2.Font = New System.Drawing.Font(CStr(GetString(3722)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView2.Location = New System.Drawing.Point(444, 0)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = GetString(3740)
        Me.ListView2.ShowItemToolTips = True
        Me.ListView2.Size = New System.Drawing.Size(325, 353)
        Me.ListView2.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView2.TabIndex = 146
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = GetString(3762)
        Me.ColumnHeader1.Width = 56
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = GetString(3770)
        Me.ColumnHeader2.Width = 164
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = GetString(3780)
        Me.ColumnHeader3.Width = 67
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = GetString(3788)
        Me.ColumnHeader4.Width = 0
        '
        'Button4
        '
        Me.Button4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.ForeColor = GetThemeColor()
        Me.Button4.Location = New System.Drawing.Point(330, 308)
        Me.Button4.Name = GetString(4166)
        Me.Button4.Size = New System.Drawing.Size(103, 29)
        Me.Button4.TabIndex = 143
        Me.Button4.Text = GetString(5438)
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.ForeColor = GetThemeColor()
        Me.Button3.Location = New System.Drawing.Point(330, 123)
        Me.Button3.Name = GetString(4196)
        Me.Button3.Size = New System.Drawing.Size(103, 29)
        Me.Button3.TabIndex = 142
        Me.Button3.Text = GetString(4214)
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.ForeColor = GetThemeColor()
        Me.Button2.Location = New System.Drawing.Point(330, 81)
        Me.Button2.Name = GetString(4238)
        Me.Button2.Size = New System.Drawing.Size(103, 29)
        Me.Button2.TabIndex = 141
        Me.Button2.Text = GetString(4256)
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = GetThemeColor()
        Me.Button1.Location = New System.Drawing.Point(330, 6)
        Me.Button1.Name = GetString(392)
        Me.Button1.Size = New System.Drawing.Size(103, 36)
        Me.Button1.TabIndex = 140
        Me.Button1.Text = GetString(4280)
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.BackgroundImageTiled = True
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader6, Me.FormItem1, Me.FormItem2, Me.FormItem3, Me.FormItem4})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListView1.Font = New System.Drawing.Font(CStr(GetString(3722)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = GetString(4296)
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(318, 353)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 79
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'FormItem1
        '
        Me.FormItem1.Text = GetString(3762)
        Me.FormItem1.Width = 56
        '
        'FormItem2
        '
        Me.FormItem2.Text = GetString(3770)
        Me.FormItem2.Width = 161
        '
        'FormItem3
        '
        Me.FormItem3.Text = GetString(3780)
        Me.FormItem3.Width = 66
        '
        'FormItem4
        '
        Me.FormItem4.Text = GetString(3788)
        Me.FormItem4.Width = 0
        '
        'CheckBox3
        '
        Me.CheckBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox3.Location = New System.Drawing.Point(341, 221)
        Me.CheckBox3.Name = GetString(5450)
        Me.CheckBox3.Size = New System.Drawing.Size(103, 28)
        Me.CheckBox3.TabIndex = 149
        Me.CheckBox3.Text = GetString(5472)
        Me.ToolTip1.SetToolTip(Me.CheckBox3, GetString(5488))
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'FileListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = GetThemeColor()
        Me.ClientSize = New System.Drawing.Size(769, 448)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = GetString(5544)
        Me.Text = GetString(5438)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeselectAllMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvertSelectionMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeselectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvertSelectionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents FormItem1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents FormItem2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents FormItem3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents FormItem4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
End Class
End Namespace
