' Stand-in for the DevExpress XtraBars Docking (dock manager, dock panels, their control containers
' and auto-hide containers) on plain Windows Forms panels: a dock panel is a captioned panel docked
' beside the form's client area; an auto-hide container is a strip of tabs that slides its panels
' out on a click. Written from the project's callers.
Namespace DevExpress.XtraBars.Docking
    ''' <summary>
    ''' Imitates DevExpress docking with plain Windows Forms panels: a dock panel is a Panel with a
    ''' caption label, docked through the Windows Forms Dock property. An auto-hide container is a
    ''' Panel whose tab strip shows one of its panels at a time. Unlike DevExpress, the manager lays
    ''' nothing out itself, so panels appear only where callers add them.
    ''' </summary>
    Public Enum DockingStyle
        Float
        Top
        Bottom
        Left
        Right
        Fill
    End Enum
    Public Enum DockVisibility
        Visible
        Hidden
        AutoHide
    End Enum

    Public Class DockPanelOptions
        Public Property AllowDockBottom As Boolean = True
        Public Property AllowDockFill As Boolean = True
        Public Property AllowDockLeft As Boolean = True
        Public Property AllowDockRight As Boolean = True
        Public Property AllowDockTop As Boolean = True
        Public Property AllowFloating As Boolean = True
        Public Property FloatOnDblClick As Boolean = True
        Public Property ShowAutoHideButton As Boolean = True
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowMaximizeButton As Boolean = True
    End Class

    Public Class DockManager
        Inherits Component
        Implements ISupportInitialize
        Public Property Form As ContainerControl
        Public ReadOnly Property AutoHideContainers As New List(Of AutoHideContainer)
        Public ReadOnly Property RootPanels As New List(Of DockPanel)
        Public ReadOnly Property TopZIndexControls As New List(Of String)
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A panel with a caption bar over its control container.</summary>
    Public Class DockPanel
        Inherits Panel
        Private ReadOnly header As New Label With {.Dock = Windows.Forms.DockStyle.Top, .Height = 22, .TextAlign = ContentAlignment.MiddleLeft, .BackColor = SystemColors.ActiveCaption, .ForeColor = SystemColors.ActiveCaptionText}
        Private fDock As DockingStyle
        Public Property ID As Guid
        Public ReadOnly Property Options As New DockPanelOptions
        Public Property SavedDock As DockingStyle
        Public Property SavedIndex As Integer
        ''' <summary>
        ''' This is only stored, so Hidden or AutoHide changes nothing here, unlike DevExpress,
        ''' which hides the panel or moves it into an auto-hide container.
        ''' </summary>
        Public Property Visibility As DockVisibility
        Friend OriginalSize As Size

        Public Sub New()
            Controls.Add(header)
        End Sub

        Public Shadows Property Dock As DockingStyle
            Get
                Return fDock
            End Get
            Set(ByVal value As DockingStyle)
                fDock = value
                ' Float leaves the panel undocked inside its parent, unlike DevExpress, which
                ' moves a floating panel into a window of its own.
                MyBase.Dock = {Windows.Forms.DockStyle.None, Windows.Forms.DockStyle.Top, Windows.Forms.DockStyle.Bottom, Windows.Forms.DockStyle.Left, Windows.Forms.DockStyle.Right, Windows.Forms.DockStyle.Fill}(value)
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            header.Text = Text
        End Sub

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If e.Control IsNot header Then e.Control.BringToFront()
        End Sub
    End Class

    Public Class ControlContainer
        Inherits Panel
        Public Sub New()
            MyBase.Dock = DockStyle.Fill
        End Sub
    End Class

    ''' <summary>Tabs for its panels along the form's edge; a tab shows or hides its panel beside them.</summary>
    Public Class AutoHideContainer
        Inherits Panel
        Private ReadOnly strip As New FlowLayoutPanel With {.Width = 22, .FlowDirection = FlowDirection.TopDown, .WrapContents = False}
        Private shown As DockPanel

        Public Sub New()
            Controls.Add(strip)
        End Sub

        Protected Overrides Sub OnDockChanged(ByVal e As EventArgs)
            MyBase.OnDockChanged(e)
            strip.Dock = If(MyBase.Dock = DockStyle.Left, DockStyle.Left, DockStyle.Right)
            If shown Is Nothing Then Width = strip.Width
        End Sub

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim p As DockPanel = TryCast(e.Control, DockPanel)
            If p Is Nothing Then Return
            p.Visible = False
            DirectCast(p, Control).Dock = DockStyle.Fill
            p.BringToFront()
            Dim tab As New VerticalTab With {.Size = New Size(20, 90), .Margin = New Padding(1)}
            AddHandler p.TextChanged, Sub() tab.Text = p.Text
            tab.Text = p.Text
            AddHandler tab.Click, Sub() Toggle(p)
            strip.Controls.Add(tab)
        End Sub

        Private Sub Toggle(ByVal p As DockPanel)
            If shown IsNot Nothing Then shown.Visible = False
            If shown Is p Then
                shown = Nothing
                Width = strip.Width
            Else
                shown = p
                If p.OriginalSize.IsEmpty Then p.OriginalSize = p.Size
                Width = strip.Width + p.OriginalSize.Width
                p.Visible = True
            End If
        End Sub
    End Class

    ''' <summary>A button whose caption runs downwards.</summary>
    Friend Class VerticalTab
        Inherits Button
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.Clear(BackColor)
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            e.Graphics.TranslateTransform(Width, 0)
            e.Graphics.RotateTransform(90)
            Using b As New SolidBrush(ForeColor), f As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                e.Graphics.DrawString(Text, Font, b, New RectangleF(0, 0, Height, Width), f)
            End Using
        End Sub
    End Class
End Namespace
