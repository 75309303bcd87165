' Shows all content-use rights in UiResellRight1 and forwards the overridden delete, select and
' save commands to that control; a RightsType_Selected event ends the dialog with OK.
Imports EManager.CollectionClasses
Imports EManager.EntityClasses

Public Class dlgRights

    Dim Rights As New ContentuseCollection
    Dim SelectedRight As ContentuseEntity

    Public ReadOnly Property GetSelectedRight() As EntityClasses.ContentuseEntity
        Get
            ' Read from the control rather than from the event argument, so the result is whatever
            ' the control currently holds as its selected type.
            Return UiResellRight1.SelectedType
        End Get
    End Property

    Public Overrides Sub DeleteSelected()
        UiResellRight1.DeleteSelected()
    End Sub

    Public Overrides Sub SelectItem()
        UiResellRight1.OpenType()
    End Sub

    Public Overrides Sub SaveAll()
        UiResellRight1.SaveAll()
    End Sub

    Private Sub dlgRights_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Rights.GetMulti(Nothing)
        UiResellRight1.RightTypes = Rights
    End Sub

    Private Sub UiResellRight1_RightsType_Selected(ByRef Type As EntityClasses.ContentuseEntity) Handles UiResellRight1.RightsType_Selected
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
