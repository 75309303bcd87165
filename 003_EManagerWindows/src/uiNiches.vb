Imports DevExpress.XtraEditors
Imports EManager.EntityClasses

''' <summary>
''' Grid editor of the stored niches, placed by dlgNiches; the same pattern as uiCategories.
''' </summary>
Public Class uiNiches

    Public Event Niche_Selected(ByVal Niche As NicheEntity)

    Public Property NicheList() As CollectionClasses.NicheCollection
        Get
            Return Niches
        End Get
        Set(ByVal Value As CollectionClasses.NicheCollection)
            Niches = Value
            GridControl1.DataSource = Value
        End Set
    End Property

    ''' <summary>
    ''' The focused row, or Nothing when no row is selected.
    ''' </summary>
    Public ReadOnly Property SelectedNiche() As NicheEntity
        Get
            If GridView1.SelectedRowsCount > 0 Then
                Return DirectCast(GridView1.GetRow(GridView1.FocusedRowHandle), NicheEntity)
            End If
            Return Nothing
        End Get
    End Property

    Public Sub SaveAll()
        Try
            ' Pushes the cell being edited into its entity first, so SaveMulti also saves that row.
            GridView1.UpdateCurrentRow()
            Niches.SaveMulti()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub DeleteSelected()
        If GridView1.SelectedRowsCount = 0 Then Exit Sub
        If XtraMessageBox.Show(Me, "Are you sure you want to delete the Selected Niches?", "Delete Confirm", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' Entities are copied out first, because removing rows shifts the grid's row handles.
            Dim deleteNiches As New CollectionClasses.NicheCollection
            deleteNiches.DoNotPerformAddIfPresent = True
            Try
                For i As Integer = 0 To GridView1.SelectedRowsCount - 1
                    deleteNiches.Add(DirectCast(GridView1.GetRow(GridView1.GetSelectedRows()(i)), NicheEntity))
                Next
                For Each niche As NicheEntity In deleteNiches
                    niche.Delete()
                    Niches.Remove(niche)
                Next
                GridView1.DeleteSelectedRows()
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString, "Deletion Error")
            End Try
        End If
    End Sub

    Public Sub GetNiche()
        SaveAll()
        RaiseEvent Niche_Selected(SelectedNiche)
    End Sub

    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        GetNiche()
    End Sub

End Class
