' Stand-in for the DevExpress ribbon galleries (in-ribbon gallery item, gallery drop-down, gallery
' items and groups, their events and view info): a plain owner-drawn panel lays the items out in a
' grid, raises the custom-draw events before drawing each image and caption itself, and raises
' GalleryItemClick on a click. Written from the project's callers.
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Ribbon.Gallery
Imports DevExpress.XtraBars.Ribbon.ViewInfo

Namespace DevExpress.XtraBars.Ribbon
    Public Class GalleryItem
        Public Property Caption As String = ""
        ''' <summary>
        ''' Description and HoverImage are never drawn here, unlike DevExpress, which can show both.
        ''' The description bounds handed to custom-draw handlers have zero height.
        ''' </summary>
        Public Property Description As String = ""
        Public Property Image As Image
        Public Property HoverImage As Image
        Public Property Hint As String = ""
        Public Property Tag As Object
        Public Property Checked As Boolean
        Public Property Visible As Boolean = True
        Public Sub New()
        End Sub
        Friend Function Clone() As GalleryItem
            Return DirectCast(MemberwiseClone(), GalleryItem)
        End Function
    End Class

    Public Class GalleryItemGroup
        Public Property Caption As String = ""
        Public Property Visible As Boolean = True
        Public ReadOnly Property Items As New List(Of GalleryItem)
    End Class

    Public Class GalleryItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As GalleryItem
        Public ReadOnly Property Gallery As BaseGallery
        Public Sub New(ByVal gallery As BaseGallery, ByVal item As GalleryItem)
            Me.Gallery = gallery : Me.Item = item
        End Sub
    End Class
    Public Delegate Sub GalleryItemClickEventHandler(ByVal sender As Object, ByVal e As GalleryItemClickEventArgs)

    Public Class GalleryItemCustomDrawEventArgs
        Inherits EventArgs
        Public ReadOnly Property Cache As GraphicsCache
        Public ReadOnly Property Item As GalleryItem
        Public ReadOnly Property ItemInfo As Object
        Public ReadOnly Property Bounds As Rectangle
        Public Property Handled As Boolean
        Public Sub New(ByVal cache As GraphicsCache, ByVal info As GalleryItemViewInfo, ByVal bounds As Rectangle)
            Me.Cache = cache : ItemInfo = info : Item = info.Item : Me.Bounds = bounds
        End Sub
    End Class
    Public Delegate Sub GalleryItemCustomDrawEventHandler(ByVal sender As Object, ByVal e As GalleryItemCustomDrawEventArgs)

    Public Class InplaceGalleryEventArgs
        Inherits EventArgs
        Public ReadOnly Property PopupGallery As BaseGallery
        Public Sub New(ByVal popup As BaseGallery)
            PopupGallery = popup
        End Sub
    End Class
    Public Delegate Sub InplaceGalleryEventHandler(ByVal sender As Object, ByVal e As InplaceGalleryEventArgs)

    ''' <summary>The component whose events a gallery view raises.</summary>
    Friend Interface IGalleryEvents
        Sub ItemClicked(ByVal gallery As BaseGallery, ByVal item As GalleryItem)
        Function DrawImage(ByVal e As GalleryItemCustomDrawEventArgs) As Boolean
        Function DrawText(ByVal e As GalleryItemCustomDrawEventArgs) As Boolean
    End Interface

    ''' <summary>A drop-down of a gallery above the menu's own item links.</summary>
    Public Class GalleryDropDown
        Inherits PopupMenu
        Implements IGalleryEvents
        Public ReadOnly Property Gallery As New BaseGallery With {.ShowItemText = True, .ShowGroupCaption = True}
        Public Event GalleryItemClick As GalleryItemClickEventHandler
        Public Event GalleryCustomDrawItemImage As GalleryItemCustomDrawEventHandler
        Public Event GalleryCustomDrawItemText As GalleryItemCustomDrawEventHandler
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
        ''' <summary>
        ''' This does nothing here, and EndUpdate only repaints the open views, unlike DevExpress,
        ''' where BeginUpdate holds back redrawing until EndUpdate.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub
        Public Sub EndUpdate()
            Gallery.Refresh()
        End Sub
        Friend Overrides ReadOnly Property IsMenu As Boolean
            Get
                Return False
            End Get
        End Property
        ''' <summary>The gallery, with the menu's own items in a strip under it.</summary>
        Friend Overrides Sub Fill(ByVal dd As ToolStripDropDown)
            RaisePopup()
            Dim v As GalleryView = GalleryView.ForPopup(Gallery, Me)
            Dim box As New Panel With {.Size = v.Size}
            v.Dock = DockStyle.Fill
            box.Controls.Add(v)
            If ItemLinks.Count > 0 Then
                Dim ts As New ToolStrip With {.Dock = DockStyle.Bottom, .LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow, .GripStyle = ToolStripGripStyle.Hidden}
                ts.Items.AddRange(ItemLinks.MakeToolItems(False).ToArray())
                box.Controls.Add(ts)
                box.Height += ts.PreferredSize.Height
            End If
            Popups.Host(dd, box)
        End Sub
        Private Sub ItemClicked(ByVal gallery As BaseGallery, ByVal item As GalleryItem) Implements IGalleryEvents.ItemClicked
            RaiseEvent GalleryItemClick(Me, New GalleryItemClickEventArgs(gallery, item))
        End Sub
        Private Function DrawImage(ByVal e As GalleryItemCustomDrawEventArgs) As Boolean Implements IGalleryEvents.DrawImage
            RaiseEvent GalleryCustomDrawItemImage(Me, e)
            Return e.Handled
        End Function
        Private Function DrawText(ByVal e As GalleryItemCustomDrawEventArgs) As Boolean Implements IGalleryEvents.DrawText
            RaiseEvent GalleryCustomDrawItemText(Me, e)
            Return e.Handled
        End Function
    End Class

    ''' <summary>Lays out and draws a gallery's groups and items; a click raises the owner's item click.</summary>
    Friend Class GalleryView
        Inherits Panel
        Private ReadOnly g As BaseGallery
        Private ReadOnly owner As IGalleryEvents
        Private ReadOnly tip As New ToolTip
        Private hot As GalleryItem

        Friend Sub New(ByVal gallery As BaseGallery, ByVal owner As IGalleryEvents)
            g = gallery : Me.owner = owner
            DoubleBuffered = True : AutoScroll = True : BackColor = Color.White : Font = Control.DefaultFont
            g.views.Add(Me)
        End Sub

        Friend Shared Function ForPopup(ByVal gallery As BaseGallery, ByVal owner As IGalleryEvents) As GalleryView
            Dim v As New GalleryView(gallery, owner)
            Dim c As Size = v.Cell()
            v.Size = New Size(c.Width * Math.Max(1, gallery.ColumnCount) + SystemInformation.VerticalScrollBarWidth + 2, Math.Min(420, v.Arrange(gallery.ColumnCount).Last().Key.Bottom + 2))
            Return v
        End Function

        Private Function Cell() As Size
            Dim s As Size = g.ImageSize
            If Not g.ShowItemText Then Return New Size(s.Width + 8, s.Height + 8)
            If g.ItemImageLocation = Locations.Left Then Return New Size(s.Width + 130, Math.Max(s.Height, 18) + 8)
            Return New Size(Math.Max(s.Width, 80) + 8, s.Height + 26)
        End Function

        ''' <summary>The rectangle of every group caption (item Nothing) and item, in scrolled-off coordinates.</summary>
        Private Function Arrange(ByVal cols As Integer) As List(Of KeyValuePair(Of Rectangle, GalleryItem))
            Dim r As New List(Of KeyValuePair(Of Rectangle, GalleryItem))
            Dim c As Size = Cell()
            Dim y As Integer = 0
            For Each grp As GalleryItemGroup In g.Groups.Where(Function(x) x.Visible)
                If g.ShowGroupCaption Then
                    r.Add(New KeyValuePair(Of Rectangle, GalleryItem)(New Rectangle(0, y, cols * c.Width, 18), Nothing)) : y += 18
                End If
                Dim i As Integer = 0
                For Each it As GalleryItem In grp.Items.Where(Function(x) x.Visible)
                    r.Add(New KeyValuePair(Of Rectangle, GalleryItem)(New Rectangle((i Mod cols) * c.Width, y + (i \ cols) * c.Height, c.Width, c.Height), it))
                    i += 1
                Next
                y += ((i + cols - 1) \ cols) * c.Height
            Next
            If r.Count = 0 Then r.Add(New KeyValuePair(Of Rectangle, GalleryItem)(Rectangle.Empty, Nothing))
            Return r
        End Function

        Private Function Cells() As List(Of KeyValuePair(Of Rectangle, GalleryItem))
            Return Arrange(Math.Max(1, (ClientSize.Width - 2) \ Cell().Width))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim cells As List(Of KeyValuePair(Of Rectangle, GalleryItem)) = Me.Cells()
            Dim h As Integer = cells.Max(Function(k) k.Key.Bottom)
            If AutoScrollMinSize.Height <> h Then AutoScrollMinSize = New Size(0, h)
            e.Graphics.TranslateTransform(AutoScrollPosition.X, AutoScrollPosition.Y)
            Dim back As Color = LookAndFeel.UserLookAndFeel.Default.ActiveSkin.Accent
            Using cache As New GraphicsCache(e.Graphics)
                For Each k As KeyValuePair(Of Rectangle, GalleryItem) In cells
                    Dim r As Rectangle = k.Key
                    If k.Value Is Nothing Then
                        If r.IsEmpty Then Continue For
                        Dim cap As String = g.Groups.Where(Function(x) x.Visible)(cells.Where(Function(x) x.Value Is Nothing).ToList().IndexOf(k)).Caption
                        e.Graphics.FillRectangle(cache.Keep(New SolidBrush(ControlPaint.LightLight(back))), r)
                        TextRenderer.DrawText(e.Graphics, cap, New Font(Font, FontStyle.Bold), r, Color.Black, TextFormatFlags.VerticalCenter)
                        Continue For
                    End If
                    Dim it As GalleryItem = k.Value
                    If it.Checked OrElse it Is hot Then e.Graphics.FillRectangle(cache.Keep(New SolidBrush(If(it.Checked, ControlPaint.Light(back), ControlPaint.LightLight(back)))), r)
                    If it.Checked Then e.Graphics.DrawRectangle(cache.Keep(New Pen(back)), r.X, r.Y, r.Width - 1, r.Height - 1)
                    Dim img As New Rectangle(r.X + 4, r.Y + 4, g.ImageSize.Width, g.ImageSize.Height)
                    Dim txt As Rectangle
                    If g.ItemImageLocation = Locations.Left Then txt = New Rectangle(img.Right + 4, r.Y + 4, r.Right - img.Right - 8, img.Height) Else txt = New Rectangle(r.X + 2, img.Bottom + 2, r.Width - 4, 18)
                    If Not g.ShowItemText Then txt = Rectangle.Empty
                    Dim info As New GalleryItemViewInfo(it, txt, New Rectangle(txt.X, txt.Bottom, txt.Width, 0))
                    If Not owner.DrawImage(New GalleryItemCustomDrawEventArgs(cache, info, img)) Then
                        Dim pic As Image = it.Image
                        If pic IsNot Nothing Then e.Graphics.DrawImage(pic, New Rectangle(img.Location, New Size(Math.Min(pic.Width, img.Width), Math.Min(pic.Height, img.Height))))
                    End If
                    If g.ShowItemText AndAlso Not owner.DrawText(New GalleryItemCustomDrawEventArgs(cache, info, txt)) Then
                        TextRenderer.DrawText(e.Graphics, it.Caption, Font, txt, Color.Black, TextFormatFlags.EndEllipsis Or TextFormatFlags.VerticalCenter Or If(g.ItemImageLocation = Locations.Left, 0, TextFormatFlags.HorizontalCenter))
                    End If
                Next
            End Using
        End Sub

        Private Function HitItem(ByVal p As Point) As GalleryItem
            p.Offset(-AutoScrollPosition.X, -AutoScrollPosition.Y)
            Return Cells().FirstOrDefault(Function(k) k.Value IsNot Nothing AndAlso k.Key.Contains(p)).Value
        End Function

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim it As GalleryItem = HitItem(e.Location)
            If it Is hot Then Return
            hot = it
            tip.SetToolTip(Me, If(it Is Nothing, "", If(it.Hint <> "", it.Hint, it.Caption)))
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            hot = Nothing : Invalidate()
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim it As GalleryItem = HitItem(e.Location)
            If it Is Nothing Then Return
            Dim c As Control = Parent
            Do Until c Is Nothing OrElse TypeOf c Is ToolStripDropDown
                c = c.Parent
            Loop
            If c IsNot Nothing Then DirectCast(c, ToolStripDropDown).Close()
            owner.ItemClicked(g, it)
            g.Refresh()
        End Sub

        Friend Sub Reveal(ByVal it As GalleryItem)
            Dim k = Cells().FirstOrDefault(Function(x) x.Value Is it)
            If k.Value IsNot Nothing Then AutoScrollPosition = New Point(0, k.Key.Y)
            Invalidate()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            g.views.Remove(Me)
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Ribbon.Gallery
    Public Class BaseGallery
        Friend ReadOnly views As New List(Of GalleryView)
        Public ReadOnly Property Groups As New List(Of GalleryItemGroup)
        ''' <summary>
        ''' AllowHoverImages, FixedHoverImageSize, RowCount, AllowFilter and Appearance are never
        ''' used to lay out or draw a view here. So hover images, a row limit, filtering and
        ''' appearance settings have no effect, unlike DevExpress.
        ''' </summary>
        Public Property AllowHoverImages As Boolean
        Public Property FixedHoverImageSize As Boolean = True
        Public Property ColumnCount As Integer = 4
        Public Property RowCount As Integer = 3
        Public Property ImageSize As New Size(32, 32)
        Public Property ItemImageLocation As Locations = Locations.Top
        Public Property ShowItemText As Boolean
        Public Property ShowGroupCaption As Boolean
        Public Property AllowFilter As Boolean = True
        Public Property Appearance As Object

        ''' <summary>Copies the settings and groups of another gallery, with copies of its items.</summary>
        Public Sub CreateFrom(ByVal source As BaseGallery)
            AllowHoverImages = source.AllowHoverImages
            ColumnCount = source.ColumnCount : RowCount = source.RowCount
            ImageSize = source.ImageSize : ItemImageLocation = source.ItemImageLocation
            ShowItemText = source.ShowItemText : ShowGroupCaption = source.ShowGroupCaption
            Groups.Clear()
            For Each grp As GalleryItemGroup In source.Groups
                Dim c As New GalleryItemGroup With {.Caption = grp.Caption, .Visible = grp.Visible}
                c.Items.AddRange(grp.Items.Select(Function(i) i.Clone()))
                Groups.Add(c)
            Next
        End Sub

        Public Sub MakeVisible(ByVal item As GalleryItem)
            If item IsNot Nothing Then views.ForEach(Sub(v) v.Reveal(item))
        End Sub

        Friend Sub Refresh()
            views.ForEach(Sub(v) v.Invalidate())
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Ribbon.ViewInfo
    Public Class GalleryItemAppearances
        Public ReadOnly Property ItemCaption As New AppearanceObject
        Public ReadOnly Property ItemDescription As New AppearanceObject
    End Class

    Public Class GalleryItemViewInfo
        Public ReadOnly Property Item As GalleryItem
        Public ReadOnly Property CaptionBounds As Rectangle
        Public ReadOnly Property DescriptionBounds As Rectangle
        Public ReadOnly Property PaintAppearance As New GalleryItemAppearances
        Friend Sub New(ByVal item As GalleryItem, ByVal caption As Rectangle, ByVal description As Rectangle)
            Me.Item = item : CaptionBounds = caption : DescriptionBounds = description
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars
    ''' <summary>A gallery shown inside a ribbon group, with a button that opens it as a drop-down.</summary>
    Public Class RibbonGalleryBarItem
        Inherits BarItem
        Implements IGalleryEvents
        Public ReadOnly Property Gallery As New BaseGallery
        Public Event GalleryItemClick As GalleryItemClickEventHandler
        Public Event GalleryCustomDrawItemImage As GalleryItemCustomDrawEventHandler
        Public Event GalleryCustomDrawItemText As GalleryItemCustomDrawEventHandler
        Public Event GalleryInitDropDownGallery As InplaceGalleryEventHandler

        Public Sub MakeVisible(ByVal item As GalleryItem)
            Gallery.MakeVisible(item)
        End Sub

        Friend Overrides Function MakeToolItems(ByVal large As Boolean, ByVal link As BarItemLink) As IEnumerable(Of ToolStripItem)
            Dim v As New GalleryView(Gallery, Me)
            Dim c As Size = If(Gallery.ShowItemText, New Size(Gallery.ImageSize.Width + 130, 26), Gallery.ImageSize + New Size(8, 8))
            ' The in-ribbon strip has a fixed height here, 66 pixels in a large group and 24
            ' otherwise, and is at most 7 columns wide whatever ColumnCount says. With captions
            ' and 32-pixel images, a cell is 162 pixels wide, so 4 columns take 648 plus the
            ' scroll bar plus 2.
            v.Size = New Size(Math.Min(7, Math.Max(1, Gallery.ColumnCount)) * c.Width + SystemInformation.VerticalScrollBarWidth + 2, If(large, 66, 24))
            Dim more As New ToolStripDropDownButton With {.Text = "", .ToolTipText = Caption}
            Dim dd As New ToolStripDropDown With {.AutoSize = False, .Padding = Padding.Empty}
            dd.Items.Add(New ToolStripSeparator)
            AddHandler dd.Opening, Sub()
                                       Dim popup As New BaseGallery
                                       popup.CreateFrom(Gallery)
                                       popup.ShowItemText = True : popup.ShowGroupCaption = True
                                       RaiseEvent GalleryInitDropDownGallery(Me, New InplaceGalleryEventArgs(popup))
                                       dd.Items.Clear()
                                       Popups.Host(dd, GalleryView.ForPopup(popup, Me))
                                   End Sub
            ' A closed popup is disposed once the click that closed it is handled; left to the finalizer, Mono's X11 code fails at exit.
            AddHandler dd.Closed, Sub() v.BeginInvoke(New MethodInvoker(Sub()
                                                                            For Each old As ToolStripItem In dd.Items.Cast(Of ToolStripItem)().ToList()
                                                                                old.Dispose()
                                                                            Next
                                                                        End Sub))
            more.DropDown = dd
            Return {Popups.Host(v), more}
        End Function

        Private Sub ItemClicked(ByVal gallery As BaseGallery, ByVal item As GalleryItem) Implements IGalleryEvents.ItemClicked
            RaiseEvent GalleryItemClick(Me, New GalleryItemClickEventArgs(gallery, item))
        End Sub
        Private Function DrawImage(ByVal e As GalleryItemCustomDrawEventArgs) As Boolean Implements IGalleryEvents.DrawImage
            RaiseEvent GalleryCustomDrawItemImage(Me, e)
            Return e.Handled
        End Function
        Private Function DrawText(ByVal e As GalleryItemCustomDrawEventArgs) As Boolean Implements IGalleryEvents.DrawText
            RaiseEvent GalleryCustomDrawItemText(Me, e)
            Return e.Handled
        End Function
    End Class
End Namespace
