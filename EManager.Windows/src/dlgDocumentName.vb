' Shows a DocumentEntity's name, niche, category and description in text boxes and writes the
' edits back. The entity constructor fills the boxes. OK rejects an empty name, then copies every
' box into the held entity and closes. Cancel closes without copying. The niche and category box
' buttons open pick-list dialogs whose non-empty choice replaces that box's text.
Imports EManager.EntityClasses

Public Class dlgDocumentName

    Dim doc As DocumentEntity

    Public Sub New()
        InitializeComponent()
    End Sub
    Public Sub New(ByRef Document As DocumentEntity)
        InitializeComponent()
        ' OK writes its changes to the object held here.
        doc = Document
        SetFields()
    End Sub

    Private Sub SetFields()
        txtName.Text = doc.Name
        txtNiche.Text = doc.Niche
        txtCategory.Text = doc.Category
        txtDescription.Text = doc.Description
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Only an exactly empty name is rejected, so a name made only of spaces is accepted.
        If txtName.Text = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Please provide a Document Name before Saving.", "Error", MessageBoxButtons.OK)
            ErrorProvider.SetError(txtName, "Document Name cannot be blank.")
            Exit Sub
        Else
            ' Clears the marker left by an earlier blank-name attempt.
            ErrorProvider.SetError(txtName, "")
        End If

        doc.Name = txtName.Text
        doc.Niche = txtNiche.Text
        doc.Category = txtCategory.Text
        doc.Description = txtDescription.Text

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub


    Private Sub txtCategory_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtCategory.ButtonClick
        Dim lvForm As New dlgCategories
        ' A cancelled picker or an empty choice leaves the current category text as it was.
        If lvForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            If Not (lvForm.CategoryType = "") Then
                txtCategory.Text = lvForm.CategoryType
            End If
        End If
        ' ShowDialog does not dispose the form when it closes, so it is freed here.
        lvForm.Dispose()
    End Sub

    Private Sub txtNiche_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtNiche.ButtonClick
        Dim lvForm As New dlgNiches
        If lvForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            If Not (lvForm.NicheType = "") Then
                txtNiche.Text = lvForm.NicheType
            End If
        End If
        lvForm.Dispose()
    End Sub

End Class
