' Loads categories with no filter into the UiCategories1 control on load and forwards the
' toolbar's select, save, delete and close clicks to that control. When the control raises
' Category_Selected, the dialog saves all edits and sets DialogResult to OK. Callers read the
' chosen category's type through CategoryType.
Imports EManager.EntityClasses
Imports EManager.CollectionClasses
Public Class dlgCategories
    Dim Type As CategoryEntity
    Dim Categories As New CategoryCollection

    ''' <summary>
    ''' Returns an empty string instead of Nothing when the control has no selection.
    ''' </summary>
    Public ReadOnly Property CategoryType() As String
        Get
            If Not UiCategories1.SelectedCategory Is Nothing Then
                Return UiCategories1.SelectedCategory.Categorytype
            Else
                Return ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' The category is kept in Type, but nothing else in this class reads that field.
    ''' </summary>
    Private Sub UiCategories1_Category_Selected(ByRef category As EntityClasses.CategoryEntity) Handles UiCategories1.Category_Selected
        Type = category
        CategorySelected()
    End Sub
    Private Sub itmClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmClose.ItemClick
        Me.Close()
    End Sub

    Private Sub itmDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDelete.ItemClick
        UiCategories1.DeleteSelected()
    End Sub

    Private Sub itmSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmSave.ItemClick
        UiCategories1.SaveAll()
    End Sub

    Private Sub itmSelect_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmSelect.ItemClick
        UiCategories1.GetCategory()
    End Sub
    Private Sub dlgCategories_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Passing Nothing applies no filter, so the control is given whatever this fetch returns.
        Categories.GetMulti(Nothing)
        UiCategories1.CategoryList = Categories
    End Sub

    Private Sub SaveAll()
        UiCategories1.SaveAll()
    End Sub

    Private Sub CategorySelected()
        ' Saving comes before setting DialogResult so pending edits are written before a modal
        ' caller resumes.
        SaveAll()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
