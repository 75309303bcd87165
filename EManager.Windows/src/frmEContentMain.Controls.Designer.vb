Partial Class frmEContentMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Windows Form Designer generated code "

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
    Friend WithEvents rbpProjects As DevExpress.XtraBars.Ribbon.RibbonPage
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
#End Region

End Class
