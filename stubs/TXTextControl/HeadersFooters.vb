' Stand-in for the TX Text Control headers and footers with their text and page number fields,
' written from the project's callers. Each header or footer keeps its text in a RichTextBox of
' its own; it is printed on each page and written into the RTF as a \header or \footer group
' (first-page ones as \headerf, \footerf), from which Load reads it back.
Imports System.Text
Imports System.Text.RegularExpressions

Namespace TXTextControl

    <Flags()> Public Enum HeaderFooterType
        GeneralHeader = 1
        GeneralFooter = 2
        FirstPageHeader = 4
        FirstPageFooter = 8
        AllPages = 15
    End Enum

    Public Enum NumberFormat
        ArabicCardinal
        SmallRoman
        LargeRoman
        SmallLetter
        LargeLetter
    End Enum

    Public Class TextField
        Friend Pos As Integer
        Public Sub New()
        End Sub
        Public Sub New(ByVal text As String)
            Me.Text = text
        End Sub
        Public Property Text As String = ""
        Friend Overridable Function Render(ByVal page As Integer) As String
            Return Text
        End Function
    End Class

    Public Class PageNumberField
        Inherits TextField
        Public Sub New(ByVal startNumber As Integer, ByVal numberFormat As NumberFormat)
            Me.StartNumber = startNumber : Me.NumberFormat = numberFormat
        End Sub
        Public Property StartNumber As Integer
        Public Property NumberFormat As NumberFormat

        ''' <summary>The number of the given page (from 1) in the field's format.</summary>
        Friend Overrides Function Render(ByVal page As Integer) As String
            Dim n As Integer = StartNumber + page - 1, s As String = ""
            Select Case NumberFormat
                Case NumberFormat.SmallRoman, NumberFormat.LargeRoman
                    Dim v() As Integer = {1000, 900, 500, 400, 100, 90, 50, 40, 10, 9, 5, 4, 1}
                    Dim r() As String = {"m", "cm", "d", "cd", "c", "xc", "l", "xl", "x", "ix", "v", "iv", "i"}
                    For i As Integer = 0 To v.Length - 1
                        While n >= v(i) : s &= r(i) : n -= v(i) : End While
                    Next
                Case NumberFormat.SmallLetter, NumberFormat.LargeLetter
                    While n > 0 : n -= 1 : s = ChrW(AscW("a"c) + n Mod 26) & s : n \= 26 : End While
                Case Else
                    s = n.ToString()
            End Select
            Return If(NumberFormat = NumberFormat.LargeRoman OrElse NumberFormat = NumberFormat.LargeLetter, s.ToUpper(), s)
        End Function
    End Class

    ''' <summary>Fields of a header or footer; Add puts a field at the header's input position.</summary>
    Public Class FieldCollection(Of T As TextField)
        Private ReadOnly hf As HeaderFooter
        Friend Sub New(ByVal hf As HeaderFooter)
            Me.hf = hf
        End Sub
        Public Function Add(ByVal field As T) As Boolean
            ' The field's place is stored once, as a fixed character offset, so later edits before
            ' it do not move it in this stub. In TX Text Control a field stays anchored to its
            ' place in the text.
            field.Pos = hf.Selection.Start
            hf.Fields.Add(field)
            Return True
        End Function
    End Class

    Public Class HeaderFooter
        Friend ReadOnly Box As New RichTextBox()
        Friend ReadOnly Fields As New List(Of TextField)

        Friend Sub New(ByVal type As HeaderFooterType)
            Me.Type = type
            PageNumberFields = New FieldCollection(Of PageNumberField)(Me)
            TextFields = New FieldCollection(Of TextField)(Me)
        End Sub

        Public ReadOnly Property Type As HeaderFooterType
        Public ReadOnly Property PageNumberFields As FieldCollection(Of PageNumberField)
        Public ReadOnly Property TextFields As FieldCollection(Of TextField)
        ''' <summary>True between Activate and Deactivate, while the header is being edited.</summary>
        Public ReadOnly Property IsActive As Boolean

        Public ReadOnly Property Selection As Selection
            Get
                Return New Selection(Box)
            End Get
        End Property

        Public Sub Activate()
            ' Only the flag changes in this stub. In TX Text Control, Activate also moves the
            ' input position into the header or footer so that typing edits it.
            _IsActive = True
        End Sub

        Public Sub Deactivate()
            _IsActive = False
        End Sub

        ''' <summary>The text with each field's value for the given page, or (page 0) with markers.</summary>
        Friend Function Render(ByVal page As Integer, Optional ByVal marker As Func(Of TextField, String) = Nothing) As String
            Dim t As String = Box.Text
            For Each f As TextField In Fields.OrderByDescending(Function(x) x.Pos)
                t = t.Insert(Math.Min(f.Pos, t.Length), If(marker Is Nothing, f.Render(page), marker(f)))
            Next
            Return t
        End Function
    End Class

    Public Class HeaderFooterCollection
        Implements IEnumerable(Of HeaderFooter)
        Private ReadOnly items As New List(Of HeaderFooter)
        Private Shared ReadOnly Keywords As New Dictionary(Of HeaderFooterType, String) From {
            {HeaderFooterType.GeneralHeader, "header"}, {HeaderFooterType.GeneralFooter, "footer"},
            {HeaderFooterType.FirstPageHeader, "headerf"}, {HeaderFooterType.FirstPageFooter, "footerf"}}

        ''' <summary>Adds a header or footer for each kind named in type that is not there yet.</summary>
        Public Function Add(ByVal type As HeaderFooterType) As Boolean
            For Each k As HeaderFooterType In Keywords.Keys
                If (type And k) <> 0 AndAlso GetItem(k) Is Nothing Then items.Add(New HeaderFooter(k))
            Next
            Return True
        End Function

        Public Sub Remove(ByVal type As HeaderFooterType)
            items.RemoveAll(Function(h) (type And h.Type) <> 0)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public Function GetItem(ByVal type As HeaderFooterType) As HeaderFooter
            Return items.FirstOrDefault(Function(h) h.Type = type)
        End Function

        ''' <summary>The header (or footer) text printed on a page: the first page's own where it has one.</summary>
        Friend Function TextFor(ByVal header As Boolean, ByVal page As Integer) As String
            Dim first = GetItem(If(header, HeaderFooterType.FirstPageHeader, HeaderFooterType.FirstPageFooter))
            Dim general = GetItem(If(header, HeaderFooterType.GeneralHeader, HeaderFooterType.GeneralFooter))
            ' In this stub, on page 1 an empty first-page header or footer gives way to the
            ' general one. TX Text Control, like RTF with \titlepg, prints the first-page one on
            ' the first page even when it is empty.
            Dim hf = If(page = 1 AndAlso first IsNot Nothing AndAlso first.Render(1) <> "", first, general)
            Return If(hf Is Nothing, "", hf.Render(page))
        End Function

        Private Shared Function Esc(ByVal s As String) As String
            Dim b As New StringBuilder()
            For Each c As Char In s
                Select Case c
                    Case "\"c, "{"c, "}"c : b.Append("\"c).Append(c)
                    Case ControlChars.Lf : b.Append("\par ")
                    Case Else : If AscW(c) < 128 Then b.Append(c) Else b.Append("\u" & CShort(AscW(c) - If(AscW(c) > 32767, 65536, 0)) & "?")
                End Select
            Next
            Return b.ToString()
        End Function

        ''' <summary>Puts the headers and footers that have text into the RTF, before its first paragraph.</summary>
        Friend Function WriteRtf(ByVal rtf As String) As String
            Const mark As Char = ChrW(1)
            Dim groups As New StringBuilder()
            For Each h In items.Where(Function(x) x.Render(0, Function(f) "") <> "")
                Dim body As String = Esc(h.Render(0, Function(f) mark & f.Render(1) & mark))
                Dim fl = h.Fields.OrderBy(Function(x) x.Pos).ToList(), i As Integer = 0
                body = Regex.Replace(body, mark & "([^" & mark & "]*)" & mark, Function(m)
                                                                                 Dim f = fl(i) : i += 1
                                                                                 If TypeOf f Is PageNumberField Then Return "{\field{\*\fldinst PAGE \\* " & CType(f, PageNumberField).NumberFormat.ToString() & "}{\fldrslt " & m.Groups(1).Value & "}}"
                                                                                 Return m.Groups(1).Value
                                                                             End Function)
                groups.Append("{\" & Keywords(h.Type) & " " & body & "\par}")
            Next
            If groups.Length = 0 Then Return rtf
            If items.Any(Function(x) (x.Type And (HeaderFooterType.FirstPageHeader Or HeaderFooterType.FirstPageFooter)) <> 0 AndAlso x.Render(0, Function(f) "") <> "") Then groups.Insert(0, "\titlepg")
            Dim at As Integer = rtf.IndexOf("\pard")
            If at < 0 Then at = rtf.LastIndexOf("}"c)
            Return rtf.Insert(at, groups.ToString())
        End Function

        ''' <summary>Takes the header and footer groups out of the RTF into this collection; returns the rest.</summary>
        Friend Function ReadRtf(ByVal rtf As String) As String
            items.Clear()
            Dim m As Match = Regex.Match(rtf, "\{\\(header|footer|headerf|footerf)(?![a-z])")
            While m.Success
                Dim depth As Integer = 0, e As Integer = m.Index
                Do
                    Select Case rtf(e)
                        Case "\"c : e += 1
                        Case "{"c : depth += 1
                        Case "}"c : depth -= 1
                    End Select
                    e += 1
                Loop While depth > 0 AndAlso e < rtf.Length
                Dim inner As String = rtf.Substring(m.Index + m.Length, e - m.Index - m.Length - 1).TrimStart(" "c)
                Dim type As HeaderFooterType = Keywords.First(Function(kw) kw.Value = m.Groups(1).Value).Key
                Add(type)
                Dim h As HeaderFooter = GetItem(type)
                Dim formats As New List(Of NumberFormat)
                inner = Regex.Replace(inner, "\{\\field\{\\\*\\fldinst PAGE \\\\\* (\w+)\}\{\\fldrslt [^}]*\}\}", Function(f)
                                                                                                                       formats.Add(CType([Enum].Parse(GetType(NumberFormat), f.Groups(1).Value), NumberFormat))
                                                                                                                       Return "\u-4?"
                                                                                                                   End Function)
                h.Box.Rtf = "{\rtf1\ansi " & inner & "}"
                Dim t As String = h.Box.Text.TrimEnd(ControlChars.Lf), at As Integer = t.IndexOf(ChrW(&HFFFC)), k As Integer = 0
                While at >= 0 AndAlso k < formats.Count
                    t = t.Remove(at, 1)
                    h.Fields.Add(New PageNumberField(1, formats(k)) With {.Pos = at})
                    k += 1 : at = t.IndexOf(ChrW(&HFFFC))
                End While
                h.Box.Text = t
                rtf = rtf.Remove(m.Index, e - m.Index)
                m = Regex.Match(rtf, "\{\\(header|footer|headerf|footerf)(?![a-z])")
            End While
            Return rtf.Replace("\titlepg", "")
        End Function

        Public Function GetEnumerator() As IEnumerator(Of HeaderFooter) Implements IEnumerable(Of HeaderFooter).GetEnumerator
            Return items.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace
