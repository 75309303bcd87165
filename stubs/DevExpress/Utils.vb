' Stand-in for DevExpress.Utils (appearances, super tool tips, drawing helpers), DevExpress.Skins
' and DevExpress.LookAndFeel: plain Windows Forms, written from the project's callers. A skin here is
' a name with two colours (back and accent) that forms, ribbons and previews paint with.
Namespace DevExpress.Utils
    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum
    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum
    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum
    Public Enum Locations
        [Default]
        Left
        Top
        Right
        Bottom
    End Enum
    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum
    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""
        Friend Function Format(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If FormatString <> "" AndAlso TypeOf value Is IFormattable Then Return DirectCast(value, IFormattable).ToString(FormatString, Nothing)
            Return value.ToString()
        End Function
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseImage As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseBorderColor As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
    End Class

    ''' <summary>Colours, font and text layout a control or painted part uses.</summary>
    Public Class AppearanceObject
        Private fBack, fFore As Color
        Private fFont As Font
        Public Property Options As New AppearanceOptions
        Public Property TextOptions As New TextOptions
        Public Property Image As Image
        Public Property BorderColor As Color
        Public Shared ReadOnly Property DefaultFont As Font = Control.DefaultFont
        Public Property BackColor As Color
            Get
                Return fBack
            End Get
            Set(ByVal value As Color)
                fBack = value : Options.UseBackColor = True
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return fFore
            End Get
            Set(ByVal value As Color)
                fFore = value : Options.UseForeColor = True
            End Set
        End Property
        ''' <summary>
        ''' Setting Font turns on no option flag, since AppearanceOptions in this stub has no
        ''' UseFont. In DevExpress, assigning a font also sets Options.UseFont.
        ''' </summary>
        Public Property Font As Font
            Get
                Return If(fFont, Control.DefaultFont)
            End Get
            Set(ByVal value As Font)
                fFont = value
            End Set
        End Property

        Public Function Clone() As Object
            Dim a As AppearanceObject = DirectCast(MemberwiseClone(), AppearanceObject)
            a.Options = DirectCast(Copy(Options), AppearanceOptions)
            a.TextOptions = DirectCast(Copy(TextOptions), TextOptions)
            Return a
        End Function
        Private Shared Function Copy(ByVal o As Object) As Object
            Return o.GetType().GetMethod("MemberwiseClone", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(o, Nothing)
        End Function

        Public Function GetForeBrush(ByVal cache As Drawing.GraphicsCache) As Brush
            Return cache.Keep(New SolidBrush(If(Options.UseForeColor, fFore, SystemColors.ControlText)))
        End Function

        ''' <summary>
        ''' This stub draws with the default Graphics layout and ignores TextOptions alignment and
        ''' wrapping. DevExpress's DrawString lays the text out by the appearance's text options.
        ''' </summary>
        Public Sub DrawString(ByVal cache As Drawing.GraphicsCache, ByVal text As String, ByVal bounds As Rectangle)
            If text Is Nothing Then Return
            cache.Graphics.DrawString(text, Font, GetForeBrush(cache), New RectangleF(bounds.X, bounds.Y, bounds.Width, bounds.Height))
        End Sub

        ''' <summary>Puts the set colours, font and alignment on a control.</summary>
        Friend Sub ApplyTo(ByVal c As Control)
            If Options.UseBackColor Then c.BackColor = fBack
            If Options.UseForeColor Then c.ForeColor = fFore
            If fFont IsNot Nothing Then c.Font = fFont
            Dim l As Label = TryCast(c, Label)
            If l IsNot Nothing Then
                Dim h As Integer = Math.Max(0, CInt(TextOptions.HAlignment) - 1)
                Dim v As Integer = Math.Max(0, CInt(TextOptions.VAlignment) - 1)
                l.TextAlign = CType(CInt(Math.Pow(2, h)) * CInt(Math.Pow(16, v)), ContentAlignment)
            End If
        End Sub
    End Class

    Public NotInheritable Class ControlUtils
        ''' <summary>True for fonts whose letters are pictures (the symbol and dingbat faces).</summary>
        Public Shared Function IsSymbolFont(ByVal font As Font) As Boolean
            Dim n As String = font.FontFamily.Name.ToLowerInvariant()
            Return {"symbol", "dings", "marlett", "mt extra", "opensymbol", "dingbats"}.Any(Function(k) n.Contains(k))
        End Function
    End Class

    Public Class ToolTipItem
        Public Property Text As String = ""
        Public Property Image As Image
        Public Property LeftIndent As Integer
        Public Property Appearance As New AppearanceObject
    End Class
    Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class

    Public Class SuperToolTip
        Public ReadOnly Property Items As New List(Of ToolTipItem)
        Public Overrides Function ToString() As String
            Return String.Join(vbCrLf, Items.Select(Function(i) i.Text))
        End Function
    End Class
End Namespace

Namespace DevExpress.Utils.Drawing
    ''' <summary>A Graphics with the brushes made for it, freed together.</summary>
    Public Class GraphicsCache
        Implements IDisposable
        Private ReadOnly made As New List(Of IDisposable)
        Public ReadOnly Property Graphics As Graphics
        Public Sub New(ByVal g As Graphics)
            Graphics = g
        End Sub
        Friend Function Keep(Of T As IDisposable)(ByVal o As T) As T
            made.Add(o)
            Return o
        End Function
        Public Sub FillRectangle(ByVal brush As Brush, ByVal r As Rectangle)
            Graphics.FillRectangle(brush, r)
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            made.ForEach(Sub(d) d.Dispose())
            made.Clear()
        End Sub
    End Class

    Public Class StyleObjectInfoArgs
        Public Property Cache As GraphicsCache
        Public Property Bounds As Rectangle
        Public Sub New(ByVal cache As GraphicsCache)
            Me.Cache = cache
        End Sub
    End Class

    ''' <summary>Draws one part (panel, border or button) in a skin's colours.</summary>
    Public Class ObjectPainter
        Private ReadOnly look As LookAndFeel.UserLookAndFeel
        Private ReadOnly part As Integer
        Friend Sub New(ByVal look As LookAndFeel.UserLookAndFeel, ByVal part As Integer)
            Me.look = look : Me.part = part
        End Sub
        ''' <summary>
        ''' Paints plain shapes from the skin's two colours: part 0 is a solid Back fill, part 1 is
        ''' a one-pixel Accent frame, and any other part is a vertical light-to-Accent gradient with
        ''' a darker frame. DevExpress skins draw their elements from skin images instead.
        ''' </summary>
        Public Sub DrawObject(ByVal e As StyleObjectInfoArgs)
            Dim s As Skins.SkinContainer = look.ActiveSkin
            Dim g As Graphics = e.Cache.Graphics
            Dim r As Rectangle = e.Bounds
            Select Case part
                Case 0
                    Using b As New SolidBrush(s.Back) : g.FillRectangle(b, r) : End Using
                Case 1
                    Using p As New Pen(s.Accent) : g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1) : End Using
                Case Else
                    Using b As New Drawing2D.LinearGradientBrush(r, ControlPaint.Light(s.Accent), s.Accent, 90.0F) : g.FillRectangle(b, r) : End Using
                    Using p As New Pen(ControlPaint.Dark(s.Accent)) : g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1) : End Using
            End Select
        End Sub
    End Class
