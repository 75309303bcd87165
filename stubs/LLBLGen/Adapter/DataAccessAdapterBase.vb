' Stand-in for the vendor's O/R mapper runtime (Adapter part): the adapter base that fetches, saves and deletes
' entities through the shared core's SQL builder, for whichever database the generated adapter's
' connection and query engine name; written from the project's callers.
Imports System.Data.Common
Imports SD.LLBLGen.Pro.DQE.SqlServer

Namespace SD.LLBLGen.Pro.ORMSupportClasses
	Public Interface IRetrievalQuery
		ReadOnly Property Command As IDbCommand
	End Interface

	''' <summary>A ready SELECT command.</summary>
	Public Class RetrievalQuery
		Implements IRetrievalQuery
		Public ReadOnly Property Command As IDbCommand Implements IRetrievalQuery.Command
		Public Sub New(command As IDbCommand)
			_Command = command
		End Sub
	End Class

	''' <summary>Runs entity fetches and saves on one connection (opened per call unless kept open or in a transaction).</summary>
	Public MustInherit Class DataAccessAdapterBase
		Implements IDisposable

		Private ReadOnly _provider As IPersistenceInfoProvider
		Private ReadOnly _comPlusHost As IComPlusAdapterContext
		Private _connection As IDbConnection
		Private _transaction As IDbTransaction
		Public Property ConnectionString As String
		Public Property KeepConnectionOpen As Boolean
		''' <summary>Seconds a command may run.</summary>
		Public Property CommandTimeOut As Integer = DynamicQueryEngineBase.CommandTimeOut
		Public ReadOnly Property TransactionIsolationLevel As IsolationLevel = IsolationLevel.ReadCommitted
		Public ReadOnly Property TransactionName As String = ""

		Protected Sub New(persistenceInfoProvider As IPersistenceInfoProvider)
			_provider = persistenceInfoProvider
		End Sub

		''' <summary>Within a COM+ host the host makes the connection and its transaction is used: local transactions are not started.</summary>
		Protected Sub New(comPlusContextHost As IComPlusAdapterContext, persistenceInfoProvider As IPersistenceInfoProvider)
			Me.New(persistenceInfoProvider)
			_comPlusHost = comPlusContextHost
		End Sub

		Protected MustOverride Function CreateDynamicQueryEngine() As DynamicQueryEngineBase
		Protected MustOverride Function CreateNewPhysicalConnection(connectionString As String) As IDbConnection
		Protected MustOverride Function CreateNewPhysicalTransaction() As IDbTransaction
		Protected MustOverride Function CreateNewPhysicalDataAdapter() As DbDataAdapter

