Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.Firebird
Imports FirebirdSql.Data.FirebirdClient

Namespace Data.DatabaseSpecific
	''' <summary>Firebird adapter of the brand model: it creates the FirebirdClient connection,
	''' transaction and data adapter objects and the Firebird query engine.</summary>
	Public Class DataAccessAdapter
		Inherits DataAccessAdapterBase

		''' <summary>CTor, the connection string is passed to the adapter.</summary>
		Public Sub New(ByVal connectionString As String)
			MyBase.New(PersistenceInfoProviderSingleton.GetInstance())
			Me.ConnectionString = connectionString
			Me.KeepConnectionOpen = False
		End Sub

		''' <summary>Creates a new Firebird DynamicQueryEngine.</summary>
		Protected Overrides Function CreateDynamicQueryEngine() As DynamicQueryEngineBase
			Return New DynamicQueryEngine()
		End Function

		''' <summary>Creates a new physical database connection</summary>
		Protected Overrides Function CreateNewPhysicalConnection(ByVal connectionString As String) As IDbConnection
			Return New FbConnection(connectionString)
		End Function

		''' <summary>Creates a new physical transaction on the active (open) connection.</summary>
		Protected Overrides Function CreateNewPhysicalTransaction() As IDbTransaction
			Return DirectCast(MyBase.GetActiveConnection(), FbConnection).BeginTransaction(Me.TransactionIsolationLevel, Me.TransactionName)
		End Function

		''' <summary>Creates a new dataadapter of the type the adapter uses.</summary>
		Protected Overrides Function CreateNewPhysicalDataAdapter() As DbDataAdapter
			Return New FbDataAdapter()
		End Function
	End Class
End Namespace
