' Closes the form from either of two buttons, only one of which sets a dialog result, and lets a
' left-button press on a panel or label hand the window to Windows through two user32 calls.
Namespace App.Forms
Partial Friend Class AboutForm

    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub MyPanel1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyPanel1.MouseDown, Label6.MouseDown
        ' Ignored while maximized, and for any other mouse button.
        If e.Button = MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then
            DragWindow()
        End If
    End Sub

    Private Sub DragWindow()
        ' Mouse capture is released before the message is sent to the form's own handle.
        ReleaseCapture()
        SendMessage(Me.Handle, 161, 2, 0)
    End Sub

    Private Sub PngButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PngButton1.Click
        ' Callers see No here, unlike Button1, which closes without setting a result.
        Me.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub AboutForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.FrameStyle = FormBorderStyle.FixedSingle
    End Sub

    Private Shared Function GetString(ByVal index As Integer) As String
        Return CStr(Global.ResourceStore.StringResources.eeh(index))
    End Function
End Class
End Namespace
