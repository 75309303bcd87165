Imports System.ComponentModel
Imports EManager.EntityClasses
Imports EManager.CollectionClasses

Partial Public Class frmEContentMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents uiEbooks As uiDocumentList
    Private WithEvents uiArticles As uiDocumentList
    Private WithEvents uiContacts As uiContacts
    Private WithEvents uiSchedule As uiReminders
    Private WithEvents uiProjects As uiProjectTimeline
    Private WithEvents uiContent As uiPurchasedContent

#Region "Tool Strip Click"

    Private Sub itmOpenEbook_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmOpenEbook.ItemClick
        Me.OpenEbook(Me.uiEbooks.SelectedDocument)
    End Sub

    Private Sub itmOpenArticle_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmOpenArticle.ItemClick
        Me.OpenArticle(Me.uiArticles.SelectedDocument)
    End Sub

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
        Dim dlg As New dlgProjectList
        ' Shown modally, so the main window waits until the project list closes.
        dlg.ShowDialog()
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
        ' A new, unsaved contact is passed in, so the contact form handles both creating and
        ' editing.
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
        ' A new Database instance is used for each backup and released right after.
        Dim data As New Database
        data.BackupData()
        data = Nothing
    End Sub

    Private Sub itmRestore_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmRestore.ItemClick
        ' A new Database instance is used for each restore and released right after.
        Dim data As New Database
        data.RestoreData()
        data = Nothing
    End Sub

#End Region

