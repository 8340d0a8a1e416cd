' Builds vertical gradient brushes with a sampled, stepped colour blend, and maps toolbar render
' modes to the colours used for each part of a toolbar or menu. CreateGradientBrush paints a plain
' two-colour gradient into a one-pixel strip, reads back three of its rows, and reuses them as the
' stops of a new blend on the same brush. ToolStripColorTable answers each colour request from the
' render mode alone: System gives a system colour, Professional gives a professional or fixed
' colour, and any other mode returns the caller's default. Each table adds itself to a shared list
' when constructed, and the module's default table is created, and so registered, when the
' module's fields are initialised.
Option Explicit On
Option Infer Off

Imports System.Drawing.Drawing2D

Namespace App.Theming
Friend Module ThemeHelpers
    ''' <summary>
    ''' Typed as Object, so callers must cast to ToolStripColorTable or bind late to reach its
    ''' methods. Creating it runs the constructor, which adds this table to
    ''' ToolStripColorTable.Instances.
    ''' </summary>
    Friend DefaultColorTable As Object = New ToolStripColorTable
    ''' <summary>
    ''' Returns a brush that the caller owns and must dispose. The gradient runs from the top to the
    ''' bottom of bounds. Bounds needs a positive width and height, because both the brush and the
    ''' sample bitmap reject a zero size.
    ''' </summary>
    Friend Function CreateGradientBrush(ByVal bounds As Rectangle, ByVal startColor As Color, ByVal endColor As Color) As LinearGradientBrush
        Dim brush As LinearGradientBrush
        Dim blend As ColorBlend
        Dim canvas As Graphics
        Dim sample As Bitmap
        ' Starts as a plain two-colour vertical gradient. It paints the sample first, and then its
        ' colours are replaced by the blend built below.
        brush = New LinearGradientBrush(bounds, startColor, endColor, LinearGradientMode.Vertical)
        ' A strip one pixel wide and as tall as bounds is enough, because a vertical gradient does
        ' not vary across a row. The strip stands at bounds' top, so it samples the gradient there.
        sample = New Bitmap(1, bounds.Height)
        canvas = Graphics.FromImage(sample)
        ' The brush is defined in the coordinates of bounds, and the world transform moves it
        ' along with the fill. Shifting up by bounds.Y makes the gradient's first row land on
        ' bitmap row 0. Without the shift, any bounds with a nonzero Y would draw partly or wholly
        ' outside the bitmap, and the sampled rows would be wrong.
        canvas.TranslateTransform(0, -bounds.Y)
        ' The fill covers exactly the vertical span of bounds in world space, so each row of the
        ' sample receives the matching row of the gradient.
        canvas.FillRectangle(brush, New Rectangle(0, bounds.Y, 1, bounds.Height))
        ' Four stops form two segments. Stops 1 and 2 both sit at 0.335, which puts a hard step
        ' between the segments instead of a fade.
        blend = New ColorBlend(4)
        ' The sampled rows work as follows. The "/" operator gives a Double, and CInt rounds it to
        ' the nearest whole number. A height of 30 samples rows 0, 10 and 29. A height of 10 gives
        ' 3.33, which rounds to row 3. A height of 1 samples row 0 three times, so the blend
        ' becomes one flat colour.
        blend.Colors(0) = sample.GetPixel(0, 0)
        blend.Colors(1) = sample.GetPixel(0, CInt(sample.Height / 3))
        ' Stop 2 takes the bottom row, so the colour nearest endColor sits right at the step. Stop
        ' 3 repeats the one-third sample at the bottom edge, so the lower segment fades from the
        ' bottom colour back to the one-third colour.
        blend.Colors(2) = sample.GetPixel(0, sample.Height - 1)
        blend.Colors(3) = sample.GetPixel(0, CInt(sample.Height / 3))
        ' GDI+ requires the positions to start at 0 and end at 1, or assigning InterpolationColors
        ' throws. Equal neighbours are allowed, and they produce the hard step.
        blend.Positions(0) = 0.0F
        blend.Positions(1) = 0.335F
        blend.Positions(2) = 0.335F
        blend.Positions(3) = 1.0F
        ' Replaces the two-colour gradient on the same brush. The brush keeps its original
        ' rectangle and vertical direction.
        brush.InterpolationColors = blend
        ' Once the four colours are copied out, the strip is no longer needed. Color is a value
        ' type, so the blend keeps its colours after the bitmap is disposed.
        canvas.Dispose()
        sample.Dispose()
        Return brush
    End Function

