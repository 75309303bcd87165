' Edits one contact record in a ribbon form: on load it copies the entity's fields into text
' editors and gives its attached files and notes to two list controls, and Save copies the editors
' back and persists the entity. Creating another contact and reacting to a deletion are handed to
' callbacks the caller supplies through a constructor or SetOpen and SetDelete. The delete button
' runs its callback, then deletes the entity and closes the form. Notes open in a modal dialog,
' either from the ribbon or when the notes control raises its selection event.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports EManager.EntityClasses

Public Class frmContact

  ''' <summary>
  ''' Passed the entity before it is deleted, so the caller can still read it and drop it from its
  ''' own lists.
  ''' </summary>
  Public Delegate Sub Delete(ByRef contact As ContactEntity)
  Public Delegate Sub Open(ByVal sender As Object, ByVal e As EventArgs)
  ''' <summary>
  ''' Set only by SetOpen or the three-argument constructor; the New Contact button invokes it
  ''' unconditionally, so it must be assigned first.
  ''' </summary>
  Dim OpenNewContact As Open
  ''' <summary>
  ''' Set only by SetDelete; no constructor assigns it, yet the delete button invokes it whenever
  ''' the user confirms.
  ''' </summary>
  Dim DeleteContact As Delete
  ''' <summary>
  ''' Read by SetFields, Save and delete, so the form needs a constructor that takes an entity.
  ''' </summary>
  Dim Contact As ContactEntity

  Public Sub New()
    ' This call is required by the Windows Form Designer.
    InitializeComponent()
    ' Add any initialization after the InitializeComponent() call.
    RibbonControl.SelectedPage = RibbonControl.Pages(0)
  End Sub

  ''' <summary>
  ''' The title starts as "New Contact"; once SetFields loads a non-empty company name, the
  ''' TextChanged handler replaces it.
  ''' </summary>
  Public Sub New(ByRef value As ContactEntity)
    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Contact = value
    Me.Text = "New Contact"
    RibbonControl.SelectedPage = RibbonControl.Pages(0)

  End Sub

  Public Sub SetOpen(ByRef value As Open)
    OpenNewContact = value
  End Sub

  Public Sub SetDelete(ByRef value As Delete)
    DeleteContact = value
  End Sub

  ''' <summary>
  ''' Unlike the two-argument constructor, this one sets neither the title nor the selected ribbon
  ''' page.
  ''' </summary>
  Public Sub New(ByRef value As ContactEntity, ByRef NewContact As Open)
    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Contact = value
    OpenNewContact = NewContact

  End Sub

  ''' <summary>
  ''' Runs on Load and on Refresh; Refresh overwrites unsaved edits in the text boxes with the
  ''' entity's current values.
  ''' </summary>
  Private Sub SetFields()
    Try
      With Contact
        txtAddress.Text = .Address
        txtCity.Text = .City
        txtCompanyName.Text = .Companyname
        txtContactName.Text = .Name
        txtEmail.Text = .Email
        txtFax.Text = .Fax
        txtMobile.Text = .Cell
        txtOutsourceType.Text = .Contacttype
        txtPhone.Text = .Phone
        txtPostalCode.Text = .Zip
        txtReferral.Text = .Referral
        txtState.Text = .State
        txtWebsite.Text = .Website
        UiFileList1.FileList = .Fileattach
        UiNotes1.NoteList = .Note

      End With

    Catch ex As Exception
      ' Any exception is shown as full text and swallowed, so the form stays open with whatever
      ' fields were already filled.
      XtraMessageBox.Show(ex.ToString, "Loading Contact Error")
    End Try
  End Sub

  ''' <summary>
  ''' Copies back only the thirteen text fields; files and notes are not copied here, only handed to
  ''' their controls in SetFields.
  ''' </summary>
  Private Sub Save()
    Try
      With Contact
        .Address = txtAddress.Text
        .City = txtCity.Text
        .Companyname = txtCompanyName.Text
        .Name = txtContactName.Text
        .Email = txtEmail.Text
        .Fax = txtFax.Text
        .Cell = txtMobile.Text
        .Contacttype = txtOutsourceType.Text
        .Phone = txtPhone.Text
        .Zip = txtPostalCode.Text
        .Referral = txtReferral.Text
        .State = txtState.Text
        .Website = txtWebsite.Text

        'Save Contact
        .Save(True)

      End With

    Catch ex As Exception
      ' On failure the form stays open, so the user can correct the fields and save again.
      XtraMessageBox.Show(ex.ToString, "Saving Contact Error")
    End Try

  End Sub


#Region "Button Actions"

  Private Sub itmClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmClose.ItemClick
    Me.Close()
  End Sub

  Private Sub itmDelete_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDelete.ItemClick
    Dim resp As DialogResult = XtraMessageBox.Show(Me, "Are you sure you want to delete the current Contact?", "Delete Confirm", MessageBoxButtons.YesNo)
    If resp = System.Windows.Forms.DialogResult.Yes Then
      ' Runs the callback, then deletes the entity and closes the form; answering No changes
      ' nothing.
      DeleteContact.Invoke(Contact)
      Contact.Delete()
      Me.Close()
    End If
  End Sub

  Private Sub itmDeleteFile_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDeleteFile.ItemClick
    UiFileList1.DeleteSelected()
  End Sub

  Private Sub itmDeleteNote_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDeleteNote.ItemClick
    UiNotes1.DeleteSelected()
  End Sub

  Private Sub itmNewContact_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewContact.ItemClick
    OpenNewContact.Invoke(sender, e)
  End Sub

  Private Sub itmNewFile_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewFile.ItemClick
    UiFileList1.NewFile()
  End Sub

  Private Sub itmNewNote_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewNote.ItemClick
    ' The dialog fills this new note; it is added to the list only on OK, and the dialog is
    ' disposed either way.
    Dim ntData As New NoteEntity
    Dim dlgNoteForm As New dlgNote(ntData)
    If dlgNoteForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
      UiNotes1.AddNote(ntData)
    End If
    dlgNoteForm.Dispose()
  End Sub

  Private Sub itmOpenFile_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmOpenFile.ItemClick
    UiFileList1.OpenFile()
  End Sub

  Private Sub OpenNote(ByVal Note As NoteEntity)
    If Note Is Nothing Then
      Exit Sub
    End If
    ' The dialog receives the control's current selection; the parameter is used only for the
    ' Nothing check above.
    Dim dlgNoteForm As New dlgNote(UiNotes1.SelectedNote)
    dlgNoteForm.ShowDialog()
    dlgNoteForm.Dispose()
  End Sub

  ''' <summary>
  ''' No Handles clause; the selection event is wired to the handler further down.
  ''' </summary>
  Private Sub UiNotes1_Note_Selected(ByRef Note As NoteEntity)
    OpenNote(Note)
  End Sub

  Private Sub itmOpenNote_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmOpenNote.ItemClick
    If UiNotes1.SelectedNote IsNot Nothing Then
      Me.OpenNote(UiNotes1.SelectedNote)
    End If
  End Sub

  Private Sub itmRefresh_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmRefresh.ItemClick
    SetFields()
  End Sub

  Private Sub itmSave_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmSave.ItemClick
    Save()
  End Sub

#End Region

  Private Sub frmContact_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    RibbonControl.ApplicationIcon = ApplicationSetting.RibbonIcon
    Me.Icon = ApplicationSetting.SoftwareIcon

    SetFields()

  End Sub

  Private Sub txtOutsourceType_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtOutsourceType.ButtonClick
    With New dlgOutsourceTypes()
      If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
        ' The chosen type is copied only when the dialog returns OK.
        txtOutsourceType.Text = .OutSourceType
      End If
      .Dispose()
    End With

  End Sub

  ''' <summary>
  ''' The title follows the company name and falls back to "New Contact" when the name is empty.
  ''' </summary>
  Private Sub txtCompanyName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyName.TextChanged
    If txtCompanyName.Text = "" Then
      Me.Text = "New Contact"
    Else
      Me.Text = txtCompanyName.Text
    End If

  End Sub

  Private Sub UiNotes1_Note_Selected1(ByRef Note As EntityClasses.NoteEntity) Handles UiNotes1.Note_Selected
    OpenNote(Note)
  End Sub

  Private Sub itmHelp_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmHelp.ItemClick
    Help.ShowHelp(Me, ApplicationSetting.GetHelpFile())
  End Sub
End Class
