' Draws one frame from a horizontal strip of equal-width frames onto a Graphics canvas, and places
' a size inside bounds according to ContentAlignment flags. DrawBorderedImage splits the frame
' into fixed border bands and stretchable middles, while DrawRepeatedImage scales the whole frame
' into the target. Both take a 1-based frame index and a frameCount, work out source rectangles in
' image pixels, and pass every draw to DrawImagePart. The Object parameters are cast to Image and
' Graphics only inside the three Friend helpers.
Namespace App.ImageLayout
    Friend Class ImageLayoutHelper
        ''' <summary>
        ''' Each mask ORs together the three flags of one column or row, so a single And test shows
        ''' whether any of them is set. For example, MiddleRight And RightAlignment is nonzero.
        ''' </summary>
        Public Shared RightAlignment As ContentAlignment = ContentAlignment.TopRight Or ContentAlignment.MiddleRight Or ContentAlignment.BottomRight
        Public Shared TopAlignment As ContentAlignment = ContentAlignment.TopLeft Or ContentAlignment.TopCenter Or ContentAlignment.TopRight
        Public Shared BottomAlignment As ContentAlignment = ContentAlignment.BottomLeft Or ContentAlignment.BottomCenter Or ContentAlignment.BottomRight
        Public Shared CenterAlignment As ContentAlignment = ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter
        Public Shared MiddleAlignment As ContentAlignment = ContentAlignment.MiddleLeft Or ContentAlignment.MiddleCenter Or ContentAlignment.MiddleRight

        ''' <summary>
        ''' Only Left and Top of border are stored fields. Right and Bottom are X+Width and
        ''' Y+Height, so the right and bottom band thicknesses come from those sums. Each frame is
        ''' image width / frameCount wide, and frameCount must be positive.
        ''' </summary>
        Public Shared Sub DrawBorderedImage(canvas As Object, picture As Object, destRect As Rectangle, border As Rectangle, frame As Integer, frameCount As Integer)
            If picture Is Nothing Then
                Return
            End If

            ' Gives the left edge of the frame in the strip. For a 300-pixel strip with frameCount
            ' 3 and frame 2, (1*300)/3 = 100.
            Dim srcX As Integer = CInt(((frame - 1) * GetImageWidth(picture)) / frameCount)
            Dim srcY As Integer = 0
            Dim destX As Integer = destRect.Left
            Dim destY As Integer = destRect.Top
            Dim srcRect As Rectangle
            Dim partRect As Rectangle

            ' The branches compare the target with one frame's size: taller only, wider only,
            ' neither, or both. A 100x40 frame drawn into 100x120 takes this first branch.
            If destRect.Height > GetImageHeight(picture) And destRect.Width <= GetImageWidth(picture) / frameCount Then
                ' Stretch vertically: top, middle and bottom bands
                srcRect = New Rectangle(srcX, srcY, CInt(GetImageWidth(picture) / frameCount), border.Top)
                ' The top band keeps its source height border.Top and is only scaled across to
                ' destRect.Width.
                partRect = New Rectangle(destX, destY, destRect.Width, border.Top)
                DrawImagePart(canvas, picture, partRect, srcRect, GraphicsUnit.Pixel)

                srcRect = New Rectangle(srcX, srcY + border.Top, CInt(GetImageWidth(picture) / frameCount), GetImageHeight(picture) - border.Top - border.Bottom)
                ' Only the middle band absorbs the extra height. With a dest height of 120 and
                ' borders of 10 and 10, the middle is drawn 100 tall from 20 source rows of a
                ' 40-row frame.
                partRect = New Rectangle(destX, destY + border.Top, destRect.Width, destRect.Height - border.Top - border.Bottom)
                ' When both bands are zero, the middle source would cover the full frame height,
                ' and it is cut by one row.
                If border.Top + border.Bottom = 0 Then
                    srcRect.Height -= 1
                End If
                DrawImagePart(canvas, picture, partRect, srcRect, GraphicsUnit.Pixel)

                ' The bottom band's source starts border.Bottom rows above the image bottom and is
                ' drawn flush with the bottom of destRect.
                srcRect = New Rectangle(srcX, srcY + GetImageHeight(picture) - border.Bottom, CInt(GetImageWidth(picture) / frameCount), border.Bottom)
                partRect = New Rectangle(destX, destY + destRect.Height - border.Bottom, destRect.Width, border.Bottom)
                DrawImagePart(canvas, picture, partRect, srcRect, GraphicsUnit.Pixel)

            ElseIf destRect.Height <= GetImageHeight(picture) And destRect.Width > GetImageWidth(picture) / frameCount Then
                ' Stretch horizontally: left, middle and right bands
                srcRect = New Rectangle(srcX, srcY, border.Left, GetImageHeight(picture))
                partRect = New Rectangle(destX, destY, border.Left, destRect.Height)
                DrawImagePart(canvas, picture, partRect, srcRect, GraphicsUnit.Pixel)

                ' CInt runs after the borders are subtracted, so a fractional frame width is
                ' rounded only once.
                srcRect = New Rectangle(srcX + border.Left, srcY, CInt(GetImageWidth(picture) / frameCount - border.Left - border.Right), GetImageHeight(picture))
                partRect = New Rectangle(destX + border.Left, destY, destRect.Width - border.Left - border.Right, destRect.Height)
                DrawImagePart(canvas, picture, partRect, srcRect, GraphicsUnit.Pixel)

                ' The right band's source x is the frame start plus the frame width minus the
                ' right thickness, rounded after the addition.
                srcRect = New Rectangle(CInt(srcX + GetImageWidth(picture) / frameCount - border.Right), srcY, border.Right, GetImageHeight(picture))
                partRect = New Rectangle(destX + destRect.Width - border.Right, destY, border.Right, destRect.Height)
                DrawImagePart(canvas, picture, partRect, srcRect, GraphicsUnit.Pixel)

            ElseIf destRect.Height <= GetImageHeight(picture) And destRect.Width <= GetImageWidth(picture) / frameCount Then
                ' Draw the whole frame into the target
                srcRect = New Rectangle(CInt(((frame - 1) * GetImageWidth(picture)) / frameCount), 0, CInt(GetImageWidth(picture) / frameCount), GetImageHeight(picture) - 1)
                DrawImagePart(canvas, picture, New Rectangle(destX, destY, destRect.Width, destRect.Height), srcRect, GraphicsUnit.Pixel)

            ElseIf destRect.Height > GetImageHeight(picture) And destRect.Width > GetImageWidth(picture) / frameCount Then
                ' Stretch both ways: corners, edges and center
                srcRect = New Rectangle(srcX, srcY, border.Left, border.Top)
                partRect = New Rectangle(destX, destY, border.Left, border.Top)
                DrawImagePart(canvas, picture, partRect, srcRect, GraphicsUnit.Pixel)

                srcRect = New Rectangle(srcX, srcY + GetImageHeight(picture) - border.Bottom, border.Left, border.Bottom)
                partRect = New Rectangle(destX, destY + destRect.Height - border.Bottom, border.Left, border.Bottom)
                DrawImagePart(canvas, picture, partRect, srcRect, GraphicsUnit.Pixel)

                srcRect = New Rectangle(srcX, srcY + border.Top, border.Left, GetImageHeight(picture) - border.Top - border.Bottom)
                partRect = New Rectangle(destX, destY + border.Top, border.Left, destRect.Height - border.Top - border.Bottom)
                DrawImagePart(canvas, picture, partRect, srcRect, GraphicsUnit.Pixel)

                srcRect = New Rectangle(srcX + border.Left, srcY, CInt(GetImageWidth(picture) / frameCount - border.Left - border.Right), border.Top)
                partRect = New Rectangle(destX + border.Left, destY, destRect.Width - border.Left - border.Right, border.Top)
                DrawImagePart(canvas, picture, partRect, srcRect, GraphicsUnit.Pixel)

                srcRect = New Rectangle(CInt(srcX + GetImageWidth(picture) / frameCount - border.Right), srcY, border.Right, border.Top)
                partRect = New Rectangle(destX + destRect.Width - border.Right, destY, border.Right, border.Top)
                DrawImagePart(canvas, picture, partRect, srcRect, GraphicsUnit.Pixel)

                srcRect = New Rectangle(CInt(srcX + GetImageWidth(picture) / frameCount - border.Right), srcY + border.Top, border.Right, GetImageHeight(picture) - border.Top - border.Bottom)
                partRect = New Rectangle(destX + destRect.Width - border.Right, destY + border.Top, border.Right, destRect.Height - border.Top - border.Bottom)
                DrawImagePart(canvas, picture, partRect, srcRect, GraphicsUnit.Pixel)

                srcRect = New Rectangle(CInt(srcX + GetImageWidth(picture) / frameCount - border.Right), srcY + GetImageHeight(picture) - border.Bottom, border.Right, border.Bottom)
                partRect = New Rectangle(destX + destRect.Width - border.Right, destY + destRect.Height - border.Bottom, border.Right, border.Bottom)
                DrawImagePart(canvas, picture, partRect, srcRect, GraphicsUnit.Pixel)

                srcRect = New Rectangle(srcX + border.Left, srcY + GetImageHeight(picture) - border.Bottom, CInt(GetImageWidth(picture) / frameCount - border.Left - border.Right), border.Bottom)
                partRect = New Rectangle(destX + border.Left, destY + destRect.Height - border.Bottom, destRect.Width - border.Left - border.Right, border.Bottom)
                DrawImagePart(canvas, picture, partRect, srcRect, GraphicsUnit.Pixel)

                ' The center piece takes everything inside the four bands in both source and
                ' destination.
                srcRect = New Rectangle(srcX + border.Left, srcY + border.Top, CInt(GetImageWidth(picture) / frameCount - border.Left - border.Right), GetImageHeight(picture) - border.Top - border.Bottom)
                partRect = New Rectangle(destX + border.Left, destY + border.Top, destRect.Width - border.Left - border.Right, destRect.Height - border.Top - border.Bottom)
                DrawImagePart(canvas, picture, partRect, srcRect, GraphicsUnit.Pixel)
            End If
        End Sub

        ''' <summary>
        ''' Draws a single copy of the frame scaled to fill destRect; there is no tiling loop.
        ''' frameWidth is rounded before being multiplied. With 250 pixels and 3 frames, frame 3
        ''' starts at 166, while DrawBorderedImage gives CInt(500/3) = 167.
        ''' </summary>
        Public Shared Sub DrawRepeatedImage(canvas As Object, picture As Object, destRect As Rectangle, frame As Integer, frameCount As Integer)
            If picture Is Nothing Then
                Return
            End If

            Dim frameWidth As Integer = CInt(GetImageWidth(picture) / frameCount)
            Dim frameHeight As Integer = GetImageHeight(picture)
            Dim srcX As Integer = (frame - 1) * frameWidth
            Dim srcY As Integer = 0
            Dim destX As Integer = destRect.Left
            Dim destY As Integer = destRect.Top
            Dim srcRect As New Rectangle(srcX, srcY, frameWidth, frameHeight)
            Dim partRect As New Rectangle(destX, destY, destRect.Width, destRect.Height)
            DrawImagePart(canvas, picture, partRect, srcRect, GraphicsUnit.Pixel)
        End Sub

        ''' <summary>
        ''' Rectangle is a structure passed ByVal, so only the returned copy changes. Right takes
        ''' precedence over center, and any other flag leaves X as it is. Centering 30 in X 10,
        ''' width 100: 10 + 71/2 = 45.5, and CInt rounds half to even, giving 46. A size wider than
        ''' bounds gives a negative shift.
        ''' </summary>
        Public Shared Function AlignHorizontally(size As Size, bounds As Rectangle, alignment As ContentAlignment) As Rectangle
            If (alignment And RightAlignment) <> 0 Then
                bounds.X = bounds.X + (bounds.Width - size.Width)
            ElseIf (alignment And CenterAlignment) <> 0 Then
                bounds.X = CInt(bounds.X + (bounds.Width - size.Width + 1) / 2)
            End If
            bounds.Width = size.Width
            Return bounds
        End Function

        ''' <summary>
        ''' This mirrors AlignHorizontally on the Y axis, with bottom checked before middle.
        ''' Centering 20 in Y 0, height 50: 31/2 = 15.5, and CInt gives 16.
        ''' </summary>
        Public Shared Function AlignVertically(size As Size, bounds As Rectangle, alignment As ContentAlignment) As Rectangle
            If (alignment And BottomAlignment) <> 0 Then
                bounds.Y = bounds.Y + (bounds.Height - size.Height)
            ElseIf (alignment And MiddleAlignment) <> 0 Then
                bounds.Y = CInt(bounds.Y + (bounds.Height - size.Height + 1) / 2)
            End If
            bounds.Height = size.Height
            Return bounds
        End Function

        ''' <summary>
        ''' Any object that is not an Image fails the cast with InvalidCastException. The public
        ''' drawing methods return early on Nothing before reaching this.
        ''' </summary>
        Friend Shared Function GetImageWidth(picture As Object) As Integer
            Return CType(picture, Image).Width
        End Function

        Friend Shared Function GetImageHeight(picture As Object) As Integer
            Return CType(picture, Image).Height
        End Function

        ''' <summary>
        ''' canvas must be a Graphics. Every caller passes GraphicsUnit.Pixel, so srcRect is read in
        ''' image pixels while destRect is scaled to fit.
        ''' </summary>
        Friend Shared Sub DrawImagePart(canvas As Object, picture As Object, destRect As Rectangle, srcRect As Rectangle, unit As GraphicsUnit)
            CType(canvas, Graphics).DrawImage(CType(picture, Image), destRect, srcRect, unit)
        End Sub
    End Class
End Namespace