Partial Friend Class ToolStripColorTable
    ''' <summary>
    ''' Registration happens for every construction, including the module's default table. Instances
    ''' therefore holds a reference to each table and keeps it reachable for as long as the list
    ''' holds it.
    ''' </summary>
    Public Sub New()
        RegisterInstance(Me)
    End Sub
    ''' <summary>
    ''' Each Get method here follows one pattern. Select Case True takes the first case whose test
    ''' is True, so System and Professional get fixed colours. Any other mode, such as Custom,
    ''' ManagerRenderMode or an out-of-range value, returns defaultColor unchanged. For example,
    ''' Professional with Red gives ProfessionalColors.ToolStripGradientEnd, while Custom with Red
    ''' gives Red.
    ''' </summary>
    Public Function GetButtonBorderColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = Color.Transparent
            Case mode = ToolStripRenderMode.Professional
                ' ProfessionalColors values are read at call time and are not cached here, so
                ' repeated calls can differ if the system colour scheme changes.
                result = ProfessionalColors.ToolStripGradientEnd
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    ''' <summary>
    ''' Same branches as GetButtonBorderColor, but Professional takes the gradient's begin colour
    ''' rather than its end colour.
    ''' </summary>
    Public Function GetMenuBorderColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = Color.Transparent
            Case mode = ToolStripRenderMode.Professional
                result = ProfessionalColors.ToolStripGradientBegin
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    ''' <summary>
    ''' System returns the darkest control shade here, while GetSeparatorColor returns the next
    ''' lighter one.
    ''' </summary>
    Public Function GetDropDownBackColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = SystemColors.ControlDarkDark
            Case mode = ToolStripRenderMode.Professional
                result = ProfessionalColors.GripDark
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    Public Function GetSeparatorColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = SystemColors.ControlDark
            Case mode = ToolStripRenderMode.Professional
                result = ProfessionalColors.SeparatorDark
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    Public Function GetGripColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = SystemColors.ButtonHighlight
            Case mode = ToolStripRenderMode.Professional
                result = ProfessionalColors.ButtonSelectedGradientBegin
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    Public Function GetMenuItemSelectedColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = SystemColors.ButtonHighlight
            Case mode = ToolStripRenderMode.Professional
                result = ProfessionalColors.ButtonSelectedGradientEnd
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    Public Function GetMenuItemBorderColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = SystemColors.HotTrack
            Case mode = ToolStripRenderMode.Professional
                result = ProfessionalColors.ButtonPressedBorder
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    ''' <summary>
    ''' For System, this method, GetImageMarginColor, GetOverflowColor and GetToolStripBorderColor
    ''' all return SystemColors.Control. They differ only in the Professional branch.
    ''' </summary>
    Public Function GetMenuItemPressedColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = SystemColors.Control
            Case mode = ToolStripRenderMode.Professional
                result = ProfessionalColors.MenuItemPressedGradientBegin
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    Public Function GetImageMarginColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = SystemColors.Control
            Case mode = ToolStripRenderMode.Professional
                result = ProfessionalColors.MenuItemPressedGradientEnd
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    Public Function GetOverflowColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = SystemColors.Control
            Case mode = ToolStripRenderMode.Professional
                result = ProfessionalColors.ToolStripDropDownBackground
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    Public Function GetToolStripBorderColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = SystemColors.Control
            Case mode = ToolStripRenderMode.Professional
                result = ProfessionalColors.ToolStripGradientMiddle
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    ''' <summary>
    ''' Both named modes return Transparent, so only the other modes let defaultColor through.
    ''' GetButtonPressedColor, GetRaftingColor and GetLabelColor behave the same way.
    ''' </summary>
    Public Function GetStatusStripGradientColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = Color.Transparent
            Case mode = ToolStripRenderMode.Professional
                result = Color.Transparent
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    Public Function GetButtonPressedColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = Color.Transparent
            Case mode = ToolStripRenderMode.Professional
                result = Color.Transparent
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    ''' <summary>
    ''' Professional returns the fixed Color.WhiteSmoke, which ignores the system scheme, while
    ''' System follows SystemColors.ButtonHighlight.
    ''' </summary>
    Public Function GetContentPanelColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = SystemColors.ButtonHighlight
            Case mode = ToolStripRenderMode.Professional
                result = Color.WhiteSmoke
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    Public Function GetRaftingColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = Color.Transparent
            Case mode = ToolStripRenderMode.Professional
                result = Color.Transparent
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    Public Function GetLabelColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = Color.Transparent
            Case mode = ToolStripRenderMode.Professional
                result = Color.Transparent
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    ''' <summary>
    ''' Professional returns the fixed Color.LightGray, while System follows
    ''' SystemColors.ButtonHighlight, so text colour only tracks the system scheme in System mode.
    ''' </summary>
    Public Function GetTextColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = SystemColors.ButtonHighlight
            Case mode = ToolStripRenderMode.Professional
                result = Color.LightGray
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    ''' <summary>
    ''' Professional returns Transparent and System returns a system colour.
    ''' GetSeparatorHighlightColor does the same with GrayText.
    ''' </summary>
    Public Function GetHighlightColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = SystemColors.ControlDark
            Case mode = ToolStripRenderMode.Professional
                result = Color.Transparent
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    Public Function GetSeparatorHighlightColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = SystemColors.GrayText
            Case mode = ToolStripRenderMode.Professional
                result = Color.Transparent
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    ''' <summary>
    ''' Professional returns the fixed Color.Gray, as GetCheckColor and GetImageColor also do. In
    ''' System mode, each of the three follows a different system colour.
    ''' </summary>
    Public Function GetItemTextColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = SystemColors.HotTrack
            Case mode = ToolStripRenderMode.Professional
                result = Color.Gray
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    Public Function GetCheckColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = SystemColors.ControlText
            Case mode = ToolStripRenderMode.Professional
                result = Color.Gray
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    Public Function GetImageColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = SystemColors.GrayText
            Case mode = ToolStripRenderMode.Professional
                result = Color.Gray
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    ''' <summary>
    ''' Professional returns the fixed Color.Firebrick, which is the only reddish fixed colour in
    ''' the table. System returns SystemColors.ControlText.
    ''' </summary>
    Public Function GetArrowColor(ByVal mode As System.Windows.Forms.ToolStripRenderMode, ByVal defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim result As Color
        Select Case True
            Case mode = ToolStripRenderMode.System
                result = SystemColors.ControlText
            Case mode = ToolStripRenderMode.Professional
                result = Color.Firebrick
            Case Else
                result = defaultColor
        End Select
        Return result
    End Function
    ''' <summary>
    ''' Every table made so far, in the order they were made.
    ''' </summary>
    Friend Shared ReadOnly Instances As New List(Of ToolStripColorTable)

    ''' <summary>
    ''' Appends without checking for duplicates, so registering the same table twice lists it twice.
    ''' The only registration here is the one in the constructor.
    ''' </summary>
    Friend Shared Sub RegisterInstance(ByVal table As ToolStripColorTable)
        Instances.Add(table)
    End Sub
End Class
End Module
End Namespace
