' A user control that shows a collection of category entities in a grid and lets the user edit,
' save, delete and pick categories. Both property setters store the collection in Categories and
' bind the grid to it, so later saves and deletes act on whichever collection was assigned last.
' Picking a category, by double-click or GetCategory, first saves all edits and then raises
' Category_Selected with the focused row.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Repository
Imports EManager.Business
Imports EManager.Business.FieldLibrary
Imports EManager.EntityClasses
Imports EManager.ApplicationInfo
Imports EManager.HelperClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses

Public Class uiCategories



    Public Event Category_Selected(ByRef category As CategoryEntity)

    ''' <summary>
    ''' Has the same effect as the CategoryList setter.
    ''' </summary>
    Public WriteOnly Property SetProjects() As CollectionClasses.CategoryCollection
        Set(ByVal Value As CollectionClasses.CategoryCollection)
            Categories = Value
            GridControl1.DataSource = Value
        End Set
    End Property


    Public Property CategoryList() As CollectionClasses.CategoryCollection
        Get
            Return Categories
        End Get
        Set(ByVal Value As CollectionClasses.CategoryCollection)
            Categories = Value
            GridControl1.DataSource = Value
        End Set
    End Property


    Public ReadOnly Property SelectedCategory() As CategoryEntity
        Get


            ' The selection count only gates the result; the focused row is what gets returned,
            ' even if other rows are also selected.
            If GridView1.SelectedRowsCount > 0 Then

                Return DirectCast(GridView1.GetRow(GridView1.FocusedRowHandle), CategoryEntity)

            End If

            Return Nothing


        End Get
    End Property


    Public Sub SaveAll()
        Try
            ' Commits the grid's pending cell edit into its entity first, so SaveMulti also writes
            ' the edit still in progress.
            GridView1.UpdateCurrentRow()
            Categories.SaveMulti()


        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, "Save Error")

        End Try

    End Sub

    Public Sub DeleteSelected()

        If GridView1.SelectedRowsCount = 0 Then
            Exit Sub
        End If


        If XtraMessageBox.Show(Me, "Are you sure you want to delete the Selected Categories?", "Delete Confirm", MessageBoxButtons.YesNo) = DialogResult.Yes Then

            Cursor.Current = Cursors.WaitCursor

            Dim i As Integer
            Dim category As CategoryEntity

            Dim deleteCategories As New CollectionClasses.CategoryCollection
            deleteCategories.DoNotPerformAddIfPresent = True


            Try

                ' Copies the selected rows into a separate collection first, so removing entities
                ' from Categories does not shift the selected-row handles while they are still
                ' being read.
                For i = 0 To GridView1.SelectedRowsCount - 1
                    category = DirectCast(GridView1.GetRow(GridView1.GetSelectedRows()(i)), CategoryEntity)
                    deleteCategories.Add(category)
                Next


                ' An exception stops the loop, and categories already deleted stay deleted.
                For Each category In deleteCategories
                    category.Delete()
                    Categories.Remove(category)
                Next


            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString, "Deletion Error")




            Finally

                Cursor.Current = Cursors.Default
                category = Nothing
                deleteCategories = Nothing

            End Try

        End If


    End Sub


    Public Sub GetCategory()


        ' A failed save only shows a message, so the event is still raised, possibly with Nothing.
        SaveAll()
        RaiseEvent Category_Selected(SelectedCategory)


    End Sub


    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        GetCategory()
    End Sub



End Class