#Region "Initialize the skins"

    ''' <summary>
    ''' Fills the skin gallery with one item per installed skin. Skins whose name contains "Office"
    ''' go to group 1 and all others to group 0, so the gallery must already have at least two
    ''' groups.
    ''' </summary>
    Private Sub InitSkinGallery()
        ' One button is reused for every skin. Its skin is switched before each pair of images is
        ' drawn, so each preview shows that skin.
        Dim btn As New DevExpress.XtraEditors.SimpleButton()
        For Each container As DevExpress.Skins.SkinContainer In DevExpress.Skins.SkinManager.Default.Skins
            btn.LookAndFeel.SetSkinStyle(container.SkinName)
            Dim item As New DevExpress.XtraBars.Ribbon.GalleryItem()
            Dim groupIndex As Integer = 0
            If container.SkinName.IndexOf("Office") > -1 Then
                groupIndex = 1
            End If

            rgbiSkins.Gallery.Groups(groupIndex).Items.Add(item)
            ' The caption must stay the exact skin name, because the click handler passes it
            ' straight to UpdateSkin.
            item.Caption = container.SkinName
            ' The small preview is 32x17. With an indent of 2, the button is drawn at 28x13 inside
            ' it.
            item.Image = GetSkinImage(btn, 32, 17, 2)
            ' The hover preview is 70x36. With an indent of 5, the button is drawn at 60x26.
            item.HoverImage = GetSkinImage(btn, 70, 36, 5)

            item.Caption = container.SkinName
            item.Hint = container.SkinName
        Next
    End Sub

    ''' <summary>
    ''' Draws a skin preview: the group panel and border fill the whole bitmap, then a button is
    ''' drawn inset by indent on every side. The caller owns the returned bitmap.
    ''' </summary>
    Private Function GetSkinImage(ByVal button As DevExpress.XtraEditors.SimpleButton, ByVal width As Integer, ByVal height As Integer, ByVal indent As Integer) As System.Drawing.Bitmap
        Dim bmp As New System.Drawing.Bitmap(width, height)
        Dim e As New DevExpress.Utils.Drawing.StyleObjectInfoArgs(New DevExpress.Utils.Drawing.GraphicsCache(System.Drawing.Graphics.FromImage(bmp)))
        e.Bounds = New System.Drawing.Rectangle(0, 0, width, height)
        button.LookAndFeel.Painter.GroupPanel.DrawObject(e)
        button.LookAndFeel.Painter.Border.DrawObject(e)
        ' Width and height must be larger than indent * 2, or the button rectangle gets a zero or
        ' negative size.
        e.Bounds = New System.Drawing.Rectangle(indent, indent, width - indent * 2, height - indent * 2)
        button.LookAndFeel.Painter.Button.DrawObject(e)

        Return bmp
    End Function

    ' handle the GalleryItemClick event to apply the corresponding skin to the Ribbon/Bar
    Private Sub rgbiSkins_Gallery_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles rgbiSkins.GalleryItemClick
        ' The caption is the skin name set in InitSkinGallery.
        UpdateSkin(e.Item.Caption)
    End Sub

    ' handle the InitDropDownGallery event to populate a drop down gallery with a list of skins
    Private Sub rgbiSkins_Gallery_InitDropDownGallery(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.InplaceGalleryEventArgs) Handles rgbiSkins.GalleryInitDropDownGallery
        ' The popup is rebuilt from the in-ribbon gallery each time it opens, so it always lists
        ' the same items.
        e.PopupGallery.CreateFrom(rgbiSkins.Gallery)
        e.PopupGallery.AllowFilter = False
        e.PopupGallery.ShowItemText = True
        e.PopupGallery.ShowGroupCaption = True
        ' Hover images are turned off here, so for group 0 the large hover picture is copied into
        ' Image instead.
        e.PopupGallery.AllowHoverImages = False
        Dim item As DevExpress.XtraBars.Ribbon.GalleryItem
        For Each item In e.PopupGallery.Groups(0).Items
            item.Image = item.HoverImage
        Next
        e.PopupGallery.ColumnCount = 2
        ' This matches the 70x36 hover images made in InitSkinGallery.
        e.PopupGallery.ImageSize = New System.Drawing.Size(70, 36)
    End Sub

#End Region

#Region "Close Application"

    Private Sub itmCloseApplication_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmCloseApplication.ItemClick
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
        ' Nothing is opened when no row is selected. Each open creates a new modeless window, so
        ' the same item can be open more than once.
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

    Private Sub uiContent_NewContent_Added(ByVal Content As EManager.EntityClasses.ResellercontentEntity) Handles uiContent.NewContent_Added
        Dim dlg As New frmContent(Content)
        dlg.Show()
    End Sub

    Private Sub itmPurchasedSearch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPurchasedSearch.ItemClick
        uiContent.SearchContent()
    End Sub

    Private Sub itmPurchasedScan_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPurchasedScan.ItemClick
        Dim dlg As New frmContentSearch
        dlg.Show()
    End Sub


    Private Sub uiContent_OpenContent_Clicked(ByVal Content As EManager.EntityClasses.ResellercontentEntity) Handles uiContent.OpenContent_Clicked
        ' A click without a content item is ignored.
        If Content Is Nothing Then
            Exit Sub
        End If

        Dim dlg As New frmContent(Content)
        dlg.Show()
    End Sub

#End Region

    Private WithEvents LoadContentWorker As BackgroundWorker
    ''' <summary>
    ''' Only one content load may run at a time, because RunWorkerAsync throws
    ''' InvalidOperationException while the worker is still busy.
    ''' </summary>
    Private Sub LoadContent()
        ' The grid is unbound first so it does not show or read the collection while the worker
        ' refills it on another thread.
        Me.uiContent.Content = Nothing

        ' The completed handler is raised on the UI thread and closes Progress, so the dialog is
        ' set up here before that handler can close it.
        LoadContentWorker.RunWorkerAsync()
        Progress.LabelText = "Please wait while purchases are loaded..."
        Progress.StartProgress()

    End Sub

    Private Sub LoadContentWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadContentWorker.DoWork
        Try
            ' GetMulti fills the existing Content collection in place, so Content must already be
            ' created before the first load. A null filter fetches every row.
            Content.GetMulti(Nothing)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("A error occurred when loading Content.", "Content Load Error")
        End Try
    End Sub

    ''' <summary>
    ''' Rebinding happens here rather than in DoWork because grid controls may only be touched from
    ''' the UI thread.
    ''' </summary>
    Private Sub LoadContentWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadContentWorker.RunWorkerCompleted
        Me.uiContent.Content = Content
        ' All three loaders share one Progress dialog, so whichever load finishes first closes it.
        Progress.Close()
    End Sub

#End Region

#Region "Article Load"

    Private Sub LoadArticleWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadArticleWorker.DoWork
        Try
            ' If this call fails, Articles keeps its previous value, possibly Nothing, and the
            ' completed handler passes that to the list.
            Articles = DocumentEntity.GetArticles()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("A error occurred when loading Articles.", "Load Error")
        End Try
    End Sub

    Private Sub LoadArticleWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadArticleWorker.RunWorkerCompleted
        Me.uiArticles.Documents = Articles
        Progress.Close()
    End Sub

#End Region

#Region "Ebook Load"

    Private Sub LoadEbookWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadEbookWorker.DoWork
        Try
            ' If this call fails, Ebooks keeps its previous value, possibly Nothing, and the
            ' completed handler passes that to the list.
            Ebooks = DocumentEntity.GetEbooks()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("A error occurred when loading Ebooks.", "Load Error")
        End Try
    End Sub

    Private Sub LoadEbookWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadEbookWorker.RunWorkerCompleted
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

    Private Sub itmPurchaseSaveAll_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPurchaseSaveAll.ItemClick
        uiContent.SaveAll()
    End Sub

    Private Sub itmHelp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmHelp.ItemClick
        ' The help file path comes from the application settings each time help is opened.
        System.Windows.Forms.Help.ShowHelp(Me, ApplicationSetting.GetHelpFile)
    End Sub
End Class
