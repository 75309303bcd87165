' Drives the main ribbon window: the constructor builds the data collections, background workers
' and views once, and Load places all views in one client panel, where the ribbon page in use
' decides which view is in front. Lists are fetched lazily: opening a page whose collection is
' empty fetches it, directly for contacts, projects and reminders, and through a BackgroundWorker
' with the progress dialog for ebooks, articles and purchased content. For those three, the
' completion handler hands the new collection to the view and closes the dialog. The data layer's
' connection string is set in the constructor before any fetch, and Load sets up the database
' before any view is placed. Detail windows get callbacks into this form, so deletes, saves and
' new items show in the lists. The skin chosen in the gallery is applied at once and stored as a
' setting that the next start reads.
Imports System.ComponentModel
Imports EManager.EntityClasses
Imports EManager.CollectionClasses

Partial Public Class frmEContentMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below bind to the views' events; the binding
    ''' takes effect when the constructor assigns each field.
    ''' </summary>
    Private WithEvents uiEbooks As uiDocumentList
    ''' <summary>
    ''' Same control type as uiEbooks; only this instance's events reach the article handlers, so a
    ''' document opened from it gets the article list and the new-article callback.
    ''' </summary>
    Private WithEvents uiArticles As uiDocumentList
    Private WithEvents uiContacts As uiContacts
    Private WithEvents uiSchedule As uiReminders
    Private WithEvents uiProjects As uiProjectTimeline
    Private WithEvents uiContent As uiPurchasedContent

