' Closes the form from either of two buttons and lets the user drag it by a panel or label,
' handing each drag to Windows.
Namespace PngViewer
Partial Friend Class MainForm

    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" (ByVal HWND As IntPtr, ByVal WMSZMOVE As Integer, ByVal SCMOVE As Integer, ByVal lparam As Integer) As Integer

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Me.Close()

    End Sub


    Private Sub MyPanel1_MouseDown(sender As Object, e As MouseEventArgs) Handles MyPanel1.MouseDown, Label6.MouseDown

        ' Only a left-button press starts a drag, and a maximized form is never moved.
        If (e.Button = MouseButtons.Left And (Not Me.WindowState = FormWindowState.Maximized)) Then
            MoveForm()
        End If

    End Sub

    Private Sub MoveForm()
        ' The pressed control's mouse capture is released first so the message below can start
        ' Windows' own window-move loop.
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    Private Sub PngButton1_Click(sender As Object, e As EventArgs) Handles PngButton1.Click
        Me.Close()
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.FrameStyle = FormBorderStyle.FixedSingle
    End Sub


End Class
End Namespace
