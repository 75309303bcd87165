<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uiFileList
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
        Me.Files = New EManager.CollectionClasses.FileattachCollection
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colFilename = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFiledescription = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFilepath = New DevExpress.XtraGrid.Columns.GridColumn
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridControl1
        '
        Me.GridControl1.DataSource = Me.Files
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(315, 419)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colFilename, Me.colFiledescription, Me.colFilepath})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colFilename
        '
        Me.colFilename.Caption = "File"
        Me.colFilename.FieldName = "Filename"
        Me.colFilename.Name = "colFilename"
        Me.colFilename.OptionsColumn.AllowEdit = False
        Me.colFilename.Visible = True
        Me.colFilename.VisibleIndex = 0
        '
        'colFiledescription
        '
        Me.colFiledescription.Caption = "Description"
        Me.colFiledescription.FieldName = "Filedescription"
        Me.colFiledescription.Name = "colFiledescription"
        Me.colFiledescription.Visible = True
        Me.colFiledescription.VisibleIndex = 1
        '
        'colFilepath
        '
        Me.colFilepath.Caption = "Location"
        Me.colFilepath.FieldName = "Filepath"
        Me.colFilepath.Name = "colFilepath"
        Me.colFilepath.OptionsColumn.AllowEdit = False
        Me.colFilepath.Visible = True
        Me.colFilepath.VisibleIndex = 2
        '
        'uiFileList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GridControl1)
        Me.Name = "uiFileList"
        Me.Size = New System.Drawing.Size(315, 419)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Files As EManager.CollectionClasses.FileattachCollection
    Friend WithEvents colFilename As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFiledescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFilepath As DevExpress.XtraGrid.Columns.GridColumn

End Class