End Namespace

Namespace DevExpress.Skins
    Public Class SkinContainer
        Public ReadOnly Property SkinName As String
        Friend ReadOnly Back, Accent As Color
        Friend Sub New(ByVal name As String, ByVal back As Color, ByVal accent As Color)
            SkinName = name : Me.Back = back : Me.Accent = accent
        End Sub
    End Class

    ''' <summary>
    ''' Every skin here is a fixed entry of a name and two colours built in the constructor.
    ''' DevExpress skins carry images and many more colours.
    ''' </summary>
    Public Class SkinManager
        Public Shared ReadOnly Property [Default] As New SkinManager
        Public ReadOnly Property Skins As New List(Of SkinContainer)

        Private Sub New()
            For Each s As String In {"Blue,221,232,247,106,151,214", "Black,205,205,205,60,60,60", "Caramel,239,228,205,180,140,90",
                    "Coffee,231,222,207,130,100,70", "Lilian,240,240,248,150,140,190", "Money Twins,219,232,244,90,130,180",
                    "The Asphalt World,214,214,209,100,100,95", "iMaginary,245,245,245,120,150,200", "Stardust,225,228,235,90,100,130",
                    "Glass Oceans,220,238,245,60,150,180", "Liquid Sky,225,240,250,80,160,220", "London Liquid Sky,230,235,240,100,130,160",
                    "Steel Pink,245,225,235,190,90,140", "Office 2007 Blue,213,228,242,101,147,207",
                    "Office 2007 Black,220,220,220,70,70,70", "Office 2007 Silver,232,235,240,150,160,175"}
                Dim p() As String = s.Split(","c)
                Dim n() As Integer = p.Skip(1).Select(Function(x) CInt(x)).ToArray()
                Skins.Add(New SkinContainer(p(0), Color.FromArgb(n(0), n(1), n(2)), Color.FromArgb(n(3), n(4), n(5))))
            Next
        End Sub

        ''' <summary>The named skin; a name not in the list gets colours made from the name, so every name paints.</summary>
        Friend Function Find(ByVal name As String) As SkinContainer
            Dim key As String = If(name, "").Replace(" ", "")
            Dim found As SkinContainer = Skins.FirstOrDefault(Function(s) String.Equals(s.SkinName.Replace(" ", ""), key, StringComparison.OrdinalIgnoreCase))
            If found IsNot Nothing Then Return found
            Dim h As Integer = key.ToLowerInvariant().Aggregate(7, Function(a, c) (a * 31 + AscW(c)) And &HFFFFFF)
            Dim accent As Color = Color.FromArgb(60 + (h And 127), 60 + ((h >> 8) And 127), 60 + ((h >> 16) And 127))
            Return New SkinContainer(name, ControlPaint.LightLight(accent), accent)
        End Function
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    ''' <summary>
    ''' The skin a control paints with: its own when UseDefaultLookAndFeel is off, else the
    ''' application's Default. A change calls the owner's paint action with the skin in force.
    ''' </summary>
    Public Class UserLookAndFeel
        Private Shared ReadOnly fDefault As New UserLookAndFeel(Nothing, Nothing)
        Private Shared Event DefaultChanged As EventHandler
        Private fName As String = "Blue"
        Private fUseDefault As Boolean = True
        Private ReadOnly owner As Control
        Private ReadOnly apply As Action(Of Skins.SkinContainer)

        Public Shared ReadOnly Property [Default] As UserLookAndFeel
            Get
                Return fDefault
            End Get
        End Property

        Friend Sub New(ByVal owner As Control, ByVal apply As Action(Of Skins.SkinContainer))
            Me.owner = owner : Me.apply = apply
            If apply IsNot Nothing Then
                AddHandler DefaultChanged, AddressOf OnDefaultChanged
                AddHandler owner.HandleCreated, Sub() Changed()
            End If
        End Sub

        Private Sub OnDefaultChanged(ByVal sender As Object, ByVal e As EventArgs)
            If owner.IsDisposed Then
                RemoveHandler DefaultChanged, AddressOf OnDefaultChanged
            ElseIf fUseDefault Then
                Changed()
            End If
        End Sub

        Private Sub Changed()
            If Me Is fDefault Then RaiseEvent DefaultChanged(Me, EventArgs.Empty)
            If apply IsNot Nothing AndAlso Not owner.IsDisposed Then apply(ActiveSkin)
        End Sub

        Friend ReadOnly Property ActiveSkin As Skins.SkinContainer
            Get
                If fUseDefault AndAlso Me IsNot fDefault Then Return fDefault.ActiveSkin
                Return Skins.SkinManager.Default.Find(fName)
            End Get
        End Property

        Public Property SkinName As String
            Get
                Return fName
            End Get
            Set(ByVal value As String)
                fName = value : Changed()
            End Set
        End Property

        Public Property UseDefaultLookAndFeel As Boolean
            Get
                Return fUseDefault
            End Get
            Set(ByVal value As Boolean)
                fUseDefault = value : Changed()
            End Set
        End Property


        Public Sub SetSkinStyle(ByVal skinName As String)
            fUseDefault = False
            Me.SkinName = skinName
        End Sub

        Public ReadOnly Property Painter As SkinPainters
            Get
                Return New SkinPainters(Me)
            End Get
        End Property
    End Class

    Public Class SkinPainters
        Public ReadOnly GroupPanel, Border, Button As Utils.Drawing.ObjectPainter
        Friend Sub New(ByVal look As UserLookAndFeel)
            GroupPanel = New Utils.Drawing.ObjectPainter(look, 0)
            Border = New Utils.Drawing.ObjectPainter(look, 1)
            Button = New Utils.Drawing.ObjectPainter(look, 2)
        End Sub
    End Class

    ''' <summary>The designer component that holds the application's default look.</summary>
    Public Class DefaultLookAndFeel
        Inherits Component
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return UserLookAndFeel.Default
            End Get
        End Property
    End Class
End Namespace
