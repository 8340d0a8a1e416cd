Imports System.Drawing.Drawing2D

''' <summary>
''' The rules the jobs rest on (jobs.md section 9), each class's cases grouped.
''' </summary>
<TestFixture>
Public Class PartsTests

    <Test>
    Public Sub FileHasher_HashesAFileAndATextAndGivesEmptyForAMissingFile()
        ' The file holds the same three characters that HashText gets, so both hashes must equal
        ' the one expected string. The missing path is that file's name plus a suffix, which
        ' cannot exist in a folder NewFolder has just made.
        Dim file As String = Path.Combine(NewFolder(), "abc.txt")
        IO.File.WriteAllText(file, "abc")
        Const md5OfAbc As String = "90-01-50-98-3C-D2-4F-B0-D6-96-3F-7D-28-E1-7F-72"
        Assert.That(FileHashing.FileHasher.HashFile(file), [Is].EqualTo(md5OfAbc))
        Assert.That(FileHashing.FileHasher.HashText("abc"), [Is].EqualTo(md5OfAbc))
        Assert.That(FileHashing.FileHasher.HashFile(file & ".missing"), [Is].Empty)
    End Sub

    <Test>
    Public Sub StringCipher_TripleDesRoundTripsUnderItsKeyOnly()
        ' Two separate ciphers built from the same key must agree, so the key alone decides the
        ' result. A cipher built from another key must make Decrypt throw rather than return
        ' different text.
        Dim encrypted As String = New Cryptography.StringCipher("key").Encrypt("机器码 17")
        Assert.That(encrypted, [Is].Not.EqualTo("机器码 17"))
        Assert.That(New Cryptography.StringCipher("key").Decrypt(encrypted), [Is].EqualTo("机器码 17"))
        Assert.That(Function() New Cryptography.StringCipher("other").Decrypt(encrypted), Throws.Exception)
    End Sub

    <Test>
    Public Sub RegistryHelper_ReadsBackWhatItSaved()
        ' The Finally writes over the stored value whether or not the read-back matched, so the
        ' value saved here does not stay behind.
        Try
            RegistryAccess.RegistryHelper.SaveRegistryValue("0123456789")
            Assert.That(RegistryAccess.RegistryHelper.ReadRegistryValue(), [Is].EqualTo("0123456789"))
        Finally
            RegistryAccess.RegistryHelper.SaveRegistryValue("")
        End Try
    End Sub

    <Test>
    Public Sub RoundedPathBuilder_RoundsTheCornersEachStyleNames()
        ' The four probes sit one or two pixels inside the corners of the 100 by 50 box: top-left,
        ' top-right, bottom-right, bottom-left. A radius of 20 cuts a probe out of a rounded
        ' corner, so False marks a rounded corner.
        Dim bounds As New Rectangle(0, 0, 100, 50)
        Dim corners = Function(style As Integer) As Boolean()
                          Using path As GraphicsPath = RoundedShapes.RoundedPathBuilder.CreateRoundedPath(bounds, 20, style, False)
                              Return {path.IsVisible(1, 1), path.IsVisible(98, 1), path.IsVisible(98, 48), path.IsVisible(1, 48)}
                          End Using
                      End Function
        ' Read in that order, style 0 rounds no corner and 1 all four. Style 2 rounds the left
        ' pair, 3 the right pair, 4 the top pair and 5 the bottom pair. Style 6 rounds bottom-left
        ' only and 7 bottom-right only.
        Assert.That(corners(0), [Is].EqualTo({True, True, True, True}))
        Assert.That(corners(1), [Is].EqualTo({False, False, False, False}))
        Assert.That(corners(2), [Is].EqualTo({False, True, True, False}))
        Assert.That(corners(3), [Is].EqualTo({True, False, False, True}))
        Assert.That(corners(4), [Is].EqualTo({False, False, True, True}))
        Assert.That(corners(5), [Is].EqualTo({True, True, False, False}))
        Assert.That(corners(6), [Is].EqualTo({True, True, True, False}))
        Assert.That(corners(7), [Is].EqualTo({True, True, False, True}))
        ' With the border flag the path ends at 99, one pixel in from the box's right edge. Style
        ' 8 is matched by none of the cases above and yields a path with no points.
        Using border As GraphicsPath = RoundedShapes.RoundedPathBuilder.CreateRoundedPath(bounds, 20, 1, True),
              unknown As GraphicsPath = RoundedShapes.RoundedPathBuilder.CreateRoundedPath(bounds, 20, 8, False)
            Assert.That(border.GetBounds().Right, [Is].EqualTo(99.0F), "a border keeps its right edge inside")
            Assert.That(unknown.PointCount, [Is].EqualTo(0))
        End Using
    End Sub

    <Test>
    Public Sub ImageLayoutHelper_AlignsAndPicksFrames()
        Dim bounds As New Rectangle(10, 20, 100, 50)
        Dim size As New Size(94, 46)
        ' A 94 by 46 image in a 100 by 50 box at (10, 20) leaves 6 spare pixels across and 4 down.
        ' Horizontal alignment moves X and keeps the box's height; vertical alignment moves Y and
        ' keeps the box's width.
        Assert.That(App.ImageLayout.ImageLayoutHelper.AlignHorizontally(size, bounds, ContentAlignment.TopLeft), [Is].EqualTo(New Rectangle(10, 20, 94, 50)))
        Assert.That(App.ImageLayout.ImageLayoutHelper.AlignHorizontally(size, bounds, ContentAlignment.MiddleRight), [Is].EqualTo(New Rectangle(16, 20, 94, 50)))
        ' Centring adds half of the spare pixels plus one. For 6 that is 3.5, which rounds to 4,
        ' giving X = 14; for 4 it is 2.5, which rounds to 2, giving Y = 22.
        Assert.That(App.ImageLayout.ImageLayoutHelper.AlignHorizontally(size, bounds, ContentAlignment.BottomCenter).X, [Is].EqualTo(14), "(6 + 1) / 2 rounds to even")
        Assert.That(App.ImageLayout.ImageLayoutHelper.AlignVertically(size, bounds, ContentAlignment.BottomLeft), [Is].EqualTo(New Rectangle(10, 24, 100, 46)))
        Assert.That(App.ImageLayout.ImageLayoutHelper.AlignVertically(size, bounds, ContentAlignment.MiddleCenter).Y, [Is].EqualTo(22), "(4 + 1) / 2 rounds to even")

        ' A strip of three 10-pixel frames: red, green, blue.
        Using strip As New Bitmap(30, 10), canvas As New Bitmap(40, 40), g As Graphics = Graphics.FromImage(canvas)
            Using gs As Graphics = Graphics.FromImage(strip)
                gs.FillRectangle(Brushes.Red, 0, 0, 10, 10)
                gs.FillRectangle(Brushes.Lime, 10, 0, 10, 10)
                gs.FillRectangle(Brushes.Blue, 20, 0, 10, 10)
            End Using
            ' The strip is split into as many equal frames as the last argument says, and the
            ' argument before it picks one, counting from 1. Here frame 2 is stretched over the 40
            ' by 40 canvas, so its centre turns green.
            App.ImageLayout.ImageLayoutHelper.DrawBorderedImage(g, strip, New Rectangle(0, 0, 40, 40), Rectangle.FromLTRB(2, 2, 2, 2), 2, 3)
            Assert.That(canvas.GetPixel(20, 20).ToArgb(), [Is].EqualTo(Color.Lime.ToArgb()), "frame 2 of 3, stretched")
            ' This draws over the same canvas, so a blue centre shows that frame 3 replaced frame
            ' 2.
            App.ImageLayout.ImageLayoutHelper.DrawRepeatedImage(g, strip, New Rectangle(0, 0, 40, 40), 3, 3)
            Assert.That(canvas.GetPixel(20, 20).ToArgb(), [Is].EqualTo(Color.Blue.ToArgb()), "frame 3 of 3")
            ' A missing image with empty borders is only required not to throw.
            App.ImageLayout.ImageLayoutHelper.DrawBorderedImage(g, Nothing, New Rectangle(0, 0, 40, 40), Rectangle.Empty, 1, 1)
        End Using
    End Sub

    <Test>
    Public Sub ThemeHelpers_ColourByRenderModeAndAGlossyBrush()
        ' Constructing a colour table adds it to the shared Instances list. The arrow colour
        ' follows the render mode: the system text colour for System, a fixed red tone for
        ' Professional, and the given colour for ManagerRenderMode.
        Dim table As New App.Theming.ThemeHelpers.ToolStripColorTable()
        Assert.That(App.Theming.ThemeHelpers.ToolStripColorTable.Instances, Has.Member(table))
        Assert.That(table.GetArrowColor(ToolStripRenderMode.System, Color.Red), [Is].EqualTo(SystemColors.ControlText))
        Assert.That(table.GetArrowColor(ToolStripRenderMode.Professional, Color.Red), [Is].EqualTo(Color.Firebrick))
        Assert.That(table.GetArrowColor(ToolStripRenderMode.ManagerRenderMode, Color.Red), [Is].EqualTo(Color.Red))
        ' The gradient has a hard step at 0.335 of the height. The upper part fades from a lighter
        ' tone to a darker one; the lower part starts darker still and ends on the upper part's
        ' end tone.
        Using brush As LinearGradientBrush = App.Theming.ThemeHelpers.CreateGradientBrush(New Rectangle(0, 0, 10, 30), Color.White, Color.Black)
            Dim blend As ColorBlend = brush.InterpolationColors
            Assert.That(blend.Positions, [Is].EqualTo({0.0F, 0.335F, 0.335F, 1.0F}))
            Assert.That(blend.Colors(1), [Is].EqualTo(blend.Colors(3)))
            Assert.That(blend.Colors(0).R, [Is].GreaterThan(blend.Colors(1).R))
            Assert.That(blend.Colors(1).R, [Is].GreaterThan(blend.Colors(2).R))
            Using lower As LinearGradientBrush = App.Theming.ThemeHelpers.CreateGradientBrush(New Rectangle(0, 40, 10, 30), Color.White, Color.Black)
                Assert.That(lower.InterpolationColors.Colors, [Is].EqualTo(blend.Colors), "a rectangle lower down gets the same tones")
            End Using
        End Using
    End Sub

    <Test>
    Public Sub RenderPanel_DrawsAnArrowUnderABarOrACross()
        ' Each style is drawn into a new 16 by 16 bitmap through DrawToBitmap, so the panel need
        ' not be on screen. A black fore colour lets drawn pixels be compared exactly.
        Dim draw = Function(style As App.Ui.RenderStyle) As Bitmap
                       Dim panel As New App.Ui.RenderPanel With {.Size = New Size(16, 16), .ForeColor = Color.Black}
                       panel.SetRenderStyle(style)
                       Dim picture As New Bitmap(16, 16)
                       panel.DrawToBitmap(picture, New Rectangle(0, 0, 16, 16))
                       Return picture
                   End Function
        Dim black As Integer = Color.Black.ToArgb()
        Using arrow As Bitmap = draw(App.Ui.RenderStyle.Overflow), cross As Bitmap = draw(App.Ui.RenderStyle.Cross)
            ' Overflow draws a bar near the top right and an arrow lower down. The cross crosses
            ' the middle but leaves the arrow's pixel clear.
            Assert.That(arrow.GetPixel(12, 4).ToArgb(), [Is].EqualTo(black), "the bar")
            Assert.That(arrow.GetPixel(6, 11).ToArgb(), [Is].EqualTo(black), "the arrow")
            Assert.That(cross.GetPixel(7, 8).ToArgb(), [Is].EqualTo(black), "the cross's middle")
            Assert.That(cross.GetPixel(6, 11).ToArgb(), [Is].Not.EqualTo(black))
        End Using
    End Sub

    <Test>
    Public Sub PngAndImageButtons_SwapImagesOnEnterLeaveAndPress()
        Dim normal As New Bitmap(1, 1), hover As New Bitmap(1, 1), press As New Bitmap(1, 1)
        Dim png As New PngButton With {.ImageNormal = normal, .ImageHover = hover, .ImagePress = press}
        Dim image As New Controls.ImageButton()
        image.SetNormalImage(normal)
        image.SetHoverImage(hover)
        image.SetPressedImage(press)
        ' Both button kinds get the same three images and the same sequence of protected handlers.
        ' Leaving after a press returns to the normal image, not the hover one.
        For Each button As Control In {png, CType(image, Control)}
            Raise(button, "OnMouseEnter", EventArgs.Empty)
            Assert.That(button.BackgroundImage, [Is].SameAs(hover))
            Raise(button, "OnMouseDown", LeftClickAt(1, 1))
            Assert.That(button.BackgroundImage, [Is].SameAs(press))
            Raise(button, "OnMouseLeave", EventArgs.Empty)
            Assert.That(button.BackgroundImage, [Is].SameAs(normal))
        Next
    End Sub
End Class
