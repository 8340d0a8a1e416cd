<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits SkinMain

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MyPanel1 = New MyPanel()
        Me.PngButton3 = New PngButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PngButton2 = New PngButton()
        Me.PngButton1 = New PngButton()
        Me.MyPanel2 = New MyPanel()
        Me.TabControl1 = New TabControl()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BuyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyPanel1.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanel1
        '
        Me.MyPanel1.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel1.Controls.Add(Me.PngButton3)
        Me.MyPanel1.Controls.Add(Me.Label1)
        Me.MyPanel1.Controls.Add(Me.PngButton2)
        Me.MyPanel1.Controls.Add(Me.PngButton1)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel1.Name = "MyPanel1"
        Me.MyPanel1.Size = New System.Drawing.Size(785, 39)
        Me.MyPanel1.TabIndex = 0
        '
        'PngButton3
        '
        Me.PngButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton3.BackColor = System.Drawing.Color.Transparent
        Me.PngButton3.BackgroundImage = Global.My.Resources.Resources.btn_mini_highlight
        Me.PngButton3.ImagePress = Global.My.Resources.Resources.btn_mini_highlight_mask
        Me.PngButton3.PngText = ""
        Me.PngButton3.ImageHover = Global.My.Resources.Resources.btn_mini_bg
        Me.PngButton3.PngAlpha = 255
        Me.PngButton3.PngColor = System.Drawing.Color.White
        Me.PngButton3.ImageNormal = Global.My.Resources.Resources.btn_mini_highlight
        Me.PngButton3.Location = New System.Drawing.Point(638, 0)
        Me.PngButton3.Name = "PngButton3"
        Me.PngButton3.Size = New System.Drawing.Size(45, 30)
        Me.PngButton3.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "百思表格合并"
        '
        'PngButton2
        '
        Me.PngButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton2.BackColor = System.Drawing.Color.Transparent
        Me.PngButton2.BackgroundImage = Global.My.Resources.Resources.btn_max_highlight
        Me.PngButton2.ImagePress = Global.My.Resources.Resources.btn_max_highlight_mask
        Me.PngButton2.PngText = ""
        Me.PngButton2.ImageHover = Global.My.Resources.Resources.btn_max_bg
        Me.PngButton2.PngAlpha = 255
        Me.PngButton2.PngColor = System.Drawing.Color.White
        Me.PngButton2.ImageNormal = Global.My.Resources.Resources.btn_max_highlight
        Me.PngButton2.Location = New System.Drawing.Point(689, 0)
        Me.PngButton2.Name = "PngButton2"
        Me.PngButton2.Size = New System.Drawing.Size(45, 30)
        Me.PngButton2.TabIndex = 1
        '
        'PngButton1
        '
        Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = Global.My.Resources.Resources.btn_close_highlight
        Me.PngButton1.ImagePress = Global.My.Resources.Resources.btn_close_highlight_mask
        Me.PngButton1.PngText = ""
        Me.PngButton1.ImageHover = Global.My.Resources.Resources.btn_close_bg
        Me.PngButton1.PngAlpha = 255
        Me.PngButton1.PngColor = System.Drawing.Color.White
        Me.PngButton1.ImageNormal = Global.My.Resources.Resources.btn_close_highlight
        Me.PngButton1.Location = New System.Drawing.Point(740, 0)
        Me.PngButton1.Name = "PngButton1"
        Me.PngButton1.Size = New System.Drawing.Size(45, 30)
        Me.PngButton1.TabIndex = 0
        '
        'MyPanel2
        '
        Me.MyPanel2.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel2.Controls.Add(Me.TabControl1)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel2.Location = New System.Drawing.Point(0, 39)
        Me.MyPanel2.Name = "MyPanel2"
        Me.MyPanel2.Size = New System.Drawing.Size(785, 471)
        Me.MyPanel2.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.BackColor = System.Drawing.Color.Transparent
        Me.TabControl1.BaseColor = System.Drawing.Color.Transparent
        Me.TabControl1.BorderColor = System.Drawing.Color.Transparent
        Me.TabControl1.ButtonColor = System.Drawing.Color.Transparent
        Me.TabControl1.CheckedColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.DrawBorder = False
        Me.TabControl1.EnableClose = False
        Me.TabControl1.HoverEffect = False
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.MenuRenderer = Nothing
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(785, 471)
        Me.TabControl1.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.TabControl1.TabBackColor = System.Drawing.Color.White
        Me.TabControl1.TabBorderColor = System.Drawing.Color.White
        Me.TabControl1.TabForeColor = System.Drawing.Color.White
        Me.TabControl1.TabHoverColor = System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(112, Byte), Integer))
        Me.TabControl1.TabShape = Global.TabControl.ShapeStyle.Rounded
        Me.TabControl1.TabImage = Nothing
        Me.TabControl1.TabImageHover = Nothing
        Me.TabControl1.TabImageSelected = Nothing
        Me.TabControl1.TabImageVisible = False
        Me.TabControl1.TabImageWidth = 22
        Me.TabControl1.TabImageSize = New System.Drawing.Size(0, 0)
        Me.TabControl1.TabIndex = 9
        Me.TabControl1.TabItemHeight = 55
        Me.TabControl1.TabItemWidth = 220
        Me.TabControl1.TabOffset = -2
        Me.TabControl1.TabRadius = 15
        Me.TabControl1.TabSpacing = 1
        Me.TabControl1.UseAnimation = False
        '
        'BackgroundWorker1
        '
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuyToolStripMenuItem, Me.ImportantToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(125, 48)
        '
        'BuyToolStripMenuItem
        '
        Me.BuyToolStripMenuItem.Enabled = False
        Me.BuyToolStripMenuItem.Name = "BuyToolStripMenuItem"
        Me.BuyToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.BuyToolStripMenuItem.Text = "购买"
        '
        'ImportantToolStripMenuItem
        '
        Me.ImportantToolStripMenuItem.Name = "ImportantToolStripMenuItem"
        Me.ImportantToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.ImportantToolStripMenuItem.Text = "合并说明"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.BackgroundImage = Global.My.Resources.Resources.fbx_bg
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(785, 510)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "百思表格合并"
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel1.PerformLayout()
        Me.MyPanel2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MyPanel1 As MyPanel
    Friend WithEvents MyPanel2 As MyPanel
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents PngButton2 As PngButton
    Friend WithEvents PngButton1 As PngButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PngButton3 As PngButton
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BuyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportantToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
