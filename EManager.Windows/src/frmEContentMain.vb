' Designer-managed half of the main ribbon form: it declares the ribbon pages, groups and buttons,
' popup menus, file dialogs and background workers, plus private fields for the database handle
' and the document, contact, project, reminder and content collections. Controls declared
' WithEvents can have handlers bound through Handles clauses in the form's other partial code,
' while the remaining code here only releases components on disposal.
Imports EManager.CollectionClasses

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEContentMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose call, since during finalization
        ' (disposing False) managed objects may already be gone; it is also Nothing when no
        ' designer component was ever added.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new object to a WithEvents field moves any Handles-bound handlers onto it and
    ''' detaches them from the old object.
    ''' </summary>
    Friend WithEvents itmWeek As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmProjectMonth As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgProjectTask As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup8 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pmArticle As DevExpress.XtraBars.PopupMenu
    Friend WithEvents itmNewArticle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmATemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmProjectPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmNewOutsource As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmOpenOutsource As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmRefreshOutsource As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmDeleteOutsource As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rbpContacts As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgContact As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents itmReminderSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rbpProject As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents itmNewProject As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmRefreshProject As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Panel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents itmOpenProject As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rgbiSkins As DevExpress.XtraBars.RibbonGalleryBarItem
    Friend WithEvents itmBackup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmRestore As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, while ProgressChanged and RunWorkerCompleted are raised
    ''' on the thread that called RunWorkerAsync, usually the UI thread, so controls should only be
    ''' touched there.
    ''' </summary>
    Friend WithEvents BackupWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents RestoreWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents itmCloseApplication As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rbpPurchases As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents itmPurchasedOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchasedRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchasedDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup5 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents itmPurchasedScan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchaseCompare As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup6 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents itmPurchasedOpenFile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchasedNew As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchasedSearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchaseSaveDrop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchaseZip As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmPurchaseSave As DevExpress.XtraBars.PopupMenu
    Friend WithEvents itmPurchaseSaveAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPurchaseSaveAs As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents itmHelp As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' These plain private fields are not WithEvents, so their events cannot be handled with
    ''' Handles clauses, and each stays Nothing until assigned.
    ''' </summary>
    Private Data As Database

    Private Ebooks As DocumentCollection
    Private Articles As DocumentCollection

    ''' <summary>
    ''' Unlike the fields around it, uiHome is WithEvents, so the home page's events can be handled
    ''' with Handles clauses.
    ''' </summary>
    Friend WithEvents uiHome As uiHomePage

    Private Contacts As ContactCollection
    Private Projects As ProjectoutsourceCollection
    Private Reminders As ReminderCollection
    Private Content As ResellercontentCollection

    Private Progress As dlgProgress
    ''' <summary>
    ''' Separate workers let both loads run at once; calling RunWorkerAsync on a worker that is
    ''' still busy throws InvalidOperationException.
    ''' </summary>
    Friend WithEvents LoadEbookWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents LoadArticleWorker As System.ComponentModel.BackgroundWorker
End Class
