Imports DevExpress.XtraEditors
Imports EManager.EntityClasses

''' <summary>
''' The outsource page: the list of contacts; a double-click opens the contact.
''' </summary>
Public Class uiContacts

    Public Event OpenContact_Clicked(ByVal Contact As ContactEntity)

    ''' <summary>
    ''' Setting Nothing shows an empty list.
    ''' </summary>
    Public Property ContactList() As CollectionClasses.ContactCollection
        Get
            Return Contacts
        End Get
        Set(ByVal Value As CollectionClasses.ContactCollection)
            If Value Is Nothing Then Value = New CollectionClasses.ContactCollection
            Contacts = Value
            GridControl1.DataSource = Nothing
            GridControl1.DataSource = Value
        End Set
    End Property

    ''' <summary>
    ''' The focused row, or Nothing when no row is selected.
    ''' </summary>
    Public ReadOnly Property SelectedContact() As ContactEntity
        Get
            If GridView1.SelectedRowsCount > 0 Then
                Return DirectCast(GridView1.GetRow(GridView1.FocusedRowHandle), ContactEntity)
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Asks first, then deletes every selected contact.
    ''' </summary>
    Public Sub DeleteSelected()
        If GridView1.SelectedRowsCount = 0 Then Exit Sub
        If XtraMessageBox.Show(Me, "Are you sure you want to delete the Selected Contacts?", "Delete Confirm", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        ' Entities are copied out first, because removing rows shifts the grid's row handles.
        Dim Selected As List(Of ContactEntity) = GridView1.GetSelectedRows().Select(Function(h) DirectCast(GridView1.GetRow(h), ContactEntity)).ToList()
        Try
            For Each Contact As ContactEntity In Selected
                If Not Contact.IsNew Then Contact.Delete()
                RemoveRow(Contact)
            Next
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, "Deletion Error")
        End Try
    End Sub

    Public Sub RemoveRow(ByVal Contact As ContactEntity)
        Contacts.Remove(Contact)
        ContactList = Contacts
    End Sub

    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        RaiseEvent OpenContact_Clicked(SelectedContact)
    End Sub

End Class
