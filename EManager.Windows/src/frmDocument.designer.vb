Imports DevExpress.XtraBars
Imports C1.Win.C1Spell
Imports FirebirdSql.Data.FirebirdClient
Imports DevExpress.Skins
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.LookAndFeel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDocument
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form overrides dispose to clean up the component list.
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
        Dim GalleryItemGroup1 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup
        Dim GalleryItemGroup2 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup
        Dim GalleryItemGroup3 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup
        Dim GalleryItemGroup4 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup
        Dim GalleryItemGroup5 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup
        Dim GalleryItemGroup6 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup
        Dim GalleryItemGroup7 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup
        Dim GalleryItemGroup8 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl
        Me.itmNewDrop = New DevExpress.XtraBars.BarButtonItem
        Me.itmNew = New DevExpress.XtraBars.BarButtonItem
        Me.itmNewTemplate = New DevExpress.XtraBars.BarButtonItem
        Me.itmOpen = New DevExpress.XtraBars.BarButtonItem
        Me.itmSaveDrop = New DevExpress.XtraBars.BarButtonItem
        Me.itmSave = New DevExpress.XtraBars.BarButtonItem
        Me.itmSaveAs = New DevExpress.XtraBars.BarButtonItem
        Me.itmPrintDrop = New DevExpress.XtraBars.BarButtonItem
        Me.itmPrint = New DevExpress.XtraBars.BarButtonItem
        Me.itmPrintPreview = New DevExpress.XtraBars.BarButtonItem
        Me.itmPDF = New DevExpress.XtraBars.BarButtonItem
        Me.itmDelete = New DevExpress.XtraBars.BarButtonItem
        Me.itmClose = New DevExpress.XtraBars.BarButtonItem
        Me.itmPaste = New DevExpress.XtraBars.BarButtonItem
        Me.itmCut = New DevExpress.XtraBars.BarButtonItem
        Me.itmCopy = New DevExpress.XtraBars.BarButtonItem
        Me.itmSelectAll = New DevExpress.XtraBars.BarButtonItem
        Me.itmUndo = New DevExpress.XtraBars.BarButtonItem
        Me.itmRedo = New DevExpress.XtraBars.BarButtonItem
        Me.itmFindDrop = New DevExpress.XtraBars.BarButtonItem
        Me.itmFind = New DevExpress.XtraBars.BarButtonItem
        Me.itmReplace = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem
        Me.itmFontColorDrop = New DevExpress.XtraBars.BarButtonItem
        Me.itmFontBackgroundDrop = New DevExpress.XtraBars.BarButtonItem
        Me.itmBold = New DevExpress.XtraBars.BarButtonItem
        Me.itmItalic = New DevExpress.XtraBars.BarButtonItem
        Me.itmUnderline = New DevExpress.XtraBars.BarButtonItem
        Me.itmFontProperties = New DevExpress.XtraBars.BarButtonItem
        Me.itmAlignLeft = New DevExpress.XtraBars.BarButtonItem
        Me.itmAlignCenter = New DevExpress.XtraBars.BarButtonItem
        Me.itmAlignRight = New DevExpress.XtraBars.BarButtonItem
        Me.itmJustified = New DevExpress.XtraBars.BarButtonItem
        Me.itmParagraphFormat = New DevExpress.XtraBars.BarButtonItem
        Me.itmTabsFormat = New DevExpress.XtraBars.BarButtonItem
        Me.itmBullets = New DevExpress.XtraBars.BarButtonItem
        Me.itmBulletsNumber = New DevExpress.XtraBars.BarButtonItem
        Me.itmInsertPage = New DevExpress.XtraBars.BarButtonItem
        Me.itmImage = New DevExpress.XtraBars.BarButtonItem
        Me.itmTextFrame = New DevExpress.XtraBars.BarButtonItem
        Me.itmHyperLink = New DevExpress.XtraBars.BarButtonItem
        Me.itmPageNumbers = New DevExpress.XtraBars.BarButtonItem
        Me.itmHeader = New DevExpress.XtraBars.BarButtonItem
        Me.itmFooter = New DevExpress.XtraBars.BarButtonItem
        Me.itmTableInsertDrop = New DevExpress.XtraBars.BarButtonItem
        Me.itmTableInsert = New DevExpress.XtraBars.BarButtonItem
        Me.itmTableColumnLeft = New DevExpress.XtraBars.BarButtonItem
        Me.itmTableColumnRight = New DevExpress.XtraBars.BarButtonItem
        Me.itmTableRowAbove = New DevExpress.XtraBars.BarButtonItem
        Me.itmTableRowBelow = New DevExpress.XtraBars.BarButtonItem
        Me.itmTableDeleteDrop = New DevExpress.XtraBars.BarButtonItem
        Me.itmTableDelete = New DevExpress.XtraBars.BarButtonItem
        Me.itmDeleteTableColumn = New DevExpress.XtraBars.BarButtonItem
        Me.itmDeleteTableRows = New DevExpress.XtraBars.BarButtonItem
        Me.itmTableSplitDrop = New DevExpress.XtraBars.BarButtonItem
        Me.itmTableSplitAbove = New DevExpress.XtraBars.BarButtonItem
        Me.itmTableSplitBelow = New DevExpress.XtraBars.BarButtonItem
        Me.itmTableSelectDrop = New DevExpress.XtraBars.BarButtonItem
        Me.itmTableSelect = New DevExpress.XtraBars.BarButtonItem
        Me.itmTableSelectRow = New DevExpress.XtraBars.BarButtonItem
        Me.itmTableSelectCell = New DevExpress.XtraBars.BarButtonItem
        Me.itmTableGridLines = New DevExpress.XtraBars.BarButtonItem
        Me.itmTableProperties = New DevExpress.XtraBars.BarButtonItem
        Me.itmDocInfo = New DevExpress.XtraBars.BarButtonItem
        Me.itmStatistics = New DevExpress.XtraBars.BarButtonItem
        Me.itmSpellCheck = New DevExpress.XtraBars.BarButtonItem
        Me.itmDocumentProperties = New DevExpress.XtraBars.BarButtonItem
        Me.itmHeaderFooterFormat = New DevExpress.XtraBars.BarButtonItem
        Me.itmImageFormat = New DevExpress.XtraBars.BarButtonItem
        Me.itmTextFrameFormat = New DevExpress.XtraBars.BarButtonItem
        Me.itmDocViewDrop = New DevExpress.XtraBars.BarButtonItem
        Me.itmDocViewPage = New DevExpress.XtraBars.BarButtonItem
        Me.itmDocViewNormal = New DevExpress.XtraBars.BarButtonItem
        Me.itmZoom = New DevExpress.XtraBars.BarButtonItem
        Me.itmZoom25 = New DevExpress.XtraBars.BarButtonItem
        Me.itmZoom50 = New DevExpress.XtraBars.BarButtonItem
        Me.itmZoom75 = New DevExpress.XtraBars.BarButtonItem
        Me.itmZoom100 = New DevExpress.XtraBars.BarButtonItem
        Me.itmZoom150 = New DevExpress.XtraBars.BarButtonItem
        Me.itmZoom200 = New DevExpress.XtraBars.BarButtonItem
        Me.itmZoom300 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonGroup1 = New DevExpress.XtraBars.BarButtonGroup
        Me.BarButtonGroup2 = New DevExpress.XtraBars.BarButtonGroup
        Me.rgbiFont = New DevExpress.XtraBars.RibbonGalleryBarItem
        Me.rgbiFontColor = New DevExpress.XtraBars.RibbonGalleryBarItem
        Me.rgbiFontBackground = New DevExpress.XtraBars.RibbonGalleryBarItem
        Me.gddFont = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.gddFontColor = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.gddFontBackground = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.pmNew = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.pmSave = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.pmPrint = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.pmFind = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.pmDocViews = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.pmTableInsert = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.pmTableDelete = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.pmTableSplit = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.pmTableSelect = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.pmZoom = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.itmBanner = New DevExpress.XtraBars.BarEditItem
        Me.RepositoryItemPictureEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
        Me.RepositoryItemSpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.RepositoryItemImageComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
        Me.rbpFile = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.rpgFile = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rpgEdit = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rbpStyle = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.rbpFont = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rbpFontColor = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rbpTextBackColor = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup6 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup7 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rbpInsert = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup8 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup10 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rbpDocument = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.rpgDocument = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl
        Me.TextControl = New TXTextControl.TextControl
        Me.RulerBar1 = New TXTextControl.RulerBar
        Me.RulerBar2 = New TXTextControl.RulerBar
        Me.StatusBar1 = New TXTextControl.StatusBar
        Me.ppcColor = New DevExpress.XtraBars.PopupControlContainer
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.SpellCheck = New C1.Win.C1Spell.C1Spell(Me.components)
        Me.Thesaurus = New C1.Win.C1Thesaurus.C1Thesaurus(Me.components)
        CType(Me.pmNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmFind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmDocViews, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmTableInsert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmTableDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmTableSplit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmTableSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonKeyTip = ""
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.itmNewDrop, Me.itmNew, Me.itmNewTemplate, Me.itmOpen, Me.itmSaveDrop, Me.itmSave, Me.itmSaveAs, Me.itmPrintDrop, Me.itmPrint, Me.itmPrintPreview, Me.itmPDF, Me.itmDelete, Me.itmClose, Me.itmPaste, Me.itmCut, Me.itmCopy, Me.itmSelectAll, Me.itmUndo, Me.itmRedo, Me.itmFindDrop, Me.itmFind, Me.itmReplace, Me.BarButtonItem1, Me.itmFontColorDrop, Me.itmFontBackgroundDrop, Me.itmBold, Me.itmItalic, Me.itmUnderline, Me.itmFontProperties, Me.itmAlignLeft, Me.itmAlignCenter, Me.itmAlignRight, Me.itmJustified, Me.itmParagraphFormat, Me.itmTabsFormat, Me.itmBullets, Me.itmBulletsNumber, Me.itmInsertPage, Me.itmImage, Me.itmTextFrame, Me.itmHyperLink, Me.itmPageNumbers, Me.itmHeader, Me.itmFooter, Me.itmTableInsertDrop, Me.itmTableInsert, Me.itmTableColumnLeft, Me.itmTableColumnRight, Me.itmTableRowAbove, Me.itmTableRowBelow, Me.itmTableDeleteDrop, Me.itmTableDelete, Me.itmDeleteTableColumn, Me.itmDeleteTableRows, Me.itmTableSplitDrop, Me.itmTableSplitAbove, Me.itmTableSplitBelow, Me.itmTableSelectDrop, Me.itmTableSelect, Me.itmTableSelectRow, Me.itmTableSelectCell, Me.itmTableGridLines, Me.itmTableProperties, Me.itmDocInfo, Me.itmStatistics, Me.itmSpellCheck, Me.itmDocumentProperties, Me.itmHeaderFooterFormat, Me.itmImageFormat, Me.itmTextFrameFormat, Me.itmDocViewDrop, Me.itmDocViewPage, Me.itmDocViewNormal, Me.itmZoom, Me.itmZoom25, Me.itmZoom50, Me.itmZoom75, Me.itmZoom100, Me.itmZoom150, Me.itmZoom200, Me.itmZoom300, Me.BarButtonGroup1, Me.BarButtonGroup2, Me.rgbiFont, Me.rgbiFontColor, Me.rgbiFontBackground, Me.itmBanner})
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 87
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rbpFile, Me.rbpStyle, Me.rbpInsert, Me.rbpDocument})
        Me.RibbonControl.SelectedPage = Me.rbpFile
        Me.RibbonControl.Size = New System.Drawing.Size(900, 149)
        Me.RibbonControl.Toolbar.ItemLinks.Add(Me.itmSave)
        Me.RibbonControl.Toolbar.ItemLinks.Add(Me.itmUndo)
        Me.RibbonControl.Toolbar.ItemLinks.Add(Me.itmRedo)
        '
        'itmNewDrop
        '
        Me.itmNewDrop.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.itmNewDrop.Caption = "New"
        Me.itmNewDrop.DropDownControl = Me.pmNew
        Me.itmNewDrop.Glyph = My.Resources.Resources.New16
        Me.itmNewDrop.Id = 0
        Me.itmNewDrop.LargeGlyph = My.Resources.Resources.New32
        Me.itmNewDrop.Name = "itmNewDrop"
        '
        'itmNew
        '
        Me.itmNew.Caption = "New Document"
        Me.itmNew.Glyph = My.Resources.Resources.New16
        Me.itmNew.Id = 1
        Me.itmNew.Name = "itmNew"
        '
        'itmNewTemplate
        '
        Me.itmNewTemplate.Caption = "New Template"
        Me.itmNewTemplate.Glyph = My.Resources.Resources.New16
        Me.itmNewTemplate.Id = 2
        Me.itmNewTemplate.Name = "itmNewTemplate"
        '
        'itmOpen
        '
        Me.itmOpen.Caption = "Open File"
        Me.itmOpen.Glyph = My.Resources.Resources.Open16
        Me.itmOpen.Id = 3
        Me.itmOpen.LargeGlyph = My.Resources.Resources.Open32
        Me.itmOpen.Name = "itmOpen"
        '
        'itmSaveDrop
        '
        Me.itmSaveDrop.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.itmSaveDrop.Caption = "Save"
        Me.itmSaveDrop.DropDownControl = Me.pmSave
        Me.itmSaveDrop.Glyph = My.Resources.Resources.Save16
        Me.itmSaveDrop.Id = 4
        Me.itmSaveDrop.LargeGlyph = My.Resources.Resources.Save32
        Me.itmSaveDrop.Name = "itmSaveDrop"
        '
        'itmSave
        '
        Me.itmSave.Caption = "Save"
        Me.itmSave.Glyph = My.Resources.Resources.Save16
        Me.itmSave.Id = 5
        Me.itmSave.Name = "itmSave"
        '
        'itmSaveAs
        '
        Me.itmSaveAs.Caption = "Save As File"
        Me.itmSaveAs.Glyph = My.Resources.Resources.Save16
        Me.itmSaveAs.Id = 6
        Me.itmSaveAs.Name = "itmSaveAs"
        '
        'itmPrintDrop
        '
        Me.itmPrintDrop.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.itmPrintDrop.Caption = "Print"
        Me.itmPrintDrop.DropDownControl = Me.pmPrint
        Me.itmPrintDrop.Glyph = My.Resources.Resources.Print16
        Me.itmPrintDrop.Id = 7
        Me.itmPrintDrop.LargeGlyph = My.Resources.Resources.Print32
        Me.itmPrintDrop.Name = "itmPrintDrop"
        '
        'itmPrint
        '
        Me.itmPrint.Caption = "Print"
        Me.itmPrint.Glyph = My.Resources.Resources.Print16
        Me.itmPrint.Id = 8
        Me.itmPrint.Name = "itmPrint"
        '
        'itmPrintPreview
        '
        Me.itmPrintPreview.Caption = "Print Preview"
        Me.itmPrintPreview.Glyph = My.Resources.Resources.Print16
        Me.itmPrintPreview.Id = 9
        Me.itmPrintPreview.Name = "itmPrintPreview"
        '
        'itmPDF
        '
        Me.itmPDF.Caption = "PDF"
        Me.itmPDF.Glyph = My.Resources.Resources.Save16
        Me.itmPDF.Id = 10
        Me.itmPDF.LargeGlyph = My.Resources.Resources.Save32
        Me.itmPDF.Name = "itmPDF"
        '
        'itmDelete
        '
        Me.itmDelete.Caption = "Delete"
        Me.itmDelete.Glyph = My.Resources.Resources.Delete16
        Me.itmDelete.Id = 11
        Me.itmDelete.LargeGlyph = My.Resources.Resources.Delete32
        Me.itmDelete.Name = "itmDelete"
        '
        'itmClose
        '
        Me.itmClose.Caption = "Close"
        Me.itmClose.Glyph = My.Resources.Resources.Close16
        Me.itmClose.Id = 12
        Me.itmClose.LargeGlyph = My.Resources.Resources.Close32
        Me.itmClose.Name = "itmClose"
        '
        'itmPaste
        '
        Me.itmPaste.Caption = "Paste"
        Me.itmPaste.Id = 13
        Me.itmPaste.Name = "itmPaste"
        '
        'itmCut
        '
        Me.itmCut.Caption = "Cut"
        Me.itmCut.Id = 14
        Me.itmCut.Name = "itmCut"
        '
        'itmCopy
        '
        Me.itmCopy.Caption = "Copy"
        Me.itmCopy.Id = 15
        Me.itmCopy.Name = "itmCopy"
        '
        'itmSelectAll
        '
        Me.itmSelectAll.Caption = "Select All"
        Me.itmSelectAll.Id = 16
        Me.itmSelectAll.Name = "itmSelectAll"
        '
        'itmUndo
        '
        Me.itmUndo.Caption = "Undo"
        Me.itmUndo.Id = 17
        Me.itmUndo.Name = "itmUndo"
        '
        'itmRedo
        '
        Me.itmRedo.Caption = "Redo"
        Me.itmRedo.Id = 18
        Me.itmRedo.Name = "itmRedo"
        '
        'itmFindDrop
        '
        Me.itmFindDrop.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.itmFindDrop.Caption = "Find"
        Me.itmFindDrop.DropDownControl = Me.pmFind
        Me.itmFindDrop.Glyph = My.Resources.Resources.Search32
        Me.itmFindDrop.Id = 19
        Me.itmFindDrop.LargeGlyph = My.Resources.Resources.Search32
        Me.itmFindDrop.Name = "itmFindDrop"
        '
        'itmFind
        '
        Me.itmFind.Caption = "Find"
        Me.itmFind.Id = 20
        Me.itmFind.Name = "itmFind"
        '
        'itmReplace
        '
        Me.itmReplace.Caption = "Replace"
        Me.itmReplace.Id = 21
        Me.itmReplace.Name = "itmReplace"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "More Fonts"
        Me.BarButtonItem1.DropDownControl = Me.gddFont
        Me.BarButtonItem1.Id = 22
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'itmFontColorDrop
        '
        Me.itmFontColorDrop.Caption = "More Colors"
        Me.itmFontColorDrop.DropDownControl = Me.gddFontColor
        Me.itmFontColorDrop.Id = 23
        Me.itmFontColorDrop.Name = "itmFontColorDrop"
        '
        'itmFontBackgroundDrop
        '
        Me.itmFontBackgroundDrop.Caption = "More Colors"
        Me.itmFontBackgroundDrop.DropDownControl = Me.gddFontBackground
        Me.itmFontBackgroundDrop.Id = 24
        Me.itmFontBackgroundDrop.Name = "itmFontBackgroundDrop"
        '
        'itmBold
        '
        Me.itmBold.Caption = "Bold"
        Me.itmBold.Id = 25
        Me.itmBold.Name = "itmBold"
        '
        'itmItalic
        '
        Me.itmItalic.Caption = "Italic"
        Me.itmItalic.Id = 26
        Me.itmItalic.Name = "itmItalic"
        '
        'itmUnderline
        '
        Me.itmUnderline.Caption = "Underline"
        Me.itmUnderline.Id = 27
        Me.itmUnderline.Name = "itmUnderline"
        '
        'itmFontProperties
        '
        Me.itmFontProperties.Caption = "Font..."
        Me.itmFontProperties.Id = 28
        Me.itmFontProperties.Name = "itmFontProperties"
        '
        'itmAlignLeft
        '
        Me.itmAlignLeft.Caption = "Left"
        Me.itmAlignLeft.Id = 29
        Me.itmAlignLeft.Name = "itmAlignLeft"
        '
        'itmAlignCenter
        '
        Me.itmAlignCenter.Caption = "Center"
        Me.itmAlignCenter.Id = 30
        Me.itmAlignCenter.Name = "itmAlignCenter"
        '
        'itmAlignRight
        '
        Me.itmAlignRight.Caption = "Right"
        Me.itmAlignRight.Id = 31
        Me.itmAlignRight.Name = "itmAlignRight"
        '
        'itmJustified
        '
        Me.itmJustified.Caption = "Justify"
        Me.itmJustified.Id = 32
        Me.itmJustified.Name = "itmJustified"
        '
        'itmParagraphFormat
        '
        Me.itmParagraphFormat.Caption = "Paragraph..."
        Me.itmParagraphFormat.Id = 33
        Me.itmParagraphFormat.Name = "itmParagraphFormat"
        '
        'itmTabsFormat
        '
        Me.itmTabsFormat.Caption = "Tabs..."
        Me.itmTabsFormat.Id = 34
        Me.itmTabsFormat.Name = "itmTabsFormat"
        '
        'itmBullets
        '
        Me.itmBullets.Caption = "Bullets"
        Me.itmBullets.Id = 35
        Me.itmBullets.Name = "itmBullets"
        '
        'itmBulletsNumber
        '
        Me.itmBulletsNumber.Caption = "Numbering"
        Me.itmBulletsNumber.Id = 36
        Me.itmBulletsNumber.Name = "itmBulletsNumber"
        '
        'itmInsertPage
        '
        Me.itmInsertPage.Caption = "Page Break"
        Me.itmInsertPage.Id = 37
        Me.itmInsertPage.LargeGlyph = My.Resources.Resources.DocumentWindow
        Me.itmInsertPage.Name = "itmInsertPage"
        '
        'itmImage
        '
        Me.itmImage.Caption = "Image"
        Me.itmImage.Id = 38
        Me.itmImage.LargeGlyph = My.Resources.Resources.Add32
        Me.itmImage.Name = "itmImage"
        '
        'itmTextFrame
        '
        Me.itmTextFrame.Caption = "Text Frame"
        Me.itmTextFrame.Id = 39
        Me.itmTextFrame.LargeGlyph = My.Resources.Resources.Add32
        Me.itmTextFrame.Name = "itmTextFrame"
        '
        'itmHyperLink
        '
        Me.itmHyperLink.Caption = "Hyperlink"
        Me.itmHyperLink.Id = 40
        Me.itmHyperLink.LargeGlyph = My.Resources.Resources.Add32
        Me.itmHyperLink.Name = "itmHyperLink"
        '
        'itmPageNumbers
        '
        Me.itmPageNumbers.Caption = "Page Numbers"
        Me.itmPageNumbers.Id = 41
        Me.itmPageNumbers.LargeGlyph = My.Resources.Resources.Add32
        Me.itmPageNumbers.Name = "itmPageNumbers"
        '
        'itmHeader
        '
        Me.itmHeader.Caption = "Header"
        Me.itmHeader.Id = 42
        Me.itmHeader.LargeGlyph = My.Resources.Resources.Add32
        Me.itmHeader.Name = "itmHeader"
        '
        'itmFooter
        '
        Me.itmFooter.Caption = "Footer"
        Me.itmFooter.Id = 43
        Me.itmFooter.LargeGlyph = My.Resources.Resources.Add32
        Me.itmFooter.Name = "itmFooter"
        '
        'itmTableInsertDrop
        '
        Me.itmTableInsertDrop.Caption = "Insert"
        Me.itmTableInsertDrop.DropDownControl = Me.pmTableInsert
        Me.itmTableInsertDrop.Id = 44
        Me.itmTableInsertDrop.LargeGlyph = My.Resources.Resources.Add32
        Me.itmTableInsertDrop.Name = "itmTableInsertDrop"
        '
        'itmTableInsert
        '
        Me.itmTableInsert.Caption = "Table..."
        Me.itmTableInsert.Id = 45
        Me.itmTableInsert.Name = "itmTableInsert"
        '
        'itmTableColumnLeft
        '
        Me.itmTableColumnLeft.Caption = "Column to the Left"
        Me.itmTableColumnLeft.Id = 46
        Me.itmTableColumnLeft.Name = "itmTableColumnLeft"
        '
        'itmTableColumnRight
        '
        Me.itmTableColumnRight.Caption = "Column to the Right"
        Me.itmTableColumnRight.Id = 47
        Me.itmTableColumnRight.Name = "itmTableColumnRight"
        '
        'itmTableRowAbove
        '
        Me.itmTableRowAbove.Caption = "Row Above"
        Me.itmTableRowAbove.Id = 48
        Me.itmTableRowAbove.Name = "itmTableRowAbove"
        '
        'itmTableRowBelow
        '
        Me.itmTableRowBelow.Caption = "Row Below"
        Me.itmTableRowBelow.Id = 49
        Me.itmTableRowBelow.Name = "itmTableRowBelow"
        '
        'itmTableDeleteDrop
        '
        Me.itmTableDeleteDrop.Caption = "Delete"
        Me.itmTableDeleteDrop.DropDownControl = Me.pmTableDelete
        Me.itmTableDeleteDrop.Id = 50
        Me.itmTableDeleteDrop.LargeGlyph = My.Resources.Resources.Delete32
        Me.itmTableDeleteDrop.Name = "itmTableDeleteDrop"
        '
        'itmTableDelete
        '
        Me.itmTableDelete.Caption = "Table"
        Me.itmTableDelete.Id = 51
        Me.itmTableDelete.Name = "itmTableDelete"
        '
        'itmDeleteTableColumn
        '
        Me.itmDeleteTableColumn.Caption = "Column"
        Me.itmDeleteTableColumn.Id = 52
        Me.itmDeleteTableColumn.Name = "itmDeleteTableColumn"
        '
        'itmDeleteTableRows
        '
        Me.itmDeleteTableRows.Caption = "Row"
        Me.itmDeleteTableRows.Id = 53
        Me.itmDeleteTableRows.Name = "itmDeleteTableRows"
        '
        'itmTableSplitDrop
        '
        Me.itmTableSplitDrop.Caption = "Split"
        Me.itmTableSplitDrop.DropDownControl = Me.pmTableSplit
        Me.itmTableSplitDrop.Id = 54
        Me.itmTableSplitDrop.Name = "itmTableSplitDrop"
        '
        'itmTableSplitAbove
        '
        Me.itmTableSplitAbove.Caption = "Split Above"
        Me.itmTableSplitAbove.Id = 55
        Me.itmTableSplitAbove.Name = "itmTableSplitAbove"
        '
        'itmTableSplitBelow
        '
        Me.itmTableSplitBelow.Caption = "Split Below"
        Me.itmTableSplitBelow.Id = 56
        Me.itmTableSplitBelow.Name = "itmTableSplitBelow"
        '
        'itmTableSelectDrop
        '
        Me.itmTableSelectDrop.Caption = "Select"
        Me.itmTableSelectDrop.DropDownControl = Me.pmTableSelect
        Me.itmTableSelectDrop.Id = 57
        Me.itmTableSelectDrop.Name = "itmTableSelectDrop"
        '
        'itmTableSelect
        '
        Me.itmTableSelect.Caption = "Table"
        Me.itmTableSelect.Id = 58
        Me.itmTableSelect.Name = "itmTableSelect"
        '
        'itmTableSelectRow
        '
        Me.itmTableSelectRow.Caption = "Row"
        Me.itmTableSelectRow.Id = 59
        Me.itmTableSelectRow.Name = "itmTableSelectRow"
        '
        'itmTableSelectCell
        '
        Me.itmTableSelectCell.Caption = "Cell"
        Me.itmTableSelectCell.Id = 60
        Me.itmTableSelectCell.Name = "itmTableSelectCell"
        '
        'itmTableGridLines
        '
        Me.itmTableGridLines.Caption = "Grid Lines"
        Me.itmTableGridLines.Id = 61
        Me.itmTableGridLines.Name = "itmTableGridLines"
        '
        'itmTableProperties
        '
        Me.itmTableProperties.Caption = "Properties..."
        Me.itmTableProperties.Id = 62
        Me.itmTableProperties.Name = "itmTableProperties"
        '
        'itmDocInfo
        '
        Me.itmDocInfo.Caption = "Document Info"
        Me.itmDocInfo.Id = 63
        Me.itmDocInfo.LargeGlyph = My.Resources.Resources.DocumentWindow
        Me.itmDocInfo.Name = "itmDocInfo"
        '
        'itmStatistics
        '
        Me.itmStatistics.Caption = "Statistics"
        Me.itmStatistics.Id = 64
        Me.itmStatistics.LargeGlyph = My.Resources.Resources.DocumentWindow
        Me.itmStatistics.Name = "itmStatistics"
        '
        'itmSpellCheck
        '
        Me.itmSpellCheck.Caption = "Spelling"
        Me.itmSpellCheck.Id = 65
        Me.itmSpellCheck.LargeGlyph = My.Resources.Resources.Search32
        Me.itmSpellCheck.Name = "itmSpellCheck"
        '
        'itmDocumentProperties
        '
        Me.itmDocumentProperties.Caption = "Properties"
        Me.itmDocumentProperties.Id = 66
        Me.itmDocumentProperties.Name = "itmDocumentProperties"
        Me.itmDocumentProperties.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'itmHeaderFooterFormat
        '
        Me.itmHeaderFooterFormat.Caption = "Header and Footer..."
        Me.itmHeaderFooterFormat.Id = 67
        Me.itmHeaderFooterFormat.Name = "itmHeaderFooterFormat"
        '
        'itmImageFormat
        '
        Me.itmImageFormat.Caption = "Image..."
        Me.itmImageFormat.Id = 68
        Me.itmImageFormat.Name = "itmImageFormat"
        '
        'itmTextFrameFormat
        '
        Me.itmTextFrameFormat.Caption = "Text Frame..."
        Me.itmTextFrameFormat.Id = 69
        Me.itmTextFrameFormat.Name = "itmTextFrameFormat"
        '
        'itmDocViewDrop
        '
        Me.itmDocViewDrop.Caption = "View"
        Me.itmDocViewDrop.DropDownControl = Me.pmDocViews
        Me.itmDocViewDrop.Id = 70
        Me.itmDocViewDrop.LargeGlyph = My.Resources.Resources.DocumentWindow
        Me.itmDocViewDrop.Name = "itmDocViewDrop"
        '
        'itmDocViewPage
        '
        Me.itmDocViewPage.Caption = "Page"
        Me.itmDocViewPage.Id = 71
        Me.itmDocViewPage.Name = "itmDocViewPage"
        '
        'itmDocViewNormal
        '
        Me.itmDocViewNormal.Caption = "Normal"
        Me.itmDocViewNormal.Id = 72
        Me.itmDocViewNormal.Name = "itmDocViewNormal"
        '
        'itmZoom
        '
        Me.itmZoom.Caption = "Zoom"
        Me.itmZoom.DropDownControl = Me.pmZoom
        Me.itmZoom.Id = 73
        Me.itmZoom.LargeGlyph = My.Resources.Resources.Search32
        Me.itmZoom.Name = "itmZoom"
        '
        'itmZoom25
        '
        Me.itmZoom25.Caption = "25%"
        Me.itmZoom25.Id = 74
        Me.itmZoom25.Name = "itmZoom25"
        '
        'itmZoom50
        '
        Me.itmZoom50.Caption = "50%"
        Me.itmZoom50.Id = 75
        Me.itmZoom50.Name = "itmZoom50"
        '
        'itmZoom75
        '
        Me.itmZoom75.Caption = "75%"
        Me.itmZoom75.Id = 76
        Me.itmZoom75.Name = "itmZoom75"
        '
        'itmZoom100
        '
        Me.itmZoom100.Caption = "100%"
        Me.itmZoom100.Id = 77
        Me.itmZoom100.Name = "itmZoom100"
        '
        'itmZoom150
        '
        Me.itmZoom150.Caption = "150%"
        Me.itmZoom150.Id = 78
        Me.itmZoom150.Name = "itmZoom150"
        '
        'itmZoom200
        '
        Me.itmZoom200.Caption = "200%"
        Me.itmZoom200.Id = 79
        Me.itmZoom200.Name = "itmZoom200"
        '
        'itmZoom300
        '
        Me.itmZoom300.Caption = "300%"
        Me.itmZoom300.Id = 80
        Me.itmZoom300.Name = "itmZoom300"
        '
        'BarButtonGroup1
        '
        Me.BarButtonGroup1.Id = 81
        Me.BarButtonGroup1.ItemLinks.Add(Me.itmBold)
        Me.BarButtonGroup1.ItemLinks.Add(Me.itmItalic)
        Me.BarButtonGroup1.ItemLinks.Add(Me.itmUnderline)
        Me.BarButtonGroup1.Name = "BarButtonGroup1"
        '
        'BarButtonGroup2
        '
        Me.BarButtonGroup2.Id = 82
        Me.BarButtonGroup2.ItemLinks.Add(Me.itmAlignLeft)
        Me.BarButtonGroup2.ItemLinks.Add(Me.itmAlignCenter)
        Me.BarButtonGroup2.ItemLinks.Add(Me.itmAlignRight)
        Me.BarButtonGroup2.ItemLinks.Add(Me.itmJustified)
        Me.BarButtonGroup2.Name = "BarButtonGroup2"
        '
        'rgbiFont
        '
        Me.rgbiFont.Caption = "Fonts"
        Me.rgbiFont.Gallery.ColumnCount = 4
        GalleryItemGroup1.Caption = "Fonts"
        Me.rgbiFont.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup1})
        Me.rgbiFont.Gallery.ImageSize = New System.Drawing.Size(32, 28)
        Me.rgbiFont.Gallery.RowCount = 2
        Me.rgbiFont.Id = 83
        Me.rgbiFont.Name = "rgbiFont"
        '
        'rgbiFontColor
        '
        Me.rgbiFontColor.Caption = "Font Color"
        Me.rgbiFontColor.Gallery.ColumnCount = 10
        GalleryItemGroup2.Caption = "Colors"
        Me.rgbiFontColor.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup2})
        Me.rgbiFontColor.Gallery.ImageSize = New System.Drawing.Size(16, 16)
        Me.rgbiFontColor.Gallery.RowCount = 2
        Me.rgbiFontColor.Id = 84
        Me.rgbiFontColor.Name = "rgbiFontColor"
        '
        'rgbiFontBackground
        '
        Me.rgbiFontBackground.Caption = "Highlight"
        Me.rgbiFontBackground.Gallery.ColumnCount = 10
        GalleryItemGroup3.Caption = "Colors"
        Me.rgbiFontBackground.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup3})
        Me.rgbiFontBackground.Gallery.ImageSize = New System.Drawing.Size(16, 16)
        Me.rgbiFontBackground.Gallery.RowCount = 2
        Me.rgbiFontBackground.Id = 85
        Me.rgbiFontBackground.Name = "rgbiFontBackground"
        '
        'gddFont
        '
        GalleryItemGroup4.Caption = "Fonts"
        Me.gddFont.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup4})
        Me.gddFont.Name = "gddFont"
        Me.gddFont.Ribbon = Me.RibbonControl
        '
        'gddFontColor
        '
        GalleryItemGroup5.Caption = "Web Colors"
        GalleryItemGroup6.Caption = "System Colors"
        Me.gddFontColor.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup5, GalleryItemGroup6})
        Me.gddFontColor.Name = "gddFontColor"
        Me.gddFontColor.Ribbon = Me.RibbonControl
        '
        'gddFontBackground
        '
        GalleryItemGroup7.Caption = "Web Colors"
        GalleryItemGroup8.Caption = "System Colors"
        Me.gddFontBackground.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup7, GalleryItemGroup8})
        Me.gddFontBackground.Name = "gddFontBackground"
        Me.gddFontBackground.Ribbon = Me.RibbonControl
        '
        'pmNew
        '
        Me.pmNew.ItemLinks.Add(Me.itmNew)
        Me.pmNew.ItemLinks.Add(Me.itmNewTemplate)
        Me.pmNew.Name = "pmNew"
        Me.pmNew.Ribbon = Me.RibbonControl
        '
        'pmSave
        '
        Me.pmSave.ItemLinks.Add(Me.itmSave)
        Me.pmSave.ItemLinks.Add(Me.itmSaveAs)
        Me.pmSave.Name = "pmSave"
        Me.pmSave.Ribbon = Me.RibbonControl
        '
        'pmPrint
        '
        Me.pmPrint.ItemLinks.Add(Me.itmPrint)
        Me.pmPrint.ItemLinks.Add(Me.itmPrintPreview)
        Me.pmPrint.Name = "pmPrint"
        Me.pmPrint.Ribbon = Me.RibbonControl
        '
        'pmFind
        '
        Me.pmFind.ItemLinks.Add(Me.itmFind)
        Me.pmFind.ItemLinks.Add(Me.itmReplace)
        Me.pmFind.Name = "pmFind"
        Me.pmFind.Ribbon = Me.RibbonControl
        '
        'pmDocViews
        '
        Me.pmDocViews.ItemLinks.Add(Me.itmDocViewPage)
        Me.pmDocViews.ItemLinks.Add(Me.itmDocViewNormal)
        Me.pmDocViews.Name = "pmDocViews"
        Me.pmDocViews.Ribbon = Me.RibbonControl
        '
        'pmTableInsert
        '
        Me.pmTableInsert.ItemLinks.Add(Me.itmTableInsert)
        Me.pmTableInsert.ItemLinks.Add(Me.itmTableColumnLeft)
        Me.pmTableInsert.ItemLinks.Add(Me.itmTableColumnRight)
        Me.pmTableInsert.ItemLinks.Add(Me.itmTableRowAbove)
        Me.pmTableInsert.ItemLinks.Add(Me.itmTableRowBelow)
        Me.pmTableInsert.Name = "pmTableInsert"
        Me.pmTableInsert.Ribbon = Me.RibbonControl
        '
        'pmTableDelete
        '
        Me.pmTableDelete.ItemLinks.Add(Me.itmTableDelete)
        Me.pmTableDelete.ItemLinks.Add(Me.itmDeleteTableColumn)
        Me.pmTableDelete.ItemLinks.Add(Me.itmDeleteTableRows)
        Me.pmTableDelete.Name = "pmTableDelete"
        Me.pmTableDelete.Ribbon = Me.RibbonControl
        '
        'pmTableSplit
        '
        Me.pmTableSplit.ItemLinks.Add(Me.itmTableSplitAbove)
        Me.pmTableSplit.ItemLinks.Add(Me.itmTableSplitBelow)
        Me.pmTableSplit.Name = "pmTableSplit"
        Me.pmTableSplit.Ribbon = Me.RibbonControl
        '
        'pmTableSelect
        '
        Me.pmTableSelect.ItemLinks.Add(Me.itmTableSelect)
        Me.pmTableSelect.ItemLinks.Add(Me.itmTableSelectRow)
        Me.pmTableSelect.ItemLinks.Add(Me.itmTableSelectCell)
        Me.pmTableSelect.Name = "pmTableSelect"
        Me.pmTableSelect.Ribbon = Me.RibbonControl
        '
        'pmZoom
        '
        Me.pmZoom.ItemLinks.Add(Me.itmZoom25)
        Me.pmZoom.ItemLinks.Add(Me.itmZoom50)
        Me.pmZoom.ItemLinks.Add(Me.itmZoom75)
        Me.pmZoom.ItemLinks.Add(Me.itmZoom100)
        Me.pmZoom.ItemLinks.Add(Me.itmZoom150)
        Me.pmZoom.ItemLinks.Add(Me.itmZoom200)
        Me.pmZoom.ItemLinks.Add(Me.itmZoom300)
        Me.pmZoom.Name = "pmZoom"
        Me.pmZoom.Ribbon = Me.RibbonControl
        '
        'itmBanner
        '
        Me.itmBanner.Edit = Me.RepositoryItemPictureEdit1
        Me.itmBanner.Id = 86
        Me.itmBanner.Name = "itmBanner"
        Me.itmBanner.Width = 234
        '
        'RepositoryItemPictureEdit1
        '
        Me.RepositoryItemPictureEdit1.Name = "RepositoryItemPictureEdit1"
        '
        'RepositoryItemSpinEdit1
        '
        Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        '
        'RepositoryItemImageComboBox1
        '
        Me.RepositoryItemImageComboBox1.Name = "RepositoryItemImageComboBox1"
        '
        'rbpFile
        '
        Me.rbpFile.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgFile, Me.rpgEdit, Me.RibbonPageGroup1})
        Me.rbpFile.Name = "rbpFile"
        Me.rbpFile.Text = "Home"
        '
        'rpgFile
        '
        Me.rpgFile.ItemLinks.Add(Me.itmNewDrop)
        Me.rpgFile.ItemLinks.Add(Me.itmOpen)
        Me.rpgFile.ItemLinks.Add(Me.itmSaveDrop)
        Me.rpgFile.ItemLinks.Add(Me.itmPrintDrop)
        Me.rpgFile.ItemLinks.Add(Me.itmPDF)
        Me.rpgFile.ItemLinks.Add(Me.itmDelete, True)
        Me.rpgFile.ItemLinks.Add(Me.itmClose)
        Me.rpgFile.Name = "rpgFile"
        Me.rpgFile.Text = "File"
        '
        'rpgEdit
        '
        Me.rpgEdit.ItemLinks.Add(Me.itmPaste)
        Me.rpgEdit.ItemLinks.Add(Me.itmCut)
        Me.rpgEdit.ItemLinks.Add(Me.itmCopy)
        Me.rpgEdit.ItemLinks.Add(Me.itmSelectAll)
        Me.rpgEdit.ItemLinks.Add(Me.itmUndo, True)
        Me.rpgEdit.ItemLinks.Add(Me.itmRedo)
        Me.rpgEdit.ItemLinks.Add(Me.itmFindDrop, True)
        Me.rpgEdit.Name = "rpgEdit"
        Me.rpgEdit.Text = "Edit"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.itmBanner)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.ShowCaptionButton = False
        Me.RibbonPageGroup1.Text = "Sponsor"
        '
        'rbpStyle
        '
        Me.rbpStyle.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rbpFont, Me.rbpFontColor, Me.rbpTextBackColor, Me.RibbonPageGroup6, Me.RibbonPageGroup7})
        Me.rbpStyle.Name = "rbpStyle"
        Me.rbpStyle.Text = "Format"
        '
        'rbpFont
        '
        Me.rbpFont.ItemLinks.Add(Me.rgbiFont)
        Me.rbpFont.ItemLinks.Add(Me.BarButtonItem1)
        Me.rbpFont.ItemLinks.Add(Me.BarButtonGroup1)
        Me.rbpFont.ItemLinks.Add(Me.itmFontProperties)
        Me.rbpFont.Name = "rbpFont"
        Me.rbpFont.Text = "Font"
        '
        'rbpFontColor
        '
        Me.rbpFontColor.ItemLinks.Add(Me.rgbiFontColor)
        Me.rbpFontColor.ItemLinks.Add(Me.itmFontColorDrop)
        Me.rbpFontColor.Name = "rbpFontColor"
        Me.rbpFontColor.Text = "Font Color"
        '
        'rbpTextBackColor
        '
        Me.rbpTextBackColor.ItemLinks.Add(Me.rgbiFontBackground)
        Me.rbpTextBackColor.ItemLinks.Add(Me.itmFontBackgroundDrop)
        Me.rbpTextBackColor.Name = "rbpTextBackColor"
        Me.rbpTextBackColor.Text = "Highlight"
        '
        'RibbonPageGroup6
        '
        Me.RibbonPageGroup6.ItemLinks.Add(Me.BarButtonGroup2)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.itmParagraphFormat)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.itmTabsFormat)
        Me.RibbonPageGroup6.Name = "RibbonPageGroup6"
        Me.RibbonPageGroup6.ShowCaptionButton = False
        Me.RibbonPageGroup6.Text = "Paragraph"
        '
        'RibbonPageGroup7
        '
        Me.RibbonPageGroup7.ItemLinks.Add(Me.itmBullets)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.itmBulletsNumber)
        Me.RibbonPageGroup7.Name = "RibbonPageGroup7"
        Me.RibbonPageGroup7.ShowCaptionButton = False
        Me.RibbonPageGroup7.Text = "Lists"
        '
        'rbpInsert
        '
        Me.rbpInsert.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup8, Me.RibbonPageGroup2, Me.RibbonPageGroup10})
        Me.rbpInsert.Name = "rbpInsert"
        Me.rbpInsert.Text = "Insert"
        '
        'RibbonPageGroup8
        '
        Me.RibbonPageGroup8.ItemLinks.Add(Me.itmInsertPage)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.itmImage)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.itmTextFrame)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.itmHyperLink)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.itmPageNumbers)
        Me.RibbonPageGroup8.Name = "RibbonPageGroup8"
        Me.RibbonPageGroup8.ShowCaptionButton = False
        Me.RibbonPageGroup8.Text = "Insert"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.itmHeader)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.itmFooter)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.ShowCaptionButton = False
        Me.RibbonPageGroup2.Text = "Header and Footer"
        '
        'RibbonPageGroup10
        '
        Me.RibbonPageGroup10.ItemLinks.Add(Me.itmTableInsertDrop)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.itmTableDeleteDrop)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.itmTableSplitDrop)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.itmTableSelectDrop)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.itmTableGridLines, True)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.itmTableProperties)
        Me.RibbonPageGroup10.Name = "RibbonPageGroup10"
        Me.RibbonPageGroup10.ShowCaptionButton = False
        Me.RibbonPageGroup10.Text = "Table"
        '
        'rbpDocument
        '
        Me.rbpDocument.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgDocument, Me.RibbonPageGroup3, Me.RibbonPageGroup4})
        Me.rbpDocument.Name = "rbpDocument"
        Me.rbpDocument.Text = "Document"
        '
        'rpgDocument
        '
        Me.rpgDocument.ItemLinks.Add(Me.itmDocInfo)
        Me.rpgDocument.ItemLinks.Add(Me.itmStatistics)
        Me.rpgDocument.ItemLinks.Add(Me.itmSpellCheck)
        Me.rpgDocument.ItemLinks.Add(Me.itmDocumentProperties)
        Me.rpgDocument.Name = "rpgDocument"
        Me.rpgDocument.Text = "Document"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.itmHeaderFooterFormat)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.itmImageFormat)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.itmTextFrameFormat)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.ShowCaptionButton = False
        Me.RibbonPageGroup3.Text = "Formatting"
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.ItemLinks.Add(Me.itmDocViewDrop)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.itmZoom)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.ShowCaptionButton = False
        Me.RibbonPageGroup4.Text = "View"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 677)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(900, 23)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.TextControl)
        Me.ClientPanel.Controls.Add(Me.RulerBar2)
        Me.ClientPanel.Controls.Add(Me.RulerBar1)
        Me.ClientPanel.Controls.Add(Me.StatusBar1)
        Me.ClientPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientPanel.Location = New System.Drawing.Point(0, 149)
        Me.ClientPanel.Name = "ClientPanel"
        Me.ClientPanel.Size = New System.Drawing.Size(900, 528)
        Me.ClientPanel.TabIndex = 1
        '
        'TextControl
        '
        Me.TextControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextControl.Name = "TextControl"
        Me.TextControl.TabIndex = 0
        '
        'RulerBar1
        '
        Me.RulerBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RulerBar1.Name = "RulerBar1"
        Me.RulerBar1.Size = New System.Drawing.Size(900, 25)
        '
        'RulerBar2
        '
        Me.RulerBar2.Dock = System.Windows.Forms.DockStyle.Left
        Me.RulerBar2.Name = "RulerBar2"
        Me.RulerBar2.Size = New System.Drawing.Size(25, 480)
        '
        'StatusBar1
        '
        Me.StatusBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(900, 22)
        '
        'ppcColor
        '
        Me.ppcColor.Name = "ppcColor"
        Me.ppcColor.Ribbon = Me.RibbonControl
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ".\Tiger_EContent_Manager.chm"
        '
        'frmDocument
        '
        Me.ClientSize = New System.Drawing.Size(900, 700)
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Name = "frmDocument"
        Me.Ribbon = Me.RibbonControl
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Document"
        CType(Me.pmNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmFind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmDocViews, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmTableInsert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmTableDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmTableSplit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmTableSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rbpFile As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgFile As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents rgbiFont As DevExpress.XtraBars.RibbonGalleryBarItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gddFont As DevExpress.XtraBars.Ribbon.GalleryDropDown
    Friend WithEvents rbpStyle As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rbpFont As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rbpFontColor As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gddFontColor As DevExpress.XtraBars.Ribbon.GalleryDropDown
    Private WithEvents rgbiFontColor As DevExpress.XtraBars.RibbonGalleryBarItem
    Friend WithEvents StatusBar1 As TXTextControl.StatusBar
    Friend WithEvents RulerBar2 As TXTextControl.RulerBar
    Friend WithEvents RulerBar1 As TXTextControl.RulerBar
    Friend WithEvents itmNewDrop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmSaveDrop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPrintDrop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPaste As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmCut As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmCopy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmSelectAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmFindDrop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgEdit As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rbpInsert As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents itmNew As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmNewTemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmSaveAs As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmNew As DevExpress.XtraBars.PopupMenu
    Friend WithEvents pmSave As DevExpress.XtraBars.PopupMenu
    Friend WithEvents pmPrint As DevExpress.XtraBars.PopupMenu
    Friend WithEvents itmRedo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmUndo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmBold As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmItalic As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmUnderline As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup6 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents itmAlignLeft As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmAlignCenter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmAlignRight As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmBullets As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmBulletsNumber As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup7 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents itmOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmFind As DevExpress.XtraBars.PopupMenu
    Friend WithEvents itmFind As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmReplace As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rbpTextBackColor As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup8 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup10 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents itmInsertPage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTableInsertDrop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmHeader As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmFooter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmImage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmHyperLink As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gddFontBackground As DevExpress.XtraBars.Ribbon.GalleryDropDown
    Friend WithEvents itmPageNumbers As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgDocument As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents itmDocInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TextControl As TXTextControl.TextControl
    Friend WithEvents ppcColor As DevExpress.XtraBars.PopupControlContainer
    Private WithEvents rgbiFontBackground As DevExpress.XtraBars.RibbonGalleryBarItem
    Friend WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepositoryItemImageComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents itmDocViewDrop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmDocViews As DevExpress.XtraBars.PopupMenu
    Friend WithEvents itmDocViewPage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmDocViewNormal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTextFrame As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTableDeleteDrop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTableSplitDrop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTableSelectDrop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTableGridLines As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTableProperties As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmTableInsert As DevExpress.XtraBars.PopupMenu
    Friend WithEvents itmTableInsert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTableColumnLeft As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmTableDelete As DevExpress.XtraBars.PopupMenu
    Friend WithEvents pmTableSplit As DevExpress.XtraBars.PopupMenu
    Friend WithEvents pmTableSelect As DevExpress.XtraBars.PopupMenu
    Friend WithEvents itmTableColumnRight As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTableRowAbove As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTableRowBelow As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTableDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmDeleteTableColumn As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmDeleteTableRows As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTableSplitAbove As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTableSplitBelow As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTableSelect As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTableSelectRow As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTableSelectCell As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmParagraphFormat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTabsFormat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents itmHeaderFooterFormat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmImageFormat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTextFrameFormat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmSpellCheck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents itmPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmStatistics As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmZoom As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rbpDocument As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents pmZoom As DevExpress.XtraBars.PopupMenu
    Friend WithEvents itmZoom25 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmZoom50 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmZoom75 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmZoom100 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmZoom150 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmZoom200 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmZoom300 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmFontProperties As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmDocumentProperties As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents itmJustified As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonGroup1 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonGroup2 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents itmBanner As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemPictureEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SpellCheck As C1.Win.C1Spell.C1Spell
    Friend WithEvents Thesaurus As C1.Win.C1Thesaurus.C1Thesaurus
    Friend WithEvents itmFontColorDrop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmFontBackgroundDrop As DevExpress.XtraBars.BarButtonItem
End Class
