' Paints a small glyph centred on a transparent control: either a filled downward arrow under a
' two-pixel bar, or a cross that is outlined and filled, chosen by the render style. Mouse enter
' and leave set a hover flag and repaint, and while hovering the glyph is drawn with antialiasing.
' Three appearance colors start from system colors captured in the constructor. Their
' ShouldSerialize and Reset methods compare against and restore those captured values. OnPaint
' draws only with ForeColor; the three colors and the render mode are stored but not read while
' painting.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace App.Ui
Partial Class RenderPanel

    Private hovering As Boolean

    Public Sub New()
        MyBase.New()
        ' Starting out of hover means the first paint uses default smoothing.
        hovering = False

        '---------------------------------------------------------------------------------------
        '   Colores por defecto
        '---------------------------------------------------------------------------------------
        defaultHighlightColor = SystemColors.ControlLightLight
        defaultShadowColor = SystemColors.ControlDark
        defaultDarkShadowColor = SystemColors.ControlDarkDark

        InitializeComponent()
        SuspendLayout()

        '---------------------------------------------------------------------------------------
        '   Inicializaciones por defecto
        '---------------------------------------------------------------------------------------
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        BackColor = Color.Transparent

        ResetHighlightColor()
        ResetShadowColor()
        ResetDarkShadowColor()
        ResumeLayout()
    End Sub

#Region "   T O O L S T R I P   R E N D E R"
    Private _renderMode As ToolStripRenderMode
    Friend Function GetRenderMode() As ToolStripRenderMode
        Return _renderMode
    End Function
    ''' <summary>
    ''' Invalidate queues a repaint so the control redraws after the mode changes.
    ''' </summary>
    Friend Sub SetRenderMode(ByVal value As ToolStripRenderMode)
        _renderMode = value
        Invalidate()
    End Sub
#End Region


#Region "   R E N D E R   S T Y L E"
    ''' <summary>
    ''' Never assigned before SetRenderStyle, so it starts at the first enum member, Overflow, and
    ''' the arrow is drawn by default.
    ''' </summary>
    Private _renderStyle As RenderStyle
    Public Function GetRenderStyle() As RenderStyle
        Return _renderStyle
    End Function
    ''' <summary>
    ''' Unlike SetRenderMode this does not invalidate, so a new style appears only on the next
    ''' repaint.
    ''' </summary>
    Public Sub SetRenderStyle(ByVal value As RenderStyle)
        _renderStyle = value
    End Sub

#End Region

#Region "   C O L O R E S   P O R   D E F E C T O"
    Private ReadOnly defaultHighlightColor As Color
    Private ReadOnly defaultShadowColor As Color
    Private ReadOnly defaultDarkShadowColor As Color
#End Region


#Region "   C O L O R E S"

#Region "   H I G H L I G H T"
    Private _highlightColor As Color
    <Category("Appearance"), Browsable(True)> _
    Public Property HighlightColor() As Color
        Get
            Return _highlightColor
        End Get
        Set(ByVal value As Color)
            _highlightColor = value
        End Set
    End Property
    ''' <summary>
    ''' True only when the color differs from its captured system default, so the designer writes
    ''' the property only after it has been changed.
    ''' </summary>
    Public Function ShouldSerializeHighlightColor() As Boolean
        Return (_highlightColor <> defaultHighlightColor)
    End Function
    ''' <summary>
    ''' The constructor also calls this, which is how the backing field gets its first value.
    ''' </summary>
    Public Sub ResetHighlightColor()
        _highlightColor = defaultHighlightColor
    End Sub
#End Region

#Region "   S H A D O W"
    Private _shadowColor As Color
    <Category("Appearance"), Browsable(True)> _
    Public Property ShadowColor() As Color
        Get
            Return _shadowColor
        End Get
        Set(ByVal value As Color)
            _shadowColor = value
        End Set
    End Property
    Public Function ShouldSerializeShadowColor() As Boolean
        Return (_shadowColor <> defaultShadowColor)
    End Function
    Public Sub ResetShadowColor()
        _shadowColor = defaultShadowColor
    End Sub
#End Region

