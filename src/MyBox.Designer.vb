<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyBox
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MyPanel1 = New MyPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PngButton1 = New PngButton()
        Me.MyPanel2 = New MyPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MyPanel3 = New MyPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyPanel1.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.MyPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanel1
        '
        Me.MyPanel1.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel1.BackgroundImage = Global.My.Resources.Resources.Form_tt
        Me.MyPanel1.Controls.Add(Me.Label6)
        Me.MyPanel1.Controls.Add(Me.PngButton1)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel1.Name = "MyPanel1"
        Me.MyPanel1.Size = New System.Drawing.Size(396, 39)
        Me.MyPanel1.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "提示"
        '
        'PngButton1
        '
        Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = Global.My.Resources.Resources.register_btn_close
        Me.PngButton1.ImageHover = Global.My.Resources.Resources.register_btn_closefocus
        Me.PngButton1.PngText = ""
        Me.PngButton1.ImagePress = Global.My.Resources.Resources.MouseOver
        Me.PngButton1.PngAlpha = 255
        Me.PngButton1.PngColor = System.Drawing.Color.White
        Me.PngButton1.ImageNormal = Global.My.Resources.Resources.register_btn_close
        Me.PngButton1.Location = New System.Drawing.Point(351, 0)
        Me.PngButton1.Name = "PngButton1"
        Me.PngButton1.Size = New System.Drawing.Size(45, 30)
        Me.PngButton1.TabIndex = 0
        '
        'MyPanel2
        '
        Me.MyPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MyPanel2.Controls.Add(Me.Button1)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel2.Location = New System.Drawing.Point(0, 127)
        Me.MyPanel2.Name = "MyPanel2"
        Me.MyPanel2.Size = New System.Drawing.Size(396, 43)
        Me.MyPanel2.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(303, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(86, 32)
        Me.Button1.TabIndex = 141
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'MyPanel3
        '
        Me.MyPanel3.Controls.Add(Me.Label1)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel3.Location = New System.Drawing.Point(0, 39)
        Me.MyPanel3.Name = "MyPanel3"
        Me.MyPanel3.Size = New System.Drawing.Size(396, 88)
        Me.MyPanel3.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(372, 73)
        Me.Label1.TabIndex = 80
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MyBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(396, 170)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MyBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MyBox"
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel1.PerformLayout()
        Me.MyPanel2.ResumeLayout(False)
        Me.MyPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MyPanel1 As MyPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PngButton1 As PngButton
    Friend WithEvents MyPanel2 As MyPanel
    Friend WithEvents MyPanel3 As MyPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
