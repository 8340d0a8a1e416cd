Imports System.Drawing.Drawing2D

''' <summary>
''' Tab strip that hosts each form given to TabItems.Add as a page below its tabs. The selected
''' tab is drawn in CheckedColor, the others in TabBackColor, each with its page form's Text.
''' </summary>
Class TabControl
    Inherits Control

    ''' <summary>
    ''' With Rounded, OnPaint passes 4 as the third argument of CreateRoundedPath; with Rectangle it
    ''' passes 0.
    ''' </summary>
    Public Enum ShapeStyle
        Rectangle
        Rounded
    End Enum

    Public Event SelectedItemChanged As EventHandler

    ''' <summary>
    ''' Pages are kept in tab order, so a page's index here is also its tab's position in
    ''' GetTabBounds and its number in SelectedIndex.
    ''' </summary>
    Private ReadOnly pages As New List(Of TabItem)
    ''' <summary>
    ''' -1 means no page is selected. Once AddPage selects the first page, the SelectedIndex setter
    ''' never sets it back to -1.
    ''' </summary>
    Private selected As Integer = -1

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        ' The collection holds this control, so each form given to TabItems.Add goes through
        ' AddPage.
        TabItems = New TabItemCollection(Me)
    End Sub

    Public ReadOnly Property TabItems As TabItemCollection
    Public Property BaseColor As Color
    Public Property BorderColor As Color
    Public Property ButtonColor As Color
    Public Property CheckedColor As Color
    Public Property DrawBorder As Boolean
    Public Property EnableClose As Boolean
    Public Property HoverEffect As Boolean
    Public Property MenuRenderer As ToolStripRenderer
    Public Property SmoothingMode As SmoothingMode
    Public Property TabBackColor As Color
    Public Property TabBorderColor As Color
    Public Property TabForeColor As Color
    Public Property TabHoverColor As Color
    Public Property TabShape As ShapeStyle
    Public Property TabImage As Image
    Public Property TabImageHover As Image
    Public Property TabImageSelected As Image
    Public Property TabImageVisible As Boolean
    Public Property TabImageWidth As Integer
    Public Property TabImageSize As Size
    ''' <summary>
    ''' TabItemHeight is the height of the tab row and also the top edge of every page.
    ''' </summary>
    Public Property TabItemHeight As Integer = 30
    Public Property TabItemWidth As Integer = 100
    Public Property TabOffset As Integer
    Public Property TabRadius As Integer
    Public Property TabSpacing As Integer
    Public Property UseAnimation As Boolean

    ''' <summary>
    ''' The page shown, or Nothing before the first page is added.
    ''' </summary>
    Public ReadOnly Property SelectedItem As TabItem
        Get
            Return If(selected < 0, Nothing, pages(selected))
        End Get
    End Property

    Public Property SelectedIndex As Integer
        Get
            Return selected
        End Get
        Set(ByVal value As Integer)
            ' Unchanged or out-of-range values are ignored. Setting the current index again
            ' therefore neither repaints nor raises SelectedItemChanged.
            If value = selected OrElse value < 0 OrElse value >= pages.Count Then Return
            selected = value
            ' After this loop the page at value is the only visible page.
            For i As Integer = 0 To pages.Count - 1
                pages(i).Visible = (i = value)
            Next
            Invalidate()
            RaiseEvent SelectedItemChanged(Me, EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Tab i spans TabItemWidth pixels from i * (TabItemWidth + TabSpacing).
    ''' </summary>
    Public Function GetTabBounds(ByVal index As Integer) As Rectangle
        ' All tabs lie on one row at y 0. With TabItemWidth 100 and TabSpacing 10, tab 2 starts at
        ' x 220 and ends before x 320.
        Return New Rectangle(index * (TabItemWidth + TabSpacing), 0, TabItemWidth, TabItemHeight)
    End Function

    Private Function AddPage(ByVal form As Form) As TabItem
        Dim page As New TabItem(form)
        ' The page covers the area below the tab row. Math.Max keeps its height at 0 when the
        ' control is shorter than one tab.
        page.SetBounds(0, TabItemHeight, Width, Math.Max(0, Height - TabItemHeight))
        ' Anchoring to all four sides keeps the page sized with the control when the control is
        ' resized.
        page.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ' A page is hidden until it is selected. Setting SelectedIndex makes its page visible.
        page.Visible = False
        pages.Add(page)
        Controls.Add(page)
        ' The first page added is selected at once, which shows it and raises SelectedItemChanged.
        If selected < 0 Then SelectedIndex = 0
        Invalidate()
        Return page
    End Function

    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        For i As Integer = 0 To pages.Count - 1
            ' Every tab containing the point is tried in order, so where tabs overlap because
            ' TabSpacing is negative, the last of them wins.
            If GetTabBounds(i).Contains(e.Location) Then SelectedIndex = i
        Next
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = SmoothingMode
        For i As Integer = 0 To pages.Count - 1
            Dim bounds As Rectangle = GetTabBounds(i)
            ' A path and brush are made and disposed for each tab. The selected tab is filled with
            ' CheckedColor and the others with TabBackColor.
            Using path As GraphicsPath = RoundedShapes.RoundedPathBuilder.CreateRoundedPath(bounds, TabRadius, If(TabShape = ShapeStyle.Rounded, 4, 0), False),
                  brush As New SolidBrush(If(i = selected, CheckedColor, TabBackColor))
                e.Graphics.FillPath(brush, path)
            End Using
            ' The label is read from the page form's Text at paint time, so a changed Text shows
            ' at the next repaint.
            TextRenderer.DrawText(e.Graphics, pages(i).Form.Text, Font, bounds, TabForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        Next
    End Sub

    Public Class TabItemCollection
        Private ReadOnly owner As TabControl

        ''' <summary>
        ''' The constructor is Friend, so a collection is made only by TabControl's constructor and
        ''' is bound to that one control.
        ''' </summary>
        Friend Sub New(ByVal owner As TabControl)
            Me.owner = owner
        End Sub

        Public Function Add(ByVal form As Form) As TabItem
            Return owner.AddPage(form)
        End Function
    End Class
End Class

''' <summary>
''' A TabControl page: the form it hosts, no longer top-level, borderless and filling the page.
''' </summary>
Class TabItem
    Inherits Panel

    Public ReadOnly Property Form As Form

    Public Sub New(ByVal form As Form)
        Me.Form = form
        ' TopLevel must be False before the form is added to Controls below, because a top-level
        ' form can't be added as a child control.
        form.TopLevel = False
        form.FormBorderStyle = FormBorderStyle.None
        form.Dock = DockStyle.Fill
        Controls.Add(form)
        ' A form starts hidden, so Show is needed for it to appear inside its page.
        form.Show()
    End Sub
End Class
