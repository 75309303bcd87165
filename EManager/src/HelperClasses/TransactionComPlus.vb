Imports System
Imports System.Data
Imports System.EnterpriseServices
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace HelperClasses
''' <summary>Transaction class which enables ComPlus transactions</summary>
   <MustRunInClientContext(True)> _
   Public Class TransactionComPlus
       Inherits TransactionComPlusBase
       
       ''' <summary>CTor</summary>
       Public Sub New() 
           ' No connection string or isolation level is taken here. The outcome is governed by
           ' the surrounding COM+ transaction.
           MyBase.New()
       End Sub 
           
       ''' <summary>Creates the connection to use for this ComPlus transaction. Do not use DbUtils but create a new connection and enlist it into
       ''' the distributed (and automatic) ComPlus Transaction.</summary>
       ''' <returns>A new instance of a connection, enlisted in a ComPlus transaction</returns>
       Protected Overrides Function CreateConnection() As IDbConnection
           ' A new DbUtilsComPlus is created on each call instead of the shared DbUtils, so the
           ' connection enlists in the ambient COM+ transaction.
           Dim dbUtils As New DbUtilsComPlus()
           Return dbUtils.CreateConnection()
       End Function

       ''' <summary>Creates the connection to use for this ComPlus transaction. Do not use DbUtils but create a new connection and enlist it into
       ''' the distributed (and automatic) ComPlus Transaction.</summary>
       ''' <param name="connectionString">The connection string to connect to the catalog.</param>
       ''' <returns>A new instance of a connection, enlisted in a ComPlus transaction</returns>
       Protected Overrides Function CreateConnection(connectionString As String) As IDbConnection 
           ' Same as above, but with the catalog taken from the given connection string.
           Dim dbUtils As New DbUtilsComPlus()
           Return dbUtils.CreateConnection(connectionString)
       End Function 

       ''' <summary>Not supported for COM+, always returns Nothing (VB) / null (C#)</summary>
       ''' <returns></returns>
       Protected Overrides Function CreatePhysicalTransaction() As IDbTransaction
           ' No IDbTransaction exists in this mode, so callers must expect Nothing and leave
           ' commit and rollback to COM+.
           Return Nothing
       End	Function 

   End Class
End Namespace
