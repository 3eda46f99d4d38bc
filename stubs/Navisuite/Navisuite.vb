' A small stand-in for the Guifreaks.Navisuite navigation controls, written for this program.
' It has only what the main window uses: an Outlook-style bar (NaviBar) of bands (NaviBand),
' whose client areas hold collapsible groups (NaviGroup). Plain drawing.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Linq
Imports System.Windows.Forms

Public Enum NaviLayoutStyle
    Explorer
    Flow
    Gradiant
End Enum

''' <summary>The bar: a header with the active band's text and a collapse button, the active band's
''' client area, and one button per band at the bottom (large ones first, then a row of small ones).</summary>
Public Class NaviBar
    Inherits Control

    Private Const HeaderHeight As Integer = 27, LargeHeight As Integer = 32, SmallHeight As Integer = 26
    Private Const CollapsedWidth As Integer = 33
    Private _activeBand As NaviBand
    Private _collapsed As Boolean
    Private _expandedWidth As Integer = 227

    Public Event CollapsedChanged As EventHandler

    Public Property LargeImages As ImageList
    Public Property SmallImages As ImageList
    Public Property VisibleLargeButtons As Integer
    ''' <summary>
    ''' This property is stored but never read in this stub, so every style draws the same plain
    ''' bar, bands and groups; in the Guifreaks library the layout style selects how the controls
    ''' are drawn.
    ''' </summary>
    Public Property LayoutStyle As NaviLayoutStyle

    Public Sub New(container As IContainer)
        container.Add(Me)
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
    End Sub

    Public Property ActiveBand As NaviBand
        Get
            Return _activeBand
        End Get
        Set(value As NaviBand)
            _activeBand = value
            PerformLayout()
            Invalidate()
        End Set
    End Property

    ''' <summary>A collapsed bar is 33 px wide and shows only the buttons' small images.</summary>
    Public Property Collapsed As Boolean
        Get
            Return _collapsed
        End Get
        Set(value As Boolean)
            If value = _collapsed Then Return
            If value Then _expandedWidth = Width
            _collapsed = value
            ' Raised while Width is still the old one: the main window reads Width = 227 as "now
            ' collapsing" and moves its graphs left into the freed space (and 33 as "now expanding").
            RaiseEvent CollapsedChanged(Me, EventArgs.Empty)
            Width = If(value, CollapsedWidth, _expandedWidth)
            PerformLayout()
            Invalidate()
        End Set
    End Property

    ''' <summary>The bar and its bands keep their designed sizes (227 px open, 33 px collapsed)
    ''' when the form scales to its font, as the main window's collapse handler expects those widths.</summary>
    Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
        MyBase.ScaleControl(New SizeF(1, factor.Height), specified)
    End Sub

    Protected Overrides ReadOnly Property ScaleChildren As Boolean
        Get
            Return False
        End Get
    End Property

    Private ReadOnly Property Bands As List(Of NaviBand)
        Get
            Return Controls.OfType(Of NaviBand)().ToList()
        End Get
    End Property

    Private ReadOnly Property CollapseRect As Rectangle
        Get
            Return New Rectangle(Width - 26, 3, 22, HeaderHeight - 6)
        End Get
    End Property

    Private Function LargeCount() As Integer
        Return Math.Min(Math.Max(VisibleLargeButtons, 0), Bands.Count)
    End Function

    Private Function ButtonsTop() As Integer
        Dim small = Bands.Count - LargeCount()
        Return Height - 1 - If(small > 0, SmallHeight, 0) - LargeCount() * LargeHeight
    End Function

    Private Function ButtonRect(i As Integer) As Rectangle
        Dim nLarge = LargeCount()
        If i < nLarge Then Return New Rectangle(1, ButtonsTop() + i * LargeHeight, Width - 2, LargeHeight)
        Dim fromRight = Bands.Count - i
        Return New Rectangle(Width - 1 - fromRight * SmallHeight, Height - 1 - SmallHeight, SmallHeight, SmallHeight)
    End Function

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        PerformLayout()
    End Sub

    Protected Overrides Sub OnLayout(e As LayoutEventArgs)
        MyBase.OnLayout(e)
        Dim list = Bands
        If (_activeBand Is Nothing OrElse Not list.Contains(_activeBand)) AndAlso list.Count > 0 Then _activeBand = list(0)
        Dim areaHeight = Math.Max(0, ButtonsTop() - HeaderHeight)
        For Each b In list
            ' Mono's scrolling throws when a scrolling panel gets very small, so it scrolls only while shown.
            b.ClientArea.AutoScroll = False
            b.SetBounds(1, HeaderHeight, Math.Max(0, Width - 1), areaHeight)     ' 226 wide: the PI group at x 1 is 225 wide
            b.Visible = b Is _activeBand AndAlso Not _collapsed
            b.ClientArea.AutoScroll = b.Visible AndAlso areaHeight > 40
        Next
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g = e.Graphics
        g.Clear(SystemColors.Control)
        Using br As New LinearGradientBrush(New Rectangle(0, 0, Math.Max(1, Width), HeaderHeight), SystemColors.GradientActiveCaption, SystemColors.ActiveCaption, LinearGradientMode.Vertical),
              bold As New Font(Font, FontStyle.Bold)
            g.FillRectangle(br, 0, 0, Width, HeaderHeight)
            If Not _collapsed AndAlso _activeBand IsNot Nothing Then
                TextRenderer.DrawText(g, _activeBand.Text, bold, New Rectangle(6, 0, Width - 34, HeaderHeight), SystemColors.ActiveCaptionText,
                                      TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End If
            g.DrawRectangle(SystemPens.ControlDark, CollapseRect)
            TextRenderer.DrawText(g, If(_collapsed, ">>", "<<"), Font, CollapseRect, SystemColors.ActiveCaptionText,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)

            Dim list = Bands, nLarge = LargeCount()
            For i = 0 To list.Count - 1
                Dim r = ButtonRect(i), large = i < nLarge AndAlso Not _collapsed
                g.FillRectangle(If(list(i) Is _activeBand, SystemBrushes.ControlLightLight, SystemBrushes.Control), r)
                g.DrawRectangle(SystemPens.ControlDark, r)
                Dim imgs = If(large, LargeImages, SmallImages), idx = If(large, list(i).LargeImageIndex, list(i).SmallImageIndex)
                Dim x = r.X + 4
                If imgs IsNot Nothing AndAlso idx >= 0 AndAlso idx < imgs.Images.Count Then
                    Dim img = imgs.Images(idx)
                    If Not large Then x = r.X + (r.Width - img.Width) \ 2
                    g.DrawImage(img, x, r.Y + (r.Height - img.Height) \ 2, img.Width, img.Height)
                    x += img.Width + 6
                End If
                If large Then
                    TextRenderer.DrawText(g, list(i).Text, bold, New Rectangle(x, r.Y, r.Right - x, r.Height), ForeColor,
                                          TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                End If
            Next
        End Using
        g.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
    End Sub

    Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        If e.Button <> MouseButtons.Left Then Return
        If CollapseRect.Contains(e.Location) Then Collapsed = Not Collapsed : Return
        Dim list = Bands
        For i = 0 To list.Count - 1
            If ButtonRect(i).Contains(e.Location) Then ActiveBand = list(i)
        Next
    End Sub
End Class

''' <summary>One page of the bar; its controls go into ClientArea.</summary>
Public Class NaviBand
    Inherits Control

    Public ReadOnly Property ClientArea As NaviBandClientArea
    Public Property LargeImageIndex As Integer = -1
    Public Property SmallImageIndex As Integer = -1
    Public Property LayoutStyle As NaviLayoutStyle

    Public Sub New(container As IContainer)
        container.Add(Me)
        ClientArea = New NaviBandClientArea With {.Dock = DockStyle.Fill}
        Controls.Add(ClientArea)
    End Sub
End Class

Public Class NaviBandClientArea
    Inherits Panel

    Public Property LayoutStyle As NaviLayoutStyle
End Class

''' <summary>A group with a 22 px header showing Caption. A left click on the header collapses the
''' group to the header or expands it to ExpandedHeight; a right click shows HeaderContextMenuStrip.</summary>
Public Class NaviGroup
    Inherits Panel
    Implements ISupportInitialize

    Private Const HeaderHeight As Integer = 22
    Private _caption As String
    Private _expanded As Boolean = True
    Private _initializing As Boolean

    Public Property ExpandedHeight As Integer
    Public Property HeaderContextMenuStrip As ContextMenuStrip
    Public Property LayoutStyle As NaviLayoutStyle

    Public Sub New(container As IContainer)
        container.Add(Me)
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        Padding = New Padding(1, HeaderHeight, 1, 1)
    End Sub

    Public Property Caption As String
        Get
            Return _caption
        End Get
        Set(value As String)
            _caption = value
            Invalidate()
        End Set
    End Property

    Public Property Expanded As Boolean
        Get
            Return _expanded
        End Get
        Set(value As Boolean)
            _expanded = value
            If Not _initializing Then ApplyHeight()
            Invalidate()
        End Set
    End Property

    Private Sub ApplyHeight()
        If Not _expanded Then
            Height = HeaderHeight
        ElseIf ExpandedHeight > 0 Then
            Height = ExpandedHeight
        End If
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        _initializing = True
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
        _initializing = False
        ApplyHeight()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g = e.Graphics
        Using br As New LinearGradientBrush(New Rectangle(0, 0, Math.Max(1, Width), HeaderHeight), SystemColors.ControlLightLight, SystemColors.ControlDark, LinearGradientMode.Vertical),
              bold As New Font(Font, FontStyle.Bold)
            g.FillRectangle(br, 0, 0, Width, HeaderHeight)
            TextRenderer.DrawText(g, _caption, bold, New Rectangle(4, 0, Width - 24, HeaderHeight), ForeColor,
                                  TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            TextRenderer.DrawText(g, If(_expanded, "-", "+"), bold, New Rectangle(Width - 20, 0, 16, HeaderHeight), ForeColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Using
        g.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
        g.DrawLine(SystemPens.ControlDark, 0, HeaderHeight - 1, Width, HeaderHeight - 1)
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If e.Y >= HeaderHeight Then Return
        If e.Button = MouseButtons.Left Then
            Expanded = Not _expanded
        ElseIf e.Button = MouseButtons.Right AndAlso HeaderContextMenuStrip IsNot Nothing Then
            HeaderContextMenuStrip.Show(Me, e.Location)
        End If
    End Sub
End Class
