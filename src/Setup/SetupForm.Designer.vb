Namespace Setup
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupForm
    Inherits Global.App.Ui.MovableForm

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MyPanel3 = New Global.Widgets.WeakRefPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MyPanel2 = New Global.Widgets.WeakRefPanel()
        Me.MyPanel1 = New Global.Widgets.WeakRefPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PngButton1 = New Global.Controls.ImageButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MyPanel3.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.MyPanel1.SuspendLayout()
        Me.SuspendLayout()

        Me.MyPanel3.Controls.Add(Me.Label5)
        Me.MyPanel3.Controls.Add(Me.Button1)
        Me.MyPanel3.Controls.Add(Me.Label4)
        Me.MyPanel3.Controls.Add(Me.Label3)
        Me.MyPanel3.Controls.Add(Me.Panel2)
        Me.MyPanel3.Controls.Add(Me.Panel1)
        Me.MyPanel3.Controls.Add(Me.TextBox2)
        Me.MyPanel3.Controls.Add(Me.TextBox1)
        Me.MyPanel3.Controls.Add(Me.Label2)
        Me.MyPanel3.Controls.Add(Me.Label1)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel3.Location = New System.Drawing.Point(0, 39)
        Me.MyPanel3.Name = ResourceStore.StringResources.eeh(190)
        Me.MyPanel3.Size = New System.Drawing.Size(494, 301)
        Me.MyPanel3.TabIndex = 7

        Me.Panel2.BackgroundImage = Global.Resources.LocalizedResources.GetBitmap16()
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel2.Location = New System.Drawing.Point(300, 16)
        Me.Panel2.Name = ResourceStore.StringResources.eeh(210)
        Me.Panel2.Size = New System.Drawing.Size(168, 233)
        Me.Panel2.TabIndex = 148

        Me.Panel1.BackgroundImage = Global.Resources.LocalizedResources.GetBitmap15()
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel1.Location = New System.Drawing.Point(25, 16)
        Me.Panel1.Name = ResourceStore.StringResources.eeh(226)
        Me.Panel1.Size = New System.Drawing.Size(159, 233)
        Me.Panel1.TabIndex = 147

        Me.TextBox2.Location = New System.Drawing.Point(300, 265)
        Me.TextBox2.MaxLength = 10
        Me.TextBox2.Name = ResourceStore.StringResources.eeh(242)
        Me.TextBox2.Size = New System.Drawing.Size(168, 21)
        Me.TextBox2.TabIndex = 145

        Me.TextBox1.Location = New System.Drawing.Point(72, 265)
        Me.TextBox1.MaxLength = 17
        Me.TextBox1.Name = ResourceStore.StringResources.eeh(262)
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(157, 21)
        Me.TextBox1.TabIndex = 144

        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(245, 268)
        Me.Label2.Name = ResourceStore.StringResources.eeh(282)
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 143
        Me.Label2.Text = ResourceStore.StringResources.eeh(298)

        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 268)
        Me.Label1.Name = ResourceStore.StringResources.eeh(308)
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 142
        Me.Label1.Text = ResourceStore.StringResources.eeh(324)

        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(23, 15)
        Me.LinkLabel1.Name = ResourceStore.StringResources.eeh(334)
        Me.LinkLabel1.Size = New System.Drawing.Size(107, 12)
        Me.LinkLabel1.TabIndex = 146
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = ResourceStore.StringResources.eeh(358)

        Me.Button1.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(200, 219)
        Me.Button1.Name = ResourceStore.StringResources.eeh(392)
        Me.Button1.Size = New System.Drawing.Size(86, 30)
        Me.Button1.TabIndex = 141
        Me.Button1.Text = ResourceStore.StringResources.eeh(410)
        Me.Button1.UseVisualStyleBackColor = False

        Me.MyPanel2.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.MyPanel2.Controls.Add(Me.LinkLabel1)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel2.Location = New System.Drawing.Point(0, 340)
        Me.MyPanel2.Name = ResourceStore.StringResources.eeh(418)
        Me.MyPanel2.Size = New System.Drawing.Size(494, 40)
        Me.MyPanel2.TabIndex = 5

        Me.MyPanel1.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel1.BackgroundImage = Global.Resources.LocalizedResources.GetBitmap01()
        Me.MyPanel1.Controls.Add(Me.Label6)
        Me.MyPanel1.Controls.Add(Me.PngButton1)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel1.Name = ResourceStore.StringResources.eeh(438)
        Me.MyPanel1.Size = New System.Drawing.Size(494, 39)
        Me.MyPanel1.TabIndex = 4

        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font(CStr(ResourceStore.StringResources.eeh(458)), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 9)
        Me.Label6.Name = ResourceStore.StringResources.eeh(502)
        Me.Label6.Size = New System.Drawing.Size(68, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = ResourceStore.StringResources.eeh(518)

        Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = Global.Resources.LocalizedResources.GetBitmap05()
        Me.PngButton1.SetPressedImage(Global.Resources.LocalizedResources.GetBitmap07())
        Me.PngButton1.SetCaption("")
        Me.PngButton1.SetHoverImage(Global.Resources.LocalizedResources.GetBitmap06())
        Me.PngButton1.SetOpacity(255)
        Me.PngButton1.SetTint(System.Drawing.Color.White)
        Me.PngButton1.SetNormalImage(Global.Resources.LocalizedResources.GetBitmap05())
        Me.PngButton1.Location = New System.Drawing.Point(449, 0)
        Me.PngButton1.Name = ResourceStore.StringResources.eeh(530)
        Me.PngButton1.Size = New System.Drawing.Size(45, 30)
        Me.PngButton1.TabIndex = 0

        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font(CStr(ResourceStore.StringResources.eeh(458)), 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label3.Location = New System.Drawing.Point(206, 29)
        Me.Label3.Name = ResourceStore.StringResources.eeh(554)
        Me.Label3.Size = New System.Drawing.Size(74, 31)
        Me.Label3.TabIndex = 149
        Me.Label3.Text = ResourceStore.StringResources.eeh(570)

        Me.Label4.AutoEllipsis = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(194, 70)
        Me.Label4.Name = ResourceStore.StringResources.eeh(580)
        Me.Label4.Size = New System.Drawing.Size(100, 37)
        Me.Label4.TabIndex = 150
        Me.Label4.Text = ResourceStore.StringResources.eeh(596)

        Me.Label5.AutoEllipsis = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(192, 0, 0)
        Me.Label5.Location = New System.Drawing.Point(194, 107)
        Me.Label5.Name = ResourceStore.StringResources.eeh(624)
        Me.Label5.Size = New System.Drawing.Size(100, 37)
        Me.Label5.TabIndex = 151
        Me.Label5.Text = ResourceStore.StringResources.eeh(640)

        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(494, 380)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.MyPanel1)
        Me.Controls.Add(Me.MyPanel2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = ResourceStore.StringResources.eeh(686)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ResourceStore.StringResources.eeh(686)
        Me.MyPanel3.ResumeLayout(False)
        Me.MyPanel3.PerformLayout()
        Me.MyPanel2.ResumeLayout(False)
        Me.MyPanel2.PerformLayout()
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel1.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents MyPanel1 As Global.Widgets.WeakRefPanel
    Friend WithEvents Label6 As Label
    Friend WithEvents PngButton1 As Global.Controls.ImageButton
    Friend WithEvents MyPanel2 As Global.Widgets.WeakRefPanel
    Friend WithEvents Button1 As Button
    Friend WithEvents MyPanel3 As Global.Widgets.WeakRefPanel
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
End Class
End Namespace
