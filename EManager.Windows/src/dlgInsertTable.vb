''' <summary>
''' Inserts an empty table of the chosen size at the input position of tx.
''' </summary>
Public Class dlgInsertTable
    Public tx As TXTextControl.TextControl

    ''' <summary>
    ''' A table cannot go inside another: then nothing is inserted and the dialog says so.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If tx.Tables.Add(CInt(numRows.Value), CInt(numColumns.Value)) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show(Me, "A table cannot be inserted here.", "Insert Table")
        End If
    End Sub

End Class
