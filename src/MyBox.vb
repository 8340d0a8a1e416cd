' A small message dialog built on the borderless SkinMain base. The constructor puts the message
' in Label1 and the title in Text, either button closes it, and a left press on MyPanel1 or Label6
' starts a native window drag.
Imports System.Runtime.InteropServices


Class MyBox
    Inherits SkinMain

    ' Methods
    Public Sub New(ByVal message As String, Optional ByVal title As String = "point")
        MyBase.New()
        Me.InitializeComponent()
        Me.Text = title
        Me.Label1.Text = message
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Child controls receive their own mouse presses, so SkinMain's form-level drag never sees
    ''' them. A maximized window is not moved.
    ''' </summary>
    Private Sub Label6_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyPanel1.MouseDown, Label6.MouseDown
        If ((e.Button = Windows.Forms.MouseButtons.Left) And (Me.WindowState <> FormWindowState.Maximized)) Then
            Me.DragWindow()
        End If
    End Sub

    Private Sub DragWindow()
        MyBox.ReleaseCapture()
        ' 0xA1 with wParam 2 is WM_NCLBUTTONDOWN on HTCAPTION, so Windows treats the press as a
        ' title-bar grab. Capture is released first so that the message can start the move.
        MyBox.SendMessage(MyBase.Handle, &HA1, 2, 0)
    End Sub

    Private Sub PngButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButton1.Click
        Me.Close()
    End Sub

    Private Sub MyBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' MyBase reaches SkinMain's shadowing FormBorderStyle, whose setter stores None whatever
        ' is passed.
        MyBase.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    End Sub

    <DllImport("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function

    <DllImport("user32.dll")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

End Class
