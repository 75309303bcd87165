' Stand-in for the TX Text Control Selection, ParagraphFormat and ListFormat, written from the
' project's callers: each property reads or changes the selected text of a RichTextBox (the
' document's, or a header's or footer's own).
Imports System.ComponentModel

Namespace TXTextControl

    Public Enum HorizontalAlignment
        Left
        Center
        Right
        Justify
    End Enum

    Public Enum FontUnderlineStyle
        None
        [Single]
    End Enum

    Public Enum ListType
        None
        Bullet
        ArabicCardinal
    End Enum

    Public Class Selection
        Private ReadOnly box As RichTextBox

        Friend Sub New(ByVal box As RichTextBox)
            Me.box = box
        End Sub

        ''' <summary>Setting replaces the selected text; the input position then follows it.</summary>
        Public Property Text As String
            Get
                Return box.SelectedText
            End Get
            Set(ByVal value As String)
                box.SelectedText = value
            End Set
        End Property

        Public Property Start As Integer
            Get
                Return box.SelectionStart
            End Get
            Set(ByVal value As Integer)
                box.SelectionStart = Math.Max(0, Math.Min(value, box.TextLength))
            End Set
        End Property

        Public Property Length As Integer
            Get
                Return box.SelectionLength
            End Get
            Set(ByVal value As Integer)
                box.SelectionLength = Math.Max(0, Math.Min(value, box.TextLength - box.SelectionStart))
            End Set
        End Property

        ' The selection's font, or the control's where the selection mixes fonts.
        Private ReadOnly Property SelFont As Font
            Get
                Return If(box.SelectionFont, box.Font)
            End Get
        End Property

        ''' <summary>Changes the font of the selection piece by piece, so mixed fonts keep their other attributes.</summary>
        Private Sub ApplyFont(ByVal change As Func(Of Font, Font))
            If box.SelectionFont IsNot Nothing OrElse box.SelectionLength = 0 Then box.SelectionFont = change(SelFont) : TextControl.Record(box) : Return
            Dim s As Integer = box.SelectionStart, l As Integer = box.SelectionLength
            For i As Integer = s To s + l - 1
                box.Select(i, 1)
                box.SelectionFont = change(SelFont)
            Next
            box.Select(s, l)
            TextControl.Record(box)
        End Sub

        Private Sub SetStyle(ByVal style As FontStyle, ByVal isOn As Boolean)
            ApplyFont(Function(f) New Font(f, If(isOn, f.Style Or style, f.Style And Not style)))
        End Sub

        ''' <summary>"" where the selection mixes fonts.</summary>
        Public Property FontName As String
            Get
                Return If(box.SelectionFont Is Nothing, "", box.SelectionFont.Name)
            End Get
            Set(ByVal value As String)
                ApplyFont(Function(f) New Font(value, f.Size, f.Style))
            End Set
        End Property

        ''' <summary>Size in points.</summary>
        Public Property FontSize As Integer
            Get
                Return CInt(SelFont.SizeInPoints)
            End Get
            Set(ByVal value As Integer)
                ApplyFont(Function(f) New Font(f.FontFamily, value, f.Style))
            End Set
        End Property

        Public Property Bold As Boolean
            Get
                Return SelFont.Bold
            End Get
            Set(ByVal value As Boolean)
                SetStyle(FontStyle.Bold, value)
            End Set
        End Property

        Public Property Italic As Boolean
            Get
                Return SelFont.Italic
            End Get
            Set(ByVal value As Boolean)
                SetStyle(FontStyle.Italic, value)
            End Set
        End Property

        Public Property Underline As FontUnderlineStyle
            Get
                Return If(SelFont.Underline, FontUnderlineStyle.Single, FontUnderlineStyle.None)
            End Get
            Set(ByVal value As FontUnderlineStyle)
                SetStyle(FontStyle.Underline, value <> FontUnderlineStyle.None)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return box.SelectionColor
            End Get
            Set(ByVal value As Color)
                box.SelectionColor = value
                TextControl.Record(box)
            End Set
        End Property

        Public Property TextBackColor As Color
            Get
                Return box.SelectionBackColor
            End Get
            Set(ByVal value As Color)
                box.SelectionBackColor = value
                TextControl.Record(box)
            End Set
        End Property

        <TypeConverter(GetType(ExpandableObjectConverter))>
        Public ReadOnly Property ParagraphFormat As ParagraphFormat
            Get
                Return New ParagraphFormat(box)
            End Get
        End Property

        <Browsable(False)>
        Public ReadOnly Property ListFormat As ListFormat
            Get
                Return New ListFormat(box)
            End Get
        End Property
    End Class

    ''' <summary>Paragraph attributes of the selected paragraphs; indents and tabs in pixels.</summary>
    Public Class ParagraphFormat
        Private ReadOnly box As RichTextBox
        Friend Sub New(ByVal box As RichTextBox)
            Me.box = box
        End Sub

        ''' <summary>A RichTextBox cannot justify: Justify shows as Left.</summary>
        Public Property Alignment As HorizontalAlignment
            Get
                Return CType(box.SelectionAlignment, HorizontalAlignment)
            End Get
            Set(ByVal value As HorizontalAlignment)
                box.SelectionAlignment = If(value = HorizontalAlignment.Justify, System.Windows.Forms.HorizontalAlignment.Left, CType(value, System.Windows.Forms.HorizontalAlignment))
                TextControl.Record(box)
            End Set
        End Property

        ''' <summary>
        ''' The RichTextBox measures these indents in pixels, while TX Text Control gives paragraph
        ''' indents in twips, so the same number means a different width in the two.
        ''' </summary>
        Public Property LeftIndent As Integer
            Get
                Return box.SelectionIndent
            End Get
            Set(ByVal value As Integer)
                box.SelectionIndent = value
                TextControl.Record(box)
            End Set
        End Property

        Public Property RightIndent As Integer
            Get
                Return box.SelectionRightIndent
            End Get
            Set(ByVal value As Integer)
                box.SelectionRightIndent = value
                TextControl.Record(box)
            End Set
        End Property

        Public Property HangingIndent As Integer
            Get
                Return box.SelectionHangingIndent
            End Get
            Set(ByVal value As Integer)
                box.SelectionHangingIndent = value
                TextControl.Record(box)
            End Set
        End Property

        Public Property TabPositions As Integer()
            Get
                Return box.SelectionTabs
            End Get
            Set(ByVal value As Integer())
                box.SelectionTabs = value
                TextControl.Record(box)
            End Set
        End Property
    End Class

    ''' <summary>Bullets through the RichTextBox; numbering writes "1. ", "2. " ... before each selected paragraph.</summary>
    Public Class ListFormat
        Private ReadOnly box As RichTextBox
        Friend Sub New(ByVal box As RichTextBox)
            Me.box = box
        End Sub

        Public Property Type As ListType
            Get
                If box.SelectionBullet Then Return ListType.Bullet
                Dim s As Integer = box.SelectionStart, t As String = box.Text, ls As Integer = If(s = 0, 0, t.LastIndexOf(ControlChars.Lf, s - 1) + 1)
                Return If(System.Text.RegularExpressions.Regex.IsMatch(t.Substring(ls), "^\d+\. "), ListType.ArabicCardinal, ListType.None)
            End Get
            Set(ByVal value As ListType)
                box.SelectionBullet = (value = ListType.Bullet)
                TextControl.Record(box)
                Dim s As Integer = box.SelectionStart, en As Integer = s + box.SelectionLength
                Dim t As String = box.Text, ls As Integer = If(s = 0, 0, t.LastIndexOf(ControlChars.Lf, s - 1) + 1)
                ' Paragraph starts in the selection, last first so earlier places stay put.
                Dim starts As New List(Of Integer) From {ls}
                For i As Integer = ls To Math.Min(en, t.Length) - 1
                    If t(i) = ControlChars.Lf AndAlso i + 1 < en Then starts.Add(i + 1)
                Next
                For k As Integer = starts.Count - 1 To 0 Step -1
                    Dim m = System.Text.RegularExpressions.Regex.Match(t.Substring(starts(k)), "^\d+\. ")
                    box.Select(starts(k), m.Length)
                    box.SelectedText = If(value = ListType.ArabicCardinal, (k + 1) & ". ", "")
                Next
            End Set
        End Property
    End Class

End Namespace
