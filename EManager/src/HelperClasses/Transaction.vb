Imports System
Imports System.Data
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace HelperClasses
''' <summary>Transaction class which uses DbUtils to create its connection and its physical transaction.</summary>
Public Class Transaction
       Inherits TransactionBase
       
       ''' <summary>Creates a new instance of Transaction </summary>
       ''' <param name="transactionIsolationLevel">The transaction isolation level of the transaction</param>
       ''' <param name="name">The name of the transaction.</param>
       Public Sub New(ByVal transactionIsolationLevel As System.Data.IsolationLevel, ByVal name As String) 
           ' No connection string is given, so the connection comes from the parameterless
           ' CreateConnection override below.
           MyBase.New(transactionIsolationLevel, name)
       End Sub 
           
       ''' <summary> Creates a new instance of Transaction</summary>
       ''' <param name="transactionIsolationLevel">The transaction isolation level of the transaction</param>
       ''' <param name="name">The name of the transaction.</param>
       ''' <param name="connectionString">The connection string for the database connection to use for this transaction</param>
       Public Sub New(ByVal transactionIsolationLevel As System.Data.IsolationLevel, ByVal name As String, ByVal connectionString As String) 
           ' The given connection string is routed to the CreateConnection(connectionString)
           ' override instead of the default one.
           MyBase.New(transactionIsolationLevel, name, connectionString)
       End Sub 


       ''' <summary>Creates the connection to the database, based on the default connection string</summary>
       ''' <returns>a fresh and ready to use database connection set with a physical connection string.</returns>
       Protected Overrides Function CreateConnection() As System.Data.IDbConnection
		' DbUtils supplies the connection built from the default connection string.
		Return DbUtils.CreateConnection()
		
       End Function

       ''' <summary>Creates the connection to the database, based on the connection string specified. </summary>
       ''' <param name="connectionString">connection string to use when creating the connection</param>
       ''' <returns>a fresh and ready to use database connection set with a physical connection string.</returns>
       Protected Overrides Function CreateConnection(connectionString As String) As System.Data.IDbConnection 
		 Return DbUtils.CreateConnection(connectionString)
       End Function 

       ''' <summary>Creates the physical transaction</summary>
       ''' <returns></returns>
       Protected Overrides Function CreatePhysicalTransaction() As IDbTransaction
		' Requires ConnectionToUse to exist already. The isolation level and the name given to
		' the constructor are passed through to the physical transaction.
		Return DbUtils.CreateTransaction(Me.ConnectionToUse, Me.TransactionIsolationLevel, Me.Name)
	End	Function
   End Class
End Namespace
