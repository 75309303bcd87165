' Stand-in for the DevExpress XtraGrid (grid control, grid view, grid columns): a Windows Forms
' DataGridView bound to the DataSource list, one text column per visible GridColumn bound by its
' FieldName; the GridView answers for rows by their index. The new item row is a clickable strip
' docked above the grid in its parent, showing NewItemRowText: a click adds an item through the
' bound list (IBindingList.AddNew) and edits it; left blank, the item is taken out again. Written
' from the project's callers.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid
    Public Class EmbeddedNavigator
        Public Property Name As String = ""
    End Class

    Public Class GridControl
        Inherits DataGridView
        Private fView As GridView, fNewItem As Object
        Public ReadOnly Property EmbeddedNavigator As New EmbeddedNavigator
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel(Nothing, Nothing)
        Public ReadOnly Property RepositoryItems As New List(Of XtraEditors.Repository.RepositoryItem)
        Public ReadOnly Property ViewCollection As New List(Of Views.Base.BaseView)

        Public Sub New()
            AutoGenerateColumns = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            BackgroundColor = Color.White
            RowHeadersWidth = 24
            AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        End Sub

        Public Property MainView As GridView
            Get
                Return fView
            End Get
            Set(ByVal value As GridView)
                fView = value
                If value IsNot Nothing Then value.GridControl = Me
            End Set
        End Property

        ''' <summary>Makes the columns from the view's visible GridColumns, ordered by VisibleIndex.</summary>
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            ' Columns are built once, when the handle is first made, so GridColumns added or
            ' changed later never show in this stub, whereas DevExpress updates the grid as the
            ' view's columns change.
            If fView Is Nothing OrElse Columns.Count > 0 Then Return
            For Each c As GridColumn In fView.Columns.Where(Function(x) x.Visible).OrderBy(Function(x) x.VisibleIndex)
                Dim col As New DataGridViewTextBoxColumn With {.DataPropertyName = c.FieldName, .HeaderText = c.Caption, .Name = c.Name, .ReadOnly = Not c.OptionsColumn.AllowEdit}
                If c.DisplayFormat.FormatString <> "" Then col.DefaultCellStyle.Format = c.DisplayFormat.FormatString
                If c.Width > 0 Then col.FillWeight = c.Width
                Columns.Add(col)
            Next
            MultiSelect = fView.OptionsSelection.MultiSelect
            AllowUserToAddRows = False
            [ReadOnly] = Not fView.OptionsBehavior.Editable
            ' A Bottom position still puts the strip above the grid in this stub, whereas
            ' DevExpress draws the new item row after the data rows.
            If fView.OptionsView.NewItemRowPosition = NewItemRowPosition.None OrElse [ReadOnly] Then Return
            Dim strip As New Label With {.Text = fView.NewItemRowText, .Dock = DockStyle.Top, .Height = RowTemplate.Height + 2, .TextAlign = ContentAlignment.MiddleLeft, .ForeColor = Color.DimGray, .BackColor = Color.WhiteSmoke, .BorderStyle = BorderStyle.FixedSingle, .Cursor = Cursors.Hand}
            AddHandler strip.Click, Sub() AddNewItem()
            Parent.Controls.Add(strip)
        End Sub

        ''' <summary>Adds an item to the bound list, focuses its row and edits its first editable cell.</summary>
        Private Sub AddNewItem()
            Dim list As IBindingList = TryCast(ListBindingHelper.GetList(DataSource, DataMember), IBindingList)
            If list Is Nothing OrElse Not list.AllowNew OrElse Not EndEdit() Then Return
            DropBlankNewItem()
            fNewItem = list.AddNew()
            Dim i As Integer = list.IndexOf(fNewItem)
            Dim col As DataGridViewColumn = Columns.Cast(Of DataGridViewColumn)().FirstOrDefault(Function(c) c.Visible AndAlso Not c.ReadOnly)
            If i < 0 OrElse i >= Rows.Count OrElse col Is Nothing Then Return
            Focus()
            CurrentCell = Rows(i).Cells(col.Index)
            BeginEdit(True)
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If fNewItem IsNot Nothing AndAlso (CurrentRow Is Nothing OrElse CurrentRow.DataBoundItem IsNot fNewItem) Then BeginInvoke(New MethodInvoker(AddressOf DropBlankNewItem))
        End Sub

        ''' <summary>Takes the added item out of the list again when its row was left with every cell blank.</summary>
        Friend Sub DropBlankNewItem()
            Dim item As Object = fNewItem
            fNewItem = Nothing
            Dim row As DataGridViewRow = Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) item IsNot Nothing AndAlso r.DataBoundItem Is item)
            If row IsNot Nothing AndAlso row.Cells.Cast(Of DataGridViewCell)().All(Function(c) Convert.ToString(c.Value) = "") Then DirectCast(ListBindingHelper.GetList(DataSource, DataMember), IList).Remove(item)
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            If fView IsNot Nothing Then fView.RaiseDoubleClick(e)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class GridColumn
        Inherits Component
        Public Property Caption As String = ""
        Public Property FieldName As String = ""
        Public Property Name As String = ""
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer
        Public ReadOnly Property DisplayFormat As New Utils.FormatInfo
        Public ReadOnly Property OptionsColumn As New OptionsColumn
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String = ""
        ''' <summary>
        ''' BeginInit and EndInit are empty in this stub, whereas DevExpress uses the pair to hold
        ''' back view updates until initialization ends.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Enum DetailExpandButtonMode
        [Default]
        AlwaysEnabled
        CheckAllDetails
        CheckDefaultDetail
    End Enum
    Public Enum NewItemRowPosition
        None
        Top
        Bottom
    End Enum

    Public Class GridOptionsDetail
        Public Property AllowZoomDetail As Boolean = True
        Public Property EnableMasterViewMode As Boolean = True
        Public Property ShowDetailTabs As Boolean = True
        Public Property SmartDetailExpand As Boolean = True
        Public Property SmartDetailExpandButtonMode As DetailExpandButtonMode
    End Class
    Public Class GridOptionsSelection
        Public Property MultiSelect As Boolean
    End Class
    Public Class GridOptionsView
        Public Property NewItemRowPosition As NewItemRowPosition
        Public Property ShowDetailButtons As Boolean = True
        Public Property ShowGroupPanel As Boolean = True
    End Class
    Public Class GridOptionsBehavior
        Public Property Editable As Boolean = True
    End Class

    ''' <summary>The grid's rows by index: the focused row, the selected rows, and the list item behind each.</summary>
    Public Class GridView
        Inherits Base.BaseView
        Public Property GridControl As GridControl
        Public Property NewItemRowText As String = ""
        Public ReadOnly Property Columns As New List(Of GridColumn)
        Public ReadOnly Property OptionsDetail As New GridOptionsDetail
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public Event DoubleClick As EventHandler

        Friend Sub RaiseDoubleClick(ByVal e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub

        ''' <summary>
        ''' This is read-only and gives -1 when no cell is current in this stub, whereas in
        ''' DevExpress FocusedRowHandle can also be set to move focus, and an invalid handle is
        ''' GridControl.InvalidRowHandle.
        ''' </summary>
        Public ReadOnly Property FocusedRowHandle As Integer
            Get
                Return If(GridControl.CurrentCell Is Nothing, -1, GridControl.CurrentCell.RowIndex)
            End Get
        End Property

        Public Function GetRow(ByVal rowHandle As Integer) As Object
            If rowHandle < 0 OrElse rowHandle >= GridControl.Rows.Count OrElse GridControl.Rows(rowHandle).IsNewRow Then Return Nothing
            Return GridControl.Rows(rowHandle).DataBoundItem
        End Function

        Public Function GetSelectedRows() As Integer()
            Dim r As List(Of Integer) = GridControl.SelectedRows.Cast(Of DataGridViewRow)().Where(Function(x) Not x.IsNewRow).Select(Function(x) x.Index).OrderBy(Function(i) i).ToList()
            If r.Count = 0 AndAlso GetRow(FocusedRowHandle) IsNot Nothing Then r.Add(FocusedRowHandle)
            Return r.ToArray()
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        ''' <summary>Ends the cell edit and writes it to the row's object.</summary>
        Public Sub UpdateCurrentRow()
            GridControl.EndEdit()
            GridControl.DropBlankNewItem()
            Dim cm As CurrencyManager = TryCast(GridControl.BindingContext(GridControl.DataSource), CurrencyManager)
            If GridControl.DataSource IsNot Nothing AndAlso cm IsNot Nothing Then cm.EndCurrentEdit()
        End Sub

        ''' <summary>Removes the selected rows' objects from the bound list.</summary>
        Public Sub DeleteSelectedRows()
            Dim items As List(Of Object) = GetSelectedRows().Select(Function(i) GetRow(i)).ToList()
            Dim list As IList = TryCast(ListBindingHelper.GetList(GridControl.DataSource, GridControl.DataMember), IList)
            If list Is Nothing Then Return
            items.ForEach(Sub(o) list.Remove(o))
            Dim cm As CurrencyManager = TryCast(GridControl.BindingContext(GridControl.DataSource, GridControl.DataMember), CurrencyManager)
            If cm IsNot Nothing Then cm.Refresh()
        End Sub
    End Class
End Namespace
