''' <summary>
''' Shows the counts of the document's pages, words, characters and paragraphs.
''' </summary>
Public Class dlgStatistics

    Public Sub New(ByVal tx As TXTextControl.TextControl)
        InitializeComponent()
        ' Page breaks become line feeds, so they separate paragraphs and words like line breaks
        ' do.
        Dim text As String = FileHandler.PlainText(tx).Replace(ControlChars.FormFeed, vbLf)
        ' Empty entries are dropped, so blank lines are not paragraphs: "a\n\nb" gives 2.
        Dim paragraphs() As String = text.Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        Dim words() As String = text.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        ' The with-spaces count removes only line feeds, so "a b\nc" counts 4.
        lblCounts.Text = String.Join(vbLf, New String() { _
            "Pages: " & tx.Pages, _
            "Words: " & words.Length, _
            "Characters (no spaces): " & text.Count(Function(c) Not Char.IsWhiteSpace(c)), _
            "Characters (with spaces): " & text.Replace(vbLf, "").Length, _
            "Paragraphs: " & paragraphs.Length})
    End Sub

End Class