#Region "Start and Pages"

    ''' <summary>
    ''' Creates the data fields, the progress dialog, the workers and the views, connects the data
    ''' layer before anything is fetched, fills the skin gallery and opens on the Home page.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Every collection starts empty, so the first visit to its page sees Count = 0 and starts
        ' the fetch in RibbonControl_SelectedPageChanged.
        Data = New Database
        Ebooks = New DocumentCollection
        Articles = New DocumentCollection
        Contacts = New ContactCollection
        Projects = New ProjectoutsourceCollection
        Reminders = New ReminderCollection
        Content = New ResellercontentCollection
        Progress = New dlgProgress
        ' One worker per list, since a BackgroundWorker runs only one job at a time; their DoWork
        ' and RunWorkerCompleted handlers are bound by Handles clauses further down.
        LoadEbookWorker = New BackgroundWorker
        LoadArticleWorker = New BackgroundWorker
        LoadContentWorker = New BackgroundWorker
        ' Created with the other views and added to the panel last in Load.
        uiHome = New uiHomePage
        uiEbooks = New uiDocumentList
        uiArticles = New uiDocumentList
        uiContacts = New Global.EManager.Windows.uiContacts
        uiSchedule = New uiReminders
        uiProjects = New uiProjectTimeline
        uiContent = New uiPurchasedContent
        ' LLBLGen self-servicing reads this global connection string on every fetch and save.
        EManager.HelperClasses.DbUtils.ActualConnectionString = Me.Data.GetConnection
        ' Skin previews are painted once here rather than each time the gallery opens.
        InitSkinGallery()
        ' Home is the first page; Load also brings uiHome to the front, so the first page and the
        ' first view agree.
        Me.RibbonControl.SelectedPage = Me.RibbonControl.Pages.Item(0)
    End Sub

    ''' <summary>
    ''' Sets up the database (a failure closes the window), applies the stored skin and places the
    ''' views, all filling the client panel; a page brings its view to the front.
    ''' </summary>
    Private Sub frmEContentMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Both icons are optional settings; when one is absent the designer's icon stays.
            If ApplicationSetting.SoftwareIcon IsNot Nothing Then Me.Icon = ApplicationSetting.SoftwareIcon
            If ApplicationSetting.RibbonIcon IsNot Nothing Then Me.RibbonControl.ApplicationIcon = ApplicationSetting.RibbonIcon
            ' A False result ends start-up: the form closes before the skin is read or any view is
            ' added.
            If Not Me.Data.SetupDatabase Then
                Me.Close()
                Exit Sub
            End If
            ' Building the entity with the key "LookFeel" fetches that row; IsNew is True when no
            ' row exists, as on a first run, and the default skin stays.
            Dim Look As New AppinfoEntity("LookFeel")
            If Not Look.IsNew Then Me.DefaultLookAndFeel1.LookAndFeel.SetSkinStyle(Look.Propertyvalue)
            ' All views fill the same panel, so only the one in front is visible; a control added
            ' later sits lower in the z-order, which is why Home is brought up explicitly below.
            For Each View As Control In New Control() {uiEbooks, uiArticles, uiContacts, uiSchedule, uiProjects, uiContent, uiHome}
                View.Dock = DockStyle.Fill
                Me.ClientPanel.Controls.Add(View)
            Next
            Me.uiHome.BringToFront()
        Catch ex As Exception
            ' A failure in any step above shows its full text, and the form stays open with
            ' whatever views were already added.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Pages are matched by their caption. A list is fetched when its page opens while it is empty.
    ''' </summary>
    Private Sub RibbonControl_SelectedPageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonControl.SelectedPageChanged
        ' Captions must match exactly; a page with any other caption changes nothing, and the
        ' previous view stays in front.
        Select Case Me.RibbonControl.SelectedPage.Text
            Case "Home"
                Me.uiHome.BringToFront()
            Case "Ebooks"
                ' Count = 0 stands for "not loaded yet", so a list that really is empty is fetched
                ' again each time its page opens; the Refresh buttons reload regardless of count.
                If Me.Ebooks.Count = 0 Then Me.LoadEbooks()
                Me.uiEbooks.BringToFront()
            Case "Articles"
                If Me.Articles.Count = 0 Then Me.LoadArticles()
                Me.uiArticles.BringToFront()
            Case "Purchased"
                If Me.Content.Count = 0 Then Me.LoadContent()
                Me.uiContent.BringToFront()
            Case "Reminders"
                ' Fetched on the UI thread; GetMulti(Nothing) applies no filter, so every reminder
                ' is read.
                If Me.Reminders.Count = 0 Then Me.Reminders.GetMulti(Nothing)
                ' The collection is handed to the view on every visit, not only after a fetch.
                Me.uiSchedule.ReminderList = Me.Reminders
                Me.uiSchedule.BringToFront()
            Case "Outsource"
                If Me.Contacts.Count = 0 Then Me.LoadContacts()
                Me.uiContacts.BringToFront()
            Case "Projects"
                If Me.Projects.Count = 0 Then Me.LoadProjects()
                Me.uiProjects.BringToFront()
        End Select
    End Sub

    ''' <summary>
    ''' Do not call while the worker still runs: RunWorkerAsync throws when it is busy. The progress
    ''' dialog closes when the worker completes.
    ''' </summary>
    Private Sub RunLoad(ByVal Worker As BackgroundWorker, ByVal What As String)
        ' RunWorkerAsync throws InvalidOperationException when the worker is busy, so a second
        ' Refresh during a load fails here before the dialog text changes.
        Worker.RunWorkerAsync()
        ' What is inserted into the message; for example, "ebooks" gives "Please wait while ebooks
        ' are loaded...".
        Me.Progress.LabelText = "Please wait while " & What & " are loaded..."
        Me.Progress.StartProgress()
    End Sub

    Private Sub LoadEbooks()
        ' The view is emptied first so that old rows are not shown during the fetch; the completed
        ' handler gives it the new collection.
        Me.uiEbooks.Documents = Nothing
        Me.RunLoad(Me.LoadEbookWorker, "ebooks")
    End Sub

    Private Sub LoadArticles()
        Me.uiArticles.Documents = Nothing
        Me.RunLoad(Me.LoadArticleWorker, "articles")
    End Sub

    Private Sub LoadContacts()
        ' Fetched on the UI thread, and the same collection object is handed to the view.
        Me.Contacts.GetMulti(Nothing)
        Me.uiContacts.ContactList = Me.Contacts
    End Sub

    Private Sub LoadProjects()
        Me.Projects.GetMulti(Nothing)
        Me.uiProjects.Tasks = Me.Projects
    End Sub

#End Region

