Imports EManager.EntityClasses
Imports EManager.CollectionClasses

''' <summary>
''' The resale rights of one purchased content item, placed by frmContent.
''' </summary>
Public Class uiPurchasedRights

    ''' <summary>The content's own Documentuse collection, so its Save(True) stores what is added here.</summary>
    Public WriteOnly Property RightTypes() As DocumentuseCollection
        Set(ByVal Value As DocumentuseCollection)
            Rights = Value
            GridControl1.DataSource = Value
        End Set
    End Property

    ''' <summary>A right the content already has is not added twice (it is the row's key).</summary>
    Public Sub AddRights(ByVal Right As DocumentuseEntity)
        If Not Rights.Any(Function(r) r.Documentright = Right.Documentright) Then Rights.Add(Right)
    End Sub

    Public Sub DeleteSelected()
        GridRows.DeleteSelected(Me, GridView1, Rights, "Rights")
    End Sub

End Class
