Imports EManager.EntityClasses
Imports EManager.CollectionClasses

''' <summary>
''' The notes of one contact, placed by frmContact; a double-click opens the focused note.
''' </summary>
Public Class uiNotes

    Public Event Note_Selected(ByRef Note As NoteEntity)

    ''' <summary>The contact's own note collection, so its Save(True) stores what is added here.</summary>
    Public WriteOnly Property NoteList() As NoteCollection
        Set(ByVal Value As NoteCollection)
            Notes = Value
            GridControl1.DataSource = Value
        End Set
    End Property

    Public ReadOnly Property SelectedNote() As NoteEntity
        Get
            Return GridRows.Focused(Of NoteEntity)(GridView1)
        End Get
    End Property

    Public Sub AddNote(ByVal Note As NoteEntity)
        Notes.Add(Note)
    End Sub

    Public Sub DeleteSelected()
        GridRows.DeleteSelected(Me, GridView1, Notes, "Notes")
    End Sub

    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        If SelectedNote IsNot Nothing Then RaiseEvent Note_Selected(SelectedNote)
    End Sub

End Class