#Region "Documents"

    ''' <summary>
    ''' A Nothing document is ignored. The document window takes the row out of List when the
    ''' document is deleted, adds a new document to List when it is saved, and opens another new
    ''' document of the kind.
    ''' </summary>
    Private Sub OpenDocument(ByVal Document As DocumentEntity, ByVal List As uiDocumentList, ByVal NewDocument As frmDocument.NewDoc)
        ' Nothing arrives from the Open buttons when no row is selected.
        If Document Is Nothing Then Exit Sub
        Dim Form As New frmDocument(Document)
        ' Any exception from RemoveRow is swallowed, so a delete is never reported as failed
        ' because of the list, for example after the list was reloaded.
        Form.SetDelete(Sub(d As DocumentEntity)
                           Try
                               List.RemoveRow(d)
                           Catch ex As Exception
                           End Try
                       End Sub)
        ' Only a document whose IsNew is still True when the callback runs is added; one already
        ' stored is already in the list.
        Form.SetSave(Sub(d As DocumentEntity)
                         If d.IsNew Then List.Documents.Add(d)
                     End Sub)
        ' NewDocument is NewEbook or NewArticle, so asking for a new document from an ebook window
        ' opens another ebook window, wired the same way.
        Form.SetNew(NewDocument)
        Form.Show()
    End Sub

    Private Sub OpenEbook(ByVal Document As DocumentEntity)
        ' Ebooks go to uiEbooks, with NewEbook as the callback for further new documents.
        Me.OpenDocument(Document, Me.uiEbooks, AddressOf Me.NewEbook)
    End Sub

    Private Sub OpenArticle(ByVal Document As DocumentEntity)
        Me.OpenDocument(Document, Me.uiArticles, AddressOf Me.NewArticle)
    End Sub

    Private Sub NewEbook()
        ' A blank EbookEntity is passed as a DocumentEntity; the list and callback chosen by
        ' OpenEbook decide where it appears once saved.
        Me.OpenEbook(New EbookEntity)
    End Sub

    Private Sub NewArticle()
        Me.OpenArticle(New ArticleEntity)
    End Sub

    Private Sub uiEbooks_OpenDocument_Clicked(ByVal Document As DocumentEntity) Handles uiEbooks.OpenDocument_Clicked
        Me.OpenEbook(Document)
    End Sub

    Private Sub uiArticles_OpenDocument_Clicked(ByVal Document As DocumentEntity) Handles uiArticles.OpenDocument_Clicked
        Me.OpenArticle(Document)
    End Sub

    ''' <summary>
    ''' Both ribbon items bound here open a blank ebook.
    ''' </summary>
    Private Sub itmNewEbook_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewEbook.ItemClick, itmNewEbookTemp.ItemClick
        Me.NewEbook()
    End Sub

    Private Sub itmNewArticle_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewArticle.ItemClick, itmATemplate.ItemClick
        Me.NewArticle()
    End Sub

    Private Sub RibbonPageGroup3_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPageGroup3.CaptionButtonClick
        Me.NewArticle()
    End Sub

    ''' <summary>
    ''' Reloads even when rows are present; see RunLoad for a click while a load is still running.
    ''' </summary>
    Private Sub itmRefreshEbook_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmRefreshEbook.ItemClick
        Me.LoadEbooks()
    End Sub

    Private Sub itmRefreshArticle_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmRefreshArticle.ItemClick
        Me.LoadArticles()
    End Sub

    Private Sub itmDeleteEbook_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDeleteEbook.ItemClick
        Me.uiEbooks.DeleteSelected()
    End Sub

    Private Sub itmDeleteArticle_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDeleteArticle.ItemClick
        Me.uiArticles.DeleteSelected()
    End Sub

#End Region

#Region "Reminders, Contacts and Projects"

    Private Sub itmNewReminder_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewReminder.ItemClick
        Me.uiSchedule.NewReminder()
    End Sub

    Private Sub itmDeleteReminder_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDeleteReminder.ItemClick
        Me.uiSchedule.DeleteReminders()
    End Sub

    ''' <summary>
    ''' The list is fetched again when the contact window closes, so new and changed contacts show.
    ''' </summary>
    Private Sub OpenContactForm(ByVal Contact As ContactEntity)
        ' The contact window gets two callbacks: SetOpen opens another blank contact window, and
        ' SetDelete takes the row out of the view.
        Dim Form As New frmContact(Contact)
        Form.SetOpen(AddressOf Me.NewContact)
        Form.SetDelete(AddressOf Me.DeleteContact)
        ' The lambda ignores the event's arguments, and the reload runs on every close, whether or
        ' not anything changed.
        AddHandler Form.FormClosed, Sub() Me.LoadContacts()
        Form.Show()
    End Sub

    ''' <summary>
    ''' Has the EventHandler shape so it can be passed to SetOpen and also called from the ribbon
    ''' handler.
    ''' </summary>
    Private Sub NewContact(ByVal sender As Object, ByVal e As EventArgs)
        Me.OpenContactForm(New ContactEntity)
    End Sub

    ''' <summary>
    ''' ByRef matches the delete callback's delegate; Contact is not reassigned here.
    ''' </summary>
    Private Sub DeleteContact(ByRef Contact As ContactEntity)
        Me.uiContacts.RemoveRow(Contact)
    End Sub

    Private Sub itmNewOutsource_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewOutsource.ItemClick
        Me.NewContact(sender, e)
    End Sub

    Private Sub itmRefreshOutsource_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmRefreshOutsource.ItemClick
        Me.LoadContacts()
    End Sub

    Private Sub itmDeleteOutsource_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDeleteOutsource.ItemClick
        Me.uiContacts.DeleteSelected()
    End Sub

    ''' <summary>
    ''' The project list, where projects are made, changed and deleted.
    ''' </summary>
    Private Sub OpenProjectForm()
        ' Modal; the Using block disposes the dialog after it closes, and the time line is not
        ' refreshed here.
        Using dlg As New dlgProjectList
            dlg.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' A new task starts today and lasts a week; it joins the time line once saved.
    ''' </summary>
    Private Sub NewProjectTask()
        Dim Task As New ProjectoutsourceEntity
        Task.Startdate = Date.Today
        ' For example, a task created on the 1st of a month ends on the 8th.
        Task.Enddate = Date.Today.AddDays(7)
        ' The task is added only when EditProjectTask returns True, that is, after OK and a
        ' successful save; a cancelled or failed task is dropped.
        If Me.EditProjectTask(Task) Then
            Me.Projects.Add(Task)
            ' Reassigned so the view picks up the added task.
            Me.uiProjects.Tasks = Me.Projects
        End If
    End Sub

    Private Sub OpenProjectTaskForm(ByVal Task As ProjectoutsourceEntity)
        ' Reshow redraws the time line after the task's fields were changed in place; a cancelled
        ' edit returns before any field changes.
        If Task IsNot Nothing AndAlso Me.EditProjectTask(Task) Then Me.uiProjects.Reshow()
    End Sub

    ''' <summary>
    ''' The project task form: OK copies the fields back and saves the task. Its project and its
    ''' outsource contact are chosen from those recorded (keys compared trimmed, as CHAR keys come
    ''' back padded).
    ''' </summary>
    Private Function EditProjectTask(ByVal Task As ProjectoutsourceEntity) As Boolean
        ' Both lists are fetched again on each call, so projects and contacts added elsewhere can
        ' be chosen.
        Dim ProjectList As New ProjectsCollection
        Dim People As New ContactCollection
        ProjectList.GetMulti(Nothing)
        People.GetMulti(Nothing)
        ' DropDownList allows only existing items; DisplayMember names the entity property that is
        ' shown.
        Dim Project As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .DisplayMember = "Projectname"}
        Dim Outsource As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .DisplayMember = "Companyname"}
        Project.Items.AddRange(ProjectList.Cast(Of Object)().ToArray())
        Outsource.Items.AddRange(People.Cast(Of Object)().ToArray())
        ' For example, a stored Projectid of "P1  " matches Id "P1"; with no match SelectedItem
        ' stays Nothing, and OK then keeps the old key.
        Project.SelectedItem = ProjectList.Cast(Of ProjectsEntity)().FirstOrDefault(Function(p) Trim(p.Id) = Trim(Task.Projectid))
        Outsource.SelectedItem = People.Cast(Of ContactEntity)().FirstOrDefault(Function(c) Trim(c.Id) = Trim(Task.Outsourceid))
        ' The order of Fields must match the label array given to Ask, because the lines below
        ' read values back by index (0 Task, 1 Status, 2 Start, 3 End, 4 Cost, 7 Description). In
        ' the NumericUpDown initializer, Maximum is set before Value, so costs up to 9999 are
        ' accepted; a value below 0 or above 9999 throws ArgumentOutOfRangeException.
        Dim Fields() As Control = {New TextBox With {.Text = Task.Task}, New TextBox With {.Text = Task.Status}, _
            New DateTimePicker With {.Value = Task.Startdate}, New DateTimePicker With {.Value = Task.Enddate}, _
            New NumericUpDown With {.DecimalPlaces = 2, .Maximum = 9999, .Value = Task.Cost}, Project, Outsource, _
            New TextBox With {.Text = Task.Description, .Multiline = True}}
        ' False means the user cancelled: nothing is copied back and nothing is saved.
        If Not dlgFields.Ask(Me, "Project Task", {"Task", "Status", "Start", "End", "Cost", "Project", "Outsource", "Description"}, Fields) Then Return False
        Task.Task = Fields(0).Text
        Task.Status = Fields(1).Text
        ' .Date drops any time of day the picker carries.
        Task.Startdate = DirectCast(Fields(2), DateTimePicker).Value.Date
        Task.Enddate = DirectCast(Fields(3), DateTimePicker).Value.Date
        Task.Cost = DirectCast(Fields(4), NumericUpDown).Value
        ' A combo with no selection keeps the current key instead of clearing it.
        If Project.SelectedItem IsNot Nothing Then Task.Projectid = DirectCast(Project.SelectedItem, ProjectsEntity).Id
        If Outsource.SelectedItem IsNot Nothing Then Task.Outsourceid = DirectCast(Outsource.SelectedItem, ContactEntity).Id
        Task.Description = Fields(7).Text
        Try
            ' Save inserts a new task or updates a stored one; on error the fields stay changed in
            ' memory but False is returned, so the caller neither adds the task nor redraws.
            Task.Save()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.ToString, "Save Error")
            Return False
        End Try
        Return True
    End Function

    Private Sub itmNewProjectTask_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewProjectTask.ItemClick
        Me.NewProjectTask()
    End Sub

    Private Sub itmDeleteProjectTask_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDeleteProjectTask.ItemClick
        Me.uiProjects.DeleteSelected()
    End Sub

    ''' <summary>
    ''' Fetches on the UI thread and hands the collection to the view again.
    ''' </summary>
    Private Sub itmRefreshProject_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmRefreshProject.ItemClick
        Me.LoadProjects()
    End Sub

    Private Sub RibbonPageGroup5_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPageGroup5.CaptionButtonClick
        ' Does the same as itmPurchasedNew.
        Me.uiContent.LoadNewContent()
    End Sub

    ''' <summary>
    ''' Applies the skin and stores it as the "LookFeel" setting, which the next start applies.
    ''' </summary>
    Private Sub UpdateSkin(ByVal SkinName As String)
        ' The skin is applied before the save, so it changes even when storing it fails.
        Me.DefaultLookAndFeel1.LookAndFeel.SetSkinStyle(SkinName)
        Try
            ' Fetches the stored row if there is one; IsNew means there is none, so the key field
            ' is set and the first save inserts the row.
            Dim Look As New AppinfoEntity("LookFeel")
            If Look.IsNew Then Look.PropertyField = "LookFeel"
            Look.Propertyvalue = SkinName
            Look.Save()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.ToString, "Skin Error")
        End Try
    End Sub

