Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports SD.LLBLGen.Pro.ORMSupportClasses

''' <summary>
''' Row work shared by the list controls (uiNotes, uiFileList, uiContactType, uiResellRight,
''' UiProjects, uiPurchasedRights, uiNiches, uiContacts, uiPurchasedContent, uiDocumentList,
''' uiReminders), each a grid bound to an entity collection.
''' </summary>
Friend Module GridRows

    ''' <summary>The entity on the focused row, or Nothing when no row is selected.</summary>
    Friend Function Focused(Of T As Class)(ByVal view As GridView) As T
        If view.SelectedRowsCount = 0 Then Return Nothing
        Return TryCast(view.GetRow(view.FocusedRowHandle), T)
    End Function

    ''' <summary>
    ''' Asks first, then deletes the selected entities from the database (new ones were never
    ''' stored) and removes them from the bound list.
    ''' </summary>
    Friend Sub DeleteSelected(ByVal owner As Control, ByVal view As GridView, ByVal list As IList, ByVal what As String)
        If view.SelectedRowsCount = 0 Then Exit Sub
        If XtraMessageBox.Show(owner, "Are you sure you want to delete the Selected " & what & "?", "Delete Confirm", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Try
            ' Entities are copied out first, because removing rows shifts the grid's row handles.
            For Each entity As EntityBase In view.GetSelectedRows().Select(Function(i) view.GetRow(i)).OfType(Of EntityBase)().Distinct().ToList()
                If Not entity.IsNew Then entity.Delete()
                list.Remove(entity)
            Next
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, "Deletion Error")
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Pushes the cell being edited into its entity, then saves the new and changed rows of the
    ''' entity collection (late bound: the collections share no typed SaveMulti).
    ''' </summary>
    Friend Sub SaveAll(ByVal view As GridView, ByVal list As Object)
        Try
            view.UpdateCurrentRow()
            list.SaveMulti()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Save Error")
        End Try
    End Sub

End Module
