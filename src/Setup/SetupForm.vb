' A dialog that shows the machine identifier given to its constructor and lets the user drag the
' window by a panel or label. The typed key is compared with a value derived from that identifier
' through RegistryHelper. On a match the key is written to an INI file in the startup folder and
' to the registry.
Namespace Setup
Partial Friend Class SetupForm

    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal msg As Integer, ByVal LP As Integer, ByVal RP As Integer) As Integer

    ''' <summary>
    ''' Maximized windows are excluded, so a maximized form is never dragged.
    ''' </summary>
    Private Sub DragArea_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyPanel1.MouseDown, Label6.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then
            DragWindow()
        End If
    End Sub

    Private Sub DragWindow()
        ' Releasing mouse capture lets the WM_NCLBUTTONDOWN/HTCAPTION message make Windows move
        ' the window as if its title bar were dragged.
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim enteredKey As String = ""
        enteredKey = Me.TextBox2.Text.Trim()
        Dim expectedKey As String = ""
        expectedKey = CStr(RegistryAccess.RegistryHelper.dti(machineId, ResourceStore.StringResources.eeh(696)))
        ' Only the first 10 characters count: a 14-character value keeps characters 1 to 10.
        If expectedKey.Length > 10 Then
            expectedKey = Mid(expectedKey, 1, 10)
        End If
        ' Empty keys are never accepted, even when both sides are empty and so equal.
        Dim invalid As Boolean = expectedKey <> enteredKey Or expectedKey = "" Or expectedKey Is Nothing Or enteredKey = "" Or enteredKey Is Nothing
        If Not invalid Then
            IniInterop.IniFileApi.drk(Application.StartupPath & CStr(ResourceStore.StringResources.eeh(722)), ResourceStore.StringResources.eeh(748), ResourceStore.StringResources.eeh(766), enteredKey)
            RegistryAccess.RegistryHelper.SaveRegistryValue(enteredKey)
        End If
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub PngButton1_Click(sender As Object, e As EventArgs) Handles PngButton1.Click
        DialogResult = DialogResult.No
        Close()
    End Sub


    ''' <summary>
    ''' The Load handler later shows this identifier in TextBox1.
    ''' </summary>
    Public Sub New(ByVal machineId As String)
        Me.machineId = machineId
        InitializeComponent()
    End Sub

    Private machineId As String
    Private Sub SetupForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Me.FrameStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Me.TextBox1.Text = machineId

    End Sub


    Private Sub LinkLabel1_Click(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start(CStr(ResourceStore.StringResources.eeh(774)))
    End Sub

End Class
End Namespace
