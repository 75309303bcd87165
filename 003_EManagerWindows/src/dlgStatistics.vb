''' <summary>
''' Shows the counts of the document's pages, words, characters and paragraphs.
''' </summary>
Public Class dlgStatistics

    Public Sub New(ByVal tx As TXTextControl.TextControl)
        InitializeComponent()
        Dim text As String = FileHandler.PlainText(tx).Replace(ChrW(12), vbLf)
        Dim paragraphs() As String = text.Split(New Char() {ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
        Dim words() As String = text.Split(New Char() {" "c, ChrW(9), ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
        lblCounts.Text = String.Join(vbLf, New String() { _
            "Pages: " & tx.Pages, _
            "Words: " & words.Length, _
            "Characters (no spaces): " & text.Count(Function(c) Not Char.IsWhiteSpace(c)), _
            "Characters (with spaces): " & text.Replace(vbLf, "").Length, _
            "Paragraphs: " & paragraphs.Length})
    End Sub

End Class