#End Region

#Region "Tool Strip Click"

    Private Sub itmOpenEbook_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmOpenEbook.ItemClick
        ' When nothing is selected, SelectedDocument is Nothing, which OpenDocument ignores.
        Me.OpenEbook(Me.uiEbooks.SelectedDocument)
    End Sub

    Private Sub itmOpenArticle_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmOpenArticle.ItemClick
        Me.OpenArticle(Me.uiArticles.SelectedDocument)
    End Sub

    ''' <summary>
    ''' The Contact argument is not used; the view's current selection is opened instead.
    ''' </summary>
    Private Sub uiContacts_OpenContact_Clicked(ByVal Contact As EManager.EntityClasses.ContactEntity) Handles uiContacts.OpenContact_Clicked
        If Me.uiContacts.SelectedContact IsNot Nothing Then
            Me.OpenContactForm(Me.uiContacts.SelectedContact)
        End If
    End Sub

    Private Sub itmOpenOutsource_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmOpenOutsource.ItemClick
        If Me.uiContacts.SelectedContact IsNot Nothing Then
            Me.OpenContactForm(Me.uiContacts.SelectedContact)
        End If
    End Sub

    Private Sub itmOpenProjectTask_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmOpenProjectTask.ItemClick
        Me.uiProjects.OpenItem()
    End Sub

    Private Sub itmOpenProject_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmOpenProject.ItemClick
        Me.uiProjects.OpenProjects()
    End Sub

    Private Sub itmOpenReminder_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmOpenReminder.ItemClick
        Me.uiSchedule.OpenReminder()
    End Sub

    Private Sub itmProjectDay_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmProjectDay.ItemClick
        Me.uiProjects.DayView()
    End Sub

    Private Sub itmProjectMonth_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmProjectMonth.ItemClick
        Me.uiProjects.MonthView()
    End Sub

    Private Sub itmProjectPrint_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmProjectPrint.ItemClick
        Me.uiProjects.PrintTimeline()
    End Sub

    Private Sub itmWeek_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmWeek.ItemClick
        Me.uiProjects.WeekView()
    End Sub

    Private Sub itmReminderMonth_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmReminderMonth.ItemClick
        Me.uiSchedule.SetMonthView()
    End Sub

    Private Sub itmReminderWeek_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmReminderWeek.ItemClick
        Me.uiSchedule.SetWeekView()
    End Sub

    Private Sub itmDayReminder_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDayReminder.ItemClick
        Me.uiSchedule.SetDayView()
    End Sub

    Private Sub itmReminderWorkWeek_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmReminderWorkWeek.ItemClick
        Me.uiSchedule.SetWorkWeekView()
    End Sub

    Private Sub itmReminderSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmReminderSave.ItemClick
        Me.uiSchedule.SaveChanges()
    End Sub

    Private Sub itmNewProject_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewProject.ItemClick
        ' The same dialog as OpenProjectForm, disposed explicitly instead of by Using.
        Dim dlg As New dlgProjectList
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub

    Private Sub itmNewEbookDrop_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewEbookDrop.ItemClick
        NewEbook()
    End Sub

    Private Sub itmNewArticleDrop_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewArticleDrop.ItemClick
        NewArticle()
    End Sub

    Private Sub uiProjects_OpenProject_Clicked() Handles uiProjects.OpenProject_Clicked
        Me.OpenProjectForm()
    End Sub

    Private Sub uiProjects_OpenProjectTask_Clicked(ByRef Task As EManager.EntityClasses.ProjectoutsourceEntity) Handles uiProjects.OpenProjectTask_Clicked
        Me.OpenProjectTaskForm(Task)
    End Sub

#End Region

#Region "Page Group Click"

    Private Sub rpgContact_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgContact.CaptionButtonClick
        Dim Contact As New ContactEntity
        Me.OpenContactForm(Contact)
    End Sub

    Private Sub rpgEbook_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgEbook.CaptionButtonClick
        Me.NewEbook()
    End Sub

    Private Sub rpgProjectTask_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgProjectTask.CaptionButtonClick
        Me.NewProjectTask()
    End Sub

    Private Sub rpgReminder_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgReminder.CaptionButtonClick
        Me.uiSchedule.NewReminder()
    End Sub

#End Region

#Region "Tool Strip Click"

    Private Sub itmBackup_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmBackup.ItemClick
        ' A separate Database instance is used; the Data field set in the constructor is not
        ' involved.
        Dim data As New Database
        data.BackupData()
        data = Nothing
    End Sub

    Private Sub itmRestore_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmRestore.ItemClick
        Dim data As New Database
        data.RestoreData()
        data = Nothing
    End Sub

#End Region

#Region "Initialize the skins"

    ''' <summary>
    ''' Fills the skin gallery with one item per installed skin. Skins whose name contains "Office"
    ''' go to group 1 and all others to group 0; the designer makes only group 0, so group 1 is
    ''' added here.
    ''' </summary>
    Private Sub InitSkinGallery()
        Dim btn As New DevExpress.XtraEditors.SimpleButton()
        ' Count < 2 keeps a second call from adding another Office group.
        If rgbiSkins.Gallery.Groups.Count < 2 Then rgbiSkins.Gallery.Groups.Add(New DevExpress.XtraBars.Ribbon.GalleryItemGroup With {.Caption = "Office Skins"})
        For Each container As DevExpress.Skins.SkinContainer In DevExpress.Skins.SkinManager.Default.Skins
            ' One hidden button is reused: its skin is switched for each container, then painted
            ' into that item's two preview bitmaps.
            btn.LookAndFeel.SetSkinStyle(container.SkinName)
            Dim item As New DevExpress.XtraBars.Ribbon.GalleryItem()
            Dim groupIndex As Integer = 0
            ' The match is case-sensitive and can fall anywhere in the skin name.
            If container.SkinName.IndexOf("Office") > -1 Then
                groupIndex = 1
            End If

            rgbiSkins.Gallery.Groups(groupIndex).Items.Add(item)
            item.Caption = container.SkinName
            ' The small image is 32×17 with a 2-pixel inset, and the hover image is 70×36 with a
            ' 5-pixel inset; the drop-down gallery shows the hover size.
            item.Image = GetSkinImage(btn, 32, 17, 2)
            item.HoverImage = GetSkinImage(btn, 70, 36, 5)

            item.Caption = container.SkinName
            item.Hint = container.SkinName
        Next
    End Sub

    ''' <summary>
    ''' Paints the skin's group panel and border over the whole bitmap, then a button inset by
    ''' indent on every side; for example, 32×17 with indent 2 puts a 28×13 button at (2,2).
    ''' </summary>
    Private Function GetSkinImage(ByVal button As DevExpress.XtraEditors.SimpleButton, ByVal width As Integer, ByVal height As Integer, ByVal indent As Integer) As System.Drawing.Bitmap
        Dim bmp As New System.Drawing.Bitmap(width, height)
        Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp)
        Dim cache As New DevExpress.Utils.Drawing.GraphicsCache(g)
        Dim e As New DevExpress.Utils.Drawing.StyleObjectInfoArgs(cache)
        e.Bounds = New System.Drawing.Rectangle(0, 0, width, height)
        button.LookAndFeel.Painter.GroupPanel.DrawObject(e)
        button.LookAndFeel.Painter.Border.DrawObject(e)
        e.Bounds = New System.Drawing.Rectangle(indent, indent, width - indent * 2, height - indent * 2)
        button.LookAndFeel.Painter.Button.DrawObject(e)
        ' The cache and the Graphics are released here; the returned bitmap belongs to the gallery
        ' item that receives it.
        cache.Dispose()
        g.Dispose()

        Return bmp
    End Function

    ' handle the GalleryItemClick event to apply the corresponding skin to the Ribbon/Bar
    Private Sub rgbiSkins_Gallery_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles rgbiSkins.GalleryItemClick
        ' The caption holds the skin name because InitSkinGallery sets it that way.
        UpdateSkin(e.Item.Caption)
    End Sub

    ' handle the InitDropDownGallery event to populate a drop down gallery with a list of skins
    Private Sub rgbiSkins_Gallery_InitDropDownGallery(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.InplaceGalleryEventArgs) Handles rgbiSkins.GalleryInitDropDownGallery
        ' The popup is built from the ribbon gallery's groups, so it shows the same skins in the
        ' same two groups.
        e.PopupGallery.CreateFrom(rgbiSkins.Gallery)
        e.PopupGallery.AllowFilter = False
        e.PopupGallery.ShowItemText = True
        e.PopupGallery.ShowGroupCaption = True
        ' Hover images are turned off here, so for every group the large hover picture is copied into
        ' Image instead.
        e.PopupGallery.AllowHoverImages = False
        Dim item As DevExpress.XtraBars.Ribbon.GalleryItem
        For Each group As DevExpress.XtraBars.Ribbon.GalleryItemGroup In e.PopupGallery.Groups
            For Each item In group.Items
                item.Image = item.HoverImage
            Next
        Next
        ' Two columns of 70×36 items, the size of the hover pictures now used as images.
        e.PopupGallery.ColumnCount = 2
        e.PopupGallery.ImageSize = New System.Drawing.Size(70, 36)
    End Sub

