Namespace App.Ui
    Partial Class MovableForm
        Private Sub InitializeComponent()
            MyBase.SuspendLayout()
            MyBase.ClientSize = New System.Drawing.Size(311, 178)
            Me.FrameStyle = System.Windows.Forms.FormBorderStyle.None
            MyBase.Name = ResourceStore.StringResources.eeh(6154)
            MyBase.Text = ResourceStore.StringResources.eeh(6154)
            MyBase.ResumeLayout(False)
        End Sub
    End Class
End Namespace
