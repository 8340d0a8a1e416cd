' Gives a borderless window a rounded outline, lets it be dragged from anywhere in its client
' area, and animates it with native calls when it is shown, hidden or closed. On its first
' visible, non-design-time show it creates one companion SkinForm, owned by this form, and closes
' that companion when this form closes. The clipping region is rebuilt on control creation and on
' every size change so that it always matches the current size.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports App.Interop
Imports RoundedShapes

Namespace App.Ui
    Friend Class MovableForm
        Inherits Form
        ''' <summary>
        ''' Companion form created lazily in OnVisibleChanged. It stays Nothing in the designer and
        ''' is never replaced once set.
        ''' </summary>
        Private hostForm As Form
        Private canMove As Boolean = True

        Public Sub New()
            MyBase.New()
            InitializeComponent()
            ConfigureStyles()
        End Sub

        Private Sub ConfigureStyles()
            ' Double-buffered user painting, with a full repaint on resize, keeps the
            ' custom-shaped window from flickering.
            MyBase.SetStyle(ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer Or ControlStyles.OptimizedDoubleBuffer, True)
            MyBase.UpdateStyles()
            ' Turning off auto-scaling keeps the form at its set pixel size, so the region
            ' computed from Size matches what is drawn.
            MyBase.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        End Sub

        '''<summary>
        ''' 窗体边框样式
        ''' </summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)> _
        Public Property FrameStyle As System.Windows.Forms.FormBorderStyle
            Get
                Return MyBase.FormBorderStyle
            End Get
            Set(ByVal value As System.Windows.Forms.FormBorderStyle)
                MyBase.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            End Set
        End Property

        <Category("Skin"), [Description]("窗体是否可以移动"), DefaultValue(True)> _
        Public Property Movable() As Boolean
            Get
                Return canMove
            End Get
            Set(ByVal value As Boolean)
                Dim e As Boolean = canMove <> value
                If e Then
                    canMove = value
                End If
            End Set
        End Property

        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            ' When showing, the animation runs before the base handler. When hiding, it runs
            ' after.
            If MyBase.Visible Then
                If Not MyBase.DesignMode Then
                    LayeredWindowNative.AnimateWindow(Me.Handle, 150, 655360)
                End If
                ' The Nothing check means only one companion is ever created, however often the
                ' form is shown again.
                If Not MyBase.DesignMode And hostForm Is Nothing Then
                    hostForm = New SkinForm(Me)
                    hostForm.Show(Me)
                End If
                MyBase.OnVisibleChanged(e)
            Else
                MyBase.OnVisibleChanged(e)
                LayeredWindowNative.AnimateWindow(Me.Handle, 150, 589824)
            End If
        End Sub

        Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
            MyBase.OnClosing(e)
            ' A close cancelled by a handler leaves the companion open and skips the closing
            ' animation.
            If e.Cancel Then Exit Sub
            If hostForm IsNot Nothing Then
                hostForm.Close()
            End If
            LayeredWindowNative.AnimateWindow(Me.Handle, 150, 589824)
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            Me.UpdateRegion()
        End Sub

        Private Sub UpdateRegion()
            Dim bounds As New Rectangle(Point.Empty, Me.Size)
            Dim path As GraphicsPath = RoundedPathBuilder.CreateRoundedPath(bounds, 6, 0, True)
            Dim region As New System.Drawing.Region(path)
            ' Widening by a 1-pixel pen and uniting it with the fill adds the outline's stroke, so
            ' pixels lying on the rounded edge are not clipped away.
            path.Widen(Pens.White)
            region.Union(path)
            Me.Region = region
        End Sub

        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            MyBase.OnSizeChanged(e)
            ' The region is tied to the old size, so every resize must rebuild it.
            Me.UpdateRegion()
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseDown(e)
            If (Me.Movable) Then
                ' Releasing mouse capture first lets the system message start a window drag from a
                ' client-area press.
                LayeredWindowNative.ReleaseCapture()
                LayeredWindowNative.SendMessageA(Me.Handle, &H112, 61457, 0)
                MyBase.OnMouseUp(e)
            End If
        End Sub

        Protected Overrides ReadOnly Property CreateParams() As CreateParams
            Get
                Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
                ' This ORs one extra style bit into the base creation parameters and keeps all the
                ' others.
                cp.Style = cp.Style Or &H20000
                Return cp
            End Get
        End Property
    End Class
End Namespace
