Imports EManager.EntityClasses
Imports EManager.CollectionClasses

''' <summary>
''' Grid editor of the stored outsource types, placed by dlgOutsourceTypes, which saves them.
''' </summary>
Public Class uiContactType

    Public Event OutsourceType_Selected(ByRef Type As OutsourcetypeEntity)

    Public WriteOnly Property Outsourcetypes() As OutsourcetypeCollection
        Set(ByVal Value As OutsourcetypeCollection)
            Types = Value
            GridControl1.DataSource = Value
        End Set
    End Property

    Public Sub DeleteSelected()
        GridRows.DeleteSelected(Me, GridView1, Types, "Outsource Types")
    End Sub

    ''' <summary>
    ''' Pushes the cell being edited into its entity (the dialog saves next) and passes on the
    ''' focused type; with no row selected nothing is chosen.
    ''' </summary>
    Public Sub OpenType()
        GridView1.UpdateCurrentRow()
        Dim type As OutsourcetypeEntity = GridRows.Focused(Of OutsourcetypeEntity)(GridView1)
        If type IsNot Nothing Then RaiseEvent OutsourceType_Selected(type)
    End Sub

    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        OpenType()
    End Sub

End Class
