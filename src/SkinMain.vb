' A base class for borderless skinned forms. The border style is pinned to None, the window region
' is rounded and rebuilt on every resize, a left press on the form drags it when Movable is set,
' and showing, hiding or closing plays a 150 ms animation. The first time the form becomes visible
' it creates one SkinForm shadow that it owns, which then tracks it, and closing the form closes
' that shadow.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Class SkinMain
    Inherits Form
    Public Sub New()

        Me.canMove = True

        Me.InitializeComponent()

        Me.SetStyles()

    End Sub

    Private Sub SetStyles()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        Me.UpdateStyles()
        Me.AutoScaleMode = AutoScaleMode.None
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public Shadows Property FormBorderStyle() As System.Windows.Forms.FormBorderStyle
        Get
            Return MyBase.FormBorderStyle
        End Get
        Set(ByVal value As System.Windows.Forms.FormBorderStyle)
            ' The value passed is ignored, so any assignment from code or the designer yields
            ' None.
            MyBase.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        End Set
    End Property

    <Category("Skin"), Description("窗体是否可以移动"), DefaultValue(True)> _
    Public Property Movable() As Boolean
        Get
            Return Me.canMove
        End Get
        Set(ByVal value As Boolean)
            If (Me.canMove <> value) Then
                Me.canMove = value
            End If
        End Set
    End Property

    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        If Me.Visible Then
            If Not Me.DesignMode Then
                Win32.AnimateWindow(MyBase.Handle, 150, &HA0000)
            End If
            ' The shadow is created once per form and owned by it. Later show/hide cycles reach it
            ' through its own VisibleChanged handler.
            If (Not Me.DesignMode) And (Me.skinForm Is Nothing) Then
                Me.skinForm = New SkinForm(Me)
                Me.skinForm.Show(Me)
            End If
            MyBase.OnVisibleChanged(e)
        Else
            ' On hide, the base handlers run before the animation.
            MyBase.OnVisibleChanged(e)
            Win32.AnimateWindow(MyBase.Handle, 150, &H90000)
        End If
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
        MyBase.OnClosing(e)
        ' The base runs first so that handlers can cancel. A cancelled close leaves the shadow in
        ' place.
        If e.Cancel Then Exit Sub
        If Not (Me.skinForm Is Nothing) Then
            Me.skinForm.Close()
        End If
        Win32.AnimateWindow(MyBase.Handle, 150, &H90000)
    End Sub

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        Me.SetRoundRegion()
    End Sub

    Private Sub SetRoundRegion()
        Dim bounds As New Rectangle(Point.Empty, MyBase.Size)
        Dim path As GraphicsPath = RoundedShapes.RoundedPathBuilder.CreateRoundedPath(bounds, 6, 0, True)
        Dim region As New Region(path)
        ' Widening adds the outline's stroke area, so pixels on the rounded edge stay inside the
        ' region.
        path.Widen(Pens.White)
        region.Union(path)
        MyBase.Region = region
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
        MyBase.OnSizeChanged(e)
        ' A Region does not scale, so it is rebuilt after every resize.
        Me.SetRoundRegion()
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If Me.Movable Then
            Win32.ReleaseCapture()
            ' 274 is WM_SYSCOMMAND, and 61457 (0xF012) starts a move as if from the caption, so
            ' the form follows the mouse until the button is released.
            Win32.SendMessageA(MyBase.Handle, 274, 61457, 0)
            ' The move loop takes the real button-up, so OnMouseUp is raised by hand.
            MyBase.OnMouseUp(e)
        End If
    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim params As CreateParams = MyBase.CreateParams
            ' Adds &H20000, WS_MINIMIZEBOX, to the window style of this borderless form.
            params.Style = (params.Style Or &H20000)
            Return params
        End Get
    End Property

    Private skinForm As SkinForm
    Private canMove As Boolean
End Class
