Imports DevExpress.XtraEditors
Imports EManager.EntityClasses

''' <summary>
''' The list of ebooks or articles in the writer window. A document's text lives in the data folder
''' in a file named by its Id, as frmDocument saves it.
''' </summary>
Public Class uiDocumentList

    Public Event OpenDocument_Clicked(ByVal Document As DocumentEntity)

    ''' <summary>
    ''' Setting Nothing shows an empty list, so the getter always gives a collection to add to.
    ''' </summary>
    Public Property Documents() As CollectionClasses.DocumentCollection
        Get
            Return DocumentList
        End Get
        Set(ByVal Value As CollectionClasses.DocumentCollection)
            If Value Is Nothing Then Value = New CollectionClasses.DocumentCollection
            DocumentList = Value
            GridControl1.DataSource = Value
        End Set
    End Property

    ''' <summary>
    ''' The focused row, or Nothing when no row is selected.
    ''' </summary>
    Public ReadOnly Property SelectedDocument() As DocumentEntity
        Get
            Return GridRows.Focused(Of DocumentEntity)(GridView1)
        End Get
    End Property

    ''' <summary>
    ''' Asks first, then deletes every selected document with its file.
    ''' </summary>
    Public Sub DeleteSelected()
        If GridView1.SelectedRowsCount = 0 Then Exit Sub
        If XtraMessageBox.Show(Me, "Are you sure you want to delete the Selected Documents?", "Delete Confirm", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub

        ' Entities are copied out first, because removing rows shifts the grid's row handles.
        Dim Selected As List(Of DocumentEntity) = GridView1.GetSelectedRows().Select(Function(h) DirectCast(GridView1.GetRow(h), DocumentEntity)).ToList()
        Try
            For Each Document As DocumentEntity In Selected
                RemoveRow(Document)
            Next
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, "Deletion Error")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the document from the database, its file from the data folder and its row from the
    ''' list. A document never saved has neither row nor file.
    ''' </summary>
    Public Sub RemoveRow(ByVal Document As DocumentEntity)
        If Not Document.IsNew Then Document.Delete()
        IO.File.Delete(Database.DirectoryPath & "\" & Document.Id)
        DocumentList.Remove(Document)
        GridControl1.DataSource = Nothing
        GridControl1.DataSource = DocumentList
    End Sub

    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        ' The event can pass Nothing when no row is selected.
        RaiseEvent OpenDocument_Clicked(SelectedDocument)
    End Sub

End Class
