' Builds a drop-shadow window that follows another form. It sits 5 pixels up and to the left of
' that form and is 10 pixels wider and taller, so a 300×200 form at (100,100) gets a 310×210
' shadow at (95,95). Handlers on the followed form's LocationChanged, SizeChanged and
' VisibleChanged events keep the shadow's position, size and visibility in step, and every size
' change repaints it. UpdateSkin renders the Shadow resource and hands it to the layered window,
' and SetVisibleCore lets the window appear only after that succeeds, so UpdateSkin must run
' before Show.
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Drawing.Drawing2D


Class SkinForm
    Inherits Form

    Public Sub New(ByVal mainForm As SkinMain)
        Me.mainForm = mainForm
        Me.InitializeComponent()

        Me.TopMost = mainForm.TopMost
        mainForm.BringToFront()
        Me.ShowInTaskbar = False

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.Location = New Point(mainForm.Location.X - 5, mainForm.Location.Y - 5)
        Me.Icon = mainForm.Icon
        Me.ShowIcon = mainForm.ShowIcon

        Me.Width = mainForm.Width + 10
        Me.Height = mainForm.Height + 10
        Me.Text = mainForm.Text

        AddHandler mainForm.LocationChanged, AddressOf Me.MainForm_LocationChanged
        AddHandler mainForm.SizeChanged, AddressOf Me.MainForm_SizeChanged
        AddHandler mainForm.VisibleChanged, AddressOf Me.MainForm_VisibleChanged

        ' UpdateSkin must come after the size is set because it draws into ClientRectangle, and
        ' before any Show because it sets hasContent.
        Me.UpdateSkin()
        Me.SetLayeredStyle()
    End Sub

    ''' <summary>
    ''' Shadow for any other borderless form, such as a MovableForm.
    ''' </summary>
    Public Sub New(ByVal form As Form)
        Me.mainForm = form
        Me.InitializeComponent()
        ' Runs the same setup as the SkinMain constructor, so both entry points behave alike.
        Me.AttachToMain()
    End Sub

    Private Sub AttachToMain()

        Me.TopMost = Me.mainForm.TopMost
        Me.mainForm.BringToFront()
        Me.ShowInTaskbar = False

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.Location = New Point(Me.mainForm.Location.X - 5, Me.mainForm.Location.Y - 5)
        Me.Icon = Me.mainForm.Icon
        Me.ShowIcon = Me.mainForm.ShowIcon


        Me.Width = Me.mainForm.Width + 10
        Me.Height = Me.mainForm.Height + 10
        Me.Text = Me.mainForm.Text


        AddHandler Me.mainForm.LocationChanged, AddressOf Me.MainForm_LocationChanged
        AddHandler Me.mainForm.SizeChanged, AddressOf Me.MainForm_SizeChanged
        AddHandler Me.mainForm.VisibleChanged, AddressOf Me.MainForm_VisibleChanged

        Me.UpdateSkin()
        Me.SetLayeredStyle()

    End Sub


    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim params As CreateParams = MyBase.CreateParams
            ' 524288 is 0x80000, WS_EX_LAYERED, applied when the handle is created.
            params.ExStyle = (params.ExStyle Or 524288)
            Return params
        End Get
    End Property

    Private Sub SetStyles()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        Me.UpdateStyles()
        Me.AutoScaleMode = AutoScaleMode.None
    End Sub

    Private Sub MainForm_LocationChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.Location = New Point(Me.mainForm.Left - 5, Me.mainForm.Top - 5)
    End Sub
    Private Sub MainForm_SizeChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The window must be resized before redrawing, since UpdateSkin sizes its bitmap from the
        ' followed form but draws into this window's ClientRectangle.
        Me.Width = Me.mainForm.Width + 10
        Me.Height = Me.mainForm.Height + 10
        Me.UpdateSkin()
    End Sub

    Private Sub MainForm_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.Visible = Me.mainForm.Visible
    End Sub

    Private Sub SetLayeredStyle()
        Dim windowLong As Integer = Win32.GetWindowLongA(Me.Handle, -20)
        ' Writes 524320 (0x80020) in place of the whole extended style rather than ORing it in.
        Win32.SetWindowLongA(Me.Handle, -20, 524320)
    End Sub

    ''' <summary>
    ''' 调整大小
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateSkin()
        ' Owner size plus 10 equals the size the callers give this window, so the bitmap covers it
        ' exactly.
        Dim bitmap As New Bitmap(Me.mainForm.Width + 10, Me.mainForm.Height + 10)
        Dim forZoom As New Rectangle(20, 20, 20, 20)
        Dim canvas As Graphics = Graphics.FromImage(bitmap)
        canvas.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        canvas.PixelOffsetMode = PixelOffsetMode.HighQuality

        ' FromLTRB(20,20,20,20) yields a rectangle at (20,20) with zero width and height, and it
        ' is passed to DrawBorderedImage as it stands.
        App.ImageLayout.ImageLayoutHelper.DrawBorderedImage(canvas, Global.My.Resources.Resources.Shadow, Me.ClientRectangle, Rectangle.FromLTRB(forZoom.X, forZoom.Y, forZoom.Width, forZoom.Height), 1, 1)
        ' A Bitmap made from width and height alone is 32bpp ARGB and passes this check.
        If (Not Image.IsCanonicalPixelFormat(bitmap.PixelFormat)) Or (Not Image.IsAlphaPixelFormat(bitmap.PixelFormat)) Then
            Throw New ApplicationException("图片必须是32位带Alhpa通道的图片。")
        End If
        Dim previousObject As IntPtr = IntPtr.Zero
        Dim dc As IntPtr = Win32.GetDC(IntPtr.Zero)
        Dim hBitmap As IntPtr = IntPtr.Zero
        Dim windowDC As IntPtr = Win32.CreateCompatibleDC(dc)
        Try
            Dim destination As New Win32.NativePoint(Me.Left, Me.Top)
            Dim size As New Win32.NativeSize(Me.Width, Me.Height)
            Dim pblend As New Win32.NativeBlendFunction
            Dim sourcePoint As New Win32.NativePoint(0, 0)
            ' Color.FromArgb(0) is fully transparent black, used as the background of the GDI
            ' bitmap.
            hBitmap = bitmap.GetHbitmap(Color.FromArgb(0))
            previousObject = Win32.SelectObject(windowDC, hBitmap)
            pblend.BlendOp = 0
            pblend.SourceConstantAlpha = 255
            pblend.AlphaFormat = 1
            pblend.BlendFlags = 0
            ' A layered window shows only what this call gives it; SetVisibleCore keeps the
            ' shadow hidden while it has nothing (the Windows-DLL stand-in answers 0).
            Me.hasContent = Win32.UpdateLayeredWindow(Me.Handle, dc, destination, size, windowDC, sourcePoint, 0, pblend, 2)
        Finally
            ' The previous object is restored and the bitmap freed only if hBitmap was created.
            ' Both DCs, the Graphics and the Bitmap are released in every case.
            If hBitmap <> IntPtr.Zero Then
                Win32.SelectObject(windowDC, previousObject)
                Win32.DeleteObject(hBitmap)
            End If
            Win32.ReleaseDC(IntPtr.Zero, dc)
            Win32.DeleteDC(windowDC)
            canvas.Dispose()
            bitmap.Dispose()
        End Try
    End Sub


    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        ' A request to show becomes a hide while hasContent is False, whereas a hide always goes
        ' through.
        MyBase.SetVisibleCore(value And Me.hasContent)
    End Sub

    Private mainForm As Form
    Private hasContent As Boolean


    Friend Class WindowStyleHelper

        Public Sub New()
        End Sub

        Public Shared Sub SetResizable(ByVal control As Control)
            Dim hWnd As New HandleRef(control, control.Handle)
            Dim windowLong As Integer = Win32.GetWindowLongA(hWnd.Handle, -16)
            hWnd = New HandleRef(control, control.Handle)
            ' ORs &H40000 (WS_THICKFRAME) and &H20000 into the style read at index -16, keeping
            ' the bits already set.
            Win32.SetWindowLongA(hWnd.Handle, -16, windowLong Or &H40000 Or &H20000)
        End Sub


    End Class
End Class
