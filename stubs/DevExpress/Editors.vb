' Stand-in for the DevExpress XtraEditors (forms, message box, text/button/memo/date/combo editors,
' buttons, labels, panels, group boxes, marquee bar, error provider) and their repository items, on
' the matching Windows Forms controls: written from the project's callers.
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property LookAndFeel As UserLookAndFeel
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Sub New()
            LookAndFeel = New UserLookAndFeel(Me, Sub(s) BackColor = s.Back)
        End Sub
    End Class

    ''' <summary>
    ''' Asks the user through the standard message box and returns the answer. A box asked for on a
    ''' worker thread is shown on the UI thread: under Mono a modal dialog there (the progress
    ''' dialog) would leave a box of another thread disabled, so it could never be answered.
    ''' </summary>
    Public NotInheritable Class XtraMessageBox
        Public Shared Function Show(ByVal text As String, Optional ByVal caption As String = "", Optional ByVal buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal icon As MessageBoxIcon = MessageBoxIcon.None) As DialogResult
            Dim Ui As Form = Application.OpenForms.Cast(Of Form)().ToArray().FirstOrDefault(Function(f) f.IsHandleCreated AndAlso f.InvokeRequired)
            If Ui IsNot Nothing Then Return CType(Ui.Invoke(New Func(Of DialogResult)(Function() MessageBox.Show(text, caption, buttons, icon))), DialogResult)
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
        Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String, Optional ByVal caption As String = "", Optional ByVal buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal icon As MessageBoxIcon = MessageBoxIcon.None) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon)
        End Function
    End Class

    Public Class TextEdit
        Inherits TextBox
        Implements ISupportInitialize
        Protected props As RepositoryItemTextEdit
        Public Sub New()
            props = New RepositoryItemTextEdit
        End Sub
        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return props
            End Get
        End Property
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Nothing, Nothing)

        ''' <summary>The text, or for a numeric mask its number; Nothing when empty.</summary>
        Public Property EditValue As Object
            Get
                If Text = "" Then Return Nothing
                If props.Mask.MaskType = Mask.MaskType.Numeric Then
                    Dim d As Decimal
                    If Decimal.TryParse(Text, Globalization.NumberStyles.Any, Nothing, d) Then Return d
                End If
                Return Text
            End Get
            Set(ByVal value As Object)
                Text = If(props.Mask.MaskType = Mask.MaskType.Numeric AndAlso props.EditFormat.FormatString <> "", props.EditFormat.Format(value), If(value Is Nothing OrElse IsDBNull(value), "", value.ToString()))
            End Set
        End Property

        ''' <summary>A numeric mask lets in only digits, one decimal separator and a leading minus.</summary>
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            ' Only the Numeric mask type has any effect here, and its EditMask is never read,
            ' unlike DevExpress, which formats and restricts input by the mask string and also
            ' enforces the other mask types.
            If props.Mask.MaskType <> Mask.MaskType.Numeric OrElse Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Return
            Dim Kept As String = Text.Remove(SelectionStart, SelectionLength)
            Dim Separator As String = Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
            e.Handled = Not (e.KeyChar = Separator AndAlso Not Kept.Contains(Separator) OrElse e.KeyChar = "-"c AndAlso SelectionStart = 0 AndAlso Not Kept.Contains("-"))
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            ' Properties are copied to the box only when its handle is created, so later changes
            ' to them are ignored, unlike DevExpress, which applies them at once. NullText is
            ' never shown.
            If props.MaxLength > 0 Then MaxLength = props.MaxLength
            [ReadOnly] = props.ReadOnly
            props.Appearance.ApplyTo(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A text box with buttons at its right end; a click raises ButtonClick.</summary>
    Public Class ButtonEdit
        Inherits TextEdit
        Public Event ButtonClick As Global.DevExpress.XtraEditors.Controls.ButtonPressedEventHandler
        Public Sub New()
            props = New RepositoryItemButtonEdit
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(props, RepositoryItemButtonEdit)
            End Get
        End Property
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            ' Buttons are built once, when the handle is created, and a button's Kind only picks a
            ' caption in the EditorButton constructor, unlike DevExpress, which draws a glyph for
            ' each kind and follows later changes to the collection.
            For Each eb As Global.DevExpress.XtraEditors.Controls.EditorButton In Properties.Buttons
                Dim b As New Button With {.Text = If(eb.Caption <> "", eb.Caption, "..."), .Dock = DockStyle.Right, .Width = 20, .Cursor = Cursors.Default, .TabStop = False, .FlatStyle = FlatStyle.Flat, .Font = New Font(Font.FontFamily, 7), .Padding = Padding.Empty}
                Dim this As Global.DevExpress.XtraEditors.Controls.EditorButton = eb
                AddHandler b.Click, Sub() RaiseEvent ButtonClick(Me, New Global.DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(this))
                Controls.Add(b)
            Next
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            Multiline = True
            ScrollBars = Windows.Forms.ScrollBars.Vertical
            AcceptsReturn = True
        End Sub
    End Class

    Public Class DateEdit
        Inherits DateTimePicker
        Implements ISupportInitialize
        Public ReadOnly Property Properties As New RepositoryItemDateEdit
        Public Sub New()
            Format = DateTimePickerFormat.Short
        End Sub
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(ByVal v As Object)
                ' Nothing or DBNull leaves the previous date in place, and the getter always gives
                ' a date, unlike DevExpress, where a DateEdit can hold no value and show an empty
                ' box.
                If v IsNot Nothing AndAlso Not IsDBNull(v) Then Value = CDate(v)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ComboBoxEdit
        Inherits ComboBox
        Implements ISupportInitialize
        Public ReadOnly Property Properties As RepositoryItemComboBox
        Public Sub New()
            Properties = New RepositoryItemComboBox(Me)
        End Sub
        Public Property EditValue As Object
            Get
                Return If(SelectedItem, If(Text = "", Nothing, Text))
            End Get
            Set(ByVal v As Object)
                Text = If(v Is Nothing OrElse IsDBNull(v), "", v.ToString())
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Nothing, Nothing)
        Public ReadOnly Property Appearance As New AppearanceObject
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            Appearance.ApplyTo(Me)
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label
        Public ReadOnly Property Appearance As New AppearanceObject
        Private fMode As LabelAutoSizeMode
        Public Sub New()
            AutoSize = True
            BackColor = Color.Transparent
        End Sub
        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return fMode
            End Get
            Set(ByVal value As LabelAutoSizeMode)
                fMode = value
                ' Vertical only switches on the Windows Forms AutoSize, which widens a single
                ' line, unlike DevExpress, which wraps the text to the width and grows the height.
                AutoSize = value <> LabelAutoSizeMode.None
            End Set
        End Property
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            Appearance.ApplyTo(Me)
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Nothing, Nothing)
        Private fBorder As Global.DevExpress.XtraEditors.Controls.BorderStyles
        Public Sub New()
            MyBase.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        End Sub
        Public Shadows Property BorderStyle As Global.DevExpress.XtraEditors.Controls.BorderStyles
            Get
                Return fBorder
            End Get
            Set(ByVal value As Global.DevExpress.XtraEditors.Controls.BorderStyles)
                fBorder = value
                ' Every style but NoBorder gives the same single-line border, while DevExpress
                ' draws each style differently. Default also gets that border from the
                ' constructor.
                MyBase.BorderStyle = If(value = Global.DevExpress.XtraEditors.Controls.BorderStyles.NoBorder, Windows.Forms.BorderStyle.None, Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            Appearance.ApplyTo(Me)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Nothing, Nothing)
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            Appearance.ApplyTo(Me)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class MarqueeProgressBarControl
        Inherits ProgressBar
        Implements ISupportInitialize
        Public ReadOnly Property Properties As New RepositoryItem
        ''' <summary>
        ''' This is only stored, and the bar shows the marquee whatever is set.
        ''' </summary>
        Public Property EditValue As Object
        Public Sub New()
            Style = ProgressBarStyle.Marquee
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.DXErrorProvider
    Public Class DXErrorProvider
        Inherits ErrorProvider
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        DateTime
        DateTimeAdvancingCaret
        Numeric
        RegEx
        Regular
        Simple
        Custom
    End Enum

    Public Class MaskProperties
        Public Property MaskType As MaskType
        Public Property EditMask As String = ""
        Public Property IgnoreMaskBlank As Boolean = True
        Public Property UseMaskAsDisplayFormat As Boolean
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Enum ButtonPredefines
        Glyph
        Ellipsis
        Combo
        SpinUp
        SpinDown
        Close
        OK
        Delete
        Undo
        DropDown
    End Enum

    Public Class EditorButton
        Public Property Kind As ButtonPredefines = ButtonPredefines.Ellipsis
        Public Property Caption As String = ""
        Public Sub New()
        End Sub
        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
            If kind = ButtonPredefines.Combo OrElse kind = ButtonPredefines.DropDown Then Caption = "▾"
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton
        Public Sub New(ByVal button As EditorButton)
            Me.Button = button
        End Sub
    End Class
    Public Delegate Sub ButtonPressedEventHandler(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)
