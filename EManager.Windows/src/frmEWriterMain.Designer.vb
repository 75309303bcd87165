<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEWriterMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'System.Windows.Forms.Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GalleryItemGroup3 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem1 = New DevExpress.Utils.ToolTipItem
        SuperToolTip2 = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem2 = New DevExpress.Utils.ToolTipItem
        SuperToolTip3 = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem3 = New DevExpress.Utils.ToolTipItem
        resources = New System.ComponentModel.ComponentResourceManager(GetType(frmEWriterMain))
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
        Me.rbpHome = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rbpEbook = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.rpgEbook = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rbpArticles = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rbpTasks = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.rpgReminder = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.BackupWorker = New System.ComponentModel.BackgroundWorker
        Me.RestoreWorker = New System.ComponentModel.BackgroundWorker
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.SplashControl1 = New Syncfusion.Windows.Forms.Tools.SplashControl
        CType(Me.pmNewEbook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmArticle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmPurchaseSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonKeyTip = ""
        Me.RibbonControl.ApplicationIcon = My.Resources.Resources.TigerBlue32
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.itmNewEbookDrop, Me.itmOpenEbook, Me.itmRefreshEbook, Me.itmDeleteEbook, Me.itmNewEbook, Me.itmNewEbookTemp, Me.itmNewArticleDrop, Me.itmOpenArticle, Me.itmRefreshArticle, Me.itmDeleteArticle, Me.itmNewReminder, Me.itmOpenReminder, Me.itmDeleteReminder, Me.itmDayReminder, Me.itmReminderWeek, Me.itmReminderWorkWeek, Me.itmReminderMonth, Me.itmNewTemplate, Me.itmOpenTemplate, Me.itmRefreshTemplate, Me.itmDeleteTemplate, Me.itmNewArticleTemplate, Me.itmOpenArticleTemplate, Me.itmRefreshArticleTemplate, Me.itmDeleteArticleTemplate, Me.itmNewProjectTask, Me.itmOpenProjectTask, Me.itmDeleteProjectTask, Me.itmProjectDay, Me.itmWeek, Me.itmProjectMonth, Me.itmNewArticle, Me.itmATemplate, Me.itmProjectPrint, Me.itmNewOutsource, Me.itmOpenOutsource, Me.itmRefreshOutsource, Me.itmDeleteOutsource, Me.itmReminderSave, Me.itmNewProject, Me.itmRefreshProject, Me.itmOpenProject, Me.rgbiSkins, Me.itmBackup, Me.itmRestore, Me.itmCloseApplication, Me.itmPurchasedOpen, Me.itmPurchasedRefresh, Me.itmPurchasedDelete, Me.itmPurchasedScan, Me.itmPurchaseCompare, Me.itmPurchasedOpenFile, Me.itmPurchasedNew, Me.itmPurchasedSearch, Me.itmPurchaseSaveDrop, Me.itmPurchaseZip, Me.itmPurchaseSaveAll, Me.itmPurchaseSaveAs})
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 61
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rbpHome, Me.rbpEbook, Me.rbpArticles, Me.rbpTasks})
        Me.RibbonControl.SelectedPage = Me.rbpHome
        Me.HelpProvider1.SetShowHelp(Me.RibbonControl, True)
        Me.RibbonControl.Size = New System.Drawing.Size(858, 149)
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
        '
        '
        '
        Me.rgbiSkins.Gallery.AllowHoverImages = True
        Me.rgbiSkins.Gallery.ColumnCount = 7
        Me.rgbiSkins.Gallery.FixedHoverImageSize = False
        GalleryItemGroup3.Caption = "Main Skins"
        Me.rgbiSkins.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup3})
        Me.rgbiSkins.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.rgbiSkins.Gallery.ItemImageLocation = DevExpress.Utils.Locations.Left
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
        'rbpHome
        '
        Me.rbpHome.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.rbpHome.KeyTip = ""
        Me.rbpHome.Name = "rbpHome"
        Me.rbpHome.Text = "Home"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.itmBackup)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.itmRestore)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.itmCloseApplication)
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
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 799)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(858, 23)
        '
        'ClientPanel
        '
        Me.ClientPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientPanel.Location = New System.Drawing.Point(0, 149)
        Me.ClientPanel.Name = "ClientPanel"
        Me.ClientPanel.Size = New System.Drawing.Size(858, 650)
        Me.ClientPanel.TabIndex = 2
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
        'SplashControl1
        '
        Me.SplashControl1.CustomSplashPanel = Nothing
        Me.SplashControl1.HostForm = Me
        Me.SplashControl1.HostFormWindowState = System.Windows.Forms.FormWindowState.Normal
        Me.SplashControl1.UseCustomSplashPanel = False
        '
        'frmEWriterMain
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(858, 822)
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEWriterMain"
        Me.Ribbon = Me.RibbonControl
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Tiger Pro Writer"
        CType(Me.pmNewEbook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmArticle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmPurchaseSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rbpEbook As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgEbook As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents rbpArticles As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rbpTasks As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rbpHome As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgReminder As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents itmNewEbookDrop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmOpenEbook As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmRefreshEbook As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmDeleteEbook As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmNewEbook As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmNewEbookTemp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pmNewEbook As DevExpress.XtraBars.PopupMenu
    Friend WithEvents itmNewArticleDrop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmOpenArticle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmRefreshArticle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmDeleteArticle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmNewReminder As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmOpenReminder As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmDeleteReminder As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmDayReminder As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmReminderWeek As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmReminderWorkWeek As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmReminderMonth As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmNewTemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmOpenTemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmRefreshTemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmDeleteTemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmNewArticleTemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmOpenArticleTemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmRefreshArticleTemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmDeleteArticleTemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents itmNewProjectTask As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmOpenProjectTask As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmDeleteProjectTask As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmProjectDay As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmWeek As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmProjectMonth As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmArticle As DevExpress.XtraBars.PopupMenu
    Friend WithEvents itmNewArticle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmATemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmProjectPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmNewOutsource As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmOpenOutsource As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmRefreshOutsource As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmDeleteOutsource As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmReminderSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmNewProject As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmRefreshProject As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmOpenProject As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rgbiSkins As DevExpress.XtraBars.RibbonGalleryBarItem
    Friend WithEvents itmBackup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmRestore As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BackupWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents RestoreWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents itmCloseApplication As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchasedOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchasedRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchasedDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchasedScan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchaseCompare As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchasedOpenFile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchasedNew As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchasedSearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchaseSaveDrop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchaseZip As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmPurchaseSave As DevExpress.XtraBars.PopupMenu
    Friend WithEvents itmPurchaseSaveAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchaseSaveAs As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents SplashControl1 As Syncfusion.Windows.Forms.Tools.SplashControl
End Class