#Region "   D A R K   S H A D O W"
    Private _darkShadowColor As Color
    <Category("Appearance"), Browsable(True)> _
    Public Property DarkShadowColor() As Color
        Get
            Return _darkShadowColor
        End Get
        Set(ByVal value As Color)
            _darkShadowColor = value
        End Set
    End Property
    Public Function ShouldSerializeDarkShadowColor() As Boolean
        Return (_darkShadowColor <> defaultDarkShadowColor)
    End Function
    Public Sub ResetDarkShadowColor()
        _darkShadowColor = defaultDarkShadowColor
    End Sub

#End Region

#End Region


#Region "   E V E N T S"
    <DebuggerStepThrough()> _
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim crossPoints As Point()
        Dim arrowPoints As Point()
        Dim path As GraphicsPath
        Dim transform As Matrix
        Dim offsetX As Integer
        Dim offsetY As Integer
        Dim points As Point()
        Dim flag As Boolean

        '---------------------------------------------------------------------------------------
        ' Flecha
        '---------------------------------------------------------------------------------------
        points = New Point(2) {}
        points(0) = New Point(0, 0)
        points(1) = New Point(11, 0)
        points(2) = New Point(5, 6)
        arrowPoints = points

        '---------------------------------------------------------------------------------------
        ' Cruz
        '---------------------------------------------------------------------------------------
        points = New Point(11) {}
        points(0) = New Point(0, 0)
        points(1) = New Point(2, 0)
        points(2) = New Point(5, 3)
        points(3) = New Point(8, 0)
        points(4) = New Point(10, 0)
        points(5) = New Point(6, 4)
        points(6) = New Point(10, 8)
        points(7) = New Point(8, 8)
        points(8) = New Point(5, 5)
        points(9) = New Point(2, 8)
        points(10) = New Point(0, 8)
        points(11) = New Point(4, 4)
        crossPoints = points

        flag = hovering
        If flag Then
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        Else
            e.Graphics.SmoothingMode = SmoothingMode.Default
        End If

        path = New GraphicsPath
        transform = New Matrix
        Dim brush As New SolidBrush(ForeColor)
        Dim pen As New Pen(ForeColor)

        '---------------------------------------------------------------------------------------
        ' Partidos al medio
        '---------------------------------------------------------------------------------------
        offsetX = CInt((Width - 11) / 2)
        offsetY = CInt((Height - 11) / 2 + 1)

        ' Overflow: the bar fills rows offsetY to offsetY+1, and the arrow is shifted 3 rows
        ' lower, so it covers offsetY+3 to offsetY+9. Any other style value draws the cross.
        flag = (_renderStyle = RenderStyle.Overflow)
        If flag Then
            e.Graphics.FillRectangle(brush, offsetX, offsetY, 11, 2)
            path.AddPolygon(arrowPoints)
            transform.Translate(offsetX, offsetY + 3)
            path.Transform(transform)
            e.Graphics.FillPolygon(brush, path.PathPoints)
        Else
            path.AddPolygon(crossPoints)
            transform.Translate(offsetX, offsetY)
            path.Transform(transform)
            ' Both outlining and filling the same points makes the cross edges include the outline
            ' pixels, so it looks slightly bolder than a fill alone.
            e.Graphics.DrawPolygon(pen, path.PathPoints)
            e.Graphics.FillPolygon(brush, path.PathPoints)
        End If

        ' The path, matrix, brush and pen are created on every paint, so they are released here
        ' each time.
        path.Dispose()
        transform.Dispose()
        brush.Dispose()
        pen.Dispose()
    End Sub
    ''' <summary>
    ''' Sets the flag and invalidates, so the next paint switches to antialiased drawing; leaving
    ''' reverses both.
    ''' </summary>
    Private Sub RenderPanel_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseEnter
        hovering = True
        Invalidate()
    End Sub
    Private Sub RenderPanel_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseLeave
        hovering = False
        Invalidate()
    End Sub

#End Region

End Class

''' <summary>
''' What a RenderPanel draws: the overflow arrow under a bar, or a cross.
''' </summary>
Public Enum RenderStyle
    ''' <summary>
    ''' OnPaint tests only for this value.
    ''' </summary>
    Overflow
    Cross
End Enum
End Namespace
