Imports FirebirdSql.Data.FirebirdClient
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.Data
Imports System.EnterpriseServices


Namespace HelperClasses
	''' <summary>Helper class which is used to supply every other h/l class the method to initiate a Connection.</summary>
	Public Class DbUtils
		''' <summary>Holds the connectionstring</summary>
		Private Const connectionKeyString as String = "Main.ConnectionString"
		
		''' <summary>Hold the actual connectionstring when reading it from config. If not read from config, is equal to String.empty.</summary>
		Public Shared ActualConnectionString As String = String.Empty

		''' <summary>
		''' The constructor is private so the class is never instantiated, and every member is
		''' Shared.
		''' </summary>
		Private Sub New()
		End Sub

		''' <summary>Creates a new DbConnection object using the connectionstring specified.</summary>
		''' <param name="connectionString">The connectionstring.</param>
		''' <returns>A new, closed DbConnection</returns>
		Public Shared Function CreateConnection(connectionString as String) As FbConnection
			' The connection is returned closed, and the caller opens, closes and disposes it.
			return new FbConnection(connectionString)
		End Function

		''' <summary>Creates a new DbConnection object using our default connectionstring.</summary>
		''' <returns>A new, closed DbConnection</returns>
		Public Shared Function CreateConnection() As FbConnection
			' The config value is read on first use and cached in the shared field. Setting
			' ActualConnectionString to a non-empty value beforehand skips the config read. If the
			' config yields an empty string, it is read again on every call.
			If ActualConnectionString=String.Empty Then
				ActualConnectionString = ConfigFileHelper.ReadConnectionStringFromConfig(connectionKeyString)		
			End If
			return CreateConnection(ActualConnectionString)
		End Function
		
		''' <summary>Determines the right connection object to use. If there's a transaction open, it will use take that connection, otherwise it will create a new connection object
		''' using the CreateConnection method.</summary>
		''' <param name="containingTransaction">The transaction object which possibly contains a connection object to use.</param>
		''' <returns>If a transaction is specified, it will return the connection object of the transaction, otherwise it will return a new one.</returns>
		Public Shared Function DetermineConnectionToUse(containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As IDbConnection
			' A transaction's connection belongs to the transaction and may already be open. A new
			' connection is returned closed and is the caller's to dispose.
			If Not containingTransaction Is Nothing Then
				return containingTransaction.ConnectionToUse
			End If
			Return CreateConnection()
		End Function
		
		''' <summary>Creates a new DbDataAdapter instance.</summary>
		''' <returns>empty FbDataAdapter</returns>
		Public Shared Function CreateDataAdapter() As FbDataAdapter
			return new FbDataAdapter()
		End Function
		
		''' <summary>Creates a new DbTransaction object which is within the connection passed in, using the specified IsolationLevel</summary>
		''' <param name="connectionToUse">The Connection where this transaction should live on.</param>
		''' <param name="isolationLevelToUse">The IsolationLevel to use with the Transaction</param>
		''' <param name="name">Name of the new transaction</param>
		''' <returns>new FbTransaction in the connection specified</returns>
		Public Shared Function CreateTransaction(connectionToUse As IDbConnection, isolationLevelToUse As IsolationLevel, name As String) As FbTransaction
			' connectionToUse must be an FbConnection, and any other IDbConnection throws
			' InvalidCastException here.
			Return DirectCast(connectionToUse, FbConnection).BeginTransaction(isolationLevelToUse, name)
		End Function
		
		''' <summary>Calls a stored procedure which only performs an action, returns result values, and no resultset.</summary>
		''' <param name="storedProcedureToCall">The name of the stored procedure to call.</param>
		''' <param name="parameters">The parameters, if any, to pass to the stored procedure when executed.</param>
		''' <param name="transactionToUse">The transaction object to use (if the call has to participate in a transaction)</param>
		''' <returns>the value the stored procedure returned.</returns>
		Public Shared Function CallActionStoredProcedure(storedProcedureToCall As String, parameters() As FbParameter, transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As Integer
			Dim command As FbCommand = Nothing
			Dim connectionWasClosed As Boolean = False
			If Not transactionToUse Is Nothing Then
				' Both the connection and the physical transaction are taken from transactionToUse
				' so the call joins that transaction.
				command = new FbCommand(storedProcedureToCall, DirectCast(transactionToUse.ConnectionToUse, FbConnection))
				command.Transaction = DirectCast(transactionToUse.PhysicalTransaction, FbTransaction)
			Else
				command = new FbCommand(storedProcedureToCall, CreateConnection())
			End If
			command.CommandType = CommandType.StoredProcedure
			Dim toReturn As Integer = -1
			Try
				' parameters must not be Nothing, so pass an empty array when the procedure takes
				' none.
				For i As Integer = 0 To parameters.Length - 1
					command.Parameters.Add(parameters(i))
				Next i
				' Only a connection this method opened is closed and disposed in Finally. An
				' already open transaction connection is left open for the transaction.
				If command.Connection.State <> ConnectionState.Open Then
					command.Connection.Open()
					connectionWasClosed = True
				End If

				' The value returned is ExecuteNonQuery's affected-row count. Output values come
				' back through output-direction entries in parameters.
				toReturn = command.ExecuteNonQuery()
			Finally
				If connectionWasClosed Then
					command.Connection.Close()
					command.Connection.Dispose()
				End If
				command.Dispose()
			End Try
			Return toReturn
		End Function

		''' <summary>Calls a stored procedure which returns a resultset.</summary>
		''' <param name="storedProcedureToCall">The name of the stored procedure to call.</param>
		''' <param name="parameters">The parameters, if any, to pass to the stored procedure when executed.</param>
		''' <param name="tableToFill">The table to fill with the data retrieved.</param>
		''' <param name="transactionToUse">The transaction object to use (if the call has to participate in a transaction)</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Shared Function CallRetrievalStoredProcedure(storedProcedureToCall As String, parameters() As FbParameter, tableToFill As DataTable, transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As Boolean
			Dim command As FbCommand = Nothing
			If Not transactionToUse Is Nothing Then
				command = new FbCommand(storedProcedureToCall, DirectCast(transactionToUse.ConnectionToUse, FbConnection))
				command.Transaction = DirectCast(transactionToUse.PhysicalTransaction, FbTransaction)
			Else
				command = new FbCommand(storedProcedureToCall, CreateConnection())
			End If
			command.CommandType = CommandType.StoredProcedure
			Try

				Dim selectAdapter As New FbDataAdapter(command)
				' Adding stops at the first Nothing entry, so later entries in the array are
				' ignored. The array itself must not be Nothing.
				For i As Integer = 0 To parameters.Length - 1
					If parameters(i) Is Nothing Then
						Exit For
					End If
					command.Parameters.Add(parameters(i))
				Next i
				' DbDataAdapter.Fill opens a closed connection for the call and closes it again,
				' so no explicit Open is needed. An already open transaction connection stays
				' open.
				selectAdapter.Fill(tableToFill)
				selectAdapter.Dispose()
			Finally
				command.Dispose()
			End Try
			' This always returns True, and a failure surfaces as an exception rather than a False
			' result.
			return True
		End Function


		''' <summary>Calls a stored procedure which returns a resultset.</summary>
		''' <param name="storedProcedureToCall">The name of the stored procedure to call.</param>
		''' <param name="parameters">The parameters, if any, to pass to the stored procedure when executed.</param>
		''' <param name="dataSetToFill">The dataset to fill with the data retrieved.</param>
		''' <param name="transactionToUse">The transaction object to use (if the call has to participate in a transaction)</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Shared Function CallRetrievalStoredProcedure(storedProcedureToCall As String, parameters() As FbParameter, dataSetToFill As DataSet, transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As Boolean
			Dim command As FbCommand = Nothing
			If Not transactionToUse Is Nothing Then
				command = new FbCommand(storedProcedureToCall, DirectCast(transactionToUse.ConnectionToUse, FbConnection))
				command.Transaction = DirectCast(transactionToUse.PhysicalTransaction, FbTransaction)
			Else
				command = new FbCommand(storedProcedureToCall, CreateConnection())
			End If
			command.CommandType = CommandType.StoredProcedure
			Try

				Dim selectAdapter As New FbDataAdapter(command)
				' The same rule as the DataTable overload applies: the first Nothing entry ends
				' the parameter list.
				For i As Integer = 0 To parameters.Length - 1
					If parameters(i) Is Nothing Then
						Exit For
					End If
					command.Parameters.Add(parameters(i))
				Next i
				' Fill adds a table to dataSetToFill for each result set returned.
				selectAdapter.Fill(dataSetToFill)
				selectAdapter.Dispose()
			Finally
				command.Dispose()
			End Try
			return True
		End Function

		Private Shared _commandTimeOut As Integer = 30
		Public Shared Property CommandTimeOut() As Integer 
			Get 
				return _commandTimeOut
			End Get
			Set
				_commandTimeOut = value
				' DynamicQueryEngineBase.CommandTimeOut is shared, so this setting applies to
				' every query the framework generates. The initial 30 is only pushed there once
				' the setter runs.
				DynamicQueryEngineBase.CommandTimeOut = _commandTimeOut
			End Set
		End Property
	End Class


	''' <summary>Class for the setting the CommandTimeOut</summary>
	<Transaction(TransactionOption.Required)> _
	Public Class DbUtilsComPlus 
		Inherits ServicedComponent

		''' <summary>Holds the connectionstring</summary>
		Private Const connectionKeyString as String = "Main.ConnectionString"
		
		''' <summary>Hold the actual connectionstring when reading it from config. If not read from config, is equal to String.empty.</summary>
		Public Shared ActualConnectionString As String = String.Empty
		
		''' <summary> CTor </summary>
		Public Sub New()
		End Sub

		''' <summary>Creates a new DbConnection object using the connectionstring specified.</summary>
		''' <param name="connectionString">The connectionstring.</param>
		''' <returns>A new, closed DbConnection</returns>
		Public Function CreateConnection(connectionString as String) As FbConnection
			return new FbConnection(connectionString)
		End Function

		''' <summary>Creates a new DbConnection object using our default connectionstring.</summary>
		''' <returns>A new, closed DbConnection</returns>
		Public Function CreateConnection() As FbConnection
			' DbUtilsComPlus keeps its own cached connection string, separate from
			' DbUtils.ActualConnectionString, and each is read from config independently.
			If ActualConnectionString=String.Empty Then
				ActualConnectionString = ConfigFileHelper.ReadConnectionStringFromConfig(connectionKeyString)		
			End If
			return CreateConnection(ActualConnectionString)
		End Function
		
		Private Shared _commandTimeOut As Integer = 30
		Public Shared Property CommandTimeOut() As Integer 
			Get 
				return _commandTimeOut
			End Get
			Set
				_commandTimeOut = value
				' This writes the same shared DynamicQueryEngineBase.CommandTimeOut as
				' DbUtils.CommandTimeOut, so whichever setter ran last decides the value, and the
				' two _commandTimeOut fields can then differ.
				DynamicQueryEngineBase.CommandTimeOut = _commandTimeOut
			End Set
		End Property

	End Class
End Namespace
