Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Commands
Imports DevExpress.XtraScheduler.TimeRulers
Imports EConTenTMangeR
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Class frmEContentMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GalleryItemGroup1 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem1 = New DevExpress.Utils.ToolTipItem
        SuperToolTip2 = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem2 = New DevExpress.Utils.ToolTipItem
        SuperToolTip3 = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem3 = New DevExpress.Utils.ToolTipItem
        SuperToolTip4 = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem4 = New DevExpress.Utils.ToolTipItem
        SuperToolTip5 = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem5 = New DevExpress.Utils.ToolTipItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEContentMain))
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl
        Me.itmNewEbookDrop = New DevExpress.XtraBars.BarButtonItem
        Me.pmNewEbook = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.itmNewEbook = New DevExpress.XtraBars.BarButtonItem
        Me.itmNewEbookTemp = New DevExpress.XtraBars.BarButtonItem
        Me.itmOpenEbook = New DevExpress.XtraBars.BarButtonItem
        Me.itmRefreshEbook = New DevExpress.XtraBars.BarButtonItem
        Me.itmDeleteEbook = New DevExpress.XtraBars.BarButtonItem
        Me.itmNewArticleDrop = New DevExpress.XtraBars.BarButtonItem
        Me.pmArticle = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.itmNewArticle = New DevExpress.XtraBars.BarButtonItem
        Me.itmATemplate = New DevExpress.XtraBars.BarButtonItem
        Me.itmOpenArticle = New DevExpress.XtraBars.BarButtonItem
        Me.itmRefreshArticle = New DevExpress.XtraBars.BarButtonItem
        Me.itmDeleteArticle = New DevExpress.XtraBars.BarButtonItem
        Me.itmNewReminder = New DevExpress.XtraBars.BarButtonItem
        Me.itmOpenReminder = New DevExpress.XtraBars.BarButtonItem
        Me.itmDeleteReminder = New DevExpress.XtraBars.BarButtonItem
        Me.itmDayReminder = New DevExpress.XtraBars.BarButtonItem
        Me.itmReminderWeek = New DevExpress.XtraBars.BarButtonItem
        Me.itmReminderWorkWeek = New DevExpress.XtraBars.BarButtonItem
        Me.itmReminderMonth = New DevExpress.XtraBars.BarButtonItem
        Me.itmNewTemplate = New DevExpress.XtraBars.BarButtonItem
        Me.itmOpenTemplate = New DevExpress.XtraBars.BarButtonItem
        Me.itmRefreshTemplate = New DevExpress.XtraBars.BarButtonItem
        Me.itmDeleteTemplate = New DevExpress.XtraBars.BarButtonItem
        Me.itmNewArticleTemplate = New DevExpress.XtraBars.BarButtonItem
        Me.itmOpenArticleTemplate = New DevExpress.XtraBars.BarButtonItem
        Me.itmRefreshArticleTemplate = New DevExpress.XtraBars.BarButtonItem
        Me.itmDeleteArticleTemplate = New DevExpress.XtraBars.BarButtonItem
        Me.itmNewProjectTask = New DevExpress.XtraBars.BarButtonItem
        Me.itmOpenProjectTask = New DevExpress.XtraBars.BarButtonItem
        Me.itmDeleteProjectTask = New DevExpress.XtraBars.BarButtonItem
        Me.itmProjectDay = New DevExpress.XtraBars.BarButtonItem
        Me.itmWeek = New DevExpress.XtraBars.BarButtonItem
        Me.itmProjectMonth = New DevExpress.XtraBars.BarButtonItem
        Me.itmProjectPrint = New DevExpress.XtraBars.BarButtonItem
        Me.itmNewOutsource = New DevExpress.XtraBars.BarButtonItem
        Me.itmOpenOutsource = New DevExpress.XtraBars.BarButtonItem
        Me.itmRefreshOutsource = New DevExpress.XtraBars.BarButtonItem
        Me.itmDeleteOutsource = New DevExpress.XtraBars.BarButtonItem
        Me.itmReminderSave = New DevExpress.XtraBars.BarButtonItem
        Me.itmNewProject = New DevExpress.XtraBars.BarButtonItem
        Me.itmRefreshProject = New DevExpress.XtraBars.BarButtonItem
        Me.itmOpenProject = New DevExpress.XtraBars.BarButtonItem
        Me.rgbiSkins = New DevExpress.XtraBars.RibbonGalleryBarItem
        Me.itmBackup = New DevExpress.XtraBars.BarButtonItem
        Me.itmRestore = New DevExpress.XtraBars.BarButtonItem
        Me.itmCloseApplication = New DevExpress.XtraBars.BarButtonItem
        Me.itmPurchasedOpen = New DevExpress.XtraBars.BarButtonItem
        Me.itmPurchasedRefresh = New DevExpress.XtraBars.BarButtonItem
        Me.itmPurchasedDelete = New DevExpress.XtraBars.BarButtonItem
        Me.itmPurchasedScan = New DevExpress.XtraBars.BarButtonItem
        Me.itmPurchaseCompare = New DevExpress.XtraBars.BarButtonItem
        Me.itmPurchasedOpenFile = New DevExpress.XtraBars.BarButtonItem
        Me.itmPurchasedNew = New DevExpress.XtraBars.BarButtonItem
        Me.itmPurchasedSearch = New DevExpress.XtraBars.BarButtonItem
        Me.itmPurchaseSaveDrop = New DevExpress.XtraBars.BarButtonItem
        Me.pmPurchaseSave = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.itmPurchaseSaveAll = New DevExpress.XtraBars.BarButtonItem
        Me.itmPurchaseSaveAs = New DevExpress.XtraBars.BarButtonItem
        Me.itmPurchaseZip = New DevExpress.XtraBars.BarButtonItem
        Me.itmHelp = New DevExpress.XtraBars.BarButtonItem
        Me.rbpHome = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rbpEbook = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.rpgEbook = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rbpArticles = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rbpPurchases = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup5 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup6 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rbpTasks = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.rpgReminder = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rbpContacts = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.rpgContact = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rbpProjects = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.rbpProject = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rpgProjectTask = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup8 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl
        Me.Panel = New DevExpress.XtraEditors.PanelControl
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.BackupWorker = New System.ComponentModel.BackgroundWorker
        Me.RestoreWorker = New System.ComponentModel.BackgroundWorker
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        CType(Me.pmNewEbook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmArticle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmPurchaseSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonKeyTip = ""
        Me.RibbonControl.ApplicationIcon = My.Resources.Resources.TigerBlue32
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.itmNewEbookDrop, Me.itmOpenEbook, Me.itmRefreshEbook, Me.itmDeleteEbook, Me.itmNewEbook, Me.itmNewEbookTemp, Me.itmNewArticleDrop, Me.itmOpenArticle, Me.itmRefreshArticle, Me.itmDeleteArticle, Me.itmNewReminder, Me.itmOpenReminder, Me.itmDeleteReminder, Me.itmDayReminder, Me.itmReminderWeek, Me.itmReminderWorkWeek, Me.itmReminderMonth, Me.itmNewTemplate, Me.itmOpenTemplate, Me.itmRefreshTemplate, Me.itmDeleteTemplate, Me.itmNewArticleTemplate, Me.itmOpenArticleTemplate, Me.itmRefreshArticleTemplate, Me.itmDeleteArticleTemplate, Me.itmNewProjectTask, Me.itmOpenProjectTask, Me.itmDeleteProjectTask, Me.itmProjectDay, Me.itmWeek, Me.itmProjectMonth, Me.itmNewArticle, Me.itmATemplate, Me.itmProjectPrint, Me.itmNewOutsource, Me.itmOpenOutsource, Me.itmRefreshOutsource, Me.itmDeleteOutsource, Me.itmReminderSave, Me.itmNewProject, Me.itmRefreshProject, Me.itmOpenProject, Me.rgbiSkins, Me.itmBackup, Me.itmRestore, Me.itmCloseApplication, Me.itmPurchasedOpen, Me.itmPurchasedRefresh, Me.itmPurchasedDelete, Me.itmPurchasedScan, Me.itmPurchaseCompare, Me.itmPurchasedOpenFile, Me.itmPurchasedNew, Me.itmPurchasedSearch, Me.itmPurchaseSaveDrop, Me.itmPurchaseZip, Me.itmPurchaseSaveAll, Me.itmPurchaseSaveAs, Me.itmHelp})
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 61
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rbpHome, Me.rbpEbook, Me.rbpArticles, Me.rbpPurchases, Me.rbpTasks, Me.rbpContacts, Me.rbpProjects})
        Me.RibbonControl.SelectedPage = Me.rbpPurchases
        Me.HelpProvider1.SetShowHelp(Me.RibbonControl, True)
        Me.RibbonControl.Size = New System.Drawing.Size(734, 149)
        '
        'itmNewEbookDrop
        '
        Me.itmNewEbookDrop.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.itmNewEbookDrop.Caption = "New"
        Me.itmNewEbookDrop.DropDownControl = Me.pmNewEbook
        Me.itmNewEbookDrop.Glyph = My.Resources.Resources.New16
        Me.itmNewEbookDrop.Id = 0
        Me.itmNewEbookDrop.LargeGlyph = My.Resources.Resources.New32
        Me.itmNewEbookDrop.Name = "itmNewEbookDrop"
        '
        'pmNewEbook
        '
        Me.pmNewEbook.ItemLinks.Add(Me.itmNewEbook)
        Me.pmNewEbook.ItemLinks.Add(Me.itmNewEbookTemp)
        Me.pmNewEbook.Name = "pmNewEbook"
        Me.pmNewEbook.Ribbon = Me.RibbonControl
        '
        'itmNewEbook
        '
        Me.itmNewEbook.Caption = "New"
        Me.itmNewEbook.Glyph = My.Resources.Resources.New16
        Me.itmNewEbook.Id = 4
        Me.itmNewEbook.Name = "itmNewEbook"
        '
        'itmNewEbookTemp
        '
        Me.itmNewEbookTemp.Caption = "New from Template"
        Me.itmNewEbookTemp.Glyph = My.Resources.Resources.New16
        Me.itmNewEbookTemp.Id = 5
        Me.itmNewEbookTemp.Name = "itmNewEbookTemp"
        '
        'itmOpenEbook
        '
        Me.itmOpenEbook.Caption = "Open"
        Me.itmOpenEbook.Glyph = My.Resources.Resources.Open16
        Me.itmOpenEbook.Id = 1
        Me.itmOpenEbook.LargeGlyph = My.Resources.Resources.Open32
        Me.itmOpenEbook.Name = "itmOpenEbook"
        '
        'itmRefreshEbook
        '
        Me.itmRefreshEbook.Caption = "Refresh"
        Me.itmRefreshEbook.Glyph = My.Resources.Resources.Refresh16
        Me.itmRefreshEbook.Id = 2
        Me.itmRefreshEbook.LargeGlyph = My.Resources.Resources.Refresh32
        Me.itmRefreshEbook.Name = "itmRefreshEbook"
        '
        'itmDeleteEbook
        '
        Me.itmDeleteEbook.Caption = "Delete"
        Me.itmDeleteEbook.Glyph = My.Resources.Resources.Delete16
        Me.itmDeleteEbook.Id = 3
        Me.itmDeleteEbook.LargeGlyph = My.Resources.Resources.Delete32
        Me.itmDeleteEbook.Name = "itmDeleteEbook"
        '
        'itmNewArticleDrop
        '
        Me.itmNewArticleDrop.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.itmNewArticleDrop.Caption = "New"
        Me.itmNewArticleDrop.DropDownControl = Me.pmArticle
        Me.itmNewArticleDrop.Glyph = My.Resources.Resources.New16
        Me.itmNewArticleDrop.Id = 6
        Me.itmNewArticleDrop.LargeGlyph = My.Resources.Resources.New32
        Me.itmNewArticleDrop.Name = "itmNewArticleDrop"
        '
        'pmArticle
        '
        Me.pmArticle.ItemLinks.Add(Me.itmNewArticle)
        Me.pmArticle.ItemLinks.Add(Me.itmATemplate)
        Me.pmArticle.Name = "pmArticle"
        Me.pmArticle.Ribbon = Me.RibbonControl
        '
        'itmNewArticle
        '
        Me.itmNewArticle.Caption = "New"
        Me.itmNewArticle.Glyph = My.Resources.Resources.New16
        Me.itmNewArticle.Id = 31
        Me.itmNewArticle.Name = "itmNewArticle"
        '
        'itmATemplate
        '
        Me.itmATemplate.Caption = "New from Template"
        Me.itmATemplate.Glyph = My.Resources.Resources.New16
        Me.itmATemplate.Id = 32
        Me.itmATemplate.Name = "itmATemplate"
        '
        'itmOpenArticle
        '
        Me.itmOpenArticle.Caption = "Open"
        Me.itmOpenArticle.Glyph = My.Resources.Resources.Open16
        Me.itmOpenArticle.Id = 7
        Me.itmOpenArticle.LargeGlyph = My.Resources.Resources.Open32
        Me.itmOpenArticle.Name = "itmOpenArticle"
        '
        'itmRefreshArticle
        '
        Me.itmRefreshArticle.Caption = "Refresh "
        Me.itmRefreshArticle.Glyph = My.Resources.Resources.Refresh16
        Me.itmRefreshArticle.Id = 8
        Me.itmRefreshArticle.LargeGlyph = My.Resources.Resources.Refresh32
        Me.itmRefreshArticle.Name = "itmRefreshArticle"
        '
        'itmDeleteArticle
        '
        Me.itmDeleteArticle.Caption = "Delete"
        Me.itmDeleteArticle.Glyph = My.Resources.Resources.Delete16
        Me.itmDeleteArticle.Id = 9
        Me.itmDeleteArticle.LargeGlyph = My.Resources.Resources.Delete32
        Me.itmDeleteArticle.Name = "itmDeleteArticle"
        '
        'itmNewReminder
        '
        Me.itmNewReminder.Caption = "New"
        Me.itmNewReminder.Glyph = My.Resources.Resources.New16
        Me.itmNewReminder.Id = 10
        Me.itmNewReminder.LargeGlyph = My.Resources.Resources.New32
        Me.itmNewReminder.Name = "itmNewReminder"
        '
        'itmOpenReminder
        '
        Me.itmOpenReminder.Caption = "Open"
        Me.itmOpenReminder.Glyph = My.Resources.Resources.Open16
        Me.itmOpenReminder.Id = 11
        Me.itmOpenReminder.LargeGlyph = My.Resources.Resources.Open32
        Me.itmOpenReminder.Name = "itmOpenReminder"
        '
        'itmDeleteReminder
        '
        Me.itmDeleteReminder.Caption = "Delete"
        Me.itmDeleteReminder.Glyph = My.Resources.Resources.Delete16
        Me.itmDeleteReminder.Id = 12
        Me.itmDeleteReminder.LargeGlyph = My.Resources.Resources.Delete32
        Me.itmDeleteReminder.Name = "itmDeleteReminder"
        '
        'itmDayReminder
        '
        Me.itmDayReminder.Caption = "Day"
        Me.itmDayReminder.Glyph = My.Resources.Resources.MonthView16
        Me.itmDayReminder.Id = 13
        Me.itmDayReminder.LargeGlyph = My.Resources.Resources.MonthView32
        Me.itmDayReminder.Name = "itmDayReminder"
        '
        'itmReminderWeek
        '
        Me.itmReminderWeek.Caption = "Week"
        Me.itmReminderWeek.Glyph = My.Resources.Resources.MonthView16
        Me.itmReminderWeek.Id = 14
        Me.itmReminderWeek.LargeGlyph = My.Resources.Resources.MonthView32
        Me.itmReminderWeek.Name = "itmReminderWeek"
        '
        'itmReminderWorkWeek
        '
        Me.itmReminderWorkWeek.Caption = "Work Week"
        Me.itmReminderWorkWeek.Glyph = My.Resources.Resources.MonthView16
        Me.itmReminderWorkWeek.Id = 15
        Me.itmReminderWorkWeek.LargeGlyph = My.Resources.Resources.MonthView32
        Me.itmReminderWorkWeek.Name = "itmReminderWorkWeek"
        '
        'itmReminderMonth
        '
        Me.itmReminderMonth.Caption = "Month"
        Me.itmReminderMonth.Glyph = My.Resources.Resources.MonthView16
        Me.itmReminderMonth.Id = 16
        Me.itmReminderMonth.LargeGlyph = My.Resources.Resources.MonthView32
        Me.itmReminderMonth.Name = "itmReminderMonth"
        '
        'itmNewTemplate
        '
        Me.itmNewTemplate.Caption = "New"
        Me.itmNewTemplate.Glyph = My.Resources.Resources.New16
        Me.itmNewTemplate.Id = 17
        Me.itmNewTemplate.LargeGlyph = My.Resources.Resources.New32
        Me.itmNewTemplate.Name = "itmNewTemplate"
        '
        'itmOpenTemplate
        '
        Me.itmOpenTemplate.Caption = "Open"
        Me.itmOpenTemplate.Glyph = My.Resources.Resources.Open16
        Me.itmOpenTemplate.Id = 18
        Me.itmOpenTemplate.LargeGlyph = My.Resources.Resources.Open32
        Me.itmOpenTemplate.Name = "itmOpenTemplate"
        '
        'itmRefreshTemplate
        '
        Me.itmRefreshTemplate.Caption = "Refresh"
        Me.itmRefreshTemplate.Glyph = My.Resources.Resources.Refresh16
        Me.itmRefreshTemplate.Id = 19
        Me.itmRefreshTemplate.LargeGlyph = My.Resources.Resources.Refresh32
        Me.itmRefreshTemplate.Name = "itmRefreshTemplate"
        '
        'itmDeleteTemplate
        '
        Me.itmDeleteTemplate.Caption = "Delete"
        Me.itmDeleteTemplate.Glyph = My.Resources.Resources.Delete16
        Me.itmDeleteTemplate.Id = 20
        Me.itmDeleteTemplate.LargeGlyph = My.Resources.Resources.Delete32
        Me.itmDeleteTemplate.Name = "itmDeleteTemplate"
        '
        'itmNewArticleTemplate
        '
        Me.itmNewArticleTemplate.Caption = "New"
        Me.itmNewArticleTemplate.Glyph = My.Resources.Resources.New16
        Me.itmNewArticleTemplate.Id = 21
        Me.itmNewArticleTemplate.LargeGlyph = My.Resources.Resources.New32
        Me.itmNewArticleTemplate.Name = "itmNewArticleTemplate"
        '
        'itmOpenArticleTemplate
        '
        Me.itmOpenArticleTemplate.Caption = "Open"
        Me.itmOpenArticleTemplate.Glyph = My.Resources.Resources.Open16
        Me.itmOpenArticleTemplate.Id = 22
        Me.itmOpenArticleTemplate.LargeGlyph = My.Resources.Resources.Open32
        Me.itmOpenArticleTemplate.Name = "itmOpenArticleTemplate"
        '
        'itmRefreshArticleTemplate
        '
        Me.itmRefreshArticleTemplate.Caption = "Refresh"
        Me.itmRefreshArticleTemplate.Glyph = My.Resources.Resources.Refresh16
        Me.itmRefreshArticleTemplate.Id = 23
        Me.itmRefreshArticleTemplate.LargeGlyph = My.Resources.Resources.Refresh32
        Me.itmRefreshArticleTemplate.Name = "itmRefreshArticleTemplate"
        '
        'itmDeleteArticleTemplate
        '
        Me.itmDeleteArticleTemplate.Caption = "Delete"
        Me.itmDeleteArticleTemplate.Glyph = My.Resources.Resources.Delete16
        Me.itmDeleteArticleTemplate.Id = 24
        Me.itmDeleteArticleTemplate.LargeGlyph = My.Resources.Resources.Delete32
        Me.itmDeleteArticleTemplate.Name = "itmDeleteArticleTemplate"
        '
        'itmNewProjectTask
        '
        Me.itmNewProjectTask.Caption = "New"
        Me.itmNewProjectTask.Glyph = My.Resources.Resources.New16
        Me.itmNewProjectTask.Id = 25
        Me.itmNewProjectTask.LargeGlyph = My.Resources.Resources.New32
        Me.itmNewProjectTask.Name = "itmNewProjectTask"
        '
        'itmOpenProjectTask
        '
        Me.itmOpenProjectTask.Caption = "Open"
        Me.itmOpenProjectTask.Glyph = My.Resources.Resources.Open16
        Me.itmOpenProjectTask.Id = 26
        Me.itmOpenProjectTask.LargeGlyph = My.Resources.Resources.Open32
        Me.itmOpenProjectTask.Name = "itmOpenProjectTask"
        '
        'itmDeleteProjectTask
        '
        Me.itmDeleteProjectTask.Caption = "Delete"
        Me.itmDeleteProjectTask.Glyph = My.Resources.Resources.Delete16
        Me.itmDeleteProjectTask.Id = 27
        Me.itmDeleteProjectTask.LargeGlyph = My.Resources.Resources.Delete32
        Me.itmDeleteProjectTask.Name = "itmDeleteProjectTask"
        '
        'itmProjectDay
        '
        Me.itmProjectDay.Caption = "Day"
        Me.itmProjectDay.Glyph = My.Resources.Resources.MonthView16
        Me.itmProjectDay.Id = 28
        Me.itmProjectDay.LargeGlyph = My.Resources.Resources.MonthView32
        Me.itmProjectDay.Name = "itmProjectDay"
        '
        'itmWeek
        '
        Me.itmWeek.Caption = "Week"
        Me.itmWeek.Glyph = My.Resources.Resources.MonthView16
        Me.itmWeek.Id = 29
        Me.itmWeek.LargeGlyph = My.Resources.Resources.MonthView32
        Me.itmWeek.Name = "itmWeek"
        '
        'itmProjectMonth
        '
        Me.itmProjectMonth.Caption = "Month"
        Me.itmProjectMonth.Glyph = My.Resources.Resources.MonthView16
        Me.itmProjectMonth.Id = 30
        Me.itmProjectMonth.LargeGlyph = My.Resources.Resources.MonthView32
        Me.itmProjectMonth.Name = "itmProjectMonth"
        '
        'itmProjectPrint
        '
        Me.itmProjectPrint.Caption = "Print"
        Me.itmProjectPrint.Glyph = My.Resources.Resources.Print16
        Me.itmProjectPrint.Id = 33
        Me.itmProjectPrint.LargeGlyph = My.Resources.Resources.Print32
        Me.itmProjectPrint.Name = "itmProjectPrint"
        Me.itmProjectPrint.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'itmNewOutsource
        '
        Me.itmNewOutsource.Caption = "New"
        Me.itmNewOutsource.Id = 34
        Me.itmNewOutsource.LargeGlyph = My.Resources.Resources.New32
        Me.itmNewOutsource.Name = "itmNewOutsource"
        '
        'itmOpenOutsource
        '
        Me.itmOpenOutsource.Caption = "Open"
        Me.itmOpenOutsource.Id = 35
        Me.itmOpenOutsource.LargeGlyph = My.Resources.Resources.Open32
        Me.itmOpenOutsource.Name = "itmOpenOutsource"
        '
        'itmRefreshOutsource
        '
        Me.itmRefreshOutsource.Caption = "Refresh"
        Me.itmRefreshOutsource.Id = 36
        Me.itmRefreshOutsource.LargeGlyph = My.Resources.Resources.Refresh32
        Me.itmRefreshOutsource.Name = "itmRefreshOutsource"
        '
        'itmDeleteOutsource
        '
        Me.itmDeleteOutsource.Caption = "Delete"
        Me.itmDeleteOutsource.Id = 37
        Me.itmDeleteOutsource.LargeGlyph = My.Resources.Resources.Delete32
        Me.itmDeleteOutsource.Name = "itmDeleteOutsource"
        '
        'itmReminderSave
        '
        Me.itmReminderSave.Caption = "Save"
        Me.itmReminderSave.Id = 38
        Me.itmReminderSave.LargeGlyph = My.Resources.Resources.Save32
        Me.itmReminderSave.Name = "itmReminderSave"
        '
        'itmNewProject
        '
        Me.itmNewProject.Caption = "New"
        Me.itmNewProject.Id = 39
        Me.itmNewProject.LargeGlyph = My.Resources.Resources.New32
        Me.itmNewProject.Name = "itmNewProject"
        '
        'itmRefreshProject
        '
        Me.itmRefreshProject.Caption = "Refresh"
        Me.itmRefreshProject.Id = 40
        Me.itmRefreshProject.LargeGlyph = My.Resources.Resources.Refresh32
        Me.itmRefreshProject.Name = "itmRefreshProject"
        '
        'itmOpenProject
        '
        Me.itmOpenProject.Caption = "Open"
        Me.itmOpenProject.Id = 41
        Me.itmOpenProject.LargeGlyph = My.Resources.Resources.Open32
        Me.itmOpenProject.Name = "itmOpenProject"
        '
        'rgbiSkins
        '
        Me.rgbiSkins.Caption = "Skins"
        Me.rgbiSkins.Gallery.AllowHoverImages = True
        Me.rgbiSkins.Gallery.ColumnCount = 7
        Me.rgbiSkins.Gallery.FixedHoverImageSize = False
        GalleryItemGroup1.Caption = "Main Skins"
        Me.rgbiSkins.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup1})
        Me.rgbiSkins.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.rgbiSkins.Gallery.ItemImageLocation = DevExpress.Utils.Locations.Top
        Me.rgbiSkins.Gallery.RowCount = 4
        Me.rgbiSkins.Id = 42
        Me.rgbiSkins.Name = "rgbiSkins"
        '
        'itmBackup
        '
        Me.itmBackup.Caption = "Backup All"
        Me.itmBackup.Id = 43
        Me.itmBackup.LargeGlyph = My.Resources.Resources.DataBackup32
        Me.itmBackup.Name = "itmBackup"
        '
        'itmRestore
        '
        Me.itmRestore.Caption = "Restore All"
        Me.itmRestore.Id = 44
        Me.itmRestore.LargeGlyph = My.Resources.Resources.DataRestore32
        Me.itmRestore.Name = "itmRestore"
        '
        'itmCloseApplication
        '
        Me.itmCloseApplication.Caption = "Close"
        Me.itmCloseApplication.Id = 45
        Me.itmCloseApplication.LargeGlyph = My.Resources.Resources.Close32
        Me.itmCloseApplication.Name = "itmCloseApplication"
        '
        'itmPurchasedOpen
        '
        Me.itmPurchasedOpen.Caption = "Open Details"
        Me.itmPurchasedOpen.Id = 47
        Me.itmPurchasedOpen.LargeGlyph = My.Resources.Resources.Open32
        Me.itmPurchasedOpen.Name = "itmPurchasedOpen"
        '
        'itmPurchasedRefresh
        '
        Me.itmPurchasedRefresh.Caption = "Refresh"
        Me.itmPurchasedRefresh.Id = 48
        Me.itmPurchasedRefresh.LargeGlyph = My.Resources.Resources.Refresh32
        Me.itmPurchasedRefresh.Name = "itmPurchasedRefresh"
        '
        'itmPurchasedDelete
        '
        Me.itmPurchasedDelete.Caption = "Delete"
        Me.itmPurchasedDelete.Id = 49
        Me.itmPurchasedDelete.LargeGlyph = My.Resources.Resources.Delete32
        Me.itmPurchasedDelete.Name = "itmPurchasedDelete"
        '
        'itmPurchasedScan
        '
        Me.itmPurchasedScan.Caption = "Scan"
        Me.itmPurchasedScan.Id = 51
        Me.itmPurchasedScan.LargeGlyph = My.Resources.Resources.ScanDrive32
        Me.itmPurchasedScan.Name = "itmPurchasedScan"
        '
        'itmPurchaseCompare
        '
        Me.itmPurchaseCompare.Caption = "Compare Files"
        Me.itmPurchaseCompare.Id = 52
        Me.itmPurchaseCompare.LargeGlyph = My.Resources.Resources.FileCompare32
        Me.itmPurchaseCompare.Name = "itmPurchaseCompare"
        '
        'itmPurchasedOpenFile
        '
        Me.itmPurchasedOpenFile.Caption = "Open Content"
        Me.itmPurchasedOpenFile.Id = 53
        Me.itmPurchasedOpenFile.LargeGlyph = My.Resources.Resources.Open32
        Me.itmPurchasedOpenFile.Name = "itmPurchasedOpenFile"
        '
        'itmPurchasedNew
        '
        Me.itmPurchasedNew.Caption = "New"
        Me.itmPurchasedNew.Id = 54
        Me.itmPurchasedNew.LargeGlyph = My.Resources.Resources.New32
        Me.itmPurchasedNew.Name = "itmPurchasedNew"
        '
        'itmPurchasedSearch
        '
        Me.itmPurchasedSearch.Caption = "Search"
        Me.itmPurchasedSearch.Id = 55
        Me.itmPurchasedSearch.LargeGlyph = My.Resources.Resources.Search32
        Me.itmPurchasedSearch.Name = "itmPurchasedSearch"
        '
        'itmPurchaseSaveDrop
        '
        Me.itmPurchaseSaveDrop.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.itmPurchaseSaveDrop.Caption = "Save"
        Me.itmPurchaseSaveDrop.DropDownControl = Me.pmPurchaseSave
        Me.itmPurchaseSaveDrop.Id = 56
        Me.itmPurchaseSaveDrop.LargeGlyph = My.Resources.Resources.Save32
        Me.itmPurchaseSaveDrop.Name = "itmPurchaseSaveDrop"
        Me.itmPurchaseSaveDrop.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'pmPurchaseSave
        '
        Me.pmPurchaseSave.ItemLinks.Add(Me.itmPurchaseSaveAll)
        Me.pmPurchaseSave.ItemLinks.Add(Me.itmPurchaseSaveAs)
        Me.pmPurchaseSave.Name = "pmPurchaseSave"
        Me.pmPurchaseSave.Ribbon = Me.RibbonControl
        '
        'itmPurchaseSaveAll
        '
        Me.itmPurchaseSaveAll.Caption = "Save All"
        Me.itmPurchaseSaveAll.Id = 58
        Me.itmPurchaseSaveAll.Name = "itmPurchaseSaveAll"
        '
        'itmPurchaseSaveAs
        '
        Me.itmPurchaseSaveAs.Caption = "Save As"
        Me.itmPurchaseSaveAs.Id = 59
        Me.itmPurchaseSaveAs.Name = "itmPurchaseSaveAs"
        '
        'itmPurchaseZip
        '
        Me.itmPurchaseZip.Caption = "Zip"
        Me.itmPurchaseZip.Id = 57
        Me.itmPurchaseZip.LargeGlyph = My.Resources.Resources.Zip32
        Me.itmPurchaseZip.Name = "itmPurchaseZip"
        '
        'itmHelp
        '
        Me.itmHelp.Caption = "Help"
        Me.itmHelp.Id = 60
        Me.itmHelp.LargeGlyph = My.Resources.Resources.Help32
        Me.itmHelp.Name = "itmHelp"
        '
        'rbpHome
        '
        Me.rbpHome.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup2, Me.RibbonPageGroup1})
        Me.rbpHome.KeyTip = ""
        Me.rbpHome.Name = "rbpHome"
        Me.rbpHome.Text = "Home"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.rgbiSkins)
        Me.RibbonPageGroup2.KeyTip = ""
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.ShowCaptionButton = False
        Me.RibbonPageGroup2.Text = "Skins"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.itmBackup)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.itmRestore)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.itmCloseApplication)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.itmHelp)
        Me.RibbonPageGroup1.KeyTip = ""
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.ShowCaptionButton = False
        '
        'rbpEbook
        '
        Me.rbpEbook.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgEbook})
        Me.rbpEbook.KeyTip = ""
        Me.rbpEbook.Name = "rbpEbook"
        Me.rbpEbook.Text = "Ebooks"
        '
        'rpgEbook
        '
        Me.rpgEbook.ItemLinks.Add(Me.itmNewEbookDrop)
        Me.rpgEbook.ItemLinks.Add(Me.itmOpenEbook)
        Me.rpgEbook.ItemLinks.Add(Me.itmRefreshEbook)
        Me.rpgEbook.ItemLinks.Add(Me.itmDeleteEbook, True)
        Me.rpgEbook.KeyTip = ""
        Me.rpgEbook.Name = "rpgEbook"
        ToolTipTitleItem1.Text = "New Ebook"
        ToolTipItem1.Appearance.Image = My.Resources.Resources.DocumentWindow
        ToolTipItem1.Appearance.Options.UseImage = True
        ToolTipItem1.Image = My.Resources.Resources.DocumentWindow
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Shows The Ebook Document Window"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.rpgEbook.SuperTip = SuperToolTip1
        Me.rpgEbook.Text = "Ebook"
        '
        'rbpArticles
        '
        Me.rbpArticles.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup3})
        Me.rbpArticles.KeyTip = ""
        Me.rbpArticles.Name = "rbpArticles"
        Me.rbpArticles.Text = "Articles"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.itmNewArticleDrop)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.itmOpenArticle)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.itmRefreshArticle)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.itmDeleteArticle, True)
        Me.RibbonPageGroup3.KeyTip = ""
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        ToolTipTitleItem2.Text = "New Article"
        ToolTipItem2.Appearance.Image = My.Resources.Resources.DocumentWindow
        ToolTipItem2.Appearance.Options.UseImage = True
        ToolTipItem2.Image = My.Resources.Resources.DocumentWindow
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Shows The Article Document Window"
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.RibbonPageGroup3.SuperTip = SuperToolTip2
        Me.RibbonPageGroup3.Text = "Article"
        '
        'rbpPurchases
        '
        Me.rbpPurchases.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup5, Me.RibbonPageGroup6})
        Me.rbpPurchases.KeyTip = ""
        Me.rbpPurchases.Name = "rbpPurchases"
        Me.rbpPurchases.Text = "Purchased"
        '
        'RibbonPageGroup5
        '
        Me.RibbonPageGroup5.ItemLinks.Add(Me.itmPurchasedNew)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.itmPurchasedOpen)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.itmPurchaseSaveDrop)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.itmPurchasedRefresh)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.itmPurchasedSearch)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.itmPurchasedDelete, True)
        Me.RibbonPageGroup5.KeyTip = ""
        Me.RibbonPageGroup5.Name = "RibbonPageGroup5"
        Me.RibbonPageGroup5.Text = "File"
        '
        'RibbonPageGroup6
        '
        Me.RibbonPageGroup6.ItemLinks.Add(Me.itmPurchasedOpenFile)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.itmPurchaseZip)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.itmPurchasedScan)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.itmPurchaseCompare)
        Me.RibbonPageGroup6.KeyTip = ""
        Me.RibbonPageGroup6.Name = "RibbonPageGroup6"
        Me.RibbonPageGroup6.ShowCaptionButton = False
        '
        'rbpTasks
        '
        Me.rbpTasks.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgReminder, Me.RibbonPageGroup4})
        Me.rbpTasks.KeyTip = ""
        Me.rbpTasks.Name = "rbpTasks"
        Me.rbpTasks.Text = "Reminders"
        '
        'rpgReminder
        '
        Me.rpgReminder.ItemLinks.Add(Me.itmNewReminder)
        Me.rpgReminder.ItemLinks.Add(Me.itmOpenReminder)
        Me.rpgReminder.ItemLinks.Add(Me.itmReminderSave)
        Me.rpgReminder.ItemLinks.Add(Me.itmDeleteReminder, True)
        Me.rpgReminder.KeyTip = ""
        Me.rpgReminder.Name = "rpgReminder"
        ToolTipTitleItem3.Text = "New Reminder"
        ToolTipItem3.Appearance.Image = My.Resources.Resources.Reminder
        ToolTipItem3.Appearance.Options.UseImage = True
        ToolTipItem3.Image = My.Resources.Resources.Reminder
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Shows The Appointment Window"
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.rpgReminder.SuperTip = SuperToolTip3
        Me.rpgReminder.Text = "Reminder"
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.ItemLinks.Add(Me.itmDayReminder)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.itmReminderWeek)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.itmReminderWorkWeek)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.itmReminderMonth)
        Me.RibbonPageGroup4.KeyTip = ""
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.ShowCaptionButton = False
        Me.RibbonPageGroup4.Text = "Views"
        '
        'rbpContacts
        '
        Me.rbpContacts.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgContact})
        Me.rbpContacts.KeyTip = ""
        Me.rbpContacts.Name = "rbpContacts"
        Me.rbpContacts.Text = "Outsource"
        '
        'rpgContact
        '
        Me.rpgContact.ItemLinks.Add(Me.itmNewOutsource)
        Me.rpgContact.ItemLinks.Add(Me.itmOpenOutsource)
        Me.rpgContact.ItemLinks.Add(Me.itmRefreshOutsource)
        Me.rpgContact.ItemLinks.Add(Me.itmDeleteOutsource)
        Me.rpgContact.KeyTip = ""
        Me.rpgContact.Name = "rpgContact"
        ToolTipTitleItem4.Text = "New Outsource"
        ToolTipItem4.Appearance.Image = My.Resources.Resources.Outsource
        ToolTipItem4.Appearance.Options.UseImage = True
        ToolTipItem4.Image = My.Resources.Resources.Outsource
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Shows The Outsource Contact Window"
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.rpgContact.SuperTip = SuperToolTip4
        Me.rpgContact.Text = "Contact"
        '
        'rbpProjects
        '
        Me.rbpProjects.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rbpProject, Me.rpgProjectTask, Me.RibbonPageGroup8})
        Me.rbpProjects.KeyTip = ""
        Me.rbpProjects.Name = "rbpProjects"
        Me.rbpProjects.Text = "Projects"
        '
        'rbpProject
        '
        Me.rbpProject.ItemLinks.Add(Me.itmNewProject)
        Me.rbpProject.ItemLinks.Add(Me.itmOpenProject)
        Me.rbpProject.KeyTip = ""
        Me.rbpProject.Name = "rbpProject"
        Me.rbpProject.ShowCaptionButton = False
        Me.rbpProject.Text = "Project"
        '
        'rpgProjectTask
        '
        Me.rpgProjectTask.ItemLinks.Add(Me.itmNewProjectTask)
        Me.rpgProjectTask.ItemLinks.Add(Me.itmOpenProjectTask)
        Me.rpgProjectTask.ItemLinks.Add(Me.itmProjectPrint)
        Me.rpgProjectTask.ItemLinks.Add(Me.itmRefreshProject)
        Me.rpgProjectTask.ItemLinks.Add(Me.itmDeleteProjectTask, True)
        Me.rpgProjectTask.KeyTip = ""
        Me.rpgProjectTask.Name = "rpgProjectTask"
        ToolTipTitleItem5.Text = "New Project Task"
        ToolTipItem5.Appearance.Image = My.Resources.Resources.ProjectTask
        ToolTipItem5.Appearance.Options.UseImage = True
        ToolTipItem5.Image = My.Resources.Resources.ProjectTask
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Shows The Project Task Window"
        SuperToolTip5.Items.Add(ToolTipTitleItem5)
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.rpgProjectTask.SuperTip = SuperToolTip5
        Me.rpgProjectTask.Text = "Project Task"
        '
        'RibbonPageGroup8
        '
        Me.RibbonPageGroup8.ItemLinks.Add(Me.itmProjectDay)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.itmWeek)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.itmProjectMonth)
        Me.RibbonPageGroup8.KeyTip = ""
        Me.RibbonPageGroup8.Name = "RibbonPageGroup8"
        Me.RibbonPageGroup8.ShowCaptionButton = False
        Me.RibbonPageGroup8.Text = "Views"
        Me.RibbonPageGroup8.Visible = False
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 496)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(734, 23)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.Panel)
        Me.ClientPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientPanel.Location = New System.Drawing.Point(0, 149)
        Me.ClientPanel.Name = "ClientPanel"
        Me.ClientPanel.Size = New System.Drawing.Size(734, 347)
        Me.ClientPanel.TabIndex = 2
        '
        'Panel
        '
        Me.Panel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider1.SetHelpNavigator(Me.Panel, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Panel.Location = New System.Drawing.Point(-3, -3)
        Me.Panel.Name = "Panel"
        Me.HelpProvider1.SetShowHelp(Me.Panel, True)
        Me.Panel.Size = New System.Drawing.Size(740, 353)
        Me.Panel.TabIndex = 0
        Me.Panel.Text = "PanelControl1"
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Blue"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ".\Tiger_EContent_Manager.chm"
        '
        'frmEContentMain
        '
        Me.ClientSize = New System.Drawing.Size(734, 519)
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEContentMain"
        Me.Ribbon = Me.RibbonControl
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Tiger EContent Manager"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.pmNewEbook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmArticle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmPurchaseSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
