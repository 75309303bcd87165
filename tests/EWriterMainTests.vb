Imports System.IO
Imports System.IO.Compression
Imports System.Windows.Forms
Imports EManager
Imports EManager.EntityClasses
Imports EManager.Windows
Imports Xunit

' The writer window's jobs, clicked through frmEWriterMain built as eWriterPro.Main builds it, on a
' data folder and database of the test's own; its messages and dialogs are answered as a user would.
Public Class EWriterMainTests
    Inherits WindowTests

    Private Overloads Sub RunUi(ByVal Job As Action(Of frmEWriterMain))
        ' OpenMain runs inside the base class's UI run, so the job gets a window that is already
        ' shown.
        MyBase.RunUi(Sub() Job(OpenMain()))
    End Sub

    ''' <summary>
    ''' The window as eWriterPro.Main makes it, on this test's data folder; the trial message is
    ''' answered with OK.
    ''' </summary>
    Private Function OpenMain() As frmEWriterMain
        ' The data paths are set before the window is constructed, so it is built on this test's
        ' folder.
        Database.DirectoryPath = Folder
        Database.DataPath = Path.Combine(Folder, "ETIGERCONTENT.EZC")
        Dim Main As New frmEWriterMain
        Main.SoftwareTitle = "eWriter pro"
        Main.SkinName = frmEWriterMain.Skins.SteelPink
        Main.WebLink = "http://ewriter-books.example/ewriter/index.html"
        ' The trial message appears while the window is shown, so its OK is queued before Show.
        Answers.Enqueue(Sub(f) Press(f, "OK"))
        Main.Show()
        Pump()
        Return Main
    End Function

    <Fact>
    Public Sub ListsShowTheDatabasesEbooksAndArticles()
        RunUi(Sub(Main)
                  ' The window's caption is the SoftwareTitle set before Show.
                  Assert.Equal("eWriter pro", Main.Text)
                  Saved(New EbookEntity, "Ebook one")
                  Saved(New ArticleEntity, "Article one")
                  Click(Main, "rbpEbook")
                  ' The rows come back as Object and are cast to DocumentEntity to read their
                  ' names.
                  Assert.Equal({"Ebook one"}, Rows(Of Object)(Member(Main, "uiEbooks")).Select(Function(d) CType(d, DocumentEntity).Name))
                  Click(Main, "rbpArticles")
                  Assert.Equal({"Article one"}, Rows(Of Object)(Member(Main, "uiArticles")).Select(Function(d) CType(d, DocumentEntity).Name))
              End Sub)
    End Sub

    <Fact>
    Public Sub NewOpenAndDeleteAnEbook()
        RunUi(Sub(Main)
                  Dim List As Control = Member(Main, "uiEbooks")
                  Click(Main, "rbpEbook")
                  Click(Main, "itmNewEbook")
                  Dim Editor As Form = Application.OpenForms.OfType(Of frmDocument)().Single()
                  ' Find with True searches nested controls, and the first match is the editor's
                  ' text control.
                  Editor.Controls.Find("TextControl", True)(0).Text = "Chapter one"
                  ' Saving a new document asks for its name. This answer fills txtName and
                  ' confirms.
                  Answers.Enqueue(Sub(f)
                                      f.Controls.Find("txtName", True)(0).Text = "My book"
                                      Press(f, "OK")
                                  End Sub)
                  Click(Editor, "itmSave")
                  Editor.Close()
                  Dim Book As DocumentEntity = Rows(Of Object)(List).Cast(Of DocumentEntity)().Single()
                  Assert.Equal("My book", Book.Name)
                  ' The document's text is stored in a file in the data folder named by its Id.
                  Dim BookFile As String = Database.DirectoryPath & "\" & Book.Id
                  Assert.True(File.Exists(BookFile))

                  SelectRows(List, 0)
                  Click(Main, "itmOpenEbook")
                  Editor = Application.OpenForms.OfType(Of frmDocument)().Single()
                  ' Contains rather than Equal: the reopened text must include what was typed.
                  Assert.Contains("Chapter one", Editor.Controls.Find("TextControl", True)(0).Text)
                  Editor.Close()

                  SelectRows(List, 0)
                  Answers.Enqueue(Sub(f) Press(f, "Yes"))
                  Click(Main, "itmDeleteEbook")
                  Assert.Empty(Rows(Of Object)(List))
                  Assert.Equal(0, DocumentEntity.GetEbooks().Count)
                  ' Deleting the ebook also removes its file.
                  Assert.False(File.Exists(BookFile))

                  ' The New button's arrow opens its menu, whose New from Template opens an editor.
                  All(Main).OfType(Of Button)().Single(Function(b) b.Visible AndAlso b.Text = "▾").PerformClick()
                  ' The items behind itmNewEbookTemp are read from BarItem's non-public field
                  ' shown. The visible one is New from Template.
                  Dim Shown As IEnumerable = GetType(DevExpress.XtraBars.BarItem).GetField("shown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Member(Main, "itmNewEbookTemp"))
                  Shown.OfType(Of ToolStripItem)().Single(Function(t) t.Visible).PerformClick()
                  Pump()
                  ' Single holds because every earlier editor was closed.
                  Assert.Single(Application.OpenForms.OfType(Of frmDocument)())
              End Sub)
    End Sub

    <Fact>
    Public Sub RemindersAreSavedAndShownByView()
        RunUi(Sub(Main)
                  Dim Schedule As Control = Member(Main, "uiSchedule")
                  ' NewAt queues the filled form's answer, then clicks itmNewReminder to open the
                  ' form.
                  Dim NewAt = Sub(Subject As String, Start As Date)
                                  Answers.Enqueue(Sub(f)
                                                      f.Controls("Subject").Text = Subject
                                                      DirectCast(f.Controls("Start"), DateTimePicker).Value = Start
                                                      DirectCast(f.Controls("End"), DateTimePicker).Value = Start.AddHours(1)
                                                      Press(f, "OK")
                                                  End Sub)
                                  Click(Main, "itmNewReminder")
                              End Sub
                  Click(Main, "rbpTasks")
                  NewAt("Today", Date.Today.AddHours(10))
                  ' A reminder 400 days ahead lies outside every view below, so only the 10:00 one
                  ' today is ever shown.
                  NewAt("Next year", Date.Today.AddDays(400))
                  Dim Fetched As New EManager.CollectionClasses.ReminderCollection
                  Fetched.GetMulti(Nothing)
                  Assert.Equal(2, Fetched.Count)

                  ' The work week leaves out weekends, so on a Saturday or Sunday today's reminder
                  ' is not shown there and 0 is expected.
                  Dim WorkDay As Integer = If(Date.Today.DayOfWeek = DayOfWeek.Saturday OrElse Date.Today.DayOfWeek = DayOfWeek.Sunday, 0, 1)
                  For Each View In {Tuple.Create("itmDayReminder", 1), Tuple.Create("itmReminderWeek", 1), Tuple.Create("itmReminderWorkWeek", WorkDay), Tuple.Create("itmReminderMonth", 1)}
                      Click(Main, View.Item1)
                      Assert.Equal(View.Item2, Rows(Of Object)(Schedule).Count)
                  Next

                  Click(Main, "itmDayReminder")
                  ' The row object is changed in place, and itmReminderSave writes it to the
                  ' database.
                  CType(Rows(Of Object)(Schedule)(0), ReminderEntity).Location = "Office"
                  Click(Main, "itmReminderSave")
                  Dim Reminder As ReminderEntity = CType(Rows(Of Object)(Schedule)(0), ReminderEntity)
                  Assert.Equal("Office", New ReminderEntity(Reminder.Id).Location)

                  SelectRows(Schedule, 0)
                  Answers.Enqueue(Sub(f) Press(f, "Yes"))
                  Click(Main, "itmDeleteReminder")
                  Assert.Empty(Rows(Of Object)(Schedule))
                  Fetched.GetMulti(Nothing)
                  ' Deleting today's reminder leaves only the one 400 days ahead.
                  Assert.Equal(1, Fetched.Count)
              End Sub)
    End Sub

    <Fact>
    Public Sub BackupAndRestoreRoundTripAndBadArchivesAreRefused()
        RunUi(Sub(Main)
                  Dim Archive As String = Folder & ".zip"
                  ' Kept is saved before the backup and After backup after it, so a restore should
                  ' bring back only Kept.
                  Saved(New EbookEntity, "Kept")
                  Answers.Enqueue(Sub(f) ChooseFile(f, Archive))
                  Click(Main, "itmBackup")
                  Using Zip As ZipArchive = ZipFile.OpenRead(Archive)
                      Assert.Contains("ETIGERCONTENT.EZC", Zip.Entries.Select(Function(e) e.FullName))
                  End Using
                  Saved(New EbookEntity, "After backup")

                  Dim NotAZip As String = Folder & ".text.zip"
                  File.WriteAllText(NotAZip, "not an archive")
                  Dim NoDatabase As String = Folder & ".empty.zip"
                  ' This makes a valid archive with no entries, so it has no database file.
                  ZipFile.Open(NoDatabase, ZipArchiveMode.Create).Dispose()
                  For Each Bad As String In {NotAZip, NoDatabase}
                      ' Answers are taken in the order forms appear: an OK for a message shown
                      ' before the file dialog, then the file choice.
                      Answers.Enqueue(Sub(f) Press(f, "OK"))
                      Answers.Enqueue(Sub(f) ChooseFile(f, Bad))
                      ' The refusal is answered on the UI thread, where the user can reach it past the progress dialog.
                      If Bad = NoDatabase Then Answers.Enqueue(Sub(f)
                                                                   Assert.False(f.InvokeRequired)
                                                                   Press(f, "OK")
                                                               End Sub)
                      Click(Main, "itmRestore")
                      ' A refused archive leaves the database as it was, with both ebooks.
                      Assert.Equal(2, DocumentEntity.GetEbooks().Count)
                  Next
                  Assert.Contains("Backup File Error", Seen)

                  Answers.Enqueue(Sub(f) Press(f, "OK"))
                  Answers.Enqueue(Sub(f) ChooseFile(f, Archive))
                  Click(Main, "itmRestore")
                  ' The restore runs behind a progress dialog, so messages are pumped up to 100
                  ' times until no progress dialog is visible.
                  For i As Integer = 1 To 100
                      If Not Application.OpenForms.OfType(Of dlgProgress)().Any(Function(p) p.Visible) Then Exit For
                      Pump()
                  Next
                  Assert.Equal({"Kept"}, DocumentEntity.GetEbooks().Cast(Of DocumentEntity)().Select(Function(d) d.Name))
              End Sub)
    End Sub

    <Fact>
    Public Sub TrialCounterCountsDownAndRefusesAtZero()
        RunUi(Sub(Main)
                  Assert.Contains("Trial Period", Seen)
                  Dim Trial As New ActivationEntity
                  ' The trial count lives in the activation row keyed "Tiger EWriter". After one
                  ' start it reads 15.
                  Assert.True(Trial.FetchUsingPK("Tiger EWriter"))
                  Assert.Equal(15, CInt(Trial.Trialperiod))
                  ' Setting the count to 0 makes the next start find the trial used up.
                  Trial.Trialperiod = 0
                  Trial.Save()
                  Main.Close()
              End Sub)
        ' Seen is cleared so the second run's captions are checked alone.
        Seen.Clear()
        RunUi(Sub(Main)
                  ' At zero, Trial Ended is the only message, and the window is left hidden.
                  Assert.Equal({"Trial Ended"}, Seen)
                  Assert.False(Main.Visible)
              End Sub)
    End Sub

End Class
