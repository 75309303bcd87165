' Stand-in for the vendor's O/R mapper runtime (shared core: the query engine base and the config file
' helper), written from the project's callers.
Imports System.Configuration

Namespace SD.LLBLGen.Pro.ORMSupportClasses

    ''' <summary>Base of the database-specific engines: the command time-out and the SQL builder to use.</summary>
    Public Class DynamicQueryEngineBase
        Public Shared Property CommandTimeOut As Integer = 30
        Public Overridable Function CreateBuilder(command As IDbCommand) As QueryBuilder
            Return New QueryBuilder(command)
        End Function
    End Class

    Public NotInheritable Class ConfigFileHelper
        Private Sub New()
        End Sub
        ''' <summary>The appSettings value of the key, else the connection string of that name; empty when neither is there.</summary>
        Public Shared Function ReadConnectionStringFromConfig(key As String) As String
            Dim value = ConfigurationManager.AppSettings(key)
            If value Is Nothing AndAlso ConfigurationManager.ConnectionStrings(key) IsNot Nothing Then value = ConfigurationManager.ConnectionStrings(key).ConnectionString
            Return If(value, String.Empty)
        End Function
    End Class
End Namespace
