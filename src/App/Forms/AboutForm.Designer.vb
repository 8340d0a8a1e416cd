Namespace App.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
    Inherits Global.App.Ui.MovableForm

    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MyPanel3 = New Global.Widgets.WeakRefPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MyPanel1 = New Global.Widgets.WeakRefPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PngButton1 = New Global.Controls.ImageButton()
        Me.MyPanel2 = New Global.Widgets.WeakRefPanel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.MyPanel3.SuspendLayout()
        Me.MyPanel1.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanel3
        '
        Me.MyPanel3.Controls.Add(Me.Label4)
        Me.MyPanel3.Controls.Add(Me.Label3)
        Me.MyPanel3.Controls.Add(Me.Label2)
        Me.MyPanel3.Controls.Add(Me.Label1)
        Me.MyPanel3.Controls.Add(Me.Button1)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel3.Location = New System.Drawing.Point(0, 39)
        Me.MyPanel3.Name = GetString(190)
        Me.MyPanel3.Size = New System.Drawing.Size(412, 182)
        Me.MyPanel3.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 133)
        Me.Label4.Name = GetString(580)
        Me.Label4.Size = New System.Drawing.Size(296, 34)
        Me.Label4.TabIndex = 145
        Me.Label4.Text = GetString(2526)
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 88)
        Me.Label3.Name = GetString(554)
        Me.Label3.Size = New System.Drawing.Size(388, 34)
        Me.Label3.TabIndex = 144
        Me.Label3.Text = GetString(2568)
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = GetString(282)
        Me.Label2.Size = New System.Drawing.Size(388, 34)
        Me.Label2.TabIndex = 143
        Me.Label2.Text = GetString(2628)
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = GetString(308)
        Me.Label1.Size = New System.Drawing.Size(388, 23)
        Me.Label1.TabIndex = 142
        Me.Label1.Text = GetString(2690)
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(314, 135)
        Me.Button1.Name = GetString(392)
        Me.Button1.Size = New System.Drawing.Size(86, 32)
        Me.Button1.TabIndex = 141
        Me.Button1.Text = GetString(2750)
        Me.Button1.UseVisualStyleBackColor = True
        '
        'MyPanel1
        '
        Me.MyPanel1.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel1.BackgroundImage = Global.Resources.LocalizedResources.GetBitmap01()
        Me.MyPanel1.Controls.Add(Me.Label6)
        Me.MyPanel1.Controls.Add(Me.PngButton1)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel1.Name = GetString(438)
        Me.MyPanel1.Size = New System.Drawing.Size(412, 39)
        Me.MyPanel1.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font(GetString(458), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 8)
        Me.Label6.Name = GetString(502)
        Me.Label6.Size = New System.Drawing.Size(68, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = GetString(2300)
        '
        'PngButton1
        '
        Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = Global.Resources.LocalizedResources.GetBitmap05()
        Me.PngButton1.SetPressedImage(Global.Resources.LocalizedResources.GetBitmap07())
        Me.PngButton1.SetCaption("")
        Me.PngButton1.SetHoverImage(Global.Resources.LocalizedResources.GetBitmap06())
        Me.PngButton1.SetOpacity(255)
        Me.PngButton1.SetTint(System.Drawing.Color.White)
        Me.PngButton1.SetNormalImage(Global.Resources.LocalizedResources.GetBitmap05())
        Me.PngButton1.Location = New System.Drawing.Point(367, 0)
        Me.PngButton1.Name = GetString(530)
        Me.PngButton1.Size = New System.Drawing.Size(45, 30)
        Me.PngButton1.TabIndex = 0
        '
        'MyPanel2
        '
        Me.MyPanel2.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.MyPanel2.Controls.Add(Me.LinkLabel1)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel2.Location = New System.Drawing.Point(0, 221)
        Me.MyPanel2.Name = GetString(418)
        Me.MyPanel2.Size = New System.Drawing.Size(412, 31)
        Me.MyPanel2.TabIndex = 9
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(12, 10)
        Me.LinkLabel1.Name = GetString(334)
        Me.LinkLabel1.Size = New System.Drawing.Size(107, 12)
        Me.LinkLabel1.TabIndex = 147
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = GetString(358)
        '
        'AboutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(412, 252)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.MyPanel1)
        Me.Controls.Add(Me.MyPanel2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = GetString(2758)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = GetString(2758)
        Me.MyPanel3.ResumeLayout(False)
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel1.PerformLayout()
        Me.MyPanel2.ResumeLayout(False)
        Me.MyPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MyPanel3 As Global.Widgets.WeakRefPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MyPanel1 As Global.Widgets.WeakRefPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label

    Friend WithEvents PngButton1 As Global.Controls.ImageButton
    Friend WithEvents MyPanel2 As Global.Widgets.WeakRefPanel

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
End Namespace
