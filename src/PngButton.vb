''' <summary>
''' Shows one of three images as the control's background, switching on mouse enter, leave, press
''' and release, and repaints whenever a property is set. On mouse down it records the control's
''' top-left corner in screen coordinates in png_pos. On mouse up, IsCursorOverControl compares the
''' current cursor position against that corner and the control's size, and restores the hover image
''' only if the cursor is still inside. That check depends on a MouseDown having set png_pos first.
''' </summary>
Class PngButton
    'Property List
    Private png_image_normal As Image
    Private png_image_hover As Image
    Private png_image_press As Image
    Private png_text As String = ""
    Private png_color As Color = Color.White
    Private png_alpha As Integer = 255
    'Private
    Private png_pos As Point

    Property ImageNormal As Image
        Get
            Return png_image_normal
        End Get
        Set(value As Image)
            png_image_normal = value
            ' Each setter stores the value and then calls Refresh so the control repaints. The
            ' image setters do not change BackgroundImage; that changes only on the next mouse
            ' event.
            Refresh()
        End Set
    End Property

    Property ImageHover As Image
        Get
            Return png_image_hover
        End Get
        Set(value As Image)
            png_image_hover = value
            Refresh()
        End Set
    End Property

    Property ImagePress As Image
        Get
            Return png_image_press
        End Get
        Set(value As Image)
            png_image_press = value
            Refresh()
        End Set
    End Property

    Property PngText As String
        Get
            Return png_text
        End Get
        Set(value As String)
            png_text = value
            Refresh()
        End Set
    End Property

    Property PngColor As Color
        Get
            Return png_color
        End Get
        Set(value As Color)
            png_color = value
            Refresh()
        End Set
    End Property

    Property PngAlpha As Integer
        Get
            Return png_alpha
        End Get
        Set(value As Integer)
            png_alpha = value
            Refresh()
        End Set
    End Property

    Private Sub PngButton_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        BackgroundImage = ImagePress
        ' The cursor's screen position minus the click's client offset gives the control's screen
        ' origin. For example, a cursor at (500,300) with e at (20,10) gives png_pos (480,290).
        png_pos.X = Windows.Forms.Cursor.Position.X - e.X
        png_pos.Y = Windows.Forms.Cursor.Position.Y - e.Y
    End Sub

    Private Sub PngButton_MouseEnter(sender As Object, e As System.EventArgs) Handles MyBase.MouseEnter
        BackgroundImage = ImageHover
    End Sub

    Private Sub PngButton_MouseLeave(sender As Object, e As System.EventArgs) Handles MyBase.MouseLeave
        BackgroundImage = ImageNormal
    End Sub

    Private Sub PngButton_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        'Detection of cursor on button.
        If IsCursorOverControl() = True Then BackgroundImage = ImageHover
    End Sub

    Private Function IsCursorOverControl() As Boolean
        Dim pos As Point = Windows.Forms.Cursor.Position
        ' The left and top edges count as inside, but the right and bottom edges do not. With
        ' png_pos (480,290) and a 100x40 control, a release at (530,295) gives offsets (50,5) and
        ' returns True. A release at X 580 gives an X offset of 100 and returns False.
        If (pos.X - png_pos.X >= 0 And pos.X - png_pos.X < Width) Then
            If (pos.Y - png_pos.Y >= 0 And pos.Y - png_pos.Y < Height) Then Return True
            Return False
        Else
            Return False
        End If
    End Function

End Class