#Region "Connection and transaction"
		Public Function GetActiveConnection() As IDbConnection
			If _connection Is Nothing Then _connection = If(_comPlusHost Is Nothing, CreateNewPhysicalConnection(ConnectionString), _comPlusHost.CreateConnection(ConnectionString))
			Return _connection
		End Function

		Public Sub OpenConnection()
			If GetActiveConnection().State <> ConnectionState.Open Then _connection.Open()
		End Sub

		Public Sub CloseConnection()
			If _connection IsNot Nothing Then _connection.Close()
		End Sub

		Public ReadOnly Property IsTransactionInProgress As Boolean
			Get
				Return _transaction IsNot Nothing
			End Get
		End Property

		Protected ReadOnly Property PhysicalTransaction As IDbTransaction
			Get
				Return _transaction
			End Get
		End Property

		Public Sub StartTransaction(isolationLevelToUse As IsolationLevel, name As String)
			If _comPlusHost IsNot Nothing Then Return
			_TransactionIsolationLevel = isolationLevelToUse : _TransactionName = name
			OpenConnection()
			_transaction = CreateNewPhysicalTransaction()
		End Sub

		Public Sub Commit()
			EndTransaction(True)
		End Sub

		Public Sub Rollback()
			EndTransaction(False)
		End Sub

		Private Sub EndTransaction(commitIt As Boolean)
			If _transaction Is Nothing Then Return
			If commitIt Then _transaction.Commit() Else _transaction.Rollback()
			_transaction.Dispose()
			_transaction = Nothing
			If Not KeepConnectionOpen Then CloseConnection()
		End Sub

		Public Sub Dispose() Implements IDisposable.Dispose
			Rollback()
			If _connection IsNot Nothing Then _connection.Dispose() : _connection = Nothing
		End Sub

		''' <summary>Runs work on the open connection; closes it afterwards unless it was open already, is kept open, or a transaction runs.</summary>
		Private Function Run(Of T)(work As Func(Of T)) As T
			Dim wasOpen As Boolean = GetActiveConnection().State = ConnectionState.Open
			OpenConnection()
			Try
				Return work()
			Finally
				If Not (wasOpen OrElse KeepConnectionOpen OrElse IsTransactionInProgress) Then CloseConnection()
			End Try
		End Function
#End Region

#Region "Persistence info"
		Protected Function GetFieldPersistenceInfo(field As IEntityFieldCore) As IFieldPersistenceInfo
			Return _provider.GetFieldPersistenceInfo(field.ContainingObjectName, field.Name)
		End Function

		''' <summary>The generated adapter fills the persistence info of a filter's predicates here; the SQL builder itself maps every field through GetFieldPersistenceInfo.</summary>
		Protected Overridable Sub InsertPersistenceInfoObjects(expression As IPredicateExpression)
		End Sub
		Protected Overridable Sub InsertPersistenceInfoObjects(relations As IRelationCollection)
		End Sub
		Protected Overridable Sub InsertPersistenceInfoObjects(sorter As ISortExpression)
		End Sub
		Protected Overridable Sub InsertPersistenceInfoObjects(groupBy As IGroupByCollection)
		End Sub
		Protected Overridable Sub InsertPersistenceInfoObjects(expression As IExpression)
		End Sub
		''' <summary>Called by the generated code for predicate kinds it does not know.</summary>
		Protected Overridable Sub OnInsertPersistenceObjects(predicate As IPredicate)
		End Sub

		''' <summary>A new command on the active connection (and transaction) with a builder of this adapter's query engine.</summary>
		Private Function CreateBuilder() As QueryBuilder
			Dim command As IDbCommand = GetActiveConnection().CreateCommand()
			command.CommandTimeout = CommandTimeOut
			If _transaction IsNot Nothing Then command.Transaction = _transaction
			Dim builder As QueryBuilder = CreateDynamicQueryEngine().CreateBuilder(command)
			builder.Resolver = AddressOf GetFieldPersistenceInfo
			Return builder
		End Function

		''' <summary>The tables of the fields, supertype first; with syncKeys the later tables' keys take the first table's key values.</summary>
		Private Function TablesOf(fields As IList(Of IEntityFieldCore), syncKeys As Boolean) As List(Of String)
			Dim builder = CreateBuilder()
			Using builder.Command
				If syncKeys Then builder.SyncHierarchyKeys(fields)
				Return builder.Tables(fields)
			End Using
		End Function

		Private Shared Function Core(fields As IEntityFields2) As IList(Of IEntityFieldCore)
			Return fields.Cast(Of IEntityFieldCore)().ToList()
		End Function
#End Region

#Region "Running commands"
		''' <summary>Executes a SELECT; the generated adapter completes stored procedure names here.</summary>
		Public Overridable Function FetchDataReader(queryToExecute As IRetrievalQuery, readerBehavior As CommandBehavior) As IDataReader
			OpenConnection()
			Return queryToExecute.Command.ExecuteReader(readerBehavior)
		End Function

		Private Sub ReadRows(builder As QueryBuilder, onRow As Action(Of IDataRecord))
			builder.Finish()
			Using command As IDbCommand = builder.Command, reader As IDataReader = FetchDataReader(New RetrievalQuery(command), CommandBehavior.Default)
				While reader.Read()
					onRow(reader)
				End While
			End Using
		End Sub

		Private Shared Function Execute(builder As QueryBuilder) As Integer
			builder.Finish()
			Using builder.Command
				Return builder.Command.ExecuteNonQuery()
			End Using
		End Function
#End Region

