Imports System.IO
Imports DevExpress.XtraEditors
Imports EManager.EntityClasses

''' <summary>
''' The Scan window: looks through a folder and its subfolders for content files of the given types
''' that are not recorded yet, and records the ones left checked as purchased content, each with a
''' copy of its file in the data folder under its Id.
''' </summary>
Public Class frmContentSearch

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Using Dialog As New FolderBrowserDialog With {.SelectedPath = txtFolder.Text}
            If Dialog.ShowDialog(Me) = DialogResult.OK Then txtFolder.Text = Dialog.SelectedPath
        End Using
    End Sub

    ''' <summary>
    ''' Lists, checked, every file that matches one of the ";"-separated patterns and whose location
    ''' is not recorded.
    ''' </summary>
    Private Sub btnScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScan.Click
        lstFiles.Items.Clear()
        If Not Directory.Exists(txtFolder.Text) Then
            lblStatus.Text = "The folder does not exist."
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        Try
            For Each Pattern As String In txtTypes.Text.Split(";"c).Select(Function(p) p.Trim()).Where(Function(p) p <> "").Distinct()
                For Each FileName As String In Directory.GetFiles(txtFolder.Text, Pattern, SearchOption.AllDirectories)
                    If Not lstFiles.Items.Contains(FileName) AndAlso Not ResellercontentEntity.CheckFileLocation(FileName) Then lstFiles.Items.Add(FileName, True)
                Next
            Next
            lblStatus.Text = lstFiles.Items.Count & " new files found."
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, "Scan Error")
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecord.Click
        Dim Recorded As Integer = 0
        Try
            For Each FileName As String In lstFiles.CheckedItems.Cast(Of String)().ToList()
                Dim Item As ResellercontentEntity = uiPurchasedContent.ContentFor(FileName)
                File.Copy(FileName, Database.DirectoryPath & "\" & Item.Id)
                Item.Save()
                lstFiles.Items.Remove(FileName)
                Recorded += 1
            Next
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, "Save Error")
        End Try
        lblStatus.Text = Recorded & " files recorded."
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
