' Sets up and maintains an embedded Firebird database file in the data folder. At startup
' SetupDatabase makes sure the folder exists and compares the version stored in the database with
' the program's version. It then creates the database from an embedded SQL script, upgrades it
' with another script, or leaves it as is. Backup and restore run on background workers while a
' progress dialog shows, and a finished restore runs SetupDatabase again. The connection settings
' live in a shared builder filled by the constructor, so an instance must be created before any
' connection string is used.
Imports C1.C1Zip
Imports System.ComponentModel
Imports System.IO
Imports FirebirdSql.Data.FirebirdClient
Imports FirebirdSql.Data.Isql
Imports System.Reflection
Imports DevExpress.XtraEditors

Public Class Database
    Enum VersionCheck
        Failed = 0
        Equal = 1
        DatabaseIsMoreNew = 2
        DatabaseIsOlder = 3
        DatabaseNotFound = 4
    End Enum

    ''' <summary>
    ''' The folder comes from the appSettings key through ApplicationSetting.DataDirectory, and the
    ''' fixed folder is used only when the key is absent. Shared fields are set when the class is
    ''' first used, so the value is read once.
    ''' </summary>
    Public Shared DirectoryPath As String = ApplicationSetting.DataDirectory("C:\Program Files\Common Files\SolneNix")
    ''' <summary>
    ''' The database file sits directly in the data folder, and restore recognizes a backup archive
    ''' by an entry with this same file name.
    ''' </summary>
    Public Shared DataPath As String = IO.Path.Combine(DirectoryPath, "ETIGERCONTENT.EZC")
    ''' <summary>
    ''' This builder is shared by all instances, and each constructor call writes the same settings
    ''' into it. GetConnection and the private methods rely on at least one constructor having run.
    ''' </summary>
    Shared sqlCon As New FbConnectionStringBuilder
    Private SaveFileDialog1 As New SaveFileDialog
    Private OpenFileDialog1 As New OpenFileDialog

    Private WithEvents BackupWorker As New BackgroundWorker
    Private WithEvents RestoreWorker As New BackgroundWorker
    Private Path As String
    Private Progress As New dlgProgress


    Public Sub New()
        sqlCon.ServerType = FbServerType.Embedded
        sqlCon.Database = DataPath
        sqlCon.UserID = "SYSDBA"
        sqlCon.Password = "<db-password>"
    End Sub

    ''' <summary>
    ''' Clearing the pools lets the embedded engine release the file so that it can be deleted or
    ''' replaced, as the restore worker and the creation error path do.
    ''' </summary>
    Public Shared Function CloseAllConnections() As Boolean
        FbConnection.ClearAllPools()
    End Function

    Public ReadOnly Property GetConnection() As String
        Get
            Return sqlCon.ToString
        End Get
    End Property

    Public Shared Function GetDataPath() As String
        Return Database.DataPath
    End Function

    Public Shared Function GetDataDirectory() As String
        Return Database.DirectoryPath
    End Function

    ''' <summary>
    ''' Creates the folder when it is missing, and returns False only when creation throws, after
    ''' telling the user.
    ''' </summary>
    Private Function DirectoryExists() As Boolean
        Dim di As New DirectoryInfo(DirectoryPath)
        If di.Exists Then
            Return True
        Else
            Try
                Directory.CreateDirectory(DirectoryPath)
                Return True
            Catch ex As Exception
                XtraMessageBox.Show("Could not create directory")
                Return False
            End Try
        End If
    End Function

    Public Function SetupDatabase() As Boolean
        Dim Result As Boolean = False
        'Create Data Directory
        If DirectoryExists() = False Then Return False

        'Check Version

        Select Case CheckVersion()
            Case VersionCheck.Equal
                Result = True
            Case VersionCheck.Failed
                Result = False
            ' Example: a database at 1.2.0 with the program at 1.3.0 runs the update script, while
            ' a database at 1.4.0 with the program at 1.3.0 comes back as DatabaseIsMoreNew and is
            ' accepted unchanged.
            Case VersionCheck.DatabaseIsOlder
                Result = UpdateDatabase()
            Case VersionCheck.DatabaseIsMoreNew
                Result = True
            Case VersionCheck.DatabaseNotFound
                Result = CreateDatabase()
            Case Else
                Result = False
        End Select
        Return Result
    End Function

    ''' <summary>
    ''' Creates the file first, then runs the embedded creation script against it, then writes the
    ''' program's version as the "Version" row so that later version checks come back Equal.
    ''' </summary>
    Private Function CreateDatabase() As Boolean
        
        Try
            Dim ass As Assembly = Assembly.GetExecutingAssembly()
            Using sr As TextReader = New StreamReader(ass.GetManifestResourceStream("EManager.Windows.CreateDatabase.sql"))

                'Create the database
                FbConnection.CreateDatabase(sqlCon.ToString)

                'Create the structure
                If RunScript(sr) = False Then Throw New Exception("Tables were not created successfully.")
            End Using

            'Set the version number

            Dim Info As New EntityClasses.AppinfoEntity
            Info.PropertyField = "Version"
            Info.Propertyvalue = Application.ProductVersion
            Info.Save()
            Info = Nothing
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString(), "Database Creation Error")
            ' Pools are cleared before the drop so that no pooled connection holds the half-built
            ' file. The drop runs only when the file exists, so a failure that happens before
            ' creation leaves nothing to remove.
            FbConnection.ClearAllPools()
            If File.Exists(sqlCon.Database) Then FbConnection.DropDatabase(sqlCon.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Offers a backup first and, when it is accepted, waits for the backup worker before changing
    ''' the schema, so the archive holds the files from before the update.
    ''' </summary>
    Private Function UpdateDatabase() As Boolean
        Dim Warning As String = "The software update will be updating the database." & vbCr
        Warning += "It is recommended you backup all data prior to installing the update." & vbCr
        Warning += " Would you like to Backup your date now?"
        Dim result As DialogResult = XtraMessageBox.Show(Warning, "Update Warning", MessageBoxButtons.YesNo)
        If result = DialogResult.Yes Then
            BackupData()
            ' The script waits until the archive is complete.
            Do While BackupWorker.IsBusy
                ' The worker's completion is delivered through the UI thread's message loop, so
                ' the loop would not end without DoEvents.
                Application.DoEvents()
            Loop
        End If

        Try
            Dim ass As Assembly = Assembly.GetExecutingAssembly()
            Using sr As TextReader = New StreamReader(ass.GetManifestResourceStream("EManager.Windows.UpdateDatabase.sql"))

                'Create the structure
                If RunScript(sr) = False Then Throw New Exception("Tables were not updated successfully.")
            End Using

            'Set the version number
            Dim Info As New EntityClasses.AppinfoEntity("Version")
            Info.Propertyvalue = Application.ProductVersion
            Info.Save()
            Info = Nothing
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString(), "Database Update Error")
            FbConnection.ClearAllPools()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Parses the whole script into statements and runs them as one batch on a fresh connection.
    ''' Any parse or execution error is shown and reported as False, which both callers turn into an
    ''' exception.
    ''' </summary>
    Private Function RunScript(ByVal SQL As TextReader) As Boolean
        Dim Sqlfile As New FbScript(SQL.ReadToEnd())
        Dim sql2 As FbStatement
        Try
            Sqlfile.Parse()
            Using conn As New FbConnection(sqlCon.ToString)
                Dim sqlex As New FbBatchExecution(conn)
                For Each sql2 In Sqlfile.Results
                    sqlex.Statements.Add(sql2)
                Next
                sqlex.Execute(True)
            End Using
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString)
            Return False
        End Try
    End Function

    Private Function CheckVersion() As VersionCheck
        'Checks the host database to determine the database version
        ' ProductVersion is the informational version, which may carry a "-" or "+" suffix that
        ' Version can't read: only the numbers before it are compared.
        Dim programVersion As New Version(Application.ProductVersion.Split("-"c, "+"c)(0))

        Try

            ' The file's existence is checked before any query, so a new install goes to creation
            ' instead of failing on a missing database.
            If Not File.Exists(sqlCon.Database) Then
                Return VersionCheck.DatabaseNotFound
            End If

            Dim DBVersion As EntityClasses.AppinfoEntity = EntityClasses.AppinfoEntity.GetVersion
            ' Example: a stored "2.0.5-beta" becomes 2.0.5, which is less than a program version
            ' of 2.1.0 and yields DatabaseIsOlder.
            Dim DBVersionNO As New Version(DBVersion.Propertyvalue.Split("-"c, "+"c)(0))

            If DBVersionNO = programVersion Then
                Return VersionCheck.Equal
            ElseIf DBVersionNO > programVersion Then
                Return VersionCheck.DatabaseIsMoreNew
            ElseIf DBVersionNO < programVersion Then
                Return VersionCheck.DatabaseIsOlder
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message.ToString)
            ' Any error while reading or parsing the stored version, such as a missing row or
            ' malformed text, yields Failed, and SetupDatabase then returns False.
            Return VersionCheck.Failed
        End Try
        Return VersionCheck.Failed
    End Function


    ''' <summary>
    ''' Starts the backup and returns at once, and closing the chosen dialog without a file does
    ''' nothing. UpdateDatabase relies on the worker having started so that it can wait on IsBusy.
    ''' </summary>
    Public Sub BackupData()
        With SaveFileDialog1
            .Filter = "Zipped Backup Files (*.zip)|*.zip"
            .Title = "Backup Data"
        End With

        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            Path = SaveFileDialog1.FileName
            Try
                BackupWorker.RunWorkerAsync()
                Progress.LabelText = "Please wait while your data is being backed up..."
                Progress.StartProgress()
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), "Data Backup Error")
            End Try
        End If
    End Sub


    Private Sub BackupWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackupWorker.DoWork
        Dim FileCount As Integer 'Counter for the files in folder
        Dim AFile As String 'Individual filepath from folder

        Dim Zip As New C1ZipFile()
        Zip.Create(SaveFileDialog1.FileName)

        ' Only files directly in the data folder go into the archive, and subfolders are not
        ' included.
        For Each AFile In Directory.GetFiles(DirectoryPath)
            Zip.Entries.Add(AFile)
        Next

    End Sub

    Private Sub BackupWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackupWorker.RunWorkerCompleted
        Progress.Close()
        If e.Error IsNot Nothing Then XtraMessageBox.Show(e.Error.ToString(), "Data Backup Error")
    End Sub

    ''' <summary>
    ''' Asks for confirmation and then for the archive, and cancelling at either step leaves the
    ''' data untouched.
    ''' </summary>
    Public Sub RestoreData()
        Dim result As DialogResult = XtraMessageBox.Show("Restoring will delete all data saved after the backup date.", "Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
        If result = DialogResult.OK Then

            With OpenFileDialog1
                .Filter = "Zipped Backup Files (*.zip)|*.zip"
                .Title = "Restore from Backup"
            End With

            If OpenFileDialog1.ShowDialog = DialogResult.OK Then
                Path = OpenFileDialog1.FileName
                Try
                    RestoreWorker.RunWorkerAsync()
                    Progress.LabelText = "Please wait while your backup is being restored..."
                    Progress.StartProgress()
                Catch ex As Exception
                    XtraMessageBox.Show(ex.ToString(), "Data Restore Error")
                End Try
            End If
        End If
    End Sub

    Private Sub RestoreWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles RestoreWorker.DoWork
        ' A file that is not a zip ends the worker without setting a result, so completion only
        ' closes the progress dialog and skips setup.
        If Not C1ZipFile.IsZipFile(Path) Then Exit Sub
        Dim Zip As New C1ZipFile
        Dim AFile As String
        Dim Entry As C1ZipEntry
        Dim IsValid As Boolean = False

        Zip.Open(Path)

        ' An archive counts as a backup only when it has an entry named exactly like the database
        ' file, and the name comparison is case sensitive.
        For Each Entry In Zip.Entries
            If Entry.FileName = "ETIGERCONTENT.EZC" Then
                IsValid = True
                Exit For
            End If
        Next

        If IsValid = False Then
            XtraMessageBox.Show("Please select a valid backup archive.", "Backup File Error")
            Exit Sub
        End If

        ' Pools are cleared before the folder is emptied, so the embedded engine does not keep the
        ' database file open.
        Database.CloseAllConnections()

        For Each AFile In Directory.GetFiles(DirectoryPath)
            File.Delete(AFile)
        Next

        ' BaseDir is the absolute folder path with exactly one trailing separator. The prefix test
        ' below then matches only paths inside that folder, and not a sibling folder whose name
        ' merely starts the same way.
        Dim BaseDir As String = System.IO.Path.GetFullPath(DirectoryPath).TrimEnd(System.IO.Path.DirectorySeparatorChar, System.IO.Path.AltDirectorySeparatorChar) & System.IO.Path.DirectorySeparatorChar
        Dim Target As String

        For Each Entry In Zip.Entries
            Target = System.IO.Path.GetFullPath(System.IO.Path.Combine(BaseDir, Entry.FileName))
            ' Entries whose resolved path leaves the data folder are skipped. For example,
            ' "..\x.txt" resolves to the parent folder and is not extracted.
            If Target.StartsWith(BaseDir, StringComparison.OrdinalIgnoreCase) Then
                Zip.Entries.Extract(Entry.FileName, Target)
            End If
        Next

        ' Marks the restore as done, so the version of the restored file is checked once the worker
        ' completes and an archive from an older program version is upgraded at once.
        e.Result = True

    End Sub

    ''' <summary>
    ''' A result is set only when extraction finished, so SetupDatabase runs only after a real
    ''' restore. That call checks the restored file's version and upgrades it when it is older.
    ''' </summary>
    Private Sub RestoreWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles RestoreWorker.RunWorkerCompleted
        Progress.Close()
        If e.Error IsNot Nothing Then
            XtraMessageBox.Show(e.Error.ToString(), "Data Restore Error")
        ElseIf e.Result IsNot Nothing Then
            SetupDatabase()
        End If
    End Sub


End Class
