' Stand-in for the DevExpress XtraBars items, bars, bar manager and pop-ups: each item shows as a
' Windows Forms ToolStrip item (in a bar, ribbon group, status bar or pop-up menu) and a click raises
' ItemClick. Written from the project's callers.
Imports DevExpress.Utils

Namespace DevExpress.XtraBars
    Public Enum BarButtonStyle
        [Default]
        Check
        DropDown
        CheckDropDown
    End Enum
    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionInMenu
        CaptionGlyph
    End Enum
    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum
    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum
    <Flags> Public Enum BarCanDockStyle
        Floating = 1
        Left = 2
        Top = 4
        Right = 8
        Bottom = 16
        Standalone = 32
        All = 63
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
        Public Sub New(ByVal item As BarItem, ByVal link As BarItemLink)
            Me.Item = item : Me.Link = link
        End Sub
    End Class
    Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemClickEventArgs)

    Public Class BarItemLink
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        Friend Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
            Me.Item = item : Me.BeginGroup = beginGroup
        End Sub
    End Class

    Public Class BarItemLinkCollection
        Inherits List(Of BarItemLink)
        Public Overloads Function Add(ByVal item As BarItem, Optional ByVal beginGroup As Boolean = False) As BarItemLink
            Dim l As New BarItemLink(item, beginGroup)
            Add(l)
            Return l
        End Function
        ''' <summary>ToolStrip items for the links (a separator before a group start).</summary>
        Friend Function MakeToolItems(ByVal large As Boolean) As List(Of ToolStripItem)
            Dim r As New List(Of ToolStripItem)
            For Each l As BarItemLink In Me
                If l.BeginGroup AndAlso r.Count > 0 Then r.Add(New ToolStripSeparator)
                r.AddRange(l.Item.MakeToolItems(large, l))
            Next
            Return r
        End Function
    End Class

    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property BeginGroup As Boolean
        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub
        Public Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
            Me.Item = item : Me.BeginGroup = beginGroup
        End Sub
    End Class

    ''' <summary>A command; every ToolStrip item made for it follows its caption, glyph, state and visibility.</summary>
    Public Class BarItem
        Inherits Component
        Private fCaption As String = ""
        Private fGlyph, fLarge As Image
        Private fEnabled As Boolean = True
        Private fVisibility As BarItemVisibility
        Private ReadOnly shown As New List(Of Object)
        Private Shared ReadOnly tips As New ToolTip
        Public Event ItemClick As ItemClickEventHandler

        Public Property Name As String = ""
        Public Property Id As Integer
        Public Property Hint As String = ""
        Public Property SuperTip As SuperToolTip
        Public Property PaintStyle As BarItemPaintStyle
        Public Property Caption As String
            Get
                Return fCaption
            End Get
            Set(ByVal value As String)
                fCaption = value : Update()
            End Set
        End Property
        Public Property Glyph As Image
            Get
                Return fGlyph
            End Get
            Set(ByVal value As Image)
                fGlyph = value : Update()
            End Set
        End Property
        Public Property LargeGlyph As Image
            Get
                Return fLarge
            End Get
            Set(ByVal value As Image)
                fLarge = value : Update()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return fEnabled
            End Get
            Set(ByVal value As Boolean)
                fEnabled = value : Update()
            End Set
        End Property
        Public Property Visibility As BarItemVisibility
            Get
                Return fVisibility
            End Get
            Set(ByVal value As BarItemVisibility)
                fVisibility = value : Update()
            End Set
        End Property

        Protected Overridable Sub OnClick(ByVal link As BarItemLink)
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, link))
        End Sub
        Protected ReadOnly Property HasClickHandler As Boolean
            Get
                Return ItemClickEvent IsNot Nothing
            End Get
        End Property

        Friend Overridable Function MakeToolItems(ByVal large As Boolean, ByVal link As BarItemLink) As IEnumerable(Of ToolStripItem)
            Dim t As New ToolStripButton
            AddHandler t.Click, Sub() OnClick(link)
            Return {Track(t, large)}
        End Function

        Protected Function Track(Of T)(ByVal o As T, ByVal large As Boolean) As T
            CallByName(o, "Tag", CallType.Let, large)
            shown.Add(o)
            Sync(o)
            Return o
        End Function

        ''' <summary>
        ''' The item as ribbon controls: buttons with the glyph above the caption (a drop-down item
        ''' opens its menu under the button; a split one has an arrow button beside it) and hosted
        ''' controls (galleries, pictures) as they are.
        ''' </summary>
        Friend Overridable Function MakeRibbonControls(ByVal link As BarItemLink, ByVal large As Boolean) As List(Of Control)
            Dim r As New List(Of Control)
            For Each t As ToolStripItem In MakeToolItems(large, link)
                If TypeOf t Is ToolStripControlHost Then
                    r.Add(DirectCast(t, ToolStripControlHost).Control)
                    Continue For
                End If
                Dim b As Button = Track(New Button With {.FlatStyle = FlatStyle.Flat, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .Margin = New Padding(1)}, CBool(t.Tag))
                b.FlatAppearance.BorderSize = 0
                Dim dd As ToolStripDropDownItem = TryCast(t, ToolStripDropDownItem)
                If dd IsNot Nothing Then dd.DropDown.OwnerItem = Nothing
                r.Add(b)
                If dd Is Nothing Then
                    AddHandler b.Click, Sub() t.PerformClick()
                ElseIf TypeOf t Is ToolStripSplitButton Then
                    AddHandler b.Click, Sub() If HasClickHandler Then OnClick(link) Else dd.DropDown.Show(b, 0, b.Height)
                    Dim arrow As New Button With {.Text = "▾", .FlatStyle = FlatStyle.Flat, .Width = 16, .Margin = New Padding(0, 1, 1, 1)}
                    arrow.FlatAppearance.BorderSize = 0
                    AddHandler arrow.Click, Sub() dd.DropDown.Show(b, 0, b.Height)
                    r.Add(arrow)
                Else
                    b.Text &= " ▾"
                    AddHandler b.Click, Sub() dd.DropDown.Show(b, 0, b.Height)
                End If
            Next
            Return r
        End Function

        Friend Sub Update()
            shown.ForEach(AddressOf Sync)
        End Sub

        Private Sub Sync(ByVal o As Object)
            Dim large As Boolean = CBool(CallByName(o, "Tag", CallType.Get))
            Dim tip As String = If(SuperTip IsNot Nothing, SuperTip.ToString(), If(Hint <> "", Hint, fCaption))
            Dim b As Button = TryCast(o, Button)
            If b IsNot Nothing Then
                b.Text = fCaption & If(b.Text.EndsWith(" ▾"), " ▾", "")
                b.Image = If(large AndAlso fLarge IsNot Nothing, fLarge, fGlyph)
                b.TextImageRelation = If(large, TextImageRelation.ImageAboveText, TextImageRelation.ImageBeforeText)
                b.Enabled = fEnabled
                ' Only Never hides an item in this stub, for ribbon buttons and strip items alike,
                ' so an OnlyInCustomizing item still shows; DevExpress shows such an item only
                ' while the user customizes the bars.
                b.Visible = fVisibility <> BarItemVisibility.Never
                tips.SetToolTip(b, tip)
                Return
            End If
            Dim t As ToolStripItem = DirectCast(o, ToolStripItem)
            t.Text = fCaption
            t.Image = fGlyph
            t.ImageScaling = ToolStripItemImageScaling.None
            Dim imageOnly As Boolean = t.Image IsNot Nothing AndAlso PaintStyle = BarItemPaintStyle.Standard AndAlso t.Owner IsNot Nothing AndAlso Not TypeOf t.Owner Is ToolStripDropDown
            ' Here every PaintStyle other than Standard shows glyph and caption together, while
            ' DevExpress draws a Caption item with its caption only.
            t.DisplayStyle = If(imageOnly, ToolStripItemDisplayStyle.Image, ToolStripItemDisplayStyle.ImageAndText)
            t.ToolTipText = tip
            t.Enabled = fEnabled
            t.Visible = fVisibility <> BarItemVisibility.Never
        End Sub
    End Class

    ''' <summary>
    ''' A button. With ButtonStyle DropDown it is a split button whose arrow opens DropDownControl;
    ''' a plain button with a DropDownControl and no ItemClick handler opens the drop-down on click.
    ''' </summary>
    Public Class BarButtonItem
        Inherits BarItem
        Public Property ButtonStyle As BarButtonStyle
        Public Property DropDownControl As Object

        Friend Overrides Function MakeToolItems(ByVal large As Boolean, ByVal link As BarItemLink) As IEnumerable(Of ToolStripItem)
            Dim pop As IPopupSource = TryCast(DropDownControl, IPopupSource)
            If pop Is Nothing Then Return MyBase.MakeToolItems(large, link)
            ' Only DropDown is treated as its own style in this stub, so Check and CheckDropDown
            ' buttons never stay pressed, whereas in DevExpress a Check button toggles its Down
            ' state on each click.
            If ButtonStyle = BarButtonStyle.DropDown Then
                Dim s As New ToolStripSplitButton
                s.DropDown = Popups.Make(pop)
                AddHandler s.ButtonClick, Sub() If HasClickHandler Then OnClick(link) Else s.ShowDropDown()
                Return {Track(s, large)}
            End If
            If HasClickHandler Then Return MyBase.MakeToolItems(large, link)
            Dim d As New ToolStripDropDownButton
            d.DropDown = Popups.Make(pop)
            Return {Track(d, large)}
        End Function
    End Class

    ''' <summary>A row of small buttons shown together.</summary>
    Public Class BarButtonGroup
        Inherits BarItem
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Friend Overrides Function MakeToolItems(ByVal large As Boolean, ByVal link As BarItemLink) As IEnumerable(Of ToolStripItem)
            Return ItemLinks.MakeToolItems(False)
        End Function
        Friend Overrides Function MakeRibbonControls(ByVal link As BarItemLink, ByVal large As Boolean) As List(Of Control)
            Return ItemLinks.SelectMany(Function(l) l.Item.MakeRibbonControls(l, False)).ToList()
        End Function
    End Class

    ''' <summary>An editor in a bar; here a picture box showing EditValue (an Image or image bytes).</summary>
    Public Class BarEditItem
        Inherits BarItem
        Private fValue As Object
        Private ReadOnly boxes As New List(Of PictureBox)
        Public Property Edit As XtraEditors.Repository.RepositoryItem
        Public Property Width As Integer = 100
        Public Property EditValue As Object
            Get
                Return fValue
            End Get
            Set(ByVal value As Object)
                fValue = value
                For Each b As PictureBox In boxes
                    b.Image = Picture()
                Next
            End Set
        End Property
        Private Function Picture() As Image
            Dim bytes() As Byte = TryCast(fValue, Byte())
            If bytes IsNot Nothing AndAlso bytes.Length > 0 Then Return Image.FromStream(New IO.MemoryStream(bytes))
            Return TryCast(fValue, Image)
        End Function
        Friend Overrides Function MakeToolItems(ByVal large As Boolean, ByVal link As BarItemLink) As IEnumerable(Of ToolStripItem)
            ' Whatever repository item Edit holds, this stub makes a picture box, while DevExpress
            ' shows the editor of that repository item's kind.
            Dim b As New PictureBox With {.SizeMode = PictureBoxSizeMode.Zoom, .Image = Picture(), .Size = New Size(Width, If(large, 66, 22))}
            boxes.Add(b)
            If Edit IsNot Nothing Then Edit.Hook(b)
            Return {New ToolStripControlHost(b) With {.AutoSize = False, .Size = b.Size}}
        End Function
    End Class

    ''' <summary>What can fill a drop-down: a pop-up menu (menu items) or a control (gallery, pop-up container).</summary>
    Friend Interface IPopupSource
        ReadOnly Property IsMenu As Boolean
        Sub Fill(ByVal dd As ToolStripDropDown)
    End Interface

    Friend Module Popups
        ''' <summary>A drop-down that refills itself from the source each time it opens.</summary>
        Friend Function Make(ByVal source As IPopupSource) As ToolStripDropDown
            Dim dd As ToolStripDropDown = If(source.IsMenu, New ToolStripDropDownMenu, New ToolStripDropDown With {.AutoSize = False, .Padding = Padding.Empty})
            dd.Items.Add(New ToolStripSeparator)
            AddHandler dd.Opening, Sub()
                                       dd.Items.Clear()
                                       source.Fill(dd)
                                   End Sub
            Return dd
        End Function
        ''' <summary>Puts a control alone in a (non-menu) drop-down sized to it.</summary>
        Friend Sub Host(ByVal dd As ToolStripDropDown, ByVal c As Control)
            dd.Items.Add(Host(c))
            dd.Size = c.Size + New Size(2, 2)
        End Sub
        Friend Function Host(ByVal c As Control) As ToolStripControlHost
            Return New ToolStripControlHost(c) With {.AutoSize = False, .Size = c.Size, .Margin = Padding.Empty}
        End Function
    End Module

    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize, IPopupSource
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public Property Name As String = ""
        Public Property Ribbon As Ribbon.RibbonControl
        Public Property Manager As BarManager
        Public Event Popup As EventHandler
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
        Friend Overridable ReadOnly Property IsMenu As Boolean Implements IPopupSource.IsMenu
            Get
                Return True
            End Get
        End Property
        Friend Overridable Sub Fill(ByVal dd As ToolStripDropDown) Implements IPopupSource.Fill
            RaisePopup()
            dd.Items.AddRange(ItemLinks.MakeToolItems(False).ToArray())
        End Sub
        Protected Sub RaisePopup()
            RaiseEvent Popup(Me, EventArgs.Empty)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A panel of the form's own controls shown as a pop-up.</summary>
    Public Class PopupControlContainer
        Inherits Panel
        Implements IPopupSource
        Private current As ToolStripDropDown
        Public Property Manager As BarManager
        Public Property Ribbon As Ribbon.RibbonControl
        Public Sub New()
            Visible = False
            BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        End Sub
        Public Sub ShowPopup(ByVal manager As BarManager, ByVal p As Point)
            Popups.Make(Me).Show(p)
        End Sub
        Public Sub HidePopup()
            If current IsNot Nothing Then current.Close()
        End Sub
        Private ReadOnly Property IsMenu As Boolean Implements IPopupSource.IsMenu
            Get
                Return False
            End Get
        End Property
        Private Sub Fill(ByVal dd As ToolStripDropDown) Implements IPopupSource.Fill
            current = dd
            Visible = True
            Popups.Host(dd, Me)
        End Sub
    End Class

    ''' <summary>
    ''' None of these options changes the strip this stub builds, while in DevExpress MultiLine lets
    ''' a bar wrap its items onto more lines and UseWholeRow stretches the bar over its whole dock
    ''' row.
    ''' </summary>
    Public Class BarOptions
        Public Property MultiLine As Boolean
        Public Property UseWholeRow As Boolean
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DrawDragBorder As Boolean = True
    End Class

    Public Class Bar
        Public Property BarName As String = ""
        Public Property Text As String = ""
        ''' <summary>
        ''' DockCol and DockRow are not read here, so bars on one side are stacked in list order,
        ''' whereas DevExpress places each bar by its dock row and column.
        ''' </summary>
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        Public ReadOnly Property OptionsBar As New BarOptions
        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)
        Friend Function MakeStrip() As ToolStrip
            Dim links As New BarItemLinkCollection
            links.AddRange(LinksPersistInfo.Select(Function(i) New BarItemLink(i.Item, i.BeginGroup)))
            Dim ts As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden, .Text = Text}
            If Me.DockStyle = BarDockStyle.Bottom Then ts.Dock = Windows.Forms.DockStyle.Bottom
            ts.Items.AddRange(links.MakeToolItems(False).ToArray())
            links.ForEach(Sub(l) l.Item.Update())
            Return ts
        End Function
    End Class

    ''' <summary>The strip of the form's edge that holds bars.</summary>
    Public Class BarDockControl
        Inherits Panel
    End Class

    ''' <summary>Docks its dock controls to the form's sides and puts each bar in the one on its side when the form is created.</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize
        Private fForm As Control
        Public ReadOnly Property Bars As New List(Of Bar)
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        Public Property MaxItemId As Integer
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
        Public Property Form As Control
            Get
                Return fForm
            End Get
            Set(ByVal value As Control)
                fForm = value
                AddHandler value.HandleCreated, AddressOf Build
            End Set
        End Property
        Private Sub Build(ByVal sender As Object, ByVal e As EventArgs)
            RemoveHandler fForm.HandleCreated, AddressOf Build
            For Each dc As BarDockControl In DockControls
                ' The designer adds the dock controls top, bottom, left, right.
                Dim side As DockStyle = {DockStyle.Top, DockStyle.Bottom, DockStyle.Left, DockStyle.Right}(Math.Min(3, DockControls.IndexOf(dc)))
                dc.Dock = side
                Dim strips As New List(Of ToolStrip)
                ' The side's index in this array is matched against the bar's DockStyle number.
                ' For example, Top is at index 2 and BarDockStyle.Top is 2. Because no side is
                ' None and Standalone is 5, past the array's end, floating and standalone bars are
                ' never shown in this stub, while DevExpress shows a floating bar in its own
                ' window.
                For Each b As Bar In Bars.Where(Function(x) Array.IndexOf({DockStyle.None, DockStyle.Left, DockStyle.Top, DockStyle.Right, DockStyle.Bottom}, side) = CInt(x.DockStyle))
                    strips.Add(b.MakeStrip())
                Next
                dc.Controls.AddRange(strips.ToArray())
                ' Left and right dock controls get width 0 and their strips dock to the top, so
                ' left and right bars stay hidden in this stub, while DevExpress draws them as
                ' vertical bars along the form's side.
                If side = DockStyle.Top OrElse side = DockStyle.Bottom Then dc.Height = strips.Sum(Function(s) s.PreferredSize.Height) Else dc.Width = 0
            Next
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
