''' <summary>
''' Base form for selection dialogs whose toolbar items route to actions each concrete subclass must
''' supply: the Save, Delete and Selection items call SaveAll, DeleteSelected and SelectItem, while
''' Close shuts the form directly. The handlers only dispatch, so what saving, deleting or selecting
''' means is defined by each subclass.
''' </summary>
Public MustInherit Class dlgSelectionBase

    Public MustOverride Sub SaveAll()
    Public MustOverride Sub DeleteSelected()
    Public MustOverride Sub SelectItem()


    Private Sub itmClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmClose.ItemClick
        Me.Close()
    End Sub

    Private Sub itmDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDelete.ItemClick
        DeleteSelected()
    End Sub

    Private Sub itmSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmSave.ItemClick
        SaveAll()
    End Sub

    Private Sub itmSelection_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmSelection.ItemClick
        SelectItem()
    End Sub
End Class
