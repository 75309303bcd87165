Imports TXTextControl

''' <summary>
''' Sets the alignment, font size and weight of one of the document's headers or footers, or
''' removes it.
''' </summary>
Public Class dlgHeaderSettings
    ''' <summary>
    ''' Must be set before the form loads, because the Load handler reads its headers and footers.
    ''' </summary>
    Public tx As TXTextControl.TextControl

    ''' <summary>
    ''' Lists only the headers and footers the document has.
    ''' </summary>
    Private Sub dlgHeaderSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each hf As HeaderFooter In tx.HeadersAndFooters
            ' The list holds HeaderFooterType values, which Chosen and the Remove handler cast
            ' back to find the header or footer.
            cboHeaderFooter.Items.Add(hf.Type)
        Next
        ' With no headers or footers nothing is selected, so OK and Remove both return without
        ' acting.
        If cboHeaderFooter.Items.Count > 0 Then cboHeaderFooter.SelectedIndex = 0
        cboAlignment.SelectedIndex = 0
    End Sub

    Private ReadOnly Property Chosen() As HeaderFooter
        Get
            Return tx.HeadersAndFooters.GetItem(CType(cboHeaderFooter.SelectedItem, HeaderFooterType))
        End Get
    End Property

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If cboHeaderFooter.SelectedItem Is Nothing Then Return
        Dim hf As HeaderFooter = Chosen
        hf.Activate()
        ' The selection starts at the first character and asks for the largest length, so the
        ' formatting below covers the header or footer's text from the start.
        hf.Selection.Start = 0
        hf.Selection.Length = Integer.MaxValue
        ' Each alignment item's text must be a HorizontalAlignment member name, or Enum.Parse
        ' throws.
        hf.Selection.ParagraphFormat.Alignment = CType([Enum].Parse(GetType(TXTextControl.HorizontalAlignment), CStr(cboAlignment.SelectedItem)), TXTextControl.HorizontalAlignment)
        hf.Selection.FontSize = CInt(numFontSize.Value)
        hf.Selection.Bold = chkBold.Checked
        hf.Deactivate()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If cboHeaderFooter.SelectedItem Is Nothing Then Return
        tx.HeadersAndFooters.Remove(CType(cboHeaderFooter.SelectedItem, HeaderFooterType))
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
