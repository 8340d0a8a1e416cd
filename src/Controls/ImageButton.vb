' ImageButton changes its BackgroundImage among three stored images as the mouse moves over it:
' normal, hover and pressed. Each setter stores its value and calls Refresh. MouseDown shows the
' pressed image and records the control's screen origin. MouseUp then uses that origin to decide
' whether the cursor is still inside the control before it shows the hover image again.
Namespace Controls
    Partial Friend Class ImageButton

        Public Sub New()
            InitializeComponent()
        End Sub

#Region "Thuộc tính và sự kiện"
        Private _normalImage As Image
        Private _hoverImage As Image
        Private _pressedImage As Image
        Private _caption As String = ""
        Private _tint As Color = Color.White
        Private _opacity As Integer = 255
        ''' <summary>
        ''' Screen coordinates of the control's top-left corner, captured at MouseDown;
        ''' IsCursorOverControl reads it, so it is meaningful only after a press.
        ''' </summary>
        Private _origin As Point

        Public Function GetNormalImage() As Image
            Return _normalImage
        End Function

        ''' <summary>
        ''' Setters never touch BackgroundImage, so a replaced image only appears after the next
        ''' mouse event selects it.
        ''' </summary>
        Public Sub SetNormalImage(ByVal value As Image)
            _normalImage = value
            Me.Refresh()
        End Sub

        Public Function GetHoverImage() As Image
            Return _hoverImage
        End Function

        Public Sub SetHoverImage(ByVal value As Image)
            _hoverImage = value
            Me.Refresh()
        End Sub

        Public Function GetPressedImage() As Image
            Return _pressedImage
        End Function

        Public Sub SetPressedImage(ByVal value As Image)
            _pressedImage = value
            Me.Refresh()
        End Sub

        Public Function GetCaption() As String
            Return _caption
        End Function

        Public Sub SetCaption(ByVal value As String)
            _caption = value
            Me.Refresh()
        End Sub

        Public Function GetTint() As Color
            Return _tint
        End Function

        Public Sub SetTint(ByVal value As Color)
            _tint = value
            Me.Refresh()
        End Sub

        Public Function GetOpacity() As Integer
            Return _opacity
        End Function

        Public Sub SetOpacity(ByVal value As Integer)
            _opacity = value
            Me.Refresh()
        End Sub
#End Region

#Region "Mouse event handling"
        Private Sub ImageButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
            Me.BackgroundImage = GetPressedImage()
            ' Screen cursor minus client position gives the origin, e.g. cursor (500,300) with e
            ' at (20,10) yields (480,290).
            _origin.X = Cursor.Position.X - e.X
            _origin.Y = Cursor.Position.Y - e.Y
        End Sub

        Private Sub ImageButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
            Me.BackgroundImage = GetHoverImage()
        End Sub

        Private Sub ImageButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
            Me.BackgroundImage = GetNormalImage()
        End Sub

        Private Sub ImageButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
            ' When released outside, BackgroundImage keeps the pressed image here.
            If IsCursorOverControl() Then
                Me.BackgroundImage = GetHoverImage()
            End If
        End Sub

        Private Function IsCursorOverControl() As Boolean
            Dim position As Point = Cursor.Position
            ' Bounds are inclusive: with origin X 480 and Width 100, screen X 580 (offset 100)
            ' counts as inside, 581 does not.
            If position.X - _origin.X >= 0 And position.X - _origin.X <= Me.Width Then
                If position.Y - _origin.Y >= 0 And position.Y - _origin.Y <= Me.Height Then
                    IsCursorOverControl = True
                Else
                    IsCursorOverControl = False
                End If
            Else
                IsCursorOverControl = False
            End If
        End Function
#End Region

    End Class
End Namespace
