Partial Class SkinForm

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'SkinForm
        '
        Me.ClientSize = New System.Drawing.Size(306, 163)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "SkinForm"
        Me.Text = "SkinForm"
        Me.ResumeLayout(False)

    End Sub

End Class