#End Region

#Region "Close Application"

    Private Sub itmCloseApplication_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmCloseApplication.ItemClick
        ' Closes the window the same way as its close box.
        Me.Close()
    End Sub
#End Region

#Region "Content Methods"
#Region "Content Tool Strip"

    Private Sub itmPurchaseCompare_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPurchaseCompare.ItemClick
        uiContent.CompareFiles()
    End Sub

    Private Sub itmPurchasedDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPurchasedDelete.ItemClick
        uiContent.DeleteSelected()
    End Sub

    Private Sub itmPurchasedNew_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPurchasedNew.ItemClick
        uiContent.LoadNewContent()
    End Sub

    Private Sub itmPurchasedOpen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPurchasedOpen.ItemClick
        ' When nothing is selected, nothing opens.
        If uiContent.SelectedContent IsNot Nothing Then
            Dim content As New frmContent(uiContent.SelectedContent)
            content.Show()
        End If
    End Sub

    Private Sub itmPurchasedOpenFile_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPurchasedOpenFile.ItemClick
        uiContent.OpenContent()
    End Sub

    Private Sub itmPurchasedRefresh_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPurchasedRefresh.ItemClick
        LoadContent()
    End Sub

    ''' <summary>
    ''' The content the view passes with this event opens in its own detail window.
    ''' </summary>
    Private Sub uiContent_NewContent_Added(ByVal Content As EManager.EntityClasses.ResellercontentEntity) Handles uiContent.NewContent_Added
        Dim dlg As New frmContent(Content)
        dlg.Show()
    End Sub

    Private Sub itmPurchasedSearch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPurchasedSearch.ItemClick
        uiContent.SearchContent()
    End Sub

    Private Sub itmPurchasedScan_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPurchasedScan.ItemClick
        ' A modeless window that does not depend on uiContent.
        Dim dlg As New frmContentSearch
        dlg.Show()
    End Sub


    Private Sub uiContent_OpenContent_Clicked(ByVal Content As EManager.EntityClasses.ResellercontentEntity) Handles uiContent.OpenContent_Clicked
        If Content Is Nothing Then
            Exit Sub
        End If

        Dim dlg As New frmContent(Content)
        dlg.Show()
    End Sub

#End Region

    ''' <summary>
    ''' Assigned in the constructor; the Handles clauses below bind when that assignment runs.
    ''' </summary>
    Private WithEvents LoadContentWorker As BackgroundWorker
    Private Sub LoadContent()
        Me.uiContent.Content = Nothing

        ' The same steps as RunLoad, written out, and the worker must likewise not be busy.
        LoadContentWorker.RunWorkerAsync()
        Progress.LabelText = "Please wait while purchases are loaded..."
        Progress.StartProgress()

    End Sub

    Private Sub LoadContentWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadContentWorker.DoWork
        Try
            ' Fills the shared Content collection in place; a failure shows a message, and the
            ' completed handler still runs with whatever was fetched.
            Content.GetMulti(Nothing)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("A error occurred when loading Content.", "Content Load Error")
        End Try
    End Sub

    Private Sub LoadContentWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadContentWorker.RunWorkerCompleted
        ' RunWorkerCompleted runs on the UI thread, so the view can take the collection here.
        Me.uiContent.Content = Content
        Progress.Close()
    End Sub

