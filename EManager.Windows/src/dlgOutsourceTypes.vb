''' <summary>
''' Dialog that loads every outsource type into an embedded type editor and lets the user delete,
''' open or save types, then pick one. Load fills the shared collection and hands it to the editor.
''' The toolbar Save and the editor's selection event both save the whole collection through
''' SaveAll, and a selection sets DialogResult to OK only if that save succeeded.
''' </summary>
Public Class dlgOutsourceTypes

    Private Type As EntityClasses.OutsourcetypeEntity
    Private OutsourceTypes As New CollectionClasses.OutsourcetypeCollection
    ''' <summary>
    ''' Set by SaveAll so the selection handler can tell whether the last save threw.
    ''' </summary>
    Private SaveFailed As Boolean

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public ReadOnly Property OutSourceType() As String
        Get
            ' Type stays Nothing until a selection arrives, so reading this property earlier
            ' throws a NullReferenceException.
            Return Type.Typevalue
        End Get
    End Property

    Private Sub itmClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmClose.ItemClick
        Me.Close()
    End Sub

    Private Sub itmDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDelete.ItemClick
        Me.UiContactType1.DeleteSelected()
    End Sub

    Private Sub itmSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmSave.ItemClick
        Me.SaveAll()
    End Sub

    Private Sub itmSelect_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmSelect.ItemClick
        Me.UiContactType1.OpenType()
    End Sub

    Private Sub dlgOutsourceTypes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Passing Nothing as the filter fetches all rows; if this throws, the editor never
            ' receives the collection.
            OutsourceTypes.GetMulti(Nothing)

            UiContactType1.Outsourcetypes = OutsourceTypes

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

    End Sub

    Private Sub SaveAll()
        SaveFailed = False
        Try
            OutsourceTypes.SaveMulti()
        Catch ex As Exception
            SaveFailed = True
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub UiContactType1_OutsourceType_Selected(ByRef Type As EntityClasses.OutsourcetypeEntity) Handles UiContactType1.OutsourceType_Selected
        Me.Type = Type

        Me.SaveAll()
        ' A failed save returns early, so the dialog stays open without an OK result.
        If SaveFailed Then Return

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
