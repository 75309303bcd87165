''' <summary>
''' Dialog that loads every niche with no filter into the UiNiches1 control when it opens, and lets
''' the user save, delete or pick from it through the toolbar. Picking a niche raises
''' Niche_Selected, which keeps that entity and saves the control's pending changes. It then sets
''' DialogResult to OK, which ends the dialog when it is shown modally. Callers then read NicheType,
''' which comes from the control's current selection, not from the stored field.
''' </summary>
Public Class dlgNiches

    Private Type As EntityClasses.NicheEntity

    Private Niches As New CollectionClasses.NicheCollection

    ''' <summary>
    ''' Returns an empty string when the control has no selected niche, so callers never get
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property NicheType() As String
        Get
            If UiNiches1.SelectedNiche IsNot Nothing Then
                Return UiNiches1.SelectedNiche.Nichetype
            End If
            Return ""
        End Get
    End Property

    Private Sub UiNiches1_Niche_Selected(ByVal Niche As EntityClasses.NicheEntity) Handles UiNiches1.Niche_Selected
        Me.Type = Niche
        NicheSelected()
    End Sub

    Private Sub NicheSelected()
        ' Saving runs before DialogResult is set, so any edits made in the control are written
        ' before the dialog returns OK.
        SaveAll()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub SaveAll()
        UiNiches1.SaveAll()
    End Sub

    Private Sub itmClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmClose.ItemClick
        Me.Close()
    End Sub

    Private Sub itmDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDelete.ItemClick
        UiNiches1.DeleteSelected()
    End Sub

    Private Sub itmSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmSave.ItemClick
        SaveAll()
    End Sub

    Private Sub itmSelect_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmSelect.ItemClick
        UiNiches1.GetNiche()
    End Sub


    Private Sub dlgNiches_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Niches.GetMulti(Nothing)
        UiNiches1.NicheList = Niches
    End Sub
End Class
