Imports EManager.EntityClasses
Imports EManager.CollectionClasses

''' <summary>
''' Grid editor of the stored resale rights (content uses), placed by dlgRights.
''' </summary>
Public Class uiResellRight

    Public Event RightsType_Selected(ByRef Type As ContentuseEntity)

    Public WriteOnly Property RightTypes() As ContentuseCollection
        Set(ByVal Value As ContentuseCollection)
            Rights = Value
            GridControl1.DataSource = Value
        End Set
    End Property

    Public ReadOnly Property SelectedType() As ContentuseEntity
        Get
            Return GridRows.Focused(Of ContentuseEntity)(GridView1)
        End Get
    End Property

    Public Sub SaveAll()
        GridRows.SaveAll(GridView1, Rights)
    End Sub

    Public Sub DeleteSelected()
        GridRows.DeleteSelected(Me, GridView1, Rights, "Rights")
    End Sub

    ''' <summary>Saves every edit and passes on the focused right; with no row selected nothing is chosen.</summary>
    Public Sub OpenType()
        SaveAll()
        If SelectedType IsNot Nothing Then RaiseEvent RightsType_Selected(SelectedType)
    End Sub

    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        OpenType()
    End Sub

End Class
