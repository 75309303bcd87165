Imports EManager.EntityClasses
Imports EManager.CollectionClasses

''' <summary>
''' Grid editor of the stored projects, placed by dlgProjectList.
''' </summary>
Public Class UiProjects

    Public Event Project_Selected(ByRef Project As ProjectsEntity)

    Public WriteOnly Property SetProjects() As ProjectsCollection
        Set(ByVal Value As ProjectsCollection)
            Projects = Value
            GridControl1.DataSource = Value
        End Set
    End Property

    Public Sub SaveAll()
        GridRows.SaveAll(GridView1, Projects)
    End Sub

    Public Sub DeleteSelected()
        GridRows.DeleteSelected(Me, GridView1, Projects, "Projects")
    End Sub

    ''' <summary>Saves every edit and passes on the focused project; with no row selected nothing is chosen.</summary>
    Public Sub GetProject()
        SaveAll()
        Dim project As ProjectsEntity = GridRows.Focused(Of ProjectsEntity)(GridView1)
        If project IsNot Nothing Then RaiseEvent Project_Selected(project)
    End Sub

    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        GetProject()
    End Sub

End Class
