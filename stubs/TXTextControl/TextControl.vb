' Stand-in for the TX Text Control TextControl, written from the project's callers (003
' frmDocument and its dialogs). The text and its formatting live in a RichTextBox; what a
' RichTextBox cannot show (headers and footers, text frames, tables, images, links) is held as
' plain objects of the document whose places move with the text as it is edited. Files and
' strings are RTF (or plain text); printing lays out the plain text with the headers and footers.
Imports System.Drawing.Printing
Imports System.IO

Namespace TXTextControl

    Public Enum StreamType
        RichTextFormat
        PlainText
    End Enum

    Public Enum StringStreamType
        RichTextFormat
        PlainText
    End Enum

    Public Enum ViewMode
        Normal
        PageView
    End Enum

    <Flags()> Public Enum FindOptions
        None = 0
        MatchCase = 1
        NoMessageBox = 2
    End Enum

    Public Class TextControl
        Inherits RichTextBox

        ' The place of each held object in the text: Pos (0-based) and Len characters.
        Friend Class Span
            Public Pos, Len As Integer
            Public Owner As Object
            ' A table takes in text typed at its end (into its last cell); other parts do not.
            Public Grows As Boolean
            Public Function Copy() As Span
                Return CType(MemberwiseClone(), Span)
            End Function
        End Class

        Friend ReadOnly Spans As New List(Of Span)
        Private prevText As String = ""
        Private fZoom As Integer = 100
        Private fViewMode As ViewMode = ViewMode.Normal
        Private fRuler, fVRuler As RulerBar
        Private fStatus As StatusBar

        Public Event Changed(ByVal sender As Object, ByVal e As EventArgs)

        Public Sub New()
            HeadersAndFooters = New HeaderFooterCollection()
            Images = New ImageCollection(Me)
            TextFrames = New TextFrameCollection(Me)
            Tables = New TableCollection(Me)
            HypertextLinks = New HypertextLinkCollection(Me)
            HideSelection = False
            AcceptsTab = True
        End Sub

        Public ReadOnly Property HeadersAndFooters As HeaderFooterCollection
        Public ReadOnly Property Images As ImageCollection
        Public ReadOnly Property TextFrames As TextFrameCollection
        Public ReadOnly Property Tables As TableCollection
        Public ReadOnly Property HypertextLinks As HypertextLinkCollection

        Public ReadOnly Property Selection As Selection
            Get
                Return New Selection(Me)
            End Get
        End Property

        ''' <summary>Zoom in percent.</summary>
        Public Shadows Property ZoomFactor As Integer
            Get
                Return fZoom
            End Get
            Set(ByVal value As Integer)
                fZoom = value
                MyBase.ZoomFactor = fZoom / 100.0F
                ApplyView()
            End Set
        End Property

        ''' <summary>PageView wraps lines at the width of a printed page; Normal at the window.</summary>
        Public Property ViewMode As ViewMode
            Get
                Return fViewMode
            End Get
            Set(ByVal value As ViewMode)
                fViewMode = value
                ApplyView()
            End Set
        End Property

        Private Sub ApplyView()
            RightMargin = If(fViewMode = ViewMode.PageView, CInt(PageArea.Width * 0.96 * fZoom / 100), 0)
            For Each c As Control In New Control() {fRuler, fVRuler, fStatus}
                If c IsNot Nothing Then c.Refresh()
            Next
            UpdateStatus()
        End Sub

        Public Property RulerBar As RulerBar
            Get
                Return fRuler
            End Get
            Set(ByVal value As RulerBar)
                fRuler = value
                If value IsNot Nothing Then value.Owner = Me
            End Set
        End Property

        Public Property VerticalRulerBar As RulerBar
            Get
                Return fVRuler
            End Get
            Set(ByVal value As RulerBar)
                fVRuler = value
                If value IsNot Nothing Then value.Owner = Me
            End Set
        End Property

        Public Property StatusBar As StatusBar
            Get
                Return fStatus
            End Get
            Set(ByVal value As StatusBar)
                fStatus = value
                UpdateStatus()
            End Set
        End Property

#Region "Editing"
        ' An edit replaced n characters at p by m others: every held object moves with the text,
        ' and one whose text is gone entirely is dropped from the document.
        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            Dim t As String = Text, p As Integer = 0, s As Integer = 0, n, m As Integer, user As Boolean = pending Is Nothing
            If pending IsNot Nothing AndAlso t.Length = prevText.Length - pending(1) + pending(2) Then
                p = pending(0) : n = pending(1) : m = pending(2) : pending = Nothing
            ElseIf pending IsNot Nothing AndAlso t.Length = prevText.Length - pending(1) Then
                ' The box deleted first and inserts next.
                p = pending(0) : n = pending(1) : m = 0 : pending = {p, 0, pending(2)}
            Else
                ' An edit by the user: where the old and new text part.
                Dim lim As Integer = Math.Min(t.Length, prevText.Length)
                While p < lim AndAlso t(p) = prevText(p) : p += 1 : End While
                While s < lim - p AndAlso t(t.Length - 1 - s) = prevText(prevText.Length - 1 - s) : s += 1 : End While
                n = prevText.Length - p - s : m = t.Length - p - s
            End If
            prevText = t
            For Each sp As Span In Spans.ToList()
                Dim st As Integer = If(sp.Pos <= p, sp.Pos, If(sp.Pos >= p + n, sp.Pos + m - n, p + m))
                Dim en As Integer = sp.Pos + sp.Len
                en = If(en < p OrElse (en = p AndAlso n = 0 AndAlso Not sp.Grows), en, If(en >= p + n, en + m - n, p))
                If sp.Len > 0 AndAlso en <= st Then Spans.Remove(sp)
                sp.Pos = st : sp.Len = Math.Max(0, en - st)
            Next
            ' One typed character (not a line break) goes on the step of the characters typed before it.
            If user Then Record(Me, If(n = 0 AndAlso m = 1 AndAlso t(p) <> ControlChars.Lf, p, -1))
            MyBase.OnTextChanged(e)
            RaiseEvent Changed(Me, e)
            UpdateStatus()
        End Sub

        Private pending() As Integer

        ''' <summary>Replaces len characters at pos by text, telling the held parts exactly what changed.</summary>
        Friend Sub ReplaceText(ByVal pos As Integer, ByVal len As Integer, ByVal text As String)
            [Select](pos, len)
            pending = {pos, len, text.Length}
            SelectedText = text
            pending = Nothing
            Record(Me)
        End Sub

        Protected Overrides Sub OnSelectionChanged(ByVal e As EventArgs)
            MyBase.OnSelectionChanged(e)
            UpdateStatus()
        End Sub

        Private Sub UpdateStatus()
            If fStatus Is Nothing Then Return
            Dim ip As InputPosition = PositionOf(SelectionStart, False)
            fStatus.Text = String.Format("Line {0}   Column {1}   Zoom {2}%", ip.Line, ip.Column, fZoom)
        End Sub

        ''' <summary>Inserts text (or RTF) at pos (-1: the input position) and records it as obj's place.</summary>
        Friend Function Insert(ByVal obj As Object, ByVal pos As Integer, ByVal txt As String, Optional ByVal rtf As String = Nothing) As Span
            Dim start As Integer = If(pos >= 0, Math.Min(pos, TextLength), SelectionStart), before As Integer = TextLength
            [Select](start, 0)
            If rtf IsNot Nothing Then SelectedRtf = rtf
            If TextLength = before AndAlso txt <> "" Then ReplaceText(start, 0, txt)
            Dim sp As New Span With {.Pos = start, .Len = TextLength - before, .Owner = obj, .Grows = TypeOf obj Is Table}
            Spans.Add(sp)
            Record(Me)
            Return sp
        End Function

        Friend Function SpanOf(ByVal obj As Object) As Span
            Return Spans.FirstOrDefault(Function(s) s.Owner Is obj)
        End Function

        ''' <summary>The held objects of a kind, in text order.</summary>
        Friend Function PartsOf(Of T)() As List(Of T)
            Return Spans.Where(Function(s) TypeOf s.Owner Is T).OrderBy(Function(s) s.Pos).Select(Function(s) CType(s.Owner, T)).ToList()
        End Function

        ''' <summary>The held object of a kind at the input position, else Nothing.</summary>
        Friend Function CurrentOf(Of T As Class)() As T
            Dim c As Integer = SelectionStart
            Dim sp As Span = Spans.FirstOrDefault(Function(s) TypeOf s.Owner Is T AndAlso s.Pos <= c AndAlso c <= s.Pos + s.Len)
            Return If(sp Is Nothing, Nothing, CType(sp.Owner, T))
        End Function

        ''' <summary>Takes the held object out of the document together with its text.</summary>
        Friend Sub Remove(ByVal obj As Object)
            Dim sp As Span = SpanOf(obj)
            If sp Is Nothing Then Return
            Spans.Remove(sp)
            ReplaceText(sp.Pos, sp.Len, "")
        End Sub

        ''' <summary>Finds text from start and selects it; returns its position or -1.</summary>
        Public Overloads Function Find(ByVal text As String, ByVal start As Integer, ByVal options As FindOptions) As Integer
            Dim r As Integer = If(text = "" OrElse start > TextLength, -1, MyBase.Find(text, start, If((options And FindOptions.MatchCase) <> 0, RichTextBoxFinds.MatchCase, RichTextBoxFinds.None)))
            If r >= 0 Then [Select](r, text.Length)
            If r < 0 AndAlso (options And FindOptions.NoMessageBox) = 0 Then MessageBox.Show("""" & text & """ was not found.", "Find")
            Return r
        End Function

        Public Overloads Sub Find()
            Dialogs.ShowFind(Me, False)
        End Sub

        Public Sub Replace()
            Dialogs.ShowFind(Me, True)
        End Sub
#End Region

#Region "Undo"
        ' The document after each change: text and formatting as RTF, the held parts' places and the
        ' selection. Undo goes back to the step before, Redo forward again.
        Private Class State
            Public Rtf As String, Parts As List(Of Span), Start, Length, Size As Integer
        End Class
        Private ReadOnly history As New List(Of State)
        Private at As Integer = -1, typedTo As Integer = -1, restoring As Boolean

        ''' <summary>
        ''' Records the document of box (when it is a text control) as a step; typed is where a
        ''' character was typed, so typing that goes on stays one step.
        ''' </summary>
        Friend Shared Sub Record(ByVal box As RichTextBox, Optional ByVal typed As Integer = -1)
            Dim tx As TextControl = TryCast(box, TextControl)
            If tx Is Nothing OrElse tx.restoring Then Return
            Dim st As New State With {.Rtf = tx.Rtf, .Parts = tx.Spans.Select(Function(x) x.Copy()).ToList(), .Start = tx.SelectionStart, .Length = tx.SelectionLength, .Size = tx.TextLength}
            If tx.at >= 0 AndAlso (tx.history(tx.at).Rtf = st.Rtf OrElse (typed >= 0 AndAlso typed = tx.typedTo)) Then
                tx.history(tx.at) = st
            Else
                tx.history.RemoveRange(tx.at + 1, tx.history.Count - tx.at - 1)
                tx.history.Add(st) : tx.at += 1
            End If
            tx.typedTo = If(typed >= 0, typed + 1, -1)
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            If at < 0 Then Record(Me)
        End Sub

        Public Shadows Sub Undo()
            If at > 0 Then at -= 1 : Restore(history(at))
        End Sub

        Public Shadows Sub Redo()
            If at < history.Count - 1 Then at += 1 : Restore(history(at))
        End Sub

        Private Sub Restore(ByVal st As State)
            restoring = True
            Rtf = st.Rtf
            ' The box ends the RTF it reads with a line break of its own.
            If TextLength > st.Size Then [Select](st.Size, TextLength - st.Size) : SelectedText = ""
            Spans.Clear() : Spans.AddRange(st.Parts.Select(Function(x) x.Copy()))
            [Select](st.Start, st.Length)
            restoring = False : typedTo = -1
        End Sub

        ' Ctrl+Z and Ctrl+Y go to the same Undo and Redo.
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            If keyData = (Keys.Control Or Keys.Z) Then Undo() : Return True
            If keyData = (Keys.Control Or Keys.Y) Then Redo() : Return True
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
#End Region

#Region "Load and save"
        Public Overloads Sub Load(ByVal path As String, ByVal type As StreamType)
            Dim body As String = File.ReadAllText(path)
            Spans.Clear()
            If type = StreamType.RichTextFormat Then Rtf = HeadersAndFooters.ReadRtf(body) Else Text = body
            SelectionStart = 0
            history.Clear() : at = -1
            Record(Me)
        End Sub

        Public Overloads Sub Save(ByVal path As String, ByVal type As StreamType)
            Dim s As String = Nothing
            Save(s, CType(CInt(type), StringStreamType))
            File.WriteAllText(path, s)
        End Sub

        Public Overloads Sub Save(ByRef data As String, ByVal type As StringStreamType)
            data = If(type = StringStreamType.RichTextFormat, HeadersAndFooters.WriteRtf(Rtf), Text)
        End Sub
#End Region

#Region "Pages and printing"
        ' A US Letter page less one-inch margins, in hundredths of an inch.
        Friend Shared ReadOnly PageArea As New RectangleF(100, 100, 650, 900)

        ''' <summary>Start of each page's text when the text is laid out in area (a form feed starts a page).</summary>
        Private Function PageStarts(ByVal g As Graphics, ByVal area As RectangleF) As List(Of Integer)
            Dim t As String = Text, i As Integer = 0, starts As New List(Of Integer) From {0}
            While i < t.Length
                Dim ff As Integer = t.IndexOf(ChrW(12), i)
                ' No page holds more than 10000 characters, so no more is measured at once.
                Dim chunk As String = t.Substring(i, Math.Min(10000, If(ff < 0, t.Length, ff) - i))
                Dim fit, lines As Integer
                g.MeasureString(chunk, Font, area.Size, StringFormat.GenericTypographic, fit, lines)
                i += Math.Max(1, fit)
                If ff >= 0 AndAlso i >= ff Then i = ff + 1
                If i < t.Length OrElse (ff >= 0 AndAlso i = t.Length) Then starts.Add(i)
            End While
            Return starts
        End Function

        Private Function LayoutStarts() As List(Of Integer)
            Using b As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(b)
                g.PageUnit = GraphicsUnit.Inch : g.PageScale = 0.01F
                Return PageStarts(g, PageArea)
            End Using
        End Function

        Public ReadOnly Property Pages As Integer
            Get
                Return LayoutStarts().Count
            End Get
        End Property

        Public ReadOnly Property InputPosition As InputPosition
            Get
                Return PositionOf(SelectionStart, True)
            End Get
        End Property

        Private Function PositionOf(ByVal c As Integer, ByVal withPage As Boolean) As InputPosition
            Dim t As String = Text.Substring(0, Math.Min(c, TextLength))
            Dim nl As Integer = t.LastIndexOf(ControlChars.Lf)
            Return New InputPosition(If(withPage, LayoutStarts().Where(Function(s) s <= c).Count(), 0), t.Count(Function(ch) ch = ControlChars.Lf) + 1, c - nl)
        End Function

        Private Function MakePrintDocument(ByVal docName As String) As PrintDocument
            Dim pd As New PrintDocument With {.DocumentName = docName}
            Dim starts As List(Of Integer) = Nothing, page As Integer
            AddHandler pd.BeginPrint, Sub()
                                          starts = Nothing
                                          page = 0
                                      End Sub
            AddHandler pd.PrintPage,
                Sub(s, e)
                    Dim area As New RectangleF(e.MarginBounds.Left, e.MarginBounds.Top, e.MarginBounds.Width, e.MarginBounds.Height)
                    If starts Is Nothing Then starts = PageStarts(e.Graphics, area)
                    Dim t As String = Text, en As Integer = If(page + 1 < starts.Count, starts(page + 1), t.Length)
                    Dim lh As Single = Font.GetHeight(e.Graphics)
                    e.Graphics.DrawString(t.Substring(starts(page), en - starts(page)).TrimEnd(ChrW(12)), Font, Brushes.Black, area, StringFormat.GenericTypographic)
                    e.Graphics.DrawString(HeadersAndFooters.TextFor(True, page + 1), Font, Brushes.Black, area.Left, area.Top - 2 * lh)
                    e.Graphics.DrawString(HeadersAndFooters.TextFor(False, page + 1), Font, Brushes.Black, area.Left, area.Bottom + lh)
                    page += 1
                    e.HasMorePages = page < starts.Count
                End Sub
            Return pd
        End Function

        Public Overloads Sub Print(ByVal docName As String)
            Using pd As PrintDocument = MakePrintDocument(docName), dlg As New PrintDialog With {.Document = pd, .UseEXDialog = True}
                If dlg.ShowDialog(FindForm()) = DialogResult.OK Then pd.Print()
            End Using
        End Sub

        Public Sub PrintPreview(ByVal docName As String)
            Using pd As PrintDocument = MakePrintDocument(docName), dlg As New PrintPreviewDialog With {.Document = pd, .Text = docName}
                dlg.ShowDialog(FindForm())
            End Using
        End Sub
#End Region

#Region "Format dialogs"
        Public Sub FontDialog()
            Using dlg As New FontDialog With {.ShowColor = True, .Font = If(SelectionFont, Font), .Color = SelectionColor}
                If dlg.ShowDialog(FindForm()) = DialogResult.OK Then SelectionFont = dlg.Font : SelectionColor = dlg.Color : Record(Me)
            End Using
        End Sub

        Public Sub ParagraphFormatDialog()
            Dialogs.ShowProperties(Me, "Paragraph", Selection.ParagraphFormat)
        End Sub

        Public Sub TabDialog()
            Dialogs.ShowProperties(Me, "Tabs", Selection.ParagraphFormat)
        End Sub

        Public Sub FormattingStylesDialog()
            Dialogs.ShowProperties(Me, "Formatting", Selection)
        End Sub

        Public Sub ImageAttributesDialog()
            Dialogs.ShowProperties(Me, "Image", If(CurrentOf(Of Image)(), PartsOf(Of Image).LastOrDefault()))
        End Sub

        Public Sub TextFrameAttributesDialog()
            Dialogs.ShowProperties(Me, "Text Frame", If(CurrentOf(Of TextFrame)(), PartsOf(Of TextFrame).LastOrDefault()))
        End Sub

        Public Sub TableFormatDialog()
            Dialogs.ShowProperties(Me, "Table", Tables.GetItem())
        End Sub
#End Region
    End Class

    Public Class InputPosition
        Public Sub New(ByVal page As Integer, ByVal line As Integer, ByVal column As Integer)
            Me.Page = page : Me.Line = line : Me.Column = column
        End Sub
        Public ReadOnly Property Page As Integer
        Public ReadOnly Property Line As Integer
        Public ReadOnly Property Column As Integer
    End Class

End Namespace
