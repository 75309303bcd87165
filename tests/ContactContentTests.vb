Imports System.IO
Imports System.Windows.Forms
Imports EManager.EntityClasses
Imports EManager.CollectionClasses
Imports EManager.Windows
Imports Xunit

' The contact and content editors and their pick lists, opened as the content manager opens them,
' on a data folder and database of the test's own, made as the program's start makes them; modal
' windows are answered as a user would answer them.
Public Class ContactContentTests
    Inherits WindowTests

    ''' <summary>Runs the job on a database made as the program's start makes it.</summary>
    Private Overloads Sub RunUi(ByVal Job As Action)
        ' The setup is asserted inside the UI job, so a database that cannot be made fails the
        ' test before any window opens, and every test starts on the inherited Folder.
        MyBase.RunUi(Sub()
                         Assert.True(UseData(Folder).SetupDatabase())
                         Job()
                     End Sub)
    End Sub

    ''' <summary>
    ''' Shows the window modelessly and pumps messages so its load work and data binding have run
    ''' before the test reads or types into its controls; it returns the same form so calls can be
    ''' chained.
    ''' </summary>
    Private Shared Function Opened(ByVal Window As Form) As Form
        Window.Show()
        Pump()
        Return Window
    End Function

    ''' <summary>
    ''' Find with searchAllChildren True also looks inside nested containers; indexing (0) throws
    ''' IndexOutOfRangeException when no control has that name, so a renamed control fails the test
    ''' at once.
    ''' </summary>
    Private Shared Function Box(ByVal Window As Form, ByVal Name As String) As Control
        Return Window.Controls.Find(Name, True)(0)
    End Function

    ''' <summary>Focuses and selects the row that shows the text in one of its cells.</summary>
    Private Shared Sub SelectRow(ByVal Window As Form, ByVal View As String, ByVal Text As String)
        ' The row is matched on each cell's FormattedValue, the text the user sees, and must be
        ' equal to it exactly; First throws InvalidOperationException when no row shows the text.
        Dim G As DataGridView = Grid(Member(Window, View))
        Dim Row As DataGridViewRow = G.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells.Cast(Of DataGridViewCell)().Any(Function(c) CStr(c.FormattedValue) = Text))
        ' The current cell is moved first and the selection cleared after it, so that when the row
        ' is marked selected it is the only selected row and also the current one.
        G.CurrentCell = Row.Cells(0)
        G.ClearSelection()
        Row.Selected = True
    End Sub

    ''' <summary>Types into the first cell of the row, as a user editing the grid does.</summary>
    Private Shared Sub TypeInRow(ByVal Window As Form, ByVal View As String, ByVal Text As String, ByVal NewText As String)
        ' No EndEdit is called here; in these tests the value typed into the grid reaches the
        ' database through the save or select click that follows, as the asserts after those
        ' clicks show.
        SelectRow(Window, View, Text)
        Dim G As DataGridView = Grid(Member(Window, View))
        ' BeginEdit(True) selects the cell's whole text; if editing cannot start, EditingControl
        ' is Nothing and the next line throws.
        G.BeginEdit(True)
        G.EditingControl.Text = NewText
    End Sub

    ''' <summary>
    ''' GetMulti(Nothing) fetches every row with no filter, so the result shows what the database
    ''' holds rather than what a window keeps in memory.
    ''' </summary>
    Private Shared Function Stored(Of T As SD.LLBLGen.Pro.ORMSupportClasses.EntityBase)(ByVal Collection As SD.LLBLGen.Pro.ORMSupportClasses.EntityCollectionBase(Of T)) As List(Of T)
        Collection.GetMulti(Nothing)
        Return Collection.ToList()
    End Function

    ''' <summary>
    ''' Save(True) saves recursively, so the note and the attachment are stored together with the
    ''' contact; the attachment is given only a file name and no path.
    ''' </summary>
    Private Shared Function SavedContact() As ContactEntity
        Dim Contact As New ContactEntity
        Contact.Companyname = "Acme"
        Dim Note As New NoteEntity
        Note.Note = "First call"
        Contact.Note.Add(Note)
        Dim Attached As New FileattachEntity
        Attached.Filename = "brief.txt"
        Contact.Fileattach.Add(Attached)
        Contact.Save(True)
        Return Contact
    End Function

    ''' <summary>
    ''' Writes the content's file, named after its Id, into the database directory so the delete
    ''' test can check that it is removed.
    ''' </summary>
    Private Shared Function SavedContent() As ResellercontentEntity
        Dim Content As New ResellercontentEntity
        Content.Name = "Pack"
        Content.Save()
        ' The Id is known only once Save has run, so the file can only be written after the save.
        File.WriteAllText(Database.DirectoryPath & "\" & Content.Id, "bought")
        Return Content
    End Function

    <Fact>
    Public Sub ContactWithANoteAndAFileIsSavedAndReadBack()
        ' A new, unsaved contact is passed in; Contact.Id is read after the save, so the editor
        ' must store into this same object.
        RunUi(Sub()
                  Dim Contact As New ContactEntity
                  Dim Editor As Form = Opened(New frmContact(Contact))
                  Box(Editor, "txtCompanyName").Text = "Acme"
                  Box(Editor, "txtCity").Text = "Oslo"
                  ' Answers are queued before the click because the click opens the note dialog
                  ' modally and returns only once that dialog has closed.
                  Answers.Enqueue(Sub(f)
                                      Box(f, "txtNote").Text = "Call back"
                                      Press(f, "Ok")
                                  End Sub)
                  Click(Editor, "itmNewNote")
                  ' The attachment is a real file in the test's folder; the asserts expect
                  ' Filename to be the bare name and Filepath the full path that was chosen.
                  Dim Attached As String = Path.Combine(Folder, "brief.txt")
                  File.WriteAllText(Attached, "terms")
                  Answers.Enqueue(Sub(f) ChooseFile(f, Attached))
                  Click(Editor, "itmNewFile")
                  Click(Editor, "itmSave")

                  ' A fresh entity fetched by Id is used so the asserts check stored values, not
                  ' the editor's objects in memory.
                  Dim Read As New ContactEntity(Contact.Id)
                  Assert.Equal({"Acme", "Oslo"}, {Read.Companyname, Read.City})
                  Assert.Equal("Call back", Read.Note.Single().Note)
                  Assert.Equal({"brief.txt", Attached}, {Read.Fileattach.Single().Filename, Read.Fileattach.Single().Filepath})
                  ' Reopening the stored contact puts its company name in the window title.
                  Assert.Equal("Acme", Opened(New frmContact(Read)).Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub NotesAreOpenedEditedAndDeletedAndFilesDeleted()
        RunUi(Sub()
                  ' The editor gets its own copy fetched by Id, so edits made in the window never
                  ' touch Contact, which supplies only the Id.
                  Dim Contact As ContactEntity = SavedContact()
                  Dim Editor As Form = Opened(New frmContact(New ContactEntity(Contact.Id)))
                  ' The notes view is brought up before a row of its grid is selected.
                  Press(Editor, "Notes")
                  SelectRow(Editor, "UiNotes1", "First call")
                  ' Cancel leaves the note as it was.
                  Answers.Enqueue(Sub(f)
                                      Box(f, "txtNote").Text = "Dropped"
                                      Press(f, "Cancel")
                                  End Sub)
                  Click(Editor, "itmOpenNote")
                  ' After a cancelled edit the same note is opened again; this Ok edit reaches the
                  ' database only with the itmSave click below.
                  Answers.Enqueue(Sub(f)
                                      Box(f, "txtNote").Text = "Second call"
                                      Press(f, "Ok")
                                  End Sub)
                  Click(Editor, "itmOpenNote")
                  Click(Editor, "itmSave")
                  Assert.Equal("Second call", New ContactEntity(Contact.Id).Note.Single().Note)

                  SelectRow(Editor, "UiNotes1", "Second call")
                  ' No keeps the note, and Yes removes it from both the grid and the database with
                  ' no itmSave after it, so a note is deleted from the database as soon as the
                  ' user confirms.
                  Answers.Enqueue(Sub(f) Press(f, "No"))
                  Click(Editor, "itmDeleteNote")
                  Assert.Single(New ContactEntity(Contact.Id).Note)
                  Answers.Enqueue(Sub(f) Press(f, "Yes"))
                  Click(Editor, "itmDeleteNote")
                  Assert.Empty(Rows(Of Object)(Member(Editor, "UiNotes1")))
                  Assert.Empty(New ContactEntity(Contact.Id).Note)

                  ' The file attachment is also gone from the database without a save after the
                  ' confirmed delete.
                  Press(Editor, "Files")
                  SelectRow(Editor, "UiFileList1", "brief.txt")
                  Answers.Enqueue(Sub(f) Press(f, "Yes"))
                  Click(Editor, "itmDeleteFile")
                  Assert.Empty(New ContactEntity(Contact.Id).Fileattach)
              End Sub)
    End Sub

    <Fact>
    Public Sub ContactIsRefreshedTypedAndDeletedThroughItsOwner()
        RunUi(Sub()
                  ' Two types are saved together through SaveMulti so that picking "Editor" in the
                  ' type picker is a real choice between rows.
                  Dim Kinds As New OutsourcetypeCollection
                  For Each Kind As String In {"Writer", "Editor"}
                      Dim Type As New OutsourcetypeEntity
                      Type.Typevalue = Kind
                      Kinds.Add(Type)
                  Next
                  Kinds.SaveMulti()
                  Dim Contact As ContactEntity = SavedContact()
                  Dim Asked As New List(Of String)
                  ' The callbacks are set before the window is shown, so every click below reaches
                  ' them; Asked keeps their calls in order.
                  Dim Editor As New frmContact(Contact)
                  Editor.SetOpen(Sub(s, e) Asked.Add("new"))
                  Editor.SetDelete(Sub(ByRef c As ContactEntity) Asked.Add(c.Id))
                  Opened(Editor)

                  Box(Editor, "txtCompanyName").Text = "Typed over"
                  ' Refresh throws away the text typed over the company name and shows the stored
                  ' "Acme" again.
                  Click(Editor, "itmRefresh")
                  Assert.Equal("Acme", Box(Editor, "txtCompanyName").Text)

                  Answers.Enqueue(Sub(f)
                                      SelectRow(f, "UiContactType1", "Editor")
                                      Click(f, "itmSelect")
                                  End Sub)
                  ' The "..." button inside the type box opens the picker whose queued answer
                  ' selects "Editor"; the chosen text is stored in Contacttype.
                  Press(Box(Editor, "txtOutsourceType"), "...")
                  Assert.Equal("Editor", Box(Editor, "txtOutsourceType").Text)
                  Click(Editor, "itmSave")
                  Assert.Equal("Editor", New ContactEntity(Contact.Id).Contacttype)

                  ' New calls the open callback, giving "new"; a confirmed delete calls the delete
                  ' callback with the contact and closes the window.
                  Click(Editor, "itmNewContact")
                  Answers.Enqueue(Sub(f) Press(f, "Yes"))
                  Click(Editor, "itmDelete")
                  Assert.Equal({"new", Contact.Id}, Asked)
                  ' The stored row is gone even though the delete callback only records the Id, so
                  ' the editor removes the entity by itself.
                  Assert.True(New ContactEntity(Contact.Id).IsNew)
                  Assert.False(Editor.Visible)
              End Sub)
    End Sub

    <Fact>
    Public Sub ContentFieldsAreSavedAndDeleteTakesTheFileThenTheEntity()
        RunUi(Sub()
                  ' The category and niche rows fill the two pick lists used below.
                  Dim Category As New CategoryEntity
                  Category.Categorytype = "Health"
                  Category.Save()
                  Dim Niche As New NicheEntity
                  Niche.Nichetype = "Diet"
                  Niche.Save()
                  Dim Content As ResellercontentEntity = SavedContent()
                  ' A use linked to a saved right is attached and saved recursively, so the
                  ' content already has one use row when the editor opens.
                  Dim Use As New DocumentuseEntity
                  Use.Contentuse = New ContentuseEntity
                  Use.Contentuse.Righttype = "Resell"
                  Use.Contentuse.Save()
                  Content.Documentuse.Add(Use)
                  Content.Save(True)
                  Dim Editor As Form = Opened(New frmContent(New ResellercontentEntity(Content.Id)))
                  Assert.Equal("Pack", Box(Editor, "txtName").Text)
                  Box(Editor, "txtSellerName").Text = "Bob"
                  Answers.Enqueue(Sub(f)
                                      SelectRow(f, "UiCategories1", "Health")
                                      Click(f, "itmSelect")
                                  End Sub)
                  ' Each "..." opens its picker modally; the answer queued just before it selects
                  ' the row and confirms it, and the chosen names are stored as plain text.
                  Press(Box(Editor, "txtCategory"), "...")
                  Answers.Enqueue(Sub(f)
                                      SelectRow(f, "UiNiches1", "Diet")
                                      Click(f, "itmSelect")
                                  End Sub)
                  Press(Box(Editor, "txtNiche"), "...")
                  Click(Editor, "itmSave")
                  Dim Read As New ResellercontentEntity(Content.Id)
                  Assert.Equal({"Bob", "Health", "Diet"}, {Read.Sellername, Read.Category, Read.Niche})
                  ' A price past the column's range fails the save, and the user is told so.
                  Box(Editor, "txtPurchasePrice").Text = "250000"
                  ' OK closes the message about the failed save; the last entry in Seen shows that
                  ' it was the "Save Failed" one.
                  Answers.Enqueue(Sub(f) Press(f, "OK"))
                  Click(Editor, "itmSave")
                  Assert.Equal("Save Failed", Seen.Last())

                  ' Delete succeeds even though the rejected price is still in its box; the
                  ' content's file and then its row are gone, and the window is closed.
                  Answers.Enqueue(Sub(f) Press(f, "Yes"))
                  Click(Editor, "itmDelete")
                  Assert.False(File.Exists(Database.DirectoryPath & "\" & Content.Id))
                  Assert.True(New ResellercontentEntity(Content.Id).IsNew)
                  Assert.False(Editor.Visible)
              End Sub)
    End Sub

    <Fact>
    Public Sub ContentRightIsAddedThroughThePickListAndRemoved()
        RunUi(Sub()
                  ' One right is saved; the loop below picks it twice, and the Single assert after
                  ' the save shows that only one link was kept.
                  Dim Right As New ContentuseEntity
                  Right.Righttype = "Resell"
                  Right.Save()
                  Dim Content As ResellercontentEntity = SavedContent()
                  Dim Editor As Form = Opened(New frmContent(New ResellercontentEntity(Content.Id)))
                  For i As Integer = 1 To 2
                      ' The second time the same right is not added twice.
                      Answers.Enqueue(Sub(f)
                                          SelectRow(f, "UiResellRight1", "Resell")
                                          ' This picker confirms through itmSelection, not
                                          ' itmSelect as the others do.
                                          Click(f, "itmSelection")
                                      End Sub)
                      Click(Editor, "itmRightsAdd")
                  Next
                  Click(Editor, "itmSave")
                  Assert.Equal("Resell", New ResellercontentEntity(Content.Id).Documentuse.Single().Documentright)

                  ' Removing the right and saving deletes only the link between content and right;
                  ' the right itself stays, as the last assert counts.
                  Press(Editor, "Rights")
                  SelectRow(Editor, "UiContentResellRights1", "Resell")
                  Answers.Enqueue(Sub(f) Press(f, "Yes"))
                  Click(Editor, "itmRightDelete")
                  Click(Editor, "itmSave")
                  Assert.Empty(New ResellercontentEntity(Content.Id).Documentuse)
                  Assert.Single(Stored(New ContentuseCollection))
              End Sub)
    End Sub

    <Fact>
    Public Sub DeletingOneCategoryLeavesTheOthers()
        RunUi(Sub()
                  ' Three categories are saved so that deleting the middle one shows its
                  ' neighbours are left alone; both lists are sorted because row order is not part
                  ' of the check.
                  For Each Name As String In {"Alpha", "Beta", "Gamma"}
                      Dim Category As New CategoryEntity
                      Category.Categorytype = Name
                      Category.Save()
                  Next
                  Dim Categories As Form = Opened(New dlgCategories)
                  SelectRow(Categories, "UiCategories1", "Beta")
                  Answers.Enqueue(Sub(f) Press(f, "Yes"))
                  Click(Categories, "itmDelete")
                  Assert.Equal({"Alpha", "Gamma"}, Rows(Of CategoryEntity)(Member(Categories, "UiCategories1")).Select(Function(c) c.Categorytype).OrderBy(Function(n) n))
                  Assert.Equal({"Alpha", "Gamma"}, Stored(New CategoryCollection).Select(Function(c) c.Categorytype).OrderBy(Function(n) n))
              End Sub)
    End Sub

    <Fact>
    Public Sub PickListsReturnTheChoiceSaveEditsAndDeleteAfterAsking()
        RunUi(Sub()
                  For Each Name As String In {"Alpha", "Beta"}
                      Dim Project As New ProjectsEntity
                      Project.Projectname = Name
                      Project.Save()
                  Next
                  ' Assigning Opened's Form result to a dlgProjectList variable relies on implicit
                  ' narrowing, which Option Strict Off allows.
                  Dim Projects As dlgProjectList = Opened(New dlgProjectList)
                  ' Typing over "Beta" and saving renames that row, so two rows remain, "Alpha"
                  ' and "Gamma".
                  TypeInRow(Projects, "UiProjects1", "Beta", "Gamma")
                  Click(Projects, "itmSave")
                  Assert.Equal({"Alpha", "Gamma"}, Stored(New ProjectsCollection).Select(Function(p) p.Projectname).OrderBy(Function(n) n))
                  ' The rename to "Delta" is followed by Select with no Save, yet the asserts show
                  ' it stored, the dialog result set to OK and the typed row returned by
                  ' GetProject.
                  TypeInRow(Projects, "UiProjects1", "Alpha", "Delta")
                  Click(Projects, "itmSelect")
                  Assert.Equal(DialogResult.OK, Projects.DialogResult)
                  Assert.Equal("Delta", Projects.GetProject.Projectname)
                  Assert.Equal({"Delta", "Gamma"}, Stored(New ProjectsCollection).Select(Function(p) p.Projectname).OrderBy(Function(n) n))
                  SelectRow(Projects, "UiProjects1", "Gamma")
                  Answers.Enqueue(Sub(f) Press(f, "Yes"))
                  Click(Projects, "itmDelete")
                  Assert.Equal({"Delta"}, Stored(New ProjectsCollection).Select(Function(p) p.Projectname))

                  Dim Kind As New OutsourcetypeEntity
                  Kind.Typevalue = "Printer"
                  Kind.Save()
                  ' As in the other pick lists, No keeps the type and Yes deletes it, and Close
                  ' hides the dialog.
                  Dim Types As Form = Opened(New dlgOutsourceTypes)
                  SelectRow(Types, "UiContactType1", "Printer")
                  Answers.Enqueue(Sub(f) Press(f, "No"))
                  Click(Types, "itmDelete")
                  Assert.Single(Stored(New OutsourcetypeCollection))
                  Answers.Enqueue(Sub(f) Press(f, "Yes"))
                  Click(Types, "itmDelete")
                  Assert.Empty(Stored(New OutsourcetypeCollection))
                  Click(Types, "itmClose")
                  Assert.False(Types.Visible)

                  Dim Right As New ContentuseEntity
                  Right.Righttype = "Private label"
                  Right.Save()
                  Dim Rights As dlgRights = Opened(New dlgRights)
                  ' In the rights picker the typed rename and itmSelection together both store the
                  ' new name and return the right.
                  TypeInRow(Rights, "UiResellRight1", "Private label", "Master resell")
                  Click(Rights, "itmSelection")
                  Assert.Equal("Master resell", Rights.GetSelectedRight.Righttype)
                  Assert.Equal("Master resell", Stored(New ContentuseCollection).Single().Righttype)
              End Sub)
    End Sub
End Class
