' Lets the user pick a project: on load all projects are fetched and handed to UiProjects1, and
' the toolbar commands save, delete or select through that control. When the control raises
' Project_Selected, the chosen entity is stored and the dialog ends with OK, so callers read
' GetProject after ShowDialog returns OK.
Imports EManager.EntityClasses
Imports EManager.CollectionClasses

Public Class dlgProjectList
    ''' <summary>
    ''' Starts as a new empty entity, so GetProject never returns Nothing even if the dialog closes
    ''' without a choice.
    ''' </summary>
    Private SelectedProject As New ProjectsEntity
    Private Projects As New ProjectsCollection

    Public ReadOnly Property GetProject() As ProjectsEntity
        Get
            Return SelectedProject
        End Get
    End Property

    Private Sub itmClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmClose.ItemClick
        Me.Close()
    End Sub

    Private Sub itmSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmSave.ItemClick
        UiProjects1.SaveAll()
    End Sub

    Private Sub itmSelect_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmSelect.ItemClick
        UiProjects1.GetProject()
    End Sub

    Private Sub itmDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDelete.ItemClick
        UiProjects1.DeleteSelected()
    End Sub

    Private Sub dlgProjectList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Passing Nothing as the filter loads every row.
        Projects.GetMulti(Nothing)
        UiProjects1.SetProjects = Projects
    End Sub

    Private Sub UiProjects1_Project_Selected(ByRef Project As ProjectsEntity) Handles UiProjects1.Project_Selected
        SelectedProject = Project
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
