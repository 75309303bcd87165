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
            Return GridRows.Focused(Of NicheEntity)(GridView1)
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
        GridRows.DeleteSelected(Me, GridView1, Niches, "Niches")
    End Sub

    Public Sub GetNiche()
        SaveAll()
        RaiseEvent Niche_Selected(SelectedNiche)
    End Sub

    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        GetNiche()
    End Sub

End Class
