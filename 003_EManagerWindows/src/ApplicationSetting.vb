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
