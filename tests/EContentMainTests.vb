Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports EManager
Imports EManager.EntityClasses
Imports EManager.CollectionClasses
Imports EManager.Windows
Imports Xunit

' The content manager's jobs, clicked through frmEContentMain made as the program's start makes it,
' on a data folder and database of the test's own; its messages and dialogs are answered as a user
' would answer them.
Public Class EContentMainTests
    Inherits WindowTests

    ''' <summary>The main window as the program's start makes it, on this test's data folder.</summary>
    Private Overloads Sub RunUi(ByVal Job As Action(Of frmEContentMain))
        ' The data folder and database file are pointed at this test's folder before the window is
        ' constructed, so the window is built on them from the start.
        MyBase.RunUi(Sub()
                         Database.DirectoryPath = Folder
                         Database.DataPath = Path.Combine(Folder, "ETIGERCONTENT.EZC")
                         Dim Main As New frmEContentMain
                         Main.Show()
                         ' Pumping after Show lets the window's pending start-up messages run
                         ' before the job clicks into it.
                         Pump()
                         Job(Main)
                     End Sub)
    End Sub

    ''' <summary>
    ''' The page in front is the first control of ClientPanel, because in Windows Forms index 0 of a
    ''' Controls collection is the top of the z-order.
    ''' </summary>
    Private Shared Function Front(ByVal Main As frmEContentMain) As Control
        Return DirectCast(Member(Main, "ClientPanel"), Control).Controls(0)
    End Function

    <Fact>
    Public Sub EveryPageBringsItsViewWithItsList()
        RunUi(Sub(Main)
                  ' Before any page is clicked, the home page is in front.
                  Assert.IsType(Of uiHomePage)(Front(Main))
                  Saved(New EbookEntity, "Ebook one")
                  Saved(New ArticleEntity, "Article one")
                  ' Each pair names the ribbon page to click and the window member expected in
                  ' front afterwards. The list ends on rbpHome, which leaves uiHome in front.
                  Dim Pages = {Tuple.Create("rbpEbook", "uiEbooks"), Tuple.Create("rbpArticles", "uiArticles"), Tuple.Create("rbpPurchases", "uiContent"),
                               Tuple.Create("rbpTasks", "uiSchedule"), Tuple.Create("rbpContacts", "uiContacts"), Tuple.Create("rbpProjects", "uiProjects"), Tuple.Create("rbpHome", "uiHome")}
                  For Each Page In Pages
                      Click(Main, Page.Item1)
                      ' Same rather than Equal: the front control must be the window's own member
                      ' instance.
                      Assert.Same(Member(Main, Page.Item2), Front(Main))
                  Next
                  ' This is checked after every page was visited. The ebook view holds only the
                  ' ebook and the article view only the article.
                  Assert.Equal({"Ebook one"}, Rows(Of DocumentEntity)(Member(Main, "uiEbooks")).Select(Function(d) d.Name))
                  Assert.Equal({"Article one"}, Rows(Of DocumentEntity)(Member(Main, "uiArticles")).Select(Function(d) d.Name))
              End Sub)
    End Sub

    <Fact>
    Public Sub EbookAndArticleItemsMakeRefreshAndDelete()
        RunUi(Sub(Main)
                  Click(Main, "rbpEbook")
                  ' Both items must open one document editor on an Ebook document. Single fails
                  ' when none or several are open, so each editor is closed before the next item.
                  For Each Item In {"itmNewEbook", "itmNewEbookTemp"}
                      Click(Main, Item)
                      Dim Editor As frmDocument = Application.OpenForms.OfType(Of frmDocument)().Single()
                      Assert.Equal(DocumentTypes.Ebook, CType(Member(Editor, "Doc"), DocumentEntity).Discrimator)
                      Editor.Close()
                  Next
                  ' Each triple gives the page, the list member and the word that ends its item
                  ' names, for example itmRefreshEbook and itmDeleteEbook.
                  For Each Kind In {Tuple.Create("rbpEbook", "uiEbooks", "Ebook"), Tuple.Create("rbpArticles", "uiArticles", "Article")}
                      Click(Main, Kind.Item1)
                      Dim List As Control = Member(Main, Kind.Item2)
                      ' CType on the first branch gives VB's If one common type, DocumentEntity,
                      ' for both entity kinds.
                      Saved(If(Kind.Item3 = "Ebook", CType(New EbookEntity, DocumentEntity), New ArticleEntity), "Saved " & Kind.Item3)
                      ' The row was saved after the page came up, so the list shows it only after
                      ' Refresh.
                      Click(Main, "itmRefresh" & Kind.Item3)
                      Assert.Equal({"Saved " & Kind.Item3}, Rows(Of DocumentEntity)(List).Select(Function(d) d.Name))
                      SelectRows(List, 0)
                      ' The Yes for the delete confirmation is queued before the click that brings
                      ' the confirmation up.
                      Answers.Enqueue(Sub(f) Press(f, "Yes"))
                      Click(Main, "itmDelete" & Kind.Item3)
                      Assert.Empty(Rows(Of DocumentEntity)(List))
                  Next
                  ' Both kinds are gone from the database too, not only from their lists.
                  Assert.Equal(0, DocumentEntity.GetEbooks().Count + DocumentEntity.GetArticles().Count)
              End Sub)
    End Sub

    <Fact>
    Public Sub ReminderItemsMakeAndDelete()
        RunUi(Sub(Main)
                  Click(Main, "rbpTasks")
                  Answers.Enqueue(Sub(f)
                                      f.Controls("Subject").Text = "Call the writer"
                                      Press(f, "OK")
                                  End Sub)
                  Click(Main, "itmNewReminder")
                  Dim Schedule As Control = Member(Main, "uiSchedule")
                  Assert.Equal({"Call the writer"}, Rows(Of ReminderEntity)(Schedule).Select(Function(r) r.Subject))
                  SelectRows(Schedule, 0)
                  Answers.Enqueue(Sub(f) Press(f, "Yes"))
                  Click(Main, "itmDeleteReminder")
                  Assert.Empty(Rows(Of ReminderEntity)(Schedule))
                  ' GetMulti with no filter reads every stored reminder. The database is this
                  ' test's own, so 0 shows the delete reached it.
                  Dim Fetched As New ReminderCollection
                  Fetched.GetMulti(Nothing)
                  Assert.Equal(0, Fetched.Count)
              End Sub)
    End Sub

    ''' <summary>
    ''' A task is made through the task form, drawn along the time line by its dates in every scale,
    ''' changed through Open and deleted.
    ''' </summary>
    <Fact>
    Public Sub ProjectTaskIsMadeShownByItsDatesChangedAndDeleted()
        RunUi(Sub(Main)
                  ' The project is saved first so the task form can list it. It is this database's
                  ' only project, which is why index 0 is picked below.
                  Dim Project As New ProjectsEntity With {.Projectname = "Book launch"}
                  Project.Save()
                  ' This task, dated before today with no project, is loaded when the page opens.
                  ' It serves as the reference bar for the position checks.
                  Dim Before As New ProjectoutsourceEntity With {.Task = "Earlier", .Startdate = Date.Today.AddDays(-3), .Enddate = Date.Today.AddDays(-2)}
                  Before.Save()
                  Click(Main, "rbpProjects")
                  ' The new task runs from today plus 2 to today plus 6, which is five days
                  ' counting both ends.
                  Dim Start As Date = Date.Today.AddDays(2)
                  Answers.Enqueue(Sub(f)
                                      f.Controls("Task").Text = "Cover art"
                                      DirectCast(f.Controls("Start"), DateTimePicker).Value = Start
                                      DirectCast(f.Controls("End"), DateTimePicker).Value = Start.AddDays(4)
                                      DirectCast(f.Controls("Project"), ComboBox).SelectedIndex = 0
                                      Press(f, "OK")
                                  End Sub)
                  Click(Main, "itmNewProjectTask")
                  Dim Timeline As uiProjectTimeline = Member(Main, "uiProjects")
                  Dim Task As ProjectoutsourceEntity = Timeline.Tasks.Cast(Of ProjectoutsourceEntity)().Single(Function(t) t.Task = "Cover art")
                  Dim Stored As New ProjectoutsourceEntity(Task.Id)
                  Assert.Equal(Start, Stored.Startdate)
                  ' Both keys are trimmed, so padding in either stored value does not break the
                  ' match.
                  Assert.Equal(Trim(Project.Id), Trim(Stored.Projectid))

                  ' BarOf is a non-public method of the timeline, called by reflection. It gives a
                  ' task's drawn rectangle in the current scale.
                  Dim BarOf = Function(Of_ As ProjectoutsourceEntity) CType(GetType(uiProjectTimeline).GetMethod("BarOf", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Timeline, {Of_}), Drawing.RectangleF)
                  Dim Earlier As ProjectoutsourceEntity = Timeline.Tasks.Cast(Of ProjectoutsourceEntity)().Single(Function(t) t.Task = "Earlier")
                  Dim Scales = {Tuple.Create("DayView", 1.0), Tuple.Create("WeekView", 7.0)}
                  For Each Scale In Scales
                      CallByName(Timeline, Scale.Item1, CallType.Method)
                      ' The assertions take 48 width units per day. The task covers 5 days, so its
                      ' bar is 240 wide at day scale and 240 / 7 ≈ 34.286 at week scale, checked
                      ' to three decimals.
                      Assert.Equal(5 * 48 / Scale.Item2, BarOf(Task).Width, 3)
                      ' Earlier starts at today minus 3 and the task at today plus 2, also 5 days
                      ' apart, so their left edges differ by 240 / scale.
                      Assert.Equal(5 * 48 / Scale.Item2, BarOf(Task).X - BarOf(Earlier).X, 3)
                      Assert.True(BarOf(Task).Y > BarOf(Earlier).Y)
                  Next
                  Timeline.MonthView()
                  ' Month scale divides by the days in the start's month, for example 240 / 30 = 8
                  ' in a 30-day month. Precision 0 compares after rounding.
                  Assert.Equal(5 * 48 / Date.DaysInMonth(Start.Year, Start.Month), BarOf(Task).Width, 0)

                  ' A click on the task's row selects it; Open changes it through the same form.
                  Dim Row As Integer = CInt(BarOf(Task).Y) + 2
                  ' Control's protected OnMouseDown is invoked as a left click. Its Y is two units
                  ' below the bar's top, inside the task's row.
                  GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Timeline, {New MouseEventArgs(MouseButtons.Left, 1, 300, Row, 0)})
                  Assert.Same(Task, Timeline.SelectedTask)
                  Answers.Enqueue(Sub(f)
                                      f.Controls("Status").Text = "Started"
                                      Press(f, "OK")
                                  End Sub)
                  ' Open reuses the task form, and the changed Status must reach the stored row.
                  Click(Main, "itmOpenProjectTask")
                  Assert.Equal("Started", New ProjectoutsourceEntity(Task.Id).Status)

                  Answers.Enqueue(Sub(f) Press(f, "Yes"))
                  Click(Main, "itmDeleteProjectTask")
                  Assert.Equal({"Earlier"}, Timeline.Tasks.Cast(Of ProjectoutsourceEntity)().Select(Function(t) t.Task))
                  ' Fetching the deleted Id leaves the entity new, meaning no row was found.
                  Assert.True(New ProjectoutsourceEntity(Task.Id).IsNew)
              End Sub)
    End Sub

    <Fact>
    Public Sub PurchasedContentIsAddedScannedSearchedAndDeleted()
        RunUi(Sub(Main)
                  ' One file sits at the top of the folder and two one level down in more, so the
                  ' scan must reach into subfolders.
                  Dim Files As String = Path.Combine(Folder, "bought")
                  Directory.CreateDirectory(Path.Combine(Files, "more"))
                  File.WriteAllText(Path.Combine(Files, "guide.txt"), "a guide")
                  File.WriteAllText(Path.Combine(Files, "more", "report.pdf"), "a report")
                  File.WriteAllText(Path.Combine(Files, "more", "notes.txt"), "notes")
                  Click(Main, "rbpPurchases")
                  Dim List As Control = Member(Main, "uiContent")
                  Answers.Enqueue(Sub(f) ChooseFile(f, Path.Combine(Files, "guide.txt")))
                  Click(Main, "itmPurchasedNew")
                  Dim Editor As frmContent = Application.OpenForms.OfType(Of frmContent)().Single()
                  Editor.Close()
                  ' The row's Name is the chosen file's name without its extension.
                  Assert.Equal({"guide"}, Rows(Of ResellercontentEntity)(List).Select(Function(c) c.Name))
                  Assert.True(ResellercontentEntity.CheckFileLocation(Path.Combine(Files, "guide.txt")))

                  ' The scan finds the two files not yet recorded and records them.
                  Click(Main, "itmPurchasedScan")
                  ' The scan window is still open after Click returns. It is found among the open
                  ' forms and driven directly.
                  Dim Scan As frmContentSearch = Application.OpenForms.OfType(Of frmContentSearch)().Single()
                  Scan.Controls("txtFolder").Text = Files
                  Press(Scan, "Scan")
                  ' The two checked files are report.pdf and notes.txt. guide.txt is left out
                  ' because it is already recorded.
                  Assert.Equal(2, DirectCast(Scan.Controls("lstFiles"), CheckedListBox).CheckedItems.Count)
                  Press(Scan, "Record")
                  Scan.Close()
                  Click(Main, "itmPurchasedRefresh")
                  Assert.Equal(3, Rows(Of ResellercontentEntity)(List).Count)
                  ' Each record has a copy in the data folder named by its Id.
                  Assert.All(Rows(Of ResellercontentEntity)(List), Sub(c) Assert.True(File.Exists(Database.DirectoryPath & "\" & c.Id)))

                  Answers.Enqueue(Sub(f)
                                      f.Controls("File Type").Text = "txt"
                                      Press(f, "OK")
                                  End Sub)
                  Click(Main, "itmPurchasedSearch")
                  ' A File Type of txt keeps guide and notes. Row order is not asserted, hence the
                  ' sort.
                  Assert.Equal({"guide", "notes"}, Rows(Of ResellercontentEntity)(List).Select(Function(c) c.Name).OrderBy(Function(n) n))

                  ' Rows 0 and 1 are both selected, so one confirmed delete removes both.
                  SelectRows(List, 0, 1)
                  Answers.Enqueue(Sub(f) Press(f, "Yes"))
                  Click(Main, "itmPurchasedDelete")
                  Assert.Empty(Rows(Of ResellercontentEntity)(List))
                  Dim Left As New ResellercontentCollection
                  Left.GetMulti(Nothing)
                  ' Only the pdf, which the search had hidden from the list, stays in the
                  ' database.
                  Assert.Equal({"report"}, Left.Cast(Of ResellercontentEntity)().Select(Function(c) c.Name))
              End Sub)
    End Sub

    <Fact>
    Public Sub PurchasedContentsEditorDeletesTheCopyOfItsFile()
        RunUi(Sub(Main)
                  Dim Bought As String = Path.Combine(Folder, "guide.txt")
                  File.WriteAllText(Bought, "a guide")
                  Click(Main, "rbpPurchases")
                  Answers.Enqueue(Sub(f) ChooseFile(f, Bought))
                  Click(Main, "itmPurchasedNew")
                  ' The copy's path is the data folder plus the record's Id, and it holds the
                  ' original's text.
                  Dim Stored As String = Database.DirectoryPath & "\" & Rows(Of ResellercontentEntity)(Member(Main, "uiContent")).Single().Id
                  Assert.Equal("a guide", File.ReadAllText(Stored))
                  Answers.Enqueue(Sub(f) Press(f, "Yes"))
                  ' The editor opened by itmPurchasedNew is still open. Its own Delete, confirmed
                  ' with Yes, must remove the copy and leave the chosen original.
                  Click(Application.OpenForms.OfType(Of frmContent)().Single(), "itmDelete")
                  Assert.False(File.Exists(Stored))
                  Assert.True(File.Exists(Bought))
              End Sub)
    End Sub

    <Fact>
    Public Sub SkinChosenIsStoredAndTakenUpAtTheNextStart()
        ' Kept outside both runs so the second run can compare with the first run's choice.
        Dim Chosen As String = Nothing
        RunUi(Sub(Main)
                  Dim Skins As DevExpress.XtraBars.RibbonGalleryBarItem = Member(Main, "rgbiSkins")
                  Dim Office As DevExpress.XtraBars.Ribbon.GalleryItem = Skins.Gallery.Groups(1).Items.First()
                  ' The gallery's click handler is non-public. It is called by reflection with
                  ' arguments built for the chosen item, as a gallery click would raise them.
                  Main.GetType().GetMethod("rgbiSkins_Gallery_ItemClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main, {Skins, New DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs(Skins.Gallery, Office)})
                  ' The choice is stored as the item's caption under the key LookFeel.
                  Assert.Equal(Office.Caption, New AppinfoEntity("LookFeel").Propertyvalue)
                  Chosen = Office.Caption
                  Click(Main, "itmCloseApplication")
                  Assert.False(Main.Visible)
              End Sub)
        ' A fresh window is built on the same folder, and the default look and feel must then
        ' carry the stored skin.
        RunUi(Sub(Main) Assert.Equal(Chosen, DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName))
    End Sub

    <Fact>
    Public Sub BackupWritesTheDataFolderToAnArchive()
        RunUi(Sub(Main)
                  ' The archive goes beside the data folder, not inside it, named after the
                  ' folder; it is deleted below because it lies outside the folder.
                  Dim Archive As String = Path.Combine(Folder, "..", Path.GetFileName(Folder) & ".zip")
                  Answers.Enqueue(Sub(f) ChooseFile(f, Archive))
                  Click(Main, "itmBackup")
                  Using Zip As Compression.ZipArchive = Compression.ZipFile.OpenRead(Archive)
                      Assert.Contains("ETIGERCONTENT.EZC", Zip.Entries.Select(Function(e) e.FullName))
                  End Using
                  File.Delete(Archive)

                  ' An archive that can't be written, here in a folder that is gone, is reported.
                  Answers.Enqueue(Sub(f) ChooseFile(f, Path.Combine(Folder, "gone", "backup.zip")))
                  Answers.Enqueue(Sub(f) Press(f, "OK"))
                  Click(Main, "itmBackup")
                  ' The error may come after Click returns, so messages are pumped up to 100 times
                  ' until its caption appears in Seen.
                  For i As Integer = 1 To 100
                      If Seen.Contains("Data Backup Error") Then Exit For
                      Pump()
                  Next
                  ' The error must be the last caption seen, answered by the OK queued above.
                  Assert.Equal("Data Backup Error", Seen.Last())
              End Sub)
    End Sub

End Class
