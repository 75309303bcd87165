Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Repository
Imports EManager.Business
Imports EManager.Business.FieldLibrary
Imports EManager.EntityClasses
Imports EManager.ApplicationInfo
Imports EManager.HelperClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uiCategories
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl
        Me.Categories = New EManager.CollectionClasses.CategoryCollection
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colCategorytype = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemMemoExEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoExEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridControl1
        '
        Me.GridControl1.DataSource = Me.Categories
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.EmbeddedNavigator.Name = ""
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.LookAndFeel.SkinName = "Money Twins"
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoExEdit1})
        Me.GridControl1.Size = New System.Drawing.Size(315, 419)
        Me.GridControl1.TabIndex = 7
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'Categories
        '
        Me.Categories.ActiveContext = Nothing
        Me.Categories.AllowEdit = True
        Me.Categories.AllowNew = True
        Me.Categories.AllowRemove = True
        Me.Categories.Capacity = 32
        Me.Categories.ConcurrencyPredicateFactoryToUse = Nothing
        Me.Categories.DoNotPerformAddIfPresent = False
        Me.Categories.EntityFactoryToUse = New EManager.FactoryClasses.CategoryEntityFactory
        Me.Categories.IsReadOnly = False
        Me.Categories.MaxNumberOfItemsToReturn = CType(0, Long)
        Me.Categories.SortClauses = Nothing
        Me.Categories.SuppressClearInGetMulti = False
        Me.Categories.Transaction = Nothing
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCategorytype})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.NewItemRowText = "Click here to add a new Category"
        Me.GridView1.OptionsDetail.AllowZoomDetail = False
        Me.GridView1.OptionsDetail.EnableMasterViewMode = False
        Me.GridView1.OptionsDetail.ShowDetailTabs = False
        Me.GridView1.OptionsDetail.SmartDetailExpand = False
        Me.GridView1.OptionsDetail.SmartDetailExpandButtonMode = CType(2, DevExpress.XtraGrid.Views.Grid.DetailExpandButtonMode)
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.GridView1.OptionsView.ShowDetailButtons = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colCategorytype
        '
        Me.colCategorytype.Caption = "Category"
        Me.colCategorytype.FieldName = "Categorytype"
        Me.colCategorytype.Name = "colCategorytype"
        Me.colCategorytype.Visible = True
        Me.colCategorytype.VisibleIndex = 0
        '
        'RepositoryItemMemoExEdit1
        '
        Me.RepositoryItemMemoExEdit1.AutoHeight = False
        Me.RepositoryItemMemoExEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemMemoExEdit1.Name = "RepositoryItemMemoExEdit1"
        '
        'uiCategories
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GridControl1)
        Me.Name = "uiCategories"
        Me.Size = New System.Drawing.Size(315, 419)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoExEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemMemoExEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
    Friend WithEvents Categories As EManager.CollectionClasses.CategoryCollection
    Friend WithEvents colCategorytype As DevExpress.XtraGrid.Columns.GridColumn

End Class