#Region "Fetch"
		Public Function FetchEntity(entityToFetch As IEntity2) As Boolean
			Return FetchEntity(entityToFetch, Nothing)
		End Function

		''' <summary>Reads the row with the entity's key into it, then its prefetch path. False (entity untouched) when there is no such row.</summary>
		Public Function FetchEntity(entityToFetch As IEntity2, prefetchPath As IPrefetchPath2) As Boolean
			Return Run(Function()
						   Dim fields = Core(entityToFetch.Fields)
						   Dim builder = CreateBuilder()
						   builder.SetSelect(fields, builder.KeyFilter(fields, Nothing, Nothing), Nothing, Nothing, 0, 0)
						   Dim found As Boolean = False
						   ReadRows(builder, Sub(record)
												 QueryBuilder.ReadRow(record, fields)
												 found = True
											 End Sub)
						   If found Then
							   entityToFetch.IsNew = False
							   FetchPrefetchPath(New List(Of IEntity2) From {entityToFetch}, prefetchPath)
						   End If
						   Return found
					   End Function)
		End Function

		Public Sub FetchEntityCollection(collectionToFill As IEntityCollection2, filterBucket As IRelationPredicateBucket)
			FetchEntityCollection(collectionToFill, filterBucket, 0, Nothing, Nothing)
		End Sub

		Public Sub FetchEntityCollection(collectionToFill As IEntityCollection2, filterBucket As IRelationPredicateBucket, prefetchPath As IPrefetchPath2)
			FetchEntityCollection(collectionToFill, filterBucket, 0, Nothing, prefetchPath)
		End Sub

		''' <summary>Adds the entities the filter selects (all when Nothing) to the collection, then their prefetch path.</summary>
		Public Sub FetchEntityCollection(collectionToFill As IEntityCollection2, filterBucket As IRelationPredicateBucket, maxNumberOfItemsToReturn As Integer, sortClauses As ISortExpression, prefetchPath As IPrefetchPath2)
			Run(Function()
					Dim fetched = FetchEntities(collectionToFill.EntityFactoryToUse, filterBucket, maxNumberOfItemsToReturn, sortClauses)
					fetched.ForEach(Sub(e) collectionToFill.Add(e))
					FetchPrefetchPath(fetched, prefetchPath)
					Return True
				End Function)
		End Sub

		Private Function FetchEntities(factory As IEntityFactory2, filterBucket As IRelationPredicateBucket, max As Integer, sorter As ISortExpression) As List(Of IEntity2)
			Dim builder = CreateBuilder()
			Dim filter As IPredicateExpression = Nothing, relations As IRelationCollection = Nothing
			If filterBucket IsNot Nothing Then
				filter = filterBucket.PredicateExpression : relations = filterBucket.Relations
				InsertPersistenceInfoObjects(filter)
				InsertPersistenceInfoObjects(relations)
			End If
			InsertPersistenceInfoObjects(sorter)
			builder.SetSelect(Core(factory.CreateFields()), filter, relations, sorter, max, 0)
			Dim fetched As New List(Of IEntity2)
			ReadRows(builder, Sub(record)
								  Dim fields = factory.CreateFields()
								  QueryBuilder.ReadRow(record, Core(fields))
								  Dim entity = factory.Create(fields)
								  entity.IsNew = False
								  fetched.Add(entity)
							  End Sub)
			Return fetched
		End Function

		''' <summary>For each element: the related entities of every parent (matched over the relation's key fields), put into the
		''' element's collection and the parent's navigator, then the element's own sub path.</summary>
		Private Sub FetchPrefetchPath(parents As List(Of IEntity2), path As IPrefetchPath2)
			If path Is Nothing OrElse parents.Count = 0 Then Return
			For Each element In path
				Dim relation = element.Relation
				Dim parentKeys = If(relation.StartEntityIsPkSide, relation.PrimaryKeyFields, relation.ForeignKeyFields)
				Dim childKeys = If(relation.StartEntityIsPkSide, relation.ForeignKeyFields, relation.PrimaryKeyFields)
				Dim children As New List(Of IEntity2)
				For Each parent In parents
					Dim values = parentKeys.Select(Function(k) parent.Fields(k.Name).CurrentValue).ToList()
					If values.Contains(Nothing) Then Continue For
					Dim bucket As New RelationPredicateBucket()
					For i As Integer = 0 To values.Count - 1
						bucket.PredicateExpression.Add(New FieldCompareValuePredicate(childKeys(i), ComparisonOperator.Equal, values(i)))
					Next
					If element.Filter IsNot Nothing Then bucket.PredicateExpression.Add(element.Filter)
					If element.FilterRelations IsNot Nothing Then
						For Each r In element.FilterRelations
							bucket.Relations.Add(r)
						Next
					End If
					For Each child In FetchEntities(element.RetrievalCollection.EntityFactoryToUse, bucket, element.MaxAmountOfItemsToReturn, element.Sorter)
						element.RetrievalCollection.Add(child)
						parent.SetRelatedEntityProperty(element.PropertyName, child)
						children.Add(child)
					Next
				Next
				FetchPrefetchPath(children, element.SubPath)
			Next
		End Sub
#End Region

#Region "Save and delete"
		''' <summary>Inserts a new entity (the fields that hold a value), else updates its changed fields by its key; then the
		''' values count as saved. With refetchAfterSave the row is read back. False when an update finds no row.</summary>
		Public Function SaveEntity(entityToSave As IEntity2, refetchAfterSave As Boolean) As Boolean
			Return Run(Function()
						   Dim fields = Core(entityToSave.Fields)
						   For Each table In TablesOf(fields, entityToSave.IsNew)
							   Dim builder = CreateBuilder()
							   If entityToSave.IsNew Then
								   If builder.SetInsert(fields, table) Then Execute(builder)
							   ElseIf builder.SetUpdate(fields, table, Nothing) AndAlso Execute(builder) = 0 Then
								   Return False
							   End If
						   Next
						   For Each field In fields
							   field.ReadFromDb(field.CurrentValue)
						   Next
						   entityToSave.IsNew = False
						   If refetchAfterSave Then FetchEntity(entityToSave)
						   TryCast(entityToSave, EntityBase2)?.OnSaved()
						   Return True
					   End Function)
		End Function

		''' <summary>Deletes the entity's row (subtype tables first). True when a row went.</summary>
		Public Function DeleteEntity(entityToDelete As IEntity2) As Boolean
			Return Run(Function()
						   Dim fields = Core(entityToDelete.Fields)
						   Dim deleted As Integer = 0
						   Dim tables = TablesOf(fields, False)
						   tables.Reverse()
						   For Each table In tables
							   Dim builder = CreateBuilder()
							   builder.SetDelete(fields, table, Nothing)
							   deleted = Execute(builder)
						   Next
						   Return deleted > 0
					   End Function)
		End Function
#End Region
	End Class
End Namespace
