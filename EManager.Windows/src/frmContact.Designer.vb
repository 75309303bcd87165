<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContact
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContact))
    Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
    Me.itmNewContact = New DevExpress.XtraBars.BarButtonItem()
    Me.itmSave = New DevExpress.XtraBars.BarButtonItem()
    Me.itmDelete = New DevExpress.XtraBars.BarButtonItem()
    Me.itmClose = New DevExpress.XtraBars.BarButtonItem()
    Me.itmNewNote = New DevExpress.XtraBars.BarButtonItem()
    Me.itmOpenNote = New DevExpress.XtraBars.BarButtonItem()
    Me.itmDeleteNote = New DevExpress.XtraBars.BarButtonItem()
    Me.itmNewFile = New DevExpress.XtraBars.BarButtonItem()
    Me.itmOpenFile = New DevExpress.XtraBars.BarButtonItem()
    Me.itmDeleteFile = New DevExpress.XtraBars.BarButtonItem()
    Me.itmRefresh = New DevExpress.XtraBars.BarButtonItem()
    Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
    Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
    Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.RibbonPage3 = New DevExpress.XtraBars.Ribbon.RibbonPage()
    Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
    Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
    Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager()
    Me.hideContainerRight = New DevExpress.XtraBars.Docking.AutoHideContainer()
    Me.dckFiles = New DevExpress.XtraBars.Docking.DockPanel()
    Me.DockPanel3_Container = New DevExpress.XtraBars.Docking.ControlContainer()
    Me.UiFileList1 = New EManager.Windows.uiFileList()
    Me.dckNotes = New DevExpress.XtraBars.Docking.DockPanel()
    Me.DockPanel2_Container = New DevExpress.XtraBars.Docking.ControlContainer()
    Me.UiNotes1 = New EManager.Windows.uiNotes()
    Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
    Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
    Me.txtWebsite = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
    Me.txtEmail = New DevExpress.XtraEditors.TextEdit()
    Me.txtReferral = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
    Me.txtMobile = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
    Me.txtFax = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
    Me.txtPhone = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
    Me.txtOutsourceType = New DevExpress.XtraEditors.ButtonEdit()
    Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
    Me.txtPostalCode = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
    Me.txtState = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
    Me.txtCity = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
    Me.txtAddress = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
    Me.txtContactName = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
    Me.txtCompanyName = New DevExpress.XtraEditors.TextEdit()
    Me.itmHelp = New DevExpress.XtraBars.BarButtonItem()
    Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
    CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.hideContainerRight.SuspendLayout()
    Me.dckFiles.SuspendLayout()
    Me.DockPanel3_Container.SuspendLayout()
    Me.dckNotes.SuspendLayout()
    Me.DockPanel2_Container.SuspendLayout()
    Me.DockPanel1.SuspendLayout()
    Me.DockPanel1_Container.SuspendLayout()
    Me.Panel1.SuspendLayout()
    CType(Me.txtWebsite.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtReferral.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtFax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtPhone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtOutsourceType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtPostalCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtContactName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtCompanyName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'RibbonControl
    '
    Me.RibbonControl.ApplicationButtonKeyTip = ""
    Me.RibbonControl.ApplicationIcon = Global.EManager.Windows.My.Resources.Resources.TigerBlue32
    Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.itmNewContact, Me.itmSave, Me.itmDelete, Me.itmClose, Me.itmNewNote, Me.itmOpenNote, Me.itmDeleteNote, Me.itmNewFile, Me.itmOpenFile, Me.itmDeleteFile, Me.itmRefresh, Me.itmHelp})
    Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
    Me.RibbonControl.MaxItemId = 12
    Me.RibbonControl.Name = "RibbonControl"
    Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1, Me.RibbonPage2, Me.RibbonPage3})
    Me.RibbonControl.SelectedPage = Me.RibbonPage1
    Me.RibbonControl.Size = New System.Drawing.Size(738, 149)
    Me.RibbonControl.Toolbar.ItemLinks.Add(Me.itmNewContact)
    Me.RibbonControl.Toolbar.ItemLinks.Add(Me.itmSave)
    Me.RibbonControl.Toolbar.ItemLinks.Add(Me.itmDelete)
    Me.RibbonControl.Toolbar.ItemLinks.Add(Me.itmClose)
    '
    'itmNewContact
    '
    Me.itmNewContact.Caption = "&New"
    Me.itmNewContact.Glyph = Global.EManager.Windows.My.Resources.Resources.New16
    Me.itmNewContact.Id = 0
    Me.itmNewContact.LargeGlyph = Global.EManager.Windows.My.Resources.Resources.New32
    Me.itmNewContact.Name = "itmNewContact"
    '
    'itmSave
    '
    Me.itmSave.Caption = "&Save"
    Me.itmSave.Glyph = Global.EManager.Windows.My.Resources.Resources.Save16
    Me.itmSave.Id = 1
    Me.itmSave.LargeGlyph = Global.EManager.Windows.My.Resources.Resources.Save32
    Me.itmSave.Name = "itmSave"
    '
    'itmDelete
    '
    Me.itmDelete.Caption = "&Delete"
    Me.itmDelete.Glyph = Global.EManager.Windows.My.Resources.Resources.Delete16
    Me.itmDelete.Id = 2
    Me.itmDelete.LargeGlyph = Global.EManager.Windows.My.Resources.Resources.Delete32
    Me.itmDelete.Name = "itmDelete"
    '
    'itmClose
    '
    Me.itmClose.Caption = "&Close"
    Me.itmClose.Glyph = Global.EManager.Windows.My.Resources.Resources.Close16
    Me.itmClose.Id = 3
    Me.itmClose.LargeGlyph = Global.EManager.Windows.My.Resources.Resources.Close32
    Me.itmClose.Name = "itmClose"
    '
    'itmNewNote
    '
    Me.itmNewNote.Caption = "New"
    Me.itmNewNote.Id = 4
    Me.itmNewNote.LargeGlyph = Global.EManager.Windows.My.Resources.Resources.New32
    Me.itmNewNote.Name = "itmNewNote"
    '
    'itmOpenNote
    '
    Me.itmOpenNote.Caption = "Open"
    Me.itmOpenNote.Id = 5
    Me.itmOpenNote.LargeGlyph = Global.EManager.Windows.My.Resources.Resources.Open32
    Me.itmOpenNote.Name = "itmOpenNote"
    '
    'itmDeleteNote
    '
    Me.itmDeleteNote.Caption = "Delete"
    Me.itmDeleteNote.Id = 6
    Me.itmDeleteNote.LargeGlyph = Global.EManager.Windows.My.Resources.Resources.Delete32
    Me.itmDeleteNote.Name = "itmDeleteNote"
    '
    'itmNewFile
    '
    Me.itmNewFile.Caption = "New"
    Me.itmNewFile.Id = 7
    Me.itmNewFile.LargeGlyph = Global.EManager.Windows.My.Resources.Resources.New32
    Me.itmNewFile.Name = "itmNewFile"
    '
    'itmOpenFile
    '
    Me.itmOpenFile.Caption = "Open"
    Me.itmOpenFile.Id = 8
    Me.itmOpenFile.LargeGlyph = Global.EManager.Windows.My.Resources.Resources.Open32
    Me.itmOpenFile.Name = "itmOpenFile"
    '
    'itmDeleteFile
    '
    Me.itmDeleteFile.Caption = "Delete"
    Me.itmDeleteFile.Id = 9
    Me.itmDeleteFile.LargeGlyph = Global.EManager.Windows.My.Resources.Resources.Delete32
    Me.itmDeleteFile.Name = "itmDeleteFile"
    '
    'itmRefresh
    '
    Me.itmRefresh.Caption = "&Refresh"
    Me.itmRefresh.Glyph = Global.EManager.Windows.My.Resources.Resources.Refresh16
    Me.itmRefresh.Id = 10
    Me.itmRefresh.LargeGlyph = Global.EManager.Windows.My.Resources.Resources.Refresh32
    Me.itmRefresh.Name = "itmRefresh"
    '
    'RibbonPage1
    '
    Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
    Me.RibbonPage1.KeyTip = ""
    Me.RibbonPage1.Name = "RibbonPage1"
    Me.RibbonPage1.Text = "Home"
    '
    'RibbonPageGroup1
    '
    Me.RibbonPageGroup1.ItemLinks.Add(Me.itmNewContact)
    Me.RibbonPageGroup1.ItemLinks.Add(Me.itmSave)
    Me.RibbonPageGroup1.ItemLinks.Add(Me.itmRefresh)
    Me.RibbonPageGroup1.ItemLinks.Add(Me.itmDelete, True)
    Me.RibbonPageGroup1.ItemLinks.Add(Me.itmClose)
    Me.RibbonPageGroup1.ItemLinks.Add(Me.itmHelp)
    Me.RibbonPageGroup1.KeyTip = ""
    Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
    Me.RibbonPageGroup1.ShowCaptionButton = False
    Me.RibbonPageGroup1.Text = "Contact"
    '
    'RibbonPage2
    '
    Me.RibbonPage2.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup2})
    Me.RibbonPage2.KeyTip = ""
    Me.RibbonPage2.Name = "RibbonPage2"
    Me.RibbonPage2.Text = "Notes"
    '
    'RibbonPageGroup2
    '
    Me.RibbonPageGroup2.ItemLinks.Add(Me.itmNewNote)
    Me.RibbonPageGroup2.ItemLinks.Add(Me.itmOpenNote)
    Me.RibbonPageGroup2.ItemLinks.Add(Me.itmDeleteNote, True)
    Me.RibbonPageGroup2.KeyTip = ""
    Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
    Me.RibbonPageGroup2.ShowCaptionButton = False
    Me.RibbonPageGroup2.Text = "Notes"
    '
    'RibbonPage3
    '
    Me.RibbonPage3.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup3})
    Me.RibbonPage3.KeyTip = ""
    Me.RibbonPage3.Name = "RibbonPage3"
    Me.RibbonPage3.Text = "Files"
    '
    'RibbonPageGroup3
    '
    Me.RibbonPageGroup3.ItemLinks.Add(Me.itmNewFile)
    Me.RibbonPageGroup3.ItemLinks.Add(Me.itmOpenFile)
    Me.RibbonPageGroup3.ItemLinks.Add(Me.itmDeleteFile, True)
    Me.RibbonPageGroup3.KeyTip = ""
    Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
    Me.RibbonPageGroup3.ShowCaptionButton = False
    Me.RibbonPageGroup3.Text = "Files"
    '
    'RibbonStatusBar
    '
    Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 676)
    Me.RibbonStatusBar.Name = "RibbonStatusBar"
    Me.RibbonStatusBar.Ribbon = Me.RibbonControl
    Me.RibbonStatusBar.Size = New System.Drawing.Size(738, 23)
    '
    'ClientPanel
    '
    Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.ClientPanel.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ClientPanel.Location = New System.Drawing.Point(366, 149)
    Me.ClientPanel.Name = "ClientPanel"
    Me.ClientPanel.Size = New System.Drawing.Size(353, 527)
    Me.ClientPanel.TabIndex = 2
    '
    'DockManager1
    '
    Me.DockManager1.AutoHideContainers.AddRange(New DevExpress.XtraBars.Docking.AutoHideContainer() {Me.hideContainerRight})
    Me.DockManager1.Form = Me
    Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanel1})
    Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "System.Windows.Forms.StatusBar", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl"})
    '
    'hideContainerRight
    '
    Me.hideContainerRight.Controls.Add(Me.dckFiles)
    Me.hideContainerRight.Controls.Add(Me.dckNotes)
    Me.hideContainerRight.Dock = System.Windows.Forms.DockStyle.Right
    Me.hideContainerRight.Location = New System.Drawing.Point(719, 149)
    Me.hideContainerRight.Name = "hideContainerRight"
    Me.hideContainerRight.Size = New System.Drawing.Size(19, 527)
    '
    'dckFiles
    '
    Me.dckFiles.Controls.Add(Me.DockPanel3_Container)
    Me.dckFiles.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
    Me.dckFiles.ID = New System.Guid("981b6c6b-4cfd-4b72-abbb-131752b08015")
    Me.dckFiles.Location = New System.Drawing.Point(0, 0)
    Me.dckFiles.Name = "dckFiles"
    Me.dckFiles.Options.AllowDockBottom = False
    Me.dckFiles.Options.AllowDockFill = False
    Me.dckFiles.Options.AllowDockLeft = False
    Me.dckFiles.Options.AllowDockRight = False
    Me.dckFiles.Options.AllowDockTop = False
    Me.dckFiles.Options.AllowFloating = False
    Me.dckFiles.Options.FloatOnDblClick = False
    Me.dckFiles.Options.ShowCloseButton = False
    Me.dckFiles.Options.ShowMaximizeButton = False
    Me.dckFiles.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Right
    Me.dckFiles.SavedIndex = 1
    Me.dckFiles.Size = New System.Drawing.Size(350, 527)
    Me.dckFiles.Text = "Files"
    Me.dckFiles.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    '
    'DockPanel3_Container
    '
    Me.DockPanel3_Container.Controls.Add(Me.UiFileList1)
    Me.DockPanel3_Container.Location = New System.Drawing.Point(3, 29)
    Me.DockPanel3_Container.Name = "DockPanel3_Container"
    Me.DockPanel3_Container.Size = New System.Drawing.Size(344, 495)
    Me.DockPanel3_Container.TabIndex = 0
    '
    'UiFileList1
    '
    Me.UiFileList1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.UiFileList1.Location = New System.Drawing.Point(0, 0)
    Me.UiFileList1.Name = "UiFileList1"
    Me.UiFileList1.Size = New System.Drawing.Size(344, 495)
    Me.UiFileList1.TabIndex = 0
    '
    'dckNotes
    '
    Me.dckNotes.Controls.Add(Me.DockPanel2_Container)
    Me.dckNotes.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
    Me.dckNotes.ID = New System.Guid("77f6b1e3-c96b-4a2f-bcd9-0ce722c3e5d1")
    Me.dckNotes.Location = New System.Drawing.Point(0, 0)
    Me.dckNotes.Name = "dckNotes"
    Me.dckNotes.Options.AllowDockBottom = False
    Me.dckNotes.Options.AllowDockFill = False
    Me.dckNotes.Options.AllowDockLeft = False
    Me.dckNotes.Options.AllowDockRight = False
    Me.dckNotes.Options.AllowDockTop = False
    Me.dckNotes.Options.AllowFloating = False
    Me.dckNotes.Options.FloatOnDblClick = False
    Me.dckNotes.Options.ShowCloseButton = False
    Me.dckNotes.Options.ShowMaximizeButton = False
    Me.dckNotes.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Right
    Me.dckNotes.SavedIndex = 1
    Me.dckNotes.Size = New System.Drawing.Size(353, 527)
    Me.dckNotes.Text = "Notes"
    Me.dckNotes.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    '
    'DockPanel2_Container
    '
    Me.DockPanel2_Container.Controls.Add(Me.UiNotes1)
    Me.DockPanel2_Container.Location = New System.Drawing.Point(3, 29)
    Me.DockPanel2_Container.Name = "DockPanel2_Container"
    Me.DockPanel2_Container.Size = New System.Drawing.Size(347, 495)
    Me.DockPanel2_Container.TabIndex = 0
    '
    'UiNotes1
    '
    Me.UiNotes1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.UiNotes1.Location = New System.Drawing.Point(0, 0)
    Me.UiNotes1.Name = "UiNotes1"
    Me.UiNotes1.Size = New System.Drawing.Size(347, 495)
    Me.UiNotes1.TabIndex = 0
    '
    'DockPanel1
    '
    Me.DockPanel1.BackColor = System.Drawing.Color.White
    Me.DockPanel1.Controls.Add(Me.DockPanel1_Container)
    Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
    Me.DockPanel1.ID = New System.Guid("bf246a45-7dbb-4184-8003-e30c3f52b9dc")
    Me.DockPanel1.Location = New System.Drawing.Point(0, 149)
    Me.DockPanel1.Name = "DockPanel1"
    Me.DockPanel1.Options.AllowDockBottom = False
    Me.DockPanel1.Options.AllowDockFill = False
    Me.DockPanel1.Options.AllowDockRight = False
    Me.DockPanel1.Options.AllowDockTop = False
    Me.DockPanel1.Options.AllowFloating = False
    Me.DockPanel1.Options.FloatOnDblClick = False
    Me.DockPanel1.Options.ShowAutoHideButton = False
    Me.DockPanel1.Options.ShowCloseButton = False
    Me.DockPanel1.Options.ShowMaximizeButton = False
    Me.DockPanel1.Size = New System.Drawing.Size(366, 527)
    Me.DockPanel1.Text = "Contact Information"
    '
    'DockPanel1_Container
    '
    Me.DockPanel1_Container.Controls.Add(Me.Panel1)
    Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 29)
    Me.DockPanel1_Container.Name = "DockPanel1_Container"
    Me.DockPanel1_Container.Size = New System.Drawing.Size(360, 495)
    Me.DockPanel1_Container.TabIndex = 0
    '
    'Panel1
    '
    Me.Panel1.Controls.Add(Me.LabelControl13)
    Me.Panel1.Controls.Add(Me.txtWebsite)
    Me.Panel1.Controls.Add(Me.LabelControl12)
    Me.Panel1.Controls.Add(Me.txtEmail)
    Me.Panel1.Controls.Add(Me.txtReferral)
    Me.Panel1.Controls.Add(Me.LabelControl11)
    Me.Panel1.Controls.Add(Me.LabelControl10)
    Me.Panel1.Controls.Add(Me.txtMobile)
    Me.Panel1.Controls.Add(Me.LabelControl9)
    Me.Panel1.Controls.Add(Me.txtFax)
    Me.Panel1.Controls.Add(Me.LabelControl8)
    Me.Panel1.Controls.Add(Me.txtPhone)
    Me.Panel1.Controls.Add(Me.LabelControl7)
    Me.Panel1.Controls.Add(Me.txtOutsourceType)
    Me.Panel1.Controls.Add(Me.LabelControl6)
    Me.Panel1.Controls.Add(Me.txtPostalCode)
    Me.Panel1.Controls.Add(Me.LabelControl5)
    Me.Panel1.Controls.Add(Me.txtState)
    Me.Panel1.Controls.Add(Me.LabelControl4)
    Me.Panel1.Controls.Add(Me.txtCity)
    Me.Panel1.Controls.Add(Me.LabelControl3)
    Me.Panel1.Controls.Add(Me.txtAddress)
    Me.Panel1.Controls.Add(Me.LabelControl2)
    Me.Panel1.Controls.Add(Me.txtContactName)
    Me.Panel1.Controls.Add(Me.LabelControl1)
    Me.Panel1.Controls.Add(Me.txtCompanyName)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel1.Location = New System.Drawing.Point(0, 0)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(360, 495)
    Me.Panel1.TabIndex = 0
    '
    'LabelControl13
    '
    Me.LabelControl13.Location = New System.Drawing.Point(22, 407)
    Me.LabelControl13.Name = "LabelControl13"
    Me.LabelControl13.Size = New System.Drawing.Size(39, 13)
    Me.LabelControl13.TabIndex = 26
    Me.LabelControl13.Text = "Website"
    '
    'txtWebsite
    '
    Me.txtWebsite.Location = New System.Drawing.Point(105, 407)
    Me.txtWebsite.Name = "txtWebsite"
    Me.txtWebsite.Size = New System.Drawing.Size(225, 20)
    Me.txtWebsite.TabIndex = 12
    '
    'LabelControl12
    '
    Me.LabelControl12.Location = New System.Drawing.Point(22, 381)
    Me.LabelControl12.Name = "LabelControl12"
    Me.LabelControl12.Size = New System.Drawing.Size(24, 13)
    Me.LabelControl12.TabIndex = 24
    Me.LabelControl12.Text = "Email"
    '
    'txtEmail
    '
    Me.txtEmail.Location = New System.Drawing.Point(105, 381)
    Me.txtEmail.Name = "txtEmail"
    Me.txtEmail.Size = New System.Drawing.Size(225, 20)
    Me.txtEmail.TabIndex = 11
    '
    'txtReferral
    '
    Me.txtReferral.Location = New System.Drawing.Point(105, 137)
    Me.txtReferral.Name = "txtReferral"
    Me.txtReferral.Size = New System.Drawing.Size(225, 20)
    Me.txtReferral.TabIndex = 3
    '
    'LabelControl11
    '
    Me.LabelControl11.Location = New System.Drawing.Point(22, 137)
    Me.LabelControl11.Name = "LabelControl11"
    Me.LabelControl11.Size = New System.Drawing.Size(39, 13)
    Me.LabelControl11.TabIndex = 21
    Me.LabelControl11.Text = "Referral"
    '
    'LabelControl10
    '
    Me.LabelControl10.Location = New System.Drawing.Point(22, 342)
    Me.LabelControl10.Name = "LabelControl10"
    Me.LabelControl10.Size = New System.Drawing.Size(30, 13)
    Me.LabelControl10.TabIndex = 19
    Me.LabelControl10.Text = "Mobile"
    '
    'txtMobile
    '
    Me.txtMobile.Location = New System.Drawing.Point(105, 342)
    Me.txtMobile.Name = "txtMobile"
    Me.txtMobile.Size = New System.Drawing.Size(107, 20)
    Me.txtMobile.TabIndex = 10
    '
    'LabelControl9
    '
    Me.LabelControl9.Location = New System.Drawing.Point(22, 316)
    Me.LabelControl9.Name = "LabelControl9"
    Me.LabelControl9.Size = New System.Drawing.Size(18, 13)
    Me.LabelControl9.TabIndex = 17
    Me.LabelControl9.Text = "Fax"
    '
    'txtFax
    '
    Me.txtFax.Location = New System.Drawing.Point(105, 316)
    Me.txtFax.Name = "txtFax"
    Me.txtFax.Size = New System.Drawing.Size(107, 20)
    Me.txtFax.TabIndex = 9
    '
    'LabelControl8
    '
    Me.LabelControl8.Location = New System.Drawing.Point(22, 290)
    Me.LabelControl8.Name = "LabelControl8"
    Me.LabelControl8.Size = New System.Drawing.Size(30, 13)
    Me.LabelControl8.TabIndex = 15
    Me.LabelControl8.Text = "Phone"
    '
    'txtPhone
    '
    Me.txtPhone.Location = New System.Drawing.Point(105, 290)
    Me.txtPhone.Name = "txtPhone"
    Me.txtPhone.Size = New System.Drawing.Size(107, 20)
    Me.txtPhone.TabIndex = 8
    '
    'LabelControl7
    '
    Me.LabelControl7.Location = New System.Drawing.Point(22, 111)
    Me.LabelControl7.Name = "LabelControl7"
    Me.LabelControl7.Size = New System.Drawing.Size(77, 13)
    Me.LabelControl7.TabIndex = 13
    Me.LabelControl7.Text = "Outsource Type"
    '
    'txtOutsourceType
    '
    Me.txtOutsourceType.Location = New System.Drawing.Point(105, 111)
    Me.txtOutsourceType.Name = "txtOutsourceType"
    Me.txtOutsourceType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
    Me.txtOutsourceType.Size = New System.Drawing.Size(225, 20)
    Me.txtOutsourceType.TabIndex = 2
    '
    'LabelControl6
    '
    Me.LabelControl6.Location = New System.Drawing.Point(22, 254)
    Me.LabelControl6.Name = "LabelControl6"
    Me.LabelControl6.Size = New System.Drawing.Size(57, 13)
    Me.LabelControl6.TabIndex = 11
    Me.LabelControl6.Text = "Postal Code"
    '
    'txtPostalCode
    '
    Me.txtPostalCode.Location = New System.Drawing.Point(105, 254)
    Me.txtPostalCode.Name = "txtPostalCode"
    Me.txtPostalCode.Size = New System.Drawing.Size(107, 20)
    Me.txtPostalCode.TabIndex = 7
    '
    'LabelControl5
    '
    Me.LabelControl5.Location = New System.Drawing.Point(22, 228)
    Me.LabelControl5.Name = "LabelControl5"
    Me.LabelControl5.Size = New System.Drawing.Size(72, 13)
    Me.LabelControl5.TabIndex = 9
    Me.LabelControl5.Text = "State/Territory"
    '
    'txtState
    '
    Me.txtState.Location = New System.Drawing.Point(105, 228)
    Me.txtState.Name = "txtState"
    Me.txtState.Size = New System.Drawing.Size(107, 20)
    Me.txtState.TabIndex = 6
    '
    'LabelControl4
    '
    Me.LabelControl4.Location = New System.Drawing.Point(22, 202)
    Me.LabelControl4.Name = "LabelControl4"
    Me.LabelControl4.Size = New System.Drawing.Size(19, 13)
    Me.LabelControl4.TabIndex = 7
    Me.LabelControl4.Text = "City"
    '
    'txtCity
    '
    Me.txtCity.Location = New System.Drawing.Point(105, 202)
    Me.txtCity.Name = "txtCity"
    Me.txtCity.Size = New System.Drawing.Size(225, 20)
    Me.txtCity.TabIndex = 5
    '
    'LabelControl3
    '
    Me.LabelControl3.Location = New System.Drawing.Point(22, 176)
    Me.LabelControl3.Name = "LabelControl3"
    Me.LabelControl3.Size = New System.Drawing.Size(39, 13)
    Me.LabelControl3.TabIndex = 5
    Me.LabelControl3.Text = "Address"
    '
    'txtAddress
    '
    Me.txtAddress.Location = New System.Drawing.Point(105, 176)
    Me.txtAddress.Name = "txtAddress"
    Me.txtAddress.Size = New System.Drawing.Size(225, 20)
    Me.txtAddress.TabIndex = 4
    '
    'LabelControl2
    '
    Me.LabelControl2.Location = New System.Drawing.Point(22, 75)
    Me.LabelControl2.Name = "LabelControl2"
    Me.LabelControl2.Size = New System.Drawing.Size(68, 13)
    Me.LabelControl2.TabIndex = 3
    Me.LabelControl2.Text = "Contact Name"
    '
    'txtContactName
    '
    Me.txtContactName.Location = New System.Drawing.Point(105, 75)
    Me.txtContactName.Name = "txtContactName"
    Me.txtContactName.Size = New System.Drawing.Size(225, 20)
    Me.txtContactName.TabIndex = 1
    '
    'LabelControl1
    '
    Me.LabelControl1.Location = New System.Drawing.Point(22, 45)
    Me.LabelControl1.Name = "LabelControl1"
    Me.LabelControl1.Size = New System.Drawing.Size(75, 13)
    Me.LabelControl1.TabIndex = 1
    Me.LabelControl1.Text = "Company Name"
    '
    'txtCompanyName
    '
    Me.txtCompanyName.Location = New System.Drawing.Point(105, 45)
    Me.txtCompanyName.Name = "txtCompanyName"
    Me.txtCompanyName.Size = New System.Drawing.Size(225, 20)
    Me.txtCompanyName.TabIndex = 0
    '
    'itmHelp
    '
    Me.itmHelp.Caption = "Help"
    Me.itmHelp.Id = 11
    Me.itmHelp.LargeGlyph = Global.EManager.Windows.My.Resources.Resources.Help32
    Me.itmHelp.Name = "itmHelp"
    '
    'HelpProvider1
    '
    Me.HelpProvider1.HelpNamespace = ".\Tiger_EContent_Manager.chm"
    '
    'frmContact
    '
    Me.ClientSize = New System.Drawing.Size(738, 699)
    Me.Controls.Add(Me.ClientPanel)
    Me.Controls.Add(Me.DockPanel1)
    Me.Controls.Add(Me.hideContainerRight)
    Me.Controls.Add(Me.RibbonStatusBar)
    Me.Controls.Add(Me.RibbonControl)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmContact"
    Me.Ribbon = Me.RibbonControl
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.StatusBar = Me.RibbonStatusBar
    Me.Text = "Contact - "
    CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.hideContainerRight.ResumeLayout(False)
    Me.dckFiles.ResumeLayout(False)
    Me.DockPanel3_Container.ResumeLayout(False)
    Me.dckNotes.ResumeLayout(False)
    Me.DockPanel2_Container.ResumeLayout(False)
    Me.DockPanel1.ResumeLayout(False)
    Me.DockPanel1_Container.ResumeLayout(False)
    Me.Panel1.ResumeLayout(False)
    Me.Panel1.PerformLayout()
    CType(Me.txtWebsite.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtReferral.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtFax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtPhone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtOutsourceType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtPostalCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtContactName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtCompanyName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
  Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
  Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
  Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
  Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
  Friend WithEvents RibbonPage3 As DevExpress.XtraBars.Ribbon.RibbonPage
  Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
  Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
  Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
  Friend WithEvents dckNotes As DevExpress.XtraBars.Docking.DockPanel
  Friend WithEvents DockPanel2_Container As DevExpress.XtraBars.Docking.ControlContainer
  Friend WithEvents hideContainerRight As DevExpress.XtraBars.Docking.AutoHideContainer
  Friend WithEvents dckFiles As DevExpress.XtraBars.Docking.DockPanel
  Friend WithEvents DockPanel3_Container As DevExpress.XtraBars.Docking.ControlContainer
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtCompanyName As DevExpress.XtraEditors.TextEdit
  Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtMobile As DevExpress.XtraEditors.TextEdit
  Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtFax As DevExpress.XtraEditors.TextEdit
  Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtPhone As DevExpress.XtraEditors.TextEdit
  Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtOutsourceType As DevExpress.XtraEditors.ButtonEdit
  Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtPostalCode As DevExpress.XtraEditors.TextEdit
  Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtState As DevExpress.XtraEditors.TextEdit
  Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtCity As DevExpress.XtraEditors.TextEdit
  Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtAddress As DevExpress.XtraEditors.TextEdit
  Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtContactName As DevExpress.XtraEditors.TextEdit
  Friend WithEvents txtReferral As DevExpress.XtraEditors.TextEdit
  Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtWebsite As DevExpress.XtraEditors.TextEdit
  Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtEmail As DevExpress.XtraEditors.TextEdit
  Friend WithEvents itmNewContact As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents itmSave As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents itmDelete As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents itmClose As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents itmNewNote As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents itmOpenNote As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents itmDeleteNote As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents itmNewFile As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents itmOpenFile As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents itmDeleteFile As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents itmRefresh As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents UiFileList1 As EManager.Windows.uiFileList
  Friend WithEvents UiNotes1 As EManager.Windows.uiNotes
  Friend WithEvents itmHelp As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
