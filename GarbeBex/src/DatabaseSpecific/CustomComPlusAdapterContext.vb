Imports System
Imports System.Data
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports GarbeBex.DatabaseSpecific

Namespace DatabaseSpecific
	''' <summary>Class which adds the ability to use com+ transactions to the adapter. It doesn't do anything special itself, it just passes itself as COM+ context to the adapter.</summary>
	''' <remarks>When deriving a serviced component from this class, all injected transactions when sitting in a com+ context object are ignored and the com+ transaction is used for any action in the method calling the base. </remarks>
	Public Class ComPlusAdapterContext
		Inherits ComPlusAdapterContextBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The adapter is built with this context as its COM+ host and reads its connection
			' string from config.
			SetAdapter(New DataAccessAdapter(Me))
		End Sub

		''' <summary>Creates a database connection for the database type this adapter targets.</summary>
		''' <param name="connectionString">The connection string to use</param>
		''' <returns>Ready to use connection instance</returns>
		Protected Overrides Function CreateDatabaseConnection(connectionString As String) As IDbConnection
			' This creates the same connection type as
			' DataAccessAdapter.CreateNewPhysicalConnection; the two must stay in step.
			Return New System.Data.SqlClient.SqlConnection(connectionString)
		End Function

	End Class
End Namespace
