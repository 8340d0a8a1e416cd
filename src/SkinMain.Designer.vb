Partial Class SkinMain

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'SkinMain
        '
        Me.ClientSize = New System.Drawing.Size(311, 178)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "SkinMain"
        Me.Text = "SkinMain"
        Me.ResumeLayout(False)

    End Sub

End Class
