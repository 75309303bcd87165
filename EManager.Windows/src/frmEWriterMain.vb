' Main ribbon window for the writer tool, switching among home, ebook, article and reminder views
' that share one client panel, each brought to the front on demand. Ebook and article lists load
' lazily on first visit through background workers, while one progress dialog stays open until the
' worker's completion handler hands the collection to its list control. Document editors get
' delegates back into this form for delete, save and new, so list rows follow edits made in those
' editors. Loading the window first sets up the database, then runs the trial counter, and only
' then docks the views.
Imports EManager.BusinessLayerClasses
Imports EManager.EntityClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Public Class frmEWriterMain
    ''' <summary>
    ''' Kept for the form's lifetime; the constructor takes its connection string, and Load calls
    ''' its setup before anything else touches data.
    ''' </summary>
    Private Data As New Database
    ''' <summary>
    ''' Empty until the first load, and an empty count is what makes a visit to the Ebooks page
    ''' start a load; the ebook worker replaces this whole collection rather than filling it.
    ''' </summary>
    Private Ebooks As New EManager.CollectionClasses.DocumentCollection

    Private Articles As New EManager.CollectionClasses.DocumentCollection

    ''' <summary>
    ''' The four views are docked to fill the same panel in Load, so only the one last brought to
    ''' the front is visible.
    ''' </summary>
    Private WithEvents uiEbooks As New uiDocumentList
    Private WithEvents uiArticles As New uiDocumentList
    Private WithEvents uiSchedule As New uiReminders
    Private WithEvents uiHome As New uiWriterStartPage
    ''' <summary>
    ''' Fetched once, on the first visit to the Reminders page, then reused on later visits.
    ''' </summary>
    Private Reminders As New CollectionClasses.ReminderCollection
    ''' <summary>
    ''' One dialog shared by both loaders; whichever worker completes closes it.
    ''' </summary>
    Private Progress As New dlgProgress
    Private WithEvents LoadEbookWorker As New System.ComponentModel.BackgroundWorker
    Private WithEvents LoadArticleWorker As New System.ComponentModel.BackgroundWorker
    Private Skin As Skins

    ''' <summary>
    ''' Skins the program's start can choose; each is the look-and-feel skin of the same name in words
    ''' (SteelPink is "Steel Pink").
    ''' </summary>
    Public Enum Skins
        SteelPink
    End Enum

    ''' <summary>
    ''' The program's start sets these after the constructor; each takes effect on the window at once.
    ''' </summary>
    Public Property SoftwareTitle() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
            Me.uiHome.Title = value
        End Set
    End Property

    ''' <summary>
    ''' The regex puts a space before each capital that does not start a word, so the first letter
    ''' is left alone and "SteelPink" becomes "Steel Pink" before the skin is applied.
    ''' </summary>
    Public Property SkinName() As Skins
        Get
            Return Me.Skin
        End Get
        Set(ByVal value As Skins)
            Me.Skin = value
            Me.DefaultLookAndFeel1.LookAndFeel.SetSkinStyle(System.Text.RegularExpressions.Regex.Replace(value.ToString, "\B([A-Z])", " $1"))
        End Set
    End Property

    Public Property WebLink() As String
        Get
            Return Me.uiHome.WebLink
        End Get
        Set(ByVal value As String)
            Me.uiHome.WebLink = value
        End Set
    End Property

    ''' <summary>
    ''' An image file shown by the splash screen when the window loads.
    ''' </summary>
    Private SplashFile As String
    ''' <summary>
    ''' Setting this loads the file at once, so a missing or unreadable file throws from the setter;
    ''' it also turns automatic splash mode back on, even when the constructor turned it off.
    ''' </summary>
    Public Property SplashPicture() As String
        Get
            Return Me.SplashFile
        End Get
        Set(ByVal value As String)
            Me.SplashFile = value
            Me.SplashControl1.SplashImage = New Bitmap(value)
            Me.SplashControl1.AutoMode = True
        End Set
    End Property

    ''' <summary>
    ''' Applies the current branding's splash, icons, skin and title, then sets the shared
    ''' connection string so later entity fetches and saves go to this form's database, and starts
    ''' on the first ribbon page.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' With no branded splash logo the splash control is switched off rather than left to show
        ' an empty image.
        If AlneLio.Rebrander.Brand.GetCurrentBranding.Splashlogo Is Nothing Then
            Me.SplashControl1.AutoMode = False
        Else
            Me.SplashControl1.SplashImage = AlneLio.Rebrander.Brand.GetCurrentBranding.Splashlogo
            Me.SplashControl1.FormIcon = AlneLio.Rebrander.Brand.GetCurrentBranding.SoftwareIcon
        End If
        ' The stored LookFeel setting read in Activation can replace this branded skin later
        ' during Load.
        Me.DefaultLookAndFeel1.LookAndFeel.SetSkinStyle(AlneLio.Rebrander.Brand.GetCurrentBranding.SkinName)
        Me.RibbonControl.ApplicationIcon = AlneLio.Rebrander.Brand.GetCurrentBranding.SoftwareLogo
        Me.Icon = AlneLio.Rebrander.Brand.GetCurrentBranding.SoftwareIcon
        Me.Text = AlneLio.Rebrander.Brand.GetCurrentBranding.SoftwareTitle
        EManager.HelperClasses.DbUtils.ActualConnectionString = Me.Data.GetConnection
        Me.RibbonControl.SelectedPage = Me.RibbonControl.Pages.Item(0)

    End Sub

    ''' <summary>
    ''' Chooses the view by the page caption, so these strings must match the ribbon page texts
    ''' exactly; any other caption changes nothing. Because loading depends on an empty collection,
    ''' a database with no ebooks reloads on every visit to the Ebooks page.
    ''' </summary>
    Private Sub RibbonControl_SelectedPageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonControl.SelectedPageChanged
        Select Case Me.RibbonControl.SelectedPage.Text
            Case "Home"
                Me.uiHome.BringToFront()
            Case "Ebooks"
                If Me.Ebooks.Count = 0 Then
                    Me.LoadEbooks()

                End If
                ' Brought forward at once with its list cleared; rows appear only when the ebook
                ' worker completes.
                Me.uiEbooks.BringToFront()
            Case "Articles"
                If Me.Articles.Count = 0 Then
                    Me.LoadArticles()
                End If
                Me.uiArticles.BringToFront()
            Case "Reminders"
                If Me.Reminders.Count = 0 Then
                    ' Passing Nothing fetches with no filter, and this runs on the UI thread,
                    ' unlike the document loads.
                    Me.Reminders.GetMulti(Nothing)
                End If
                Me.uiSchedule.ReminderList = Me.Reminders
                Me.uiSchedule.BringToFront()


        End Select
    End Sub
    ''' <summary>
    ''' Nothing is ignored, which covers the case of no selected row. Clearing the local variable
    ''' only drops this reference; the shown editor stays open.
    ''' </summary>
    Private Sub OpenEbook(ByRef Document As DocumentEntity)

        If Document Is Nothing Then
            Exit Sub
        End If
        Dim Form As New frmDocument(Document)
        Form.SetDelete(AddressOf Me.DeleteEbook)
        Form.SetSave(AddressOf Me.SaveEbook)
        Form.SetNew(AddressOf NewEbook)
        Form.Show()
        Form = Nothing

    End Sub
    Private Sub OpenArticle(ByRef Document As DocumentEntity)

        If Document Is Nothing Then
            Exit Sub
        End If
        Dim Form As New frmDocument(Document)
        Form.SetDelete(AddressOf Me.DeleteArticle)
        Form.SetSave(AddressOf Me.SaveArticle)
        Form.SetNew(AddressOf NewArticle)
        Form.Show()
        Form = Nothing

    End Sub
    ''' <summary>
    ''' Removes the row from the article list only; any exception is swallowed, so a document that
    ''' has no row does not make the editor's delete fail.
    ''' </summary>
    Private Sub DeleteArticle(ByVal Document As DocumentEntity)

        Try
            Me.uiArticles.RemoveRow(Document)
        Catch ex As Exception

        End Try

    End Sub
    Private Sub DeleteEbook(ByVal Document As DocumentEntity)

        Try
            Me.uiEbooks.RemoveRow(Document)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' A fresh article goes through OpenArticle, so its editor gets the save callback that adds it
    ''' to the list.
    ''' </summary>
    Private Sub NewArticle()

        Dim Article As New ArticleEntity
        Me.OpenArticle(Article)

    End Sub
    Private Sub NewEbook()

        Dim Ebook As New EbookEntity
        Me.OpenEbook(Ebook)
    End Sub
    ''' <summary>
    ''' The list is cleared before the worker starts. RunWorkerAsync raises an exception while this
    ''' worker is still busy, so a refresh must wait for the running load to complete.
    ''' </summary>
    Private Sub LoadEbooks()

        Me.uiEbooks.Documents = Nothing
        Me.LoadEbookWorker.RunWorkerAsync()
        Me.Progress.LabelText = "Please wait while ebooks are loaded..."
        Me.Progress.StartProgress()


    End Sub
    Private Sub LoadArticles()

        Me.uiArticles.Documents = Nothing
        Me.LoadArticleWorker.RunWorkerAsync()
        Me.Progress.LabelText = "Please wait while articles are loaded..."
        Me.Progress.StartProgress()


    End Sub

    Private Sub uiArticles_OpenDocument_Clicked(ByVal Document As EManager.EntityClasses.DocumentEntity)

        If Document Is Nothing Then
            Exit Sub
        End If
        Dim Form As New frmDocument(Document)
        Form.SetDelete(AddressOf Me.DeleteArticle)
        Form.SetNew(AddressOf Me.NewArticle)
        Form.Show()

    End Sub


    ''' <summary>
    ''' Unlike OpenEbook, this wires no save callback, so SaveEbook is not called for editors opened
    ''' from a list row.
    ''' </summary>
    Private Sub uiEbooks_OpenDocument_Clicked(ByVal Document As EManager.EntityClasses.DocumentEntity) Handles uiEbooks.OpenDocument_Clicked

        If Document Is Nothing Then
            Exit Sub
        End If
        Dim Form As New frmDocument(Document)
        Form.SetDelete(AddressOf Me.DeleteEbook)
        Form.SetNew(AddressOf Me.NewEbook)
        Form.Show()

    End Sub

    Private Sub itmRefreshArticle_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmRefreshArticle.ItemClick
        Me.LoadArticles()
    End Sub

    Private Sub itmRefreshEbook_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmRefreshEbook.ItemClick
        Me.LoadEbooks()
    End Sub

    ''' <summary>
    ''' Deletion acts on whatever rows the list control has selected.
    ''' </summary>
    Private Sub itmDeleteArticle_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDeleteArticle.ItemClick
        Me.uiArticles.DeleteSelected()
    End Sub

    Private Sub itmDeleteEbook_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDeleteEbook.ItemClick
        Me.uiEbooks.DeleteSelected()
    End Sub

    Private Sub itmDeleteReminder_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDeleteReminder.ItemClick
        Me.uiSchedule.DeleteReminders()
    End Sub

    Private Sub itmNewArticle_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewArticle.ItemClick
        Me.NewArticle()
    End Sub

    Private Sub itmNewEbook_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewEbook.ItemClick
        Me.NewEbook()
    End Sub

    ''' <summary>
    ''' Wires save and delete but no new-document callback, unlike NewEbook.
    ''' </summary>
    Private Sub itmNewEbookTemp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewEbookTemp.ItemClick
        Dim Document As New EbookEntity
        Dim Form As New frmDocument(Document)
        Form.SetDelete(AddressOf Me.DeleteEbook)
        Form.SetSave(AddressOf Me.SaveEbook)
        Form.Show()
    End Sub

    Private Sub itmNewReminder_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewReminder.ItemClick
        Me.uiSchedule.NewReminder()
    End Sub


    Private Sub itmOpenEbook_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmOpenEbook.ItemClick
        Me.OpenEbook(Me.uiEbooks.SelectedDocument)
    End Sub

    Private Sub itmOpenReminder_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmOpenReminder.ItemClick
        Me.uiSchedule.OpenReminder()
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

    Private Sub itmNewEbookDrop_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewEbookDrop.ItemClick
        Me.NewEbook()
    End Sub

    Private Sub itmNewArticleDrop_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewArticleDrop.ItemClick
        Me.NewArticle()
    End Sub


    Private Sub rpgEbook_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgEbook.CaptionButtonClick
        Me.NewEbook()
    End Sub

    Private Sub RibbonPageGroup3_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPageGroup3.CaptionButtonClick
        Me.NewArticle()
    End Sub

    Private Sub itmATemplate_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmATemplate.ItemClick
        Me.NewArticle()
    End Sub

    Private Sub rpgReminder_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgReminder.CaptionButtonClick
        Me.uiSchedule.NewReminder()
    End Sub

    ''' <summary>
    ''' Uses a separate Database instance, not the form's Data field.
    ''' </summary>
    Private Sub itmBackup_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmBackup.ItemClick
        Dim D As New Database
        D.BackupData()
        D = Nothing
    End Sub

    Private Sub itmRestore_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmRestore.ItemClick
        Dim D As New Database
        D.RestoreData()
        D = Nothing
    End Sub

    Private Sub itmCloseApplication_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmCloseApplication.ItemClick
        Me.Close()


    End Sub

    ''' <summary>
    ''' Runs on a worker thread. If the fetch throws, Articles keeps its previous collection, and
    ''' the completion handler still runs and shows that collection.
    ''' </summary>
    Private Sub LoadArticleWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadArticleWorker.DoWork
        Try
            Me.Articles = DocumentEntity.GetArticles()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("A error occurred when loading Articles.", "Load Error")
        End Try

    End Sub

    ''' <summary>
    ''' Runs after DoWork returns, whether or not it failed, so the progress dialog is closed either
    ''' way.
    ''' </summary>
    Private Sub LoadArticleWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadArticleWorker.RunWorkerCompleted
        Me.uiArticles.Documents = Me.Articles
        Me.Progress.Close()

    End Sub

    Private Sub LoadEbookWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadEbookWorker.DoWork
        Try
            Me.Ebooks = DocumentEntity.GetEbooks
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("A error occurred when loading Ebooks.", "Load Error")
        End Try


    End Sub

    Private Sub LoadEbookWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadEbookWorker.RunWorkerCompleted
        Me.uiEbooks.Documents = Me.Ebooks
        Me.Progress.Close()
    End Sub

    ''' <summary>
    ''' Order matters: the database must be set up before Activation reads and saves its entity, and
    ''' a failure of either step closes the window before any view is added. Home is added last and
    ''' brought to the front, so it is the first view shown.
    ''' </summary>
    Private Sub frmEWriterMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If ApplicationSetting.SoftwareIcon IsNot Nothing Then Me.Icon = ApplicationSetting.SoftwareIcon
            If ApplicationSetting.RibbonIcon IsNot Nothing Then Me.RibbonControl.ApplicationIcon = ApplicationSetting.RibbonIcon
            If Not Me.Data.SetupDatabase Then
                Me.Close()
                Exit Sub
            End If
            ' The trial counter runs once the database is set up; an ended trial closes the window.
            If Not Me.Activation() Then
                Me.Close()
                Exit Sub
            End If
            Me.ClientPanel.Controls.Add(Me.uiArticles)
            Me.ClientPanel.Controls.Add(Me.uiEbooks)
            Me.ClientPanel.Controls.Add(Me.uiSchedule)
            Me.ClientPanel.Controls.Add(Me.uiHome)
            Me.uiHome.Dock = DockStyle.Fill
            Me.uiArticles.Dock = DockStyle.Fill
            Me.uiEbooks.Dock = DockStyle.Fill
            Me.uiSchedule.Dock = DockStyle.Fill

            Me.uiHome.BringToFront()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Counts down uses of the module. A missing row starts at 16 and is decremented before saving,
    ''' so the first run reports 15 remaining; once a saved value reaches 0, the next start shows
    ''' the ended message and returns False. A failed save also returns False, and only after a
    ''' successful save is the stored LookFeel skin applied.
    ''' </summary>
    Private Function Activation() As Boolean

        Dim Apps As AppinfoEntity
        Dim Modulename As String = "Tiger EWriter"
        Dim A As New ActivationEntity
        If Not A.FetchUsingPK(Modulename) Then
            A.Modulename = Modulename
            A.Trialperiod = 16
        End If

        If A.Trialperiod = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Sorry but your trial period is over", "Trial Ended", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        A.Trialperiod -= 1
        DevExpress.XtraEditors.XtraMessageBox.Show("You have can use this software " & A.Trialperiod.ToString & " more times before your Trial ends", "Trial Period", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Try
            A.Save()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.ToString, "Activation Error")
            Return False
        End Try
        'check to see if the user wants a different lookfeel

        Apps = New AppinfoEntity("LookFeel")
        ' The entity stays new when no row with that key exists, so the skin changes only when the
        ' setting is stored.
        If Not Apps.IsNew Then
            Me.DefaultLookAndFeel1.LookAndFeel.SetSkinStyle(Apps.Propertyvalue)
        End If
        Apps = Nothing
        Return True


    End Function


    Private Sub RibbonControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonControl.Click

    End Sub

    ''' <summary>
    ''' Goes through OpenArticle, so editors opened this way get the save callback as well.
    ''' </summary>
    Private Sub itmOpenArticle_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmOpenArticle.ItemClick
        Me.OpenArticle(Me.uiArticles.SelectedDocument)
    End Sub

    Private Sub uiArticles_OpenDocument_Clicked1(ByVal Document As EManager.EntityClasses.DocumentEntity) Handles uiArticles.OpenDocument_Clicked
        Me.OpenArticle(Document)
    End Sub

    ''' <summary>
    ''' Only a new entity is added, so saving an ebook already in the list does not add a second
    ''' row. Documents is Nothing from LoadEbooks until the ebook worker completes.
    ''' </summary>
    Private Sub SaveEbook(ByVal doc As DocumentEntity)

        If doc.IsNew Then
            Me.uiEbooks.Documents.Add(doc)
        End If

    End Sub
    ''' <summary>
    ''' Same rule as SaveEbook, applied to the article list.
    ''' </summary>
    Private Sub SaveArticle(ByVal doc As DocumentEntity)

        If doc.IsNew Then
            Me.uiArticles.Documents.Add(doc)
        End If

    End Sub

End Class
