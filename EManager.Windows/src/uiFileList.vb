Imports DevExpress.XtraEditors
Imports EManager.EntityClasses
Imports EManager.CollectionClasses

''' <summary>
''' The files attached to one contact, placed by frmContact. An attachment records the file's name
''' and full path; the file itself stays where it is. A double-click opens the focused file.
''' </summary>
Public Class uiFileList

    ''' <summary>The contact's own attachment collection, so its Save(True) stores what is added here.</summary>
    Public WriteOnly Property FileList() As FileattachCollection
        Set(ByVal Value As FileattachCollection)
            Files = Value
            GridControl1.DataSource = Value
        End Set
    End Property

    Public Sub DeleteSelected()
        GridRows.DeleteSelected(Me, GridView1, Files, "Files")
    End Sub

    ''' <summary>Lets the user pick a file and attaches it; Cancel attaches nothing.</summary>
    Public Sub NewFile()
        Using dlg As New OpenFileDialog
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                Dim file As New FileattachEntity
                file.Filename = System.IO.Path.GetFileName(dlg.FileName)
                file.Filepath = dlg.FileName
                Files.Add(file)
            End If
        End Using
    End Sub

    ''' <summary>Opens the focused file with the program the system associates with it.</summary>
    Public Sub OpenFile()
        Dim file As FileattachEntity = GridRows.Focused(Of FileattachEntity)(GridView1)
        If file Is Nothing Then Exit Sub
        Try
            Process.Start(file.Filepath)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "File Open Error")
        End Try
    End Sub

    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        OpenFile()
    End Sub

End Class
