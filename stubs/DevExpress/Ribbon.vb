' Stand-in for the DevExpress XtraBars Ribbon (ribbon form, ribbon control with pages and groups,
' status bar, quick access toolbar) on plain Windows Forms: the ribbon is a tab control docked at the
' top, each page a row of group panels holding the group's item buttons, galleries and pictures
' over a caption line with its caption button. Written from the project's callers.
Imports DevExpress.XtraBars
Imports DevExpress.LookAndFeel

Namespace DevExpress.XtraBars.Ribbon
    Public Class RibbonForm
        Inherits XtraEditors.XtraForm
        Public Property Ribbon As RibbonControl
        Public Property StatusBar As RibbonStatusBar
    End Class

    Public Class RibbonPageGroupEventArgs
        Inherits EventArgs
        Public ReadOnly Property PageGroup As RibbonPageGroup
        Public Sub New(ByVal group As RibbonPageGroup)
            PageGroup = group
        End Sub
    End Class
    Public Delegate Sub RibbonPageGroupEventHandler(ByVal sender As Object, ByVal e As RibbonPageGroupEventArgs)

    Public Class RibbonPage
        Inherits Component
        Public Property Text As String = ""
        Public Property Name As String = ""
        ''' <summary>
        ''' The key tip is stored but never shown in this stub, whereas DevExpress displays key tips
        ''' when the user presses Alt.
        ''' </summary>
        Public Property KeyTip As String = ""
        Public Property Visible As Boolean = True
        Public ReadOnly Property Groups As New List(Of RibbonPageGroup)
    End Class

    Public Class RibbonPageGroup
        Inherits Component
        Public Property Text As String = ""
        Public Property Name As String = ""
        Public Property KeyTip As String = ""
        Public Property ShowCaptionButton As Boolean = True
        Public Property Visible As Boolean = True
        Public Property SuperTip As Utils.SuperToolTip
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public Event CaptionButtonClick As RibbonPageGroupEventHandler

        ''' <summary>A panel: the items (buttons, galleries, pictures) above a caption line with the caption button.</summary>
        Friend Function MakePanel(ByVal height As Integer) As Control
            Dim body As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False}
            For Each l As BarItemLink In ItemLinks
                If l.BeginGroup AndAlso body.Controls.Count > 0 Then body.Controls.Add(New Label With {.Width = 1, .BorderStyle = BorderStyle.Fixed3D, .Margin = New Padding(2)})
                body.Controls.AddRange(l.Item.MakeRibbonControls(l, True).ToArray())
            Next
            Dim cap As New Label With {.Text = Text, .Dock = DockStyle.Bottom, .Height = 16, .TextAlign = ContentAlignment.MiddleCenter}
            Dim tip As New ToolTip
            If SuperTip IsNot Nothing Then tip.SetToolTip(cap, SuperTip.ToString())
            If ShowCaptionButton Then
                Dim b As New Button With {.Text = "↘", .Dock = DockStyle.Right, .Width = 18, .FlatStyle = FlatStyle.Flat, .Font = New Font(Control.DefaultFont.FontFamily, 6)}
                b.FlatAppearance.BorderSize = 0
                AddHandler b.Click, Sub() RaiseEvent CaptionButtonClick(Me, New RibbonPageGroupEventArgs(Me))
                cap.Controls.Add(b)
                If SuperTip IsNot Nothing Then tip.SetToolTip(b, SuperTip.ToString())
            End If
            Dim w As Integer = body.Controls.Cast(Of Control)().Sum(Function(c) If(TypeOf c Is Button AndAlso c.AutoSize, c.PreferredSize.Width, c.Width) + c.Margin.Horizontal)
            w = Math.Max(w, TextRenderer.MeasureText(Text, cap.Font).Width + If(ShowCaptionButton, 24, 6))
            Dim p As New Panel With {.Size = New Size(w + 4, height), .BorderStyle = BorderStyle.FixedSingle, .Margin = New Padding(2)}
            p.Controls.Add(body)
            p.Controls.Add(cap)
            Return p
        End Function
    End Class

    Public Class RibbonQuickAccessToolbar
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
    End Class

    ''' <summary>
    ''' The ribbon: the quick access toolbar (with the application icon) over a tab per page. Choosing
    ''' a tab sets SelectedPage; setting SelectedPage on a placed ribbon raises SelectedPageChanged.
    ''' </summary>
    Public Class RibbonControl
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly tabs As New TabControl With {.Dock = DockStyle.Fill}
        Private ReadOnly qat As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden, .RenderMode = ToolStripRenderMode.System}
        Private ReadOnly icon As New ToolStripLabel
        Private fSelected As RibbonPage
        Private building As Boolean
        Private fManager As BarManager
        Public ReadOnly Property Pages As New List(Of RibbonPage)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public ReadOnly Property Toolbar As New RibbonQuickAccessToolbar
        Public ReadOnly Property LookAndFeel As UserLookAndFeel
        Public Property ApplicationButtonKeyTip As String = ""
        Public Property MaxItemId As Integer
        Public Property AutoSizeItems As Boolean
        Public Property StatusBar As RibbonStatusBar
        Public Event SelectedPageChanged As EventHandler

        Public Sub New()
            Dock = DockStyle.Top
            Height = 149
            Controls.Add(tabs)
            Controls.Add(qat)
            qat.Items.Add(icon)
            icon.ImageScaling = ToolStripItemImageScaling.None
            AddHandler tabs.SelectedIndexChanged, Sub()
                                                      If Not building AndAlso tabs.SelectedTab IsNot Nothing Then SelectedPage = DirectCast(tabs.SelectedTab.Tag, RibbonPage)
                                                  End Sub
            LookAndFeel = New UserLookAndFeel(Me, AddressOf PaintSkin)
        End Sub

        Private Sub PaintSkin(ByVal s As Skins.SkinContainer)
            qat.BackColor = s.Accent
            qat.ForeColor = If(s.Accent.GetBrightness() < 0.5, Color.White, Color.Black)
            BackColor = s.Back
            For Each tp As TabPage In tabs.TabPages
                tp.BackColor = s.Back
            Next
        End Sub

        Public Property ApplicationIcon As Image
            Get
                Return icon.Image
            End Get
            Set(ByVal value As Image)
                icon.Image = If(value Is Nothing, Nothing, New Bitmap(value, New Size(Math.Min(value.Width, 20), Math.Min(value.Height, 20))))
            End Set
        End Property

        Public ReadOnly Property Manager As BarManager
            Get
                If fManager Is Nothing Then fManager = New BarManager
                Return fManager
            End Get
        End Property

        Public Property SelectedPage As RibbonPage
            Get
                Return fSelected
            End Get
            Set(ByVal value As RibbonPage)
                fSelected = value
                If IsHandleCreated Then
                    building = True
                    ShowTab()
                    building = False
                End If
                If Parent IsNot Nothing Then RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' Pages, groups and quick access items become controls once, at handle creation, so pages
        ''' or items added afterwards never appear in this stub, unlike DevExpress, which shows them
        ''' as they are added.
        ''' </summary>
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            building = True
            qat.Items.AddRange(Toolbar.ItemLinks.MakeToolItems(False).ToArray())
            For Each pg As RibbonPage In Pages.Where(Function(x) x.Visible)
                Dim tp As New TabPage(pg.Text) With {.Tag = pg}
                Dim flow As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False, .AutoScroll = True, .BackColor = Color.Transparent}
                For Each g As RibbonPageGroup In pg.Groups.Where(Function(x) x.Visible)
                    flow.Controls.Add(g.MakePanel(Height - qat.Height - 36))
                Next
                tp.Controls.Add(flow)
                tabs.TabPages.Add(tp)
            Next
            ShowTab()
            building = False
            MyBase.OnHandleCreated(e)
        End Sub

        Private Sub ShowTab()
            Dim tp As TabPage = tabs.TabPages.Cast(Of TabPage)().FirstOrDefault(Function(t) t.Tag Is fSelected)
            If tp IsNot Nothing Then tabs.SelectedTab = tp
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit are empty in this stub, whereas DevExpress uses them to defer the
        ''' ribbon's layout until initialization ends.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RibbonStatusBar
        Inherits StatusStrip
        Public Property Ribbon As RibbonControl
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        ''' <summary>
        ''' Items are taken from ItemLinks only once, when the handle is made, so links added later
        ''' are not shown in this stub.
        ''' </summary>
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            Items.AddRange(ItemLinks.MakeToolItems(False).ToArray())
        End Sub
    End Class
End Namespace
