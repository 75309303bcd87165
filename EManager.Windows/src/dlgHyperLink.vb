''' <summary>
''' Inserts a link at the input position of tx: the shown text (the selected text, by default)
''' and the address it leads to.
''' </summary>
Public Class dlgHyperLink
    Public tx As TXTextControl.TextControl

    Private Sub dlgHyperLink_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtText.Text = tx.Selection.Text
    End Sub

    ''' <summary>
    ''' An empty address inserts nothing and keeps the dialog open; an empty text shows the address.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If txtTarget.Text = "" Then Return
        If txtText.Text = "" Then txtText.Text = txtTarget.Text
        tx.Selection.Text = ""
        tx.HypertextLinks.Add(New TXTextControl.HypertextLink(txtText.Text, txtTarget.Text))
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
