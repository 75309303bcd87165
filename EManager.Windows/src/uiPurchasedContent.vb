Imports System.IO
Imports C1.C1Zip
Imports DevExpress.XtraEditors
Imports EManager.EntityClasses

''' <summary>
''' The purchased page: the content bought for resale, each item a file on disk recorded by its
''' location, with a copy kept in the data folder under the item's Id. A search narrows the list; a
''' refresh of the page shows all again.
''' </summary>
Public Class uiPurchasedContent

    Public Event NewContent_Added(ByVal Content As ResellercontentEntity)
    Public Event OpenContent_Clicked(ByVal Content As ResellercontentEntity)

    ''' <summary>
    ''' Every item given; the grid shows these or a search's result.
    ''' </summary>
    Private Everything As New CollectionClasses.ResellercontentCollection

    ''' <summary>
    ''' Setting Nothing shows an empty list.
    ''' </summary>
    Public Property Content() As CollectionClasses.ResellercontentCollection
        Get
            Return Everything
        End Get
        Set(ByVal Value As CollectionClasses.ResellercontentCollection)
            If Value Is Nothing Then Value = New CollectionClasses.ResellercontentCollection
            Everything = Value
            ShowList(Value)
        End Set
    End Property

    Private Sub ShowList(ByVal List As CollectionClasses.ResellercontentCollection)
        ContentList = List
        GridControl1.DataSource = Nothing
        GridControl1.DataSource = List
    End Sub

    ''' <summary>
    ''' The focused row, or Nothing when no row is selected.
    ''' </summary>
    Public ReadOnly Property SelectedContent() As ResellercontentEntity
        Get
            Return GridRows.Focused(Of ResellercontentEntity)(GridView1)
        End Get
    End Property

    Private Function SelectedItems() As List(Of ResellercontentEntity)
        Return GridView1.GetSelectedRows().Select(Function(h) DirectCast(GridView1.GetRow(h), ResellercontentEntity)).ToList()
    End Function

    ''' <summary>
    ''' A new, unsaved item for the file: named by the file, typed by its extension (at most the
    ''' column's five characters).
    ''' </summary>
    Public Shared Function ContentFor(ByVal FileName As String) As ResellercontentEntity
        Dim Item As New ResellercontentEntity
        Item.Name = Path.GetFileNameWithoutExtension(FileName)
        Item.Filetype = Strings.Left(Path.GetExtension(FileName).TrimStart("."c).ToLower, 5)
        Item.Filelocation = FileName
        Return Item
    End Function

    ''' <summary>
    ''' Picks a file, records it as a new item (copying the file into the data folder under its Id)
    ''' and raises NewContent_Added for it; a file already recorded is refused.
    ''' </summary>
    Public Sub LoadNewContent()
        Dim FileName As String = PickFile(New OpenFileDialog With {.Title = "New Content"}, "")
        If FileName = "" Then Exit Sub
        If ResellercontentEntity.CheckFileLocation(FileName) Then
            XtraMessageBox.Show(Me, "This file is already recorded.", "New Content")
            Exit Sub
        End If
        Dim Item As ResellercontentEntity = ContentFor(FileName)
        Try
            File.Copy(FileName, Database.DirectoryPath & "\" & Item.Id)
            Item.Save()
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, "Save Error")
            Exit Sub
        End Try
        Everything.Add(Item)
        ShowList(Everything)
        RaiseEvent NewContent_Added(Item)
    End Sub

    ''' <summary>
    ''' The chosen file, or "" when the dialog is cancelled.
    ''' </summary>
    Private Function PickFile(ByVal Dialog As FileDialog, ByVal Suggested As String) As String
        Using Dialog
            Dialog.FileName = Suggested
            If Dialog.ShowDialog(Me) <> DialogResult.OK Then Return ""
            Return Dialog.FileName
        End Using
    End Function

    ''' <summary>
    ''' The selected item's file, or "" (after a message) when none is selected or its file is gone.
    ''' </summary>
    Private Function SelectedFile() As String
        Dim Item As ResellercontentEntity = SelectedContent
        If Item Is Nothing Then Return ""
        If File.Exists(Item.Filelocation) Then Return Item.Filelocation
        XtraMessageBox.Show(Me, "The file of this item could not be found.", "File Not Found")
        Return ""
    End Function

    ''' <summary>
    ''' Opens the selected item's file with the program the system has for it.
    ''' </summary>
    Public Sub OpenContent()
        Dim FileName As String = SelectedFile()
        If FileName = "" Then Exit Sub
        Try
            Process.Start(FileName)
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.Message, "Open Content")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the items that match the file type (a LIKE pattern), resell right, niche and category
    ''' entered; all empty shows every item.
    ''' </summary>
    Public Sub SearchContent()
        Dim Fields() As Control = {New TextBox, New TextBox, New TextBox, New TextBox}
        If Not dlgFields.Ask(Me, "Search Content", {"File Type", "Resell Right", "Niche", "Category"}, Fields) Then Exit Sub
        Try
            Dim Found As CollectionClasses.ResellercontentCollection = ResellercontentEntity.FilterContent(Fields(0).Text, Fields(1).Text, Fields(2).Text, Fields(3).Text)
            ShowList(If(Found, Everything))
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, "Search Error")
        End Try
    End Sub

    ''' <summary>
    ''' Tells whether the files of the two selected items hold the same bytes.
    ''' </summary>
    Public Sub CompareFiles()
        Dim Items As List(Of ResellercontentEntity) = SelectedItems()
        If Items.Count <> 2 OrElse Not Items.All(Function(i) File.Exists(i.Filelocation)) Then
            XtraMessageBox.Show(Me, "Please select two items whose files exist.", "Compare Files")
            Exit Sub
        End If
        Dim Same As Boolean = File.ReadAllBytes(Items(0).Filelocation).SequenceEqual(File.ReadAllBytes(Items(1).Filelocation))
        XtraMessageBox.Show(Me, If(Same, "The files are the same.", "The files differ."), "Compare Files")
    End Sub

    ''' <summary>
    ''' Packs the selected items' files into a zip archive chosen by the user.
    ''' </summary>
    Public Sub ZipFile()
        Dim Files As List(Of String) = SelectedItems().Select(Function(i) i.Filelocation).Where(Function(f) File.Exists(f)).ToList()
        If Files.Count = 0 Then Exit Sub
        Dim Archive As String = PickFile(New SaveFileDialog With {.Title = "Zip Content", .Filter = "Zip Files (*.zip)|*.zip"}, "")
        If Archive = "" Then Exit Sub
        Try
            Dim Zip As New C1ZipFile
            Zip.Create(Archive)
            Files.ForEach(Sub(f) Zip.Entries.Add(f))
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, "Zip Error")
        End Try
    End Sub

    ''' <summary>
    ''' Saves a copy of the selected item's file where the user chooses.
    ''' </summary>
    Public Sub SaveAs()
        Dim FileName As String = SelectedFile()
        If FileName = "" Then Exit Sub
        Dim Target As String = PickFile(New SaveFileDialog With {.Title = "Save Content As"}, Path.GetFileName(FileName))
        If Target = "" Then Exit Sub
        Try
            File.Copy(FileName, Target, True)
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, "Save Error")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the edits made in the grid, the cell being edited included.
    ''' </summary>
    Public Sub SaveAll()
        GridRows.SaveAll(GridView1, Everything)
    End Sub

    ''' <summary>
    ''' Asks first, then deletes the selected items' records; their files stay on disk.
    ''' </summary>
    Public Sub DeleteSelected()
        If GridView1.SelectedRowsCount = 0 Then Exit Sub
        If XtraMessageBox.Show(Me, "Are you sure you want to delete the Selected Content?", "Delete Confirm", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        Dim Shown As CollectionClasses.ResellercontentCollection = ContentList
        Try
            For Each Item As ResellercontentEntity In SelectedItems()
                If Not Item.IsNew Then Item.Delete()
                Everything.Remove(Item)
                Shown.Remove(Item)
            Next
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, "Deletion Error")
        End Try
        ShowList(Shown)
    End Sub

    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        RaiseEvent OpenContent_Clicked(SelectedContent)
    End Sub

End Class
