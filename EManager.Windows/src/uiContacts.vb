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
            Return GridRows.Focused(Of ContactEntity)(GridView1)
        End Get
    End Property

    ''' <summary>
    ''' Asks first, then deletes every selected contact.
    ''' </summary>
    Public Sub DeleteSelected()
        GridRows.DeleteSelected(Me, GridView1, Contacts, "Contacts")
        ContactList = Contacts
    End Sub

    Public Sub RemoveRow(ByVal Contact As ContactEntity)
        Contacts.Remove(Contact)
        ContactList = Contacts
    End Sub

    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        RaiseEvent OpenContact_Clicked(SelectedContact)
    End Sub

End Class
