' Hosts the column-merge and row-merge pages in a tab control on a draggable window, and decides
' in the background whether the program is registered. On load each page is added once, then the
' background worker checks the hash of QueryInformation32.dll, reads that library's pipe-separated
' output and reads the processor ID. When the worker completes, each 17-character entry is joined
' to the processor ID and passed to Check. Check compares a derived code with an ID from
' config.ini or the registry. A match sets RegistryHelper._initialized; otherwise the Buy menu
' item is enabled, and the Buy dialog reruns the same checks after an OK result.
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel
Imports System.Management

Partial Class Form1
    ''' <summary>
    ''' Returns a pointer to an ANSI string, read in RunWorkerCompleted; it is called only after the
    ''' library's hash has matched a2.
    ''' </summary>
    Private Declare Function HearID32 Lib "QueryInformation32.dll" () As IntPtr
    ''' <summary>
    ''' Expected hash of QueryInformation32.dll, in the dashed hex form that FileHasher.HashFile
    ''' returns.
    ''' </summary>
    Private a2 As String = "56-DC-B8-89-8D-72-AE-CC-04-28-8D-3E-30-5C-A1-B5"
    ''' <summary>
    ''' Written on the worker thread in DoWork and read on the UI thread after the worker completes.
    ''' </summary>
    Private strreturn As IntPtr
    <DllImport("user32.dll", EntryPoint:="ReleaseCapture")>
    Public Shared Function ReleaseCapture() As Boolean
    End Function
    <DllImport("user32.dll", EntryPoint:="SendMessage")>
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wPar As Integer, ByVal lPar As Integer) As Integer
    End Function

    Public Sub New()
        InitializeComponent()
        AddHandler TabControl1.SelectedItemChanged, AddressOf TabControl1_SelectedItemChanged
    End Sub

    Private Sub DragMe()
        ' Releasing capture and then sending 0xA1 with 2 makes Windows treat the press as a press
        ' on the title bar, so dragging moves the window.
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub
    Public mergeByRow As Merge_by_row
    Public rowPage As TabItem
    ''' <summary>
    ''' Together with columnTabAdded, this keeps each merge page from being added a second time.
    ''' </summary>
    Public rowTabAdded As Boolean

    Public mergeByColumn As Merge_by_column
    Public columnPage As TabItem
    Public columnTabAdded As Boolean '仅初始加载
    ''' <summary>
    ''' Holds the first non-empty 17-character entry joined with the processor ID; Check and the Buy
    ''' dialog use it.
    ''' </summary>
    Private num As String = ""
    Private mob As String = ""
    Private mob2 As String = ""
    ''' <summary>
    ''' Processor ID from getCpu, appended to every candidate.
    ''' </summary>
    Private mob3 As String = ""
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        If columnTabAdded = False Then
            mergeByColumn = New Merge_by_column
            columnPage = TabControl1.TabItems.Add(mergeByColumn)
            columnTabAdded = True
        End If
        If rowTabAdded = False Then
            mergeByRow = New Merge_by_row
            rowPage = TabControl1.TabItems.Add(mergeByRow)
            rowTabAdded = True
        End If
        BackgroundWorker1.WorkerReportsProgress = True '容许一边执行计算线程一边更新状态
        BackgroundWorker1.WorkerSupportsCancellation = True '容许退出计算线程
        ' RunWorkerAsync throws if the worker is already running, so it is started only when it is
        ' idle.
        If Not (Me.BackgroundWorker1.IsBusy) Then
            Me.BackgroundWorker1.RunWorkerAsync()  '开始计算
        End If
    End Sub
    Private Sub Label1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyPanel1.MouseDown, Label1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left And Not Me.WindowState = Windows.Forms.FormWindowState.Maximized Then
            DragMe()
        End If
    End Sub
    Private Sub PngButton2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton2.MouseClick
        Me.WindowState = Windows.Forms.FormWindowState.Minimized
    End Sub
    Private Sub PngButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
        Me.Close()
    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' End stops the process at once on a mismatch, so HearID32 runs only for a matching
        ' library.
        If FileHashing.FileHasher.HashFile(Application.StartupPath & "\QueryInformation32.dll") <> a2 Then
            End
        End If
        strreturn = HearID32()

        mob3 = getCpu()

    End Sub
    ''' <summary>
    ''' ReDim v(0) leaves slot 0 empty, so candidates start at index 1 and the loops over v start at
    ''' 1.
    ''' </summary>
    Dim v() As String
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            ReDim v(0)
            Dim str3 As String = Marshal.PtrToStringAnsi(strreturn)
            Dim temp As String() = str3.Split("|")
            For i As Integer = 0 To temp.Length - 1

                ' A MAC-style entry such as "00-11-22-33-44-55" has six pairs and five dashes,
                ' which makes 17 characters. num keeps the first one, even the all-zero one.
                If temp(i) <> "" And Len(temp(i)) = 17 And num = "" Then
                    num = temp(i) & mob3
                End If
                Try
                    ' Only v leaves out the all-zero address.
                    If Len(temp(i)) = 17 AndAlso temp(i) <> "00-00-00-00-00-00" Then
                        ReDim Preserve v(UBound(v) + 1)
                        v(UBound(v)) = temp(i) & mob3
                    End If
                Catch

                End Try

            Next

            ' With more than two pieces, each candidate in v is tried; with two or fewer, only num
            ' is tried. GoTo a9 reaches the final check when nothing matched.
            If temp.Length > 2 Then
                For i As Integer = 1 To v.Length - 1
                    If Check(v(i)) Then
                        RegistryAccess.RegistryHelper._initialized = True
                        Exit Sub
                    End If
                Next
                GoTo a9
            Else
                If Check(num) Then
                    RegistryAccess.RegistryHelper._initialized = True

                    Exit Sub
                End If

            End If
' Any exception above, such as a null string from the library, falls into the Catch and ends the
' process.
a9:
        Catch
            End
        End Try

        If RegistryAccess.RegistryHelper._initialized = False Then
            Me.BuyToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Takes the first 17 characters of the hash of num, passes them through dti and cuts the
    ''' result to 10 characters. It returns True only when that matches a non-empty ID, and returns
    ''' False on any exception.
    ''' </summary>
    Private Function Check(ByVal num As String) As Boolean
        Try
            Dim passwords As String = ""
            ' Only the first 17 characters of the decrypted value are used. After RegistryHelper.dti they are
            ' cut to 10 to compare with id.
            passwords = Strings.Mid(Decrypt(num), 1, 17)

            Dim id As String = ""
            ' An ID in config.ini takes precedence over RegistryHelper.ReadRegistryValue.
            id = IniInterop.IniFileApi.ReflectString(Application.StartupPath & "/config.ini", "Setting", "ID", "")
            If id = "" Or id Is Nothing Then
                id = RegistryAccess.RegistryHelper.ReadRegistryValue()
            End If

            passwords = RegistryAccess.RegistryHelper.dti(passwords, "<LICENSE_KEY>")
            If passwords.Length > 10 Then
                passwords = Mid(passwords, 1, 10)
            End If
            If passwords <> id Or passwords = "" Or passwords Is Nothing Or id = "" Or id Is Nothing Then
                Return False
            Else
                Return True
            End If
        Catch
            Return False
        End Try
    End Function
    '获取CPU
    Private Function getCpu() As String
        ' With several processors, the last ProcessorId wins; with none, the result is an empty
        ' string.
        Dim mosCpu As New System.Management.ManagementClass("Win32_Processor")
        Dim moc As ManagementObjectCollection = mosCpu.GetInstances()
        Dim sCpu As String = ""
        For Each mo As ManagementObject In moc
            sCpu = mo.Properties("ProcessorId").Value.ToString
        Next
        Return sCpu.ToString
    End Function

    Private Sub PngButton3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton3.MouseDown
        ' Adds the form's position to the button's offset, so the menu opens just below the button
        ' in screen coordinates.
        ContextMenuStrip1.Show(New Point(Me.Left + Me.PngButton3.Left, Me.Top + Me.PngButton3.Top + Me.PngButton3.Height))
    End Sub

    Private Sub BuyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuyToolStripMenuItem.Click
        ' The dialog gets the same 17-character machine code that Check derives from num.
        Dim buy As New buy(Mid(Decrypt(num), 1, 17))
        If buy.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.BuyToolStripMenuItem.Enabled = False
            ' v.Length > 2 means at least two candidates besides the empty slot 0.
            If v.Length > 2 Then
                For i As Integer = 1 To v.Length - 1
                    If Check(v(i)) Then
                        RegistryAccess.RegistryHelper._initialized = True
                        GoTo a8
                    End If
                Next
                GoTo a8
            Else
                If Check(num) Then
                    RegistryAccess.RegistryHelper._initialized = True
                End If
            End If
a8:
            ' The boxes say "registration failed" and "registration succeeded"; on failure the Buy
            ' item is enabled again.
            If RegistryAccess.RegistryHelper._initialized = False Then
                Me.BuyToolStripMenuItem.Enabled = True
                Dim myb As New MyBox("注册失败!", "point")
                myb.ShowDialog()
            Else
                Dim myb As New MyBox("注册成功!", "point")
                myb.ShowDialog()
            End If


        End If
    End Sub

    Private Sub ImportantToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportantToolStripMenuItem.Click
        Dim intro As New important
        intro.ShowDialog()
    End Sub

    ''' <summary>
    ''' The machine code of a hardware ID: its MD5 as dashed hex pairs. Callers keep 17 characters.
    ''' </summary>
    Private Function Decrypt(ByVal hardwareId As String) As String
        Return FileHashing.FileHasher.HashText(hardwareId)
    End Function

    Private Sub TabControl1_SelectedItemChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Moves keyboard focus to the form hosted in the newly selected tab.
        TabControl1.SelectedItem.Form.Focus()
    End Sub
End Class
