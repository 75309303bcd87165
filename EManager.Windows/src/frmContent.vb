' Edits a single reseller content record in a DevExpress ribbon form. The constructor stores the
' entity, Load copies its fields into the editors through SetFields, and Save writes the editors
' back and persists the entity with Content.Save(True). The content's file on disk is found by
' joining Database.DirectoryPath with the entity's Id: Open launches it through the shell, and
' Delete removes both the file and the record. The category and niche editors are filled from
' picker dialogs. Resell rights are handled by UiContentResellRights1, which is given the entity's
' Documentuse collection.
Imports EManager.BusinessLogic
Imports EManager.EntityClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses
Imports EManager.RelationClasses

Public Class frmContent
    ''' <summary>
    ''' The one record every handler reads and writes; it is set only in the constructors.
    ''' </summary>
    Private Content As ResellercontentEntity
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The parameterless form starts from a new, empty entity instead of an existing record.
        Me.Content = New ResellercontentEntity
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New(ByVal value As ResellercontentEntity)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The form edits the caller's instance directly, so anyone holding the reference sees
        ' field changes once SaveAll assigns them.
        Me.Content = value
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Runs on Load and on Refresh, so Refresh re-reads the in-memory entity, not the database, and
    ''' drops any unsaved edits in the editors.
    ''' </summary>
    Private Sub SetFields()

        txtCategory.Text = Content.Category
        txtDescription.Text = Content.Description
        txtFileType.Text = Content.Filetype
        txtName.Text = Content.Name
        txtNiche.Text = Content.Niche
        txtPurchasePrice.EditValue = Content.Purchaseprice
        txtSellerEmail.Text = Content.Selleremail
        txtSellerName.Text = Content.Sellername
        txtContentType.Text = Content.Contenttype
        ' SaveAll never copies this collection back, so rights changes reach the entity only
        ' through the control's own handling of it.
        UiContentResellRights1.RightTypes = Content.Documentuse

    End Sub
    Private Sub SaveAll()
        Content.Category = txtCategory.Text
        Content.Description = txtDescription.Text
        Content.Filetype = txtFileType.Text
        Content.Name = txtName.Text
        Content.Niche = txtNiche.Text
        ' CDbl throws on an empty or non-numeric value outside the Try. Category through Niche are
        ' already written to the entity by then, and nothing is saved.
        Content.Purchaseprice = CDbl(txtPurchasePrice.EditValue)
        Content.Selleremail = txtSellerEmail.Text
        Content.Sellername = txtSellerName.Text
        Content.Contenttype = txtContentType.Text
        Try
            ' Save errors are shown here with the full exception text and are not passed on to the
            ' caller.
            Content.Save(True)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.ToString, "Save Failed")
        End Try
    End Sub
    Private Sub itmClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmClose.ItemClick
        Me.Close()
    End Sub

    Private Sub itmDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDelete.ItemClick
        If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Are you sure you want to delete the Current Content?", _
                                                      "Delete Confirm", _
                                                      MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Try
                ' The file is deleted before the record, so if Content.Delete then fails, the file
                ' is already gone. A missing file is skipped without error.
                If System.IO.File.Exists(Database.DirectoryPath & "\" & Content.Id) Then
                    System.IO.File.Delete(Database.DirectoryPath & "\" & Content.Id)
                End If
                Content.Delete()
                ' The form closes only when both deletions succeed.
                Me.Close()
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ex.ToString, "Delete Failed")
            End Try

           
        End If
    End Sub

    Private Sub itmOpen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmOpen.ItemClick
        Try
            ' The wait cursor is set back in Finally, even when opening fails.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            If System.IO.File.Exists(Database.DirectoryPath & "\" & Content.Id) Then
                Process.Start(Database.DirectoryPath & "\" & Content.Id)
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("File no longer exists", "Content Open Error", MessageBoxButtons.OK)
            End If


        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.ToString, "Content Open Error", MessageBoxButtons.OK)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub itmRefresh_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmRefresh.ItemClick
        SetFields()
    End Sub

    Private Sub itmRightDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmRightDelete.ItemClick
        UiContentResellRights1.DeleteSelected()
    End Sub

    Private Sub itmRightsAdd_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmRightsAdd.ItemClick
        Dim objdlgRights As New dlgRights

        ' AndAlso skips the GetSelectedRight check when the dialog is cancelled; OK with no
        ' selection adds nothing.
        If objdlgRights.ShowDialog() = DialogResult.OK AndAlso objdlgRights.GetSelectedRight IsNot Nothing Then
                Try
                    Dim objDocumentRight As New DocumentuseEntity
                    objDocumentRight.Contentuse = objdlgRights.GetSelectedRight
                    ' Any error while adding the right is swallowed without a message.
                    Me.UiContentResellRights1.AddRights(objDocumentRight)
                Catch ex As Exception

                End Try
        End If
        ' A form shown with ShowDialog is not disposed on close, so it is disposed here whatever
        ' the result.
        objdlgRights.Dispose()
    End Sub

    Private Sub itmSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmSave.ItemClick
        Try
            ' This empty catch hides the conversion errors from SaveAll's field assignments, such
            ' as a bad purchase price.
            SaveAll()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtCategory_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtCategory.ButtonClick


        Dim objDialog As New dlgCategories

        If objDialog.ShowDialog = DialogResult.OK Then
            ' An empty selection leaves the current category unchanged.
            If objDialog.CategoryType <> "" Then
                txtCategory.Text = objDialog.CategoryType
            End If
        End If
        objDialog.Dispose()

    End Sub

    Private Sub txtNiche_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtNiche.ButtonClick
        Dim objdlgNiche As New dlgNiches

        If objdlgNiche.ShowDialog = DialogResult.OK Then
            ' An empty selection leaves the current niche unchanged.
            If objdlgNiche.NicheType <> "" Then
                txtNiche.Text = objdlgNiche.NicheType
            End If
        End If
        objdlgNiche.Dispose()
    End Sub

    Private Sub frmContent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Icons come from application settings before the fields are filled.
        RibbonControl.ApplicationIcon = ApplicationSetting.RibbonIcon
        Me.Icon = ApplicationSetting.SoftwareIcon
        SetFields()
    End Sub

    Private Sub itmHelp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmHelp.ItemClick
        System.Windows.Forms.Help.ShowHelp(Me, ApplicationSetting.GetHelpFile())
    End Sub
End Class