#End Region

#Region "Article Load"

    Private Sub LoadArticleWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadArticleWorker.DoWork
        Try
            ' A new collection replaces Articles rather than being filled in place, so the view
            ' gets it only in the completed handler.
            Articles = DocumentEntity.GetArticles()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("A error occurred when loading Articles.", "Load Error")
        End Try
    End Sub

    Private Sub LoadArticleWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadArticleWorker.RunWorkerCompleted
        ' This runs even when DoWork failed, because the exception is caught there, so the dialog
        ' always closes; after a failure Articles still holds the previous collection.
        Me.uiArticles.Documents = Articles
        Progress.Close()
    End Sub

#End Region

#Region "Ebook Load"

    Private Sub LoadEbookWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadEbookWorker.DoWork
        Try
            ' As with articles, the field is replaced with the fetched collection instead of being
            ' refilled.
            Ebooks = DocumentEntity.GetEbooks()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("A error occurred when loading Ebooks.", "Load Error")
        End Try
    End Sub

    Private Sub LoadEbookWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadEbookWorker.RunWorkerCompleted
        ' Runs after every fetch, successful or not, so the view gets the current Ebooks and the
        ' dialog closes.
        Me.uiEbooks.Documents = Ebooks
        Progress.Close()
    End Sub

#End Region

    Private Sub itmPurchaseZip_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPurchaseZip.ItemClick
        uiContent.ZipFile()
    End Sub

    Private Sub itmPurchaseSaveAs_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPurchaseSaveAs.ItemClick
        uiContent.SaveAs()
    End Sub

    ''' <summary>
    ''' The button and its drop-down entry both save everything.
    ''' </summary>
    Private Sub itmPurchaseSaveAll_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPurchaseSaveAll.ItemClick, itmPurchaseSaveDrop.ItemClick
        uiContent.SaveAll()
    End Sub

    Private Sub itmHelp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmHelp.ItemClick
        ' GetHelpFile supplies the help file passed to Help.ShowHelp, with this window as parent.
        System.Windows.Forms.Help.ShowHelp(Me, ApplicationSetting.GetHelpFile)
    End Sub
End Class
