Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class ApplicationSetting
    'manages the programs settings
    Private WithEvents GetCustomer As New BackgroundWorker
   
    Private CustomerEmail As String
    Private XML As String
    Private Activation As New EntityClasses.ActivationEntity
    Private ActivationSuccess As Boolean = False
    Private Progress As New dlgProgress
    Private Const ModuleName As String = "ActivationMEContent"

    ''' <summary>
    ''' Returns the folder the application was loaded from, not the working directory, so it stays
    ''' the same if the process changes directory.
    ''' </summary>
    Public Shared Function StartPath() As String
        Return AppDomain.CurrentDomain.BaseDirectory
    End Function

    ''' <summary>
    ''' Set by the program's start before the main window loads; windows take them up when they load.
    ''' Nothing keeps the designer's icon.
    ''' </summary>
    Public Shared RibbonIcon As Image
    Public Shared SoftwareIcon As Icon

    ''' <summary>
    ''' The help file the designers' HelpProvider names, in the program's folder.
    ''' </summary>
    Public Shared Function GetHelpFile() As String
        Return StartPath() & "Tiger_EContent_Manager.chm"
    End Function

    ''' <summary>
    ''' The data folder from the appSettings key "DataDirectory"; a relative one is taken under the
    ''' program's folder. Without the key the given default stands.
    ''' </summary>
    Public Shared Function DataDirectory(ByVal DefaultPath As String) As String
        Dim Setting As String = System.Configuration.ConfigurationManager.AppSettings("DataDirectory")
        If String.IsNullOrEmpty(Setting) Then Return DefaultPath
        Return IO.Path.GetFullPath(IO.Path.Combine(StartPath(), Setting))
    End Function

    Private Sub StopProgress()
        Me.Progress.Close()
    End Sub

    Private Sub UpdateProgress(ByVal Message As String)
        Me.Progress.LabelText = Message
    End Sub

    Private Sub GetCustomer_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles GetCustomer.DoWork
        
    End Sub

    ''' <summary>
    ''' This event is raised whether the work finished, failed or was cancelled, so the progress
    ''' dialog closes in every case.
    ''' </summary>
    Private Sub GetCustomer_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles GetCustomer.RunWorkerCompleted
        Me.StopProgress()
    End Sub

End Class
