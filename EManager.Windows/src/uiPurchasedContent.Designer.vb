<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uiPurchasedContent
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
        Me.ContentList = New EManager.CollectionClasses.ResellercontentCollection
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colContenttype = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFiletype = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNiche = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCategory = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSellername = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colPurchaseprice = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFilelocation = New DevExpress.XtraGrid.Columns.GridColumn
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridControl1
        '
        Me.GridControl1.DataSource = Me.ContentList
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(600, 400)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colName, Me.colContenttype, Me.colFiletype, Me.colNiche, Me.colCategory, Me.colSellername, Me.colPurchaseprice, Me.colFilelocation})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colName
        '
        Me.colName.Caption = "Name"
        Me.colName.FieldName = "Name"
        Me.colName.Name = "colName"
        Me.colName.Visible = True
        Me.colName.VisibleIndex = 0
        '
        'colContenttype
        '
        Me.colContenttype.Caption = "Content Type"
        Me.colContenttype.FieldName = "Contenttype"
        Me.colContenttype.Name = "colContenttype"
        Me.colContenttype.Visible = True
        Me.colContenttype.VisibleIndex = 1
        '
        'colFiletype
        '
        Me.colFiletype.Caption = "File Type"
        Me.colFiletype.FieldName = "Filetype"
        Me.colFiletype.Name = "colFiletype"
        Me.colFiletype.Visible = True
        Me.colFiletype.VisibleIndex = 2
        '
        'colNiche
        '
        Me.colNiche.Caption = "Niche"
        Me.colNiche.FieldName = "Niche"
        Me.colNiche.Name = "colNiche"
        Me.colNiche.Visible = True
        Me.colNiche.VisibleIndex = 3
        '
        'colCategory
        '
        Me.colCategory.Caption = "Category"
        Me.colCategory.FieldName = "Category"
        Me.colCategory.Name = "colCategory"
        Me.colCategory.Visible = True
        Me.colCategory.VisibleIndex = 4
        '
        'colSellername
        '
        Me.colSellername.Caption = "Seller"
        Me.colSellername.FieldName = "Sellername"
        Me.colSellername.Name = "colSellername"
        Me.colSellername.Visible = True
        Me.colSellername.VisibleIndex = 5
        '
        'colPurchaseprice
        '
        Me.colPurchaseprice.Caption = "Price"
        Me.colPurchaseprice.FieldName = "Purchaseprice"
        Me.colPurchaseprice.Name = "colPurchaseprice"
        Me.colPurchaseprice.Visible = True
        Me.colPurchaseprice.VisibleIndex = 6
        '
        'colFilelocation
        '
        Me.colFilelocation.Caption = "File"
        Me.colFilelocation.FieldName = "Filelocation"
        Me.colFilelocation.Name = "colFilelocation"
        Me.colFilelocation.Visible = True
        Me.colFilelocation.VisibleIndex = 7
        '
        'uiPurchasedContent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GridControl1)
        Me.Name = "uiPurchasedContent"
        Me.Size = New System.Drawing.Size(600, 400)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ContentList As EManager.CollectionClasses.ResellercontentCollection
    Friend WithEvents colName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colContenttype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFiletype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNiche As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCategory As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSellername As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPurchaseprice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFilelocation As DevExpress.XtraGrid.Columns.GridColumn

End Class