End Namespace

Namespace DevExpress.XtraEditors.Popup
    Public NotInheritable Class ColorListBoxViewInfo
        ''' <summary>The named web colours, then the system colours, as the colour lists offer them.</summary>
        Public Shared ReadOnly Property WebColors As Color()
            Get
                Return Named(False)
            End Get
        End Property
        Public Shared ReadOnly Property SystemColors As Color()
            Get
                Return Named(True)
            End Get
        End Property
        Private Shared Function Named(ByVal system As Boolean) As Color()
            Return [Enum].GetValues(GetType(KnownColor)).Cast(Of KnownColor)().Select(Function(k) Color.FromKnownColor(k)).
                Where(Function(c) c.IsSystemColor = system AndAlso c.A = 255).ToArray()
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>Editor settings; the picture editor's events come from the control that shows it.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String = ""
        Public Property AutoHeight As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Event Click As EventHandler
        Public Event MouseEnter As EventHandler
        Public Event MouseLeave As EventHandler
        Friend Sub Hook(ByVal c As Control)
            AddHandler c.Click, Sub(s, e) RaiseEvent Click(Me, e)
            AddHandler c.MouseEnter, Sub(s, e) RaiseEvent MouseEnter(Me, e)
            AddHandler c.MouseLeave, Sub(s, e) RaiseEvent MouseLeave(Me, e)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Public Property MaxLength As Integer
        Public Property NullText As String = ""
        Public ReadOnly Property Mask As New Mask.MaskProperties
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public ReadOnly Property Buttons As New List(Of Global.DevExpress.XtraEditors.Controls.EditorButton)
    End Class

    Public Class RepositoryItemMemoExEdit
        Inherits RepositoryItemButtonEdit
    End Class
    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
    End Class
    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemButtonEdit
    End Class
    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property VistaTimeProperties As New RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property Items As ComboBox.ObjectCollection
        Public Sub New()
            Me.New(New ComboBox)
        End Sub
        Friend Sub New(ByVal box As ComboBox)
            Items = box.Items
        End Sub
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
    End Class
End Namespace
