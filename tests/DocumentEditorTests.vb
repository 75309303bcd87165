Imports System.IO
Imports System.Windows.Forms
Imports EManager.EntityClasses
Imports EManager.Windows
Imports Xunit

' The document editor (frmDocument) as the writer window opens it: a new EbookEntity on a data
' folder and database the test makes as Database does; its dialogs are answered as a user would.
Public Class DocumentEditorTests
    Inherits WindowTests

    ''' <summary>
    ''' Shadows the base Folder with one folder for the whole class, made unique for each run by a
    ''' GUID and shared by all of the class's tests.
    ''' </summary>
    Private Shared Shadows ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "editor-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Shared initializers run once, when the class is first used, so the database is set up once
    ''' for every test of the class rather than once per test.
    ''' </summary>
    Private Shared ReadOnly Ready As Boolean = MakeData()

    Private Shared Function MakeData() As Boolean
        Return UseData(Folder).SetupDatabase()
    End Function

    ''' <summary>
    ''' This runs after the base constructor, so the data location set here, the class's shared
    ''' folder, is the one each test works on.
    ''' </summary>
    Public Sub New()
        Assert.True(Ready)
        UseData(Folder)
    End Sub

    ''' <summary>The class's data folder stays for its other tests; every queued answer was used.</summary>
    Public Overrides Sub Dispose()
        ' An answer still queued means a dialog the test expected never opened, and this check
        ' fails the test for it.
        Assert.Empty(Answers)
    End Sub

    ''' <summary>
    ''' The editor as frmEWriterMain opens it, shown.
    ''' </summary>
    Private Shared Function Open(ByVal Document As DocumentEntity) As frmDocument
        ' Returns frmDocument rather than Form so tests can reach SetSave, SetDelete and SetNew on
        ' it.
        Dim Editor As New frmDocument(Document)
        Editor.Show()
        Pump()
        Return Editor
    End Function

    ''' <summary>
    ''' The text editor is the control named "TextControl"; tests that need its formatting cast it
    ''' to TXTextControl.TextControl.
    ''' </summary>
    Private Shared Function Editor(ByVal Window As frmDocument) As Control
        Return Window.Controls.Find("TextControl", True)(0)
    End Function

    Private Shared Sub Fill(ByVal Window As Form, ByVal Field As String, ByVal Value As String)
        Window.Controls.Find(Field, True)(0).Text = Value
    End Sub

    Private Shared Function FileOf(ByVal Document As DocumentEntity) As String
        ' The document's text is stored in the class folder under its Id, trimmed before being
        ' used as a file name.
        Return Path.Combine(Folder, Document.Id.Trim())
    End Function

    <Fact>
    Public Sub FirstSaveAsksTheDetailsWritesEntityAndTextAndReopeningLoadsIt()
        ' The category name gets a random suffix because the database is shared by the class's
        ' tests, so the picker row found by name is always this test's row.
        Dim Category As New CategoryEntity With {.Categorytype = "Cat " & Guid.NewGuid().ToString("N").Substring(0, 8)}
        Category.Save()
        Dim Book As New EbookEntity
        Dim Owner As New List(Of DocumentEntity)
        RunUi(Sub()
                  Dim Window As frmDocument = Open(Book)
                  Window.SetSave(Sub(d) Owner.Add(d))
                  Editor(Window).Text = "Chapter one" & vbLf & "It was a dark night."
                  ' The category comes through its picker: the dialog's row is chosen and selected.
                  Answers.Enqueue(Sub(f)
                                      Fill(f, "txtName", "My book")
                                      Fill(f, "txtNiche", "Crime")
                                      Fill(f, "txtDescription", "A short one")
                                      ' BeginInvoke defers the picker click and Ok until this
                                      ' answer has returned and the details dialog is in its modal
                                      ' loop; the picker opened from there uses the second queued
                                      ' answer.
                                      f.BeginInvoke(New Action(Sub()
                                                                   Press(f.Controls.Find("txtCategory", True)(0), "...")
                                                                   Press(f, "Ok")
                                                               End Sub))
                                  End Sub)
                  Answers.Enqueue(Sub(f)
                                      Dim Grid As DataGridView = All(f).OfType(Of DataGridView)().Single()
                                      ' The row is matched by its bound CategoryEntity rather than
                                      ' by cell text.
                                      Dim Row As DataGridViewRow = Grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) TypeOf r.DataBoundItem Is CategoryEntity AndAlso CType(r.DataBoundItem, CategoryEntity).Categorytype = Category.Categorytype)
                                      Grid.CurrentCell = Row.Cells(0)
                                      Row.Selected = True
                                      Click(f, "itmSelect")
                                  End Sub)
                  ' The first save of a new document opens the details dialog before anything is
                  ' written.
                  Click(Window, "itmSave")
                  Assert.Equal("My book", Window.Text)
                  Window.Close()

                  ' The save callback received the same Book object, and only once.
                  Assert.Equal({Book}, Owner)
                  Dim Stored As New DocumentEntity(Book.Id)
                  Assert.False(Stored.IsNew)
                  Assert.Equal("My book", Stored.Name)
                  Assert.Equal(Category.Categorytype, Stored.Category)
                  Assert.Equal("Crime", Stored.Niche)
                  Assert.Equal("A short one", Stored.Description)
                  Assert.Equal(1, Stored.Discrimator)
                  Assert.True(File.Exists(FileOf(Book)))

                  Window = Open(Stored)
                  Assert.Equal("My book", Window.Text)
                  ' Reopening loads the saved text back; trailing line feeds from the control are
                  ' trimmed so that only the content is compared.
                  Assert.Equal("Chapter one" & vbLf & "It was a dark night.", Editor(Window).Text.TrimEnd(ChrW(10)))
              End Sub)
    End Sub

    <Fact>
    Public Sub SavingAnExistingDocumentKeepsItsDetails()
        Dim Book As New EbookEntity With {.Name = "Kept", .Niche = "Travel", .Category = "Guides", .Description = "Old text"}
        Book.Save()
        Dim Shown As String = ""
        RunUi(Sub()
                  Dim Window As frmDocument = Open(New DocumentEntity(Book.Id))
                  ' Document Info shows the stored details; OK keeps them.
                  Answers.Enqueue(Sub(f)
                                      Shown = f.Controls.Find("txtNiche", True)(0).Text
                                      Press(f, "Ok")
                                  End Sub)
                  Click(Window, "itmDocInfo")
                  ' Only the Document Info answer is queued, so saving an existing document must
                  ' not ask for the details again.
                  Click(Window, "itmSave")
              End Sub)
        Assert.Equal("Travel", Shown)
        Dim Stored As New DocumentEntity(Book.Id)
        Assert.Equal({"Kept", "Travel", "Guides", "Old text"}, {Stored.Name, Stored.Niche, Stored.Category, Stored.Description})
    End Sub

    <Fact>
    Public Sub AFailingOwnerStopsTheSaveAndWritesNoFile()
        Dim Book As New EbookEntity With {.Name = "Refused"}
        Dim Shown As String = ""
        RunUi(Sub()
                  Dim Window As frmDocument = Open(Book)
                  ' The owner callback throws here; the error box's title is recorded, and
                  ' afterwards neither the entity nor the file is stored.
                  Window.SetSave(Sub(d) Throw New InvalidOperationException("list is gone"))
                  Answers.Enqueue(Sub(f)
                                      Shown = f.Text
                                      Press(f, "OK")
                                  End Sub)
                  Click(Window, "itmSave")
              End Sub)
        Assert.Equal("Document Save Error", Shown)
        Assert.True(New DocumentEntity(Book.Id).IsNew)
        Assert.False(File.Exists(FileOf(Book)))
    End Sub

    <Fact>
    Public Sub DeleteAsksThenCallsTheOwnerAndCloses()
        Dim Book As New EbookEntity With {.Name = "Doomed"}
        Dim Deleted As New List(Of DocumentEntity)
        RunUi(Sub()
                  Dim Window As frmDocument = Open(Book)
                  Window.SetDelete(Sub(d) Deleted.Add(d))
                  ' No leaves the callback uncalled and the window open; Yes passes the same Book
                  ' to the callback, and the window may then be either disposed or just hidden.
                  Answers.Enqueue(Sub(f) Press(f, "No"))
                  Click(Window, "itmDelete")
                  Assert.Empty(Deleted)
                  Assert.True(Window.Visible)
                  Answers.Enqueue(Sub(f) Press(f, "Yes"))
                  Click(Window, "itmDelete")
                  Assert.Equal({CType(Book, DocumentEntity)}, Deleted)
                  Assert.True(Window.IsDisposed OrElse Not Window.Visible)
              End Sub)
    End Sub

    <Fact>
    Public Sub NewCallsTheOwner()
        Dim Calls As Integer = 0
        RunUi(Sub()
                  Dim Window As frmDocument = Open(New EbookEntity)
                  ' Calls is checked after RunUi, once the click has gone through the new callback
                  ' one time.
                  Window.SetNew(Sub() Calls += 1)
                  Click(Window, "itmNew")
              End Sub)
        Assert.Equal(1, Calls)
    End Sub

    <Fact>
    Public Sub PdfExportWritesAnEncryptedPdfAndKeepsTheOptions()
        Dim Book As New EbookEntity With {.Name = "Secret book"}
        Dim Pdf As String = Path.Combine(Folder, "secret.pdf")
        RunUi(Sub()
                  Dim Window As frmDocument = Open(Book)
                  Editor(Window).Text = "Only for readers with the password."
                  ' Cancel exports nothing and keeps the document as it was.
                  Answers.Enqueue(Sub(f) Press(f, "Cancel"))
                  Click(Window, "itmPDF")
                  ' A cancelled export leaves the document unsaved.
                  Assert.True(Book.IsNew)
                  Answers.Enqueue(Sub(f)
                                      Fill(f, "txtFile", Pdf)
                                      Fill(f, "txtDocumentPassword", "open-me")
                                      Fill(f, "txtPermissionPassword", "owner")
                                      ' The string "None" must equal one of the combo's items for
                                      ' it to be selected.
                                      DirectCast(f.Controls.Find("cboPrinting", True)(0), ComboBox).SelectedItem = "None"
                                      Press(f, "Export")
                                  End Sub)
                  Click(Window, "itmPDF")
              End Sub)
        ' The file carries an /Encrypt entry, it cannot be opened without a password, and it opens
        ' with the document password as one page; the export also stores the three options on the
        ' entity.
        Assert.Contains("/Encrypt", File.ReadAllText(Pdf))
        Assert.ThrowsAny(Of Exception)(Sub() PdfSharp.Pdf.IO.PdfReader.Open(Pdf, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import))
        Assert.Equal(1, PdfSharp.Pdf.IO.PdfReader.Open(Pdf, "open-me", PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import).PageCount)
        Dim Stored As New DocumentEntity(Book.Id)
        Assert.Equal({"open-me", "owner", "None"}, {Stored.Documentpassword, Stored.Permissionpassword, Stored.Printingallowed})
    End Sub

    <Fact>
    Public Sub HeaderSettingsFormatTheWholeHeader()
        RunUi(Sub()
                  Dim Window As frmDocument = Open(New EbookEntity)
                  Answers.Enqueue(Sub(f)
                                      Fill(f, "txtHeaderFooter", "Chapter heading")
                                      Press(f, "Ok")
                                  End Sub)
                  Click(Window, "itmHeader")
                  Answers.Enqueue(Sub(f)
                                      DirectCast(f.Controls.Find("cboHeaderFooter", True)(0), ComboBox).SelectedItem = TXTextControl.HeaderFooterType.FirstPageHeader
                                      DirectCast(f.Controls.Find("chkBold", True)(0), CheckBox).Checked = True
                                      DirectCast(f.Controls.Find("numFontSize", True)(0), NumericUpDown).Value = 16
                                      Press(f, "Ok")
                                  End Sub)
                  Click(Window, "itmHeaderFooterFormat")
                  Dim Header As TXTextControl.HeaderFooter = DirectCast(Editor(Window), TXTextControl.TextControl).HeadersAndFooters.GetItem(TXTextControl.HeaderFooterType.FirstPageHeader)
                  ' In "Chapter heading", "Chapter " is 8 characters, so a selection from 8 to the
                  ' end takes "heading" and shows the format reached past the first word.
                  Header.Selection.Start = 8
                  Header.Selection.Length = Integer.MaxValue
                  Assert.Equal({"heading", "True", "16"}, {Header.Selection.Text, CStr(Header.Selection.Bold), CStr(Header.Selection.FontSize)})
              End Sub)
    End Sub

    <Fact>
    Public Sub SpellCheckChangeAllReplacesEveryCopyEvenWhenTheNewWordStillMatches()
        RunUi(Sub()
                  Dim Window As frmDocument = Open(New EbookEntity)
                  Editor(Window).Text = "london is far, london is big"
                  ' A capitalisation fix: the replacement is found again by the case-blind search.
                  Answers.Enqueue(Sub(f)
                                      ' The first text box of the spelling dialog takes the
                                      ' replacement; both answers are queued first because the
                                      ' check runs modally until its closing OK.
                                      All(f).OfType(Of TextBox)().First().Text = "London"
                                      Press(f, "Change All")
                                  End Sub)
                  Answers.Enqueue(Sub(f) Press(f, "OK"))
                  Click(Window, "itmSpellCheck")
                  Assert.Equal("London is far, London is big", Editor(Window).Text.TrimEnd(ChrW(10)))
              End Sub)
    End Sub

    <Fact>
    Public Sub UndoAndRedoStepThroughEditsAndFormatting()
        RunUi(Sub()
                  Dim Window As frmDocument = Open(New EbookEntity)
                  Dim Text As TXTextControl.TextControl = DirectCast(Editor(Window), TXTextControl.TextControl)
                  ' "Hello " is 6 characters, so Select(6, 5) is "world"; it is made bold, then "
                  ' again" is typed at position 11, the end of the text.
                  Text.Text = "Hello world"
                  Text.Select(6, 5)
                  Click(Window, "itmBold")
                  Text.Select(11, 0)
                  Text.SelectedText = " again"
                  Dim Shown As Func(Of String) = Function()
                                                     Text.Select(6, 5)
                                                     Return Text.Text & "|" & Text.Selection.Bold
                                                 End Function
                  ' The first undo removes the typed words and leaves the bold, the second removes
                  ' the bold, and two redos bring both back; Shown selects "world" again each time
                  ' to read its state.
                  Click(Window, "itmUndo")
                  Assert.Equal("Hello world|True", Shown())
                  Click(Window, "itmUndo")
                  Assert.Equal("Hello world|False", Shown())
                  Click(Window, "itmRedo")
                  Click(Window, "itmRedo")
                  Assert.Equal("Hello world again|True", Shown())
              End Sub)
    End Sub

End Class
