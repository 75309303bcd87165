Option Strict Off
Imports System
Imports System.Collections.Generic


Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.DaoClasses
Imports EManager.FactoryClasses
Imports EManager.RelationClasses
Imports EManager.HelperClasses
Imports EManager.EntityClasses

Namespace CollectionClasses
	''' <summary>
	''' Collection for storing FileattachEntity instances.<br/><br/>
	''' The transaction to use of a Transaction object is set to that of the TransactionToUse property of this collection when this collection is
	''' passed to a data-access routine like Fetch(), Save() or Delete(), using the ITransactionalCollection interface. 
	''' </summary>
	<Serializable()> _
	Public Class FileattachCollection
		Inherits EntityCollectionBase(Of FileattachEntity)
		''' <summary>CTor</summary>
		Public Sub New()
			' The default factory decides what every fetch into this collection builds, so
			' FileattachEntity instances unless the factory constructor is used.
			MyBase.New(new FileattachEntityFactory())
		End Sub

		''' <summary>CTor. Initializes the collection with the elements specified.
		''' <param name="initialContents">The entity objects to add to this collection.</param></summary>
		Public Sub New(ByVal initialContents As IList(Of FileattachEntity))
			MyBase.New(new FileattachEntityFactory())
			' The given entities are only added in memory. Nothing is read from or written to the
			' database here.
			Me.AddRange(initialContents)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="entityFactoryToUse">the Factory to use throughout the lifetime of this collection</param>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			MyBase.New(entityFactoryToUse)
		End Sub

		''' <summary>CTor. Used for deserialization of this collection object</summary>
		Protected Sub New(info As Runtime.Serialization.SerializationInfo, context As Runtime.Serialization.StreamingContext)
			' The serializer requires this constructor because the class is Serializable. Keep it
			' Protected and pass both arguments straight to the base.
			MyBase.New(info, context)
		End Sub


		''' <summary>Uses the specified Entity and the passed in relations to see if related data exists in the database for the related entities. Added to support set based queries.</summary>
		''' <param name="contactInstance">contains the primary key field(s) of the Contact to use in the exists check.</param>
		''' <returns>True if a FileattachEntity instance exists which is related to the Entity passed in</returns>
		''' <remarks>Uses the active transaction if any.</remarks>
		Public Function GetMultiManyToOne(contactInstance As IEntity) As Boolean
			' The row limit and sort order come from the collection's MaxNumberOfItemsToReturn and
			' SortClauses properties. Set those before calling to change what this overload
			' fetches.
			Return GetMultiManyToOne(contactInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Nothing)
		End Function

		''' <summary>Uses the specified Entity, the filter and the passed in relations to see if related data exists in the database for the related entities. Added to support set based queries.</summary>
		''' <param name="contactInstance">contains the primary key field(s) of the Contact to use in the exists check.</param>
		''' <param name="Filter">Additional filter to limit the results</param>
		''' <returns>True if a FileattachEntity instance exists which is related to the Entity passed in</returns>
		''' <remarks>Uses the active transaction if any.</remarks>
		Public Function GetMultiManyToOne(contactInstance As IEntity, Filter As IPredicateExpression) As Boolean 
			' This uses the same collection-level row limit and sort order as the single-argument
			' overload.
			Return GetMultiManyToOne(contactInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Filter)
		End Function

		''' <summary>Uses the specified Entity and the passed in relations to see if related data exists in the database for the related entities. 
		''' </summary>
		''' <param name="contactInstance">contains the primary key field(s) of the Contact to use in the exists check.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the elements in the returned collection should be sorted.</param>
		''' <param name="Filter">Additional filter to limit the results</param>
		''' <returns>True if a FileattachEntity instance exists which is related to the Entity passed in</returns>
		Public Function GetMultiManyToOne(contactInstance As IEntity, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, Filter As IPredicateExpression) As Boolean
			' A page number and page size of 0 mean no paging, so only maxNumberOfItemsToReturn
			' caps the rows.
			return GetMultiManyToOne(contactInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function


		''' <summary>Uses the specified Entity and the passed in relations to see if related data exists in the database for the related entities.
		''' </summary>
		''' <param name="contactInstance">contains the primary key field(s) of the Contact to use in the exists check.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the elements in the returned collection should be sorted.</param>
		''' <param name="Filter">Additional filter to limit the results</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>True if a FileattachEntity instance exists which is related to the Entity passed in</returns>
		Public Overridable Function GetMultiManyToOne(contactInstance As IEntity, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, Filter As IPredicateExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			Dim useAsDao As FileattachDAO
			Dim didFilter As Boolean = False
			' The contact is the only filter source checked here. When contactInstance is Nothing
			' the call falls back to the collection's own GetMulti with just Filter and no
			' relations. A missing contact therefore means all file attachments matching Filter,
			' not an empty result.
			didFilter = didFilter OrElse ( contactInstance IsNot Nothing)
			If Not didFilter Then
				Return Me.GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			End If
			
			' Clearing first makes the fetched rows replace what was loaded before. Set
			' SuppressClearInGetMulti to append instead. The clear happens before the query runs,
			' so if the fetch throws, the old contents are already gone.
			If Not Me.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			
			useAsDao = CType(DAOFactory.CreateFileattachDAO(), FileattachDAO)
			' The DAO fills this collection itself, runs in the collection's transaction when one
			' is active, and builds entities through EntityFactoryToUse. A factory given to the
			' constructor also shapes these results.
			Return useAsDao.GetMulti(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, Filter, contactInstance, pageNumber, pageSize)
		End Function

		''' <summary>Deletes a set of entities from the persistent storage which are related to the passed in Entity instance. </summary>
		''' <param name="contactInstance">contains the primary key fields of the Contact to use for the delete action.</param>
		''' <returns>the number of deleted rows</returns>
		''' <remarks>Uses the active transaction if any.</remarks>
		Public Function DeleteMultiManyToOne(contactInstance As IEntity) As Integer
			Dim useAsDAO As FileattachDAO = CType(DAOFactory.CreateFileattachDAO(), FileattachDAO)
			' This runs directly against the database in the collection's transaction. Entities
			' already loaded into this collection are not removed, so refetch if the collection
			' stays in use.
			Return useAsDAO.DeleteMulti(Me.Transaction, contactInstance)
		End Function

		''' <summary>Updates a set of entities into the persistent storage which are related to the passed in Entity instance. Only not null fields which are marked dirty are updated.</summary>
		''' <param name="entityWithNewValues">An Entity instance which holds the new values which have to be written to the set of entities.</param>
		''' <param name="contactInstance">contains the primary key fields of the Contact to use for the update action.</param>
		''' <returns>the number of updated rows</returns>
		''' <remarks>Uses the active transaction if any.</remarks>
		Public Function UpdateMultiManyToOne(entityWithNewValues As FileattachEntity, contactInstance As IEntity) As Integer
			Dim useAsDAO As FileattachDAO = CType(DAOFactory.CreateFileattachDAO(), FileattachDAO)
			' entityWithNewValues only carries the values to write and is not added to this
			' collection. Entities already loaded here keep their old values until they are
			' fetched again.
			Return useAsDAO.UpdateMulti(entityWithNewValues, Me.Transaction, contactInstance)
		End Function

#Region "Custom Collection Code"

		''' <summary>Gets the multi as data table.</summary>
		''' <param name="selectFilter">The select filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The max number of items to return.</param>
		''' <param name="sortClauses">The sort clauses.</param>
		Public Shared Function GetMultiAsDataTable(selectFilter As IPredicate, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression) As DataTable
			' This method is Shared and no transaction is passed to the DAO, so it never takes
			' part in a collection's transaction.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Gets the multi as data table.</summary>
		''' <param name="selectFilter">The select filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The max number of items to return.</param>
		''' <param name="sortClauses">The sort clauses.</param>
		''' <param name="relations">The relations.</param>
		Public Shared Function GetMultiAsDataTable(selectFilter As IPredicate, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, relations As IRelationCollection) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Gets the multi as data table.</summary>
		''' <param name="selectFilter">The select filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The max number of items to return.</param>
		''' <param name="sortClauses">The sort clauses.</param>
		''' <param name="relations">The relations.</param>
		''' <param name="pageNumber">The page number.</param>
		''' <param name="pageSize">Size of the page.</param>
		Public Shared Function GetMultiAsDataTable(selectFilter As IPredicate, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
			Dim s As FileattachDAO = CType(DAOFactory.CreateFileattachDAO(), FileattachDAO)
			' The DAO takes the limit and sort order before the filter, unlike this method's
			' parameter order. Keep the arguments matched by position when editing.
			Return s.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

	
#End Region

#Region "Custom DAO code"
		''' <summary>This function will create a single scalar value by executing an aggregate on the persistent storage for the field specified
		''' and the filter specified. The value is converted to the object type specified by aggregateToApply's specified output field.</summary>
		''' <param name="fieldIndex">The field to apply the aggregate to.</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field.</param>
		''' <returns>the output of the aggregate as an Object instance</returns>
		Public Function GetScalar(fieldIndex As FileattachFieldIndex, aggregateToApply As AggregateFunction) As Object
			' With no filter the aggregate covers every row of the file attachment table.
			return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>This function will create a single scalar value by executing an aggregate on the persistent storage for the field specified
		''' and the filter specified. The value is converted to the object type specified by aggregateToApply's specified output field.</summary>
		''' <param name="fieldIndex">The field to apply the aggregate to.</param>
		''' <param name="expressionToExecute">The expression to execute, usually not set.</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field.</param>
		''' <returns>the output of the aggregate as an Object instance</returns>
		Public Function GetScalar(fieldIndex As FileattachFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction) As Object 
			return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>This function will create a single scalar value by executing an aggregate on the persistent storage for the field specified
		''' and the filter specified. The value is converted to the object type specified by aggregateToApply's specified output field.</summary>
		''' <param name="fieldIndex">The field to apply the aggregate to.</param>
		''' <param name="expressionToExecute">The expression to execute, usually not set.</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field.</param>
		''' <param name="Filter">Additional filter to limit the resultset</param>
		''' <returns>the output of the aggregate as an Object instance</returns>
		Public Function GetScalar(fieldIndex As FileattachFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate) As Object
			return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>This function will create a single scalar value by executing an aggregate on the persistent storage for the field specified
		''' and the filter specified. The value is converted to the object type specified by aggregateToApply's specified output field.</summary>
		''' <param name="fieldIndex">The field to apply the aggregate to.</param>
		''' <param name="expressionToExecute">The expression to execute, usually not set.</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field.</param>
		''' <param name="Filter">Additional filter to limit the resultset</param>
		''' <param name="groupByClause">group by clause, can be used to get group by result lines.</param>
		''' <returns>the output of the aggregate as an Object instance</returns>
		Public Function GetScalar(fieldIndex As FileattachFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate, groupByClause As IGroupByCollection) As Object
			' Relations are passed as Nothing here. Filters or grouping on related entities need
			' the six-argument overload.
			return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>This function will create a single scalar value by executing an aggregate on the persistent storage for the field specified
		''' and the filter specified. The value is converted to the object type specified by aggregateToApply's specified output field.</summary>
		''' <param name="fieldIndex">The field to apply the aggregate to.</param>
		''' <param name="expressionToExecute">The expression to execute, usually not set.</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field.</param>
		''' <param name="Filter">Additional filter to limit the resultset</param>
		''' <param name="relations">Collection of 0 or more relations to override the default relationships defined in this entity or to specify relationships which are not defined</param>
		''' <param name="groupByClause">group by clause, can be used to get group by result lines.</param>
		''' <returns>the output of the aggregate as an Object instance</returns>
		Public Overridable Function GetScalar(fieldIndex As FileattachFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate, relations As IRelationCollection, groupByClause As IGroupByCollection) As Object
			' The select list holds exactly one field, so the expression and aggregate apply to
			' that field alone.
			Dim selectList As EntityFields = New EntityFields(1)
			Dim s As FileattachDAO
			selectList(0) = EntityFieldFactory.Create(fieldIndex)
			' The field's expression is replaced only if it has none or the caller supplied one.
			' Passing Nothing keeps an expression the field already carries instead of clearing
			' it.
			If selectList(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				selectList(0).ExpressionToApply = expressionToExecute
			End If
			' The same rule applies to the aggregate: None from the caller never overrides an
			' aggregate already set on the field. For example, with Count preset, passing None
			' still counts, while passing Sum switches to Sum.
			If selectList(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				selectList(0).AggregateFunctionToApply = aggregateToApply
			End If
			s = CType(DAOFactory.CreateFileattachDAO(), FileattachDAO)
			return s.GetScalar(selectList, Me.Transaction, Filter, relations, groupByClause)
		End Function

#End Region

		''' <summary>Creates the DAO instance for this type</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' This supplies the DAO the base class uses for this collection's own fetch, save and
			' delete work. It must return the file attachment DAO.
			Return EManager.FactoryClasses.DAOFactory.CreateFileattachDAO()
		End Function

		''' <summary>CreateTransaction() creates a new Transaction object</summary>
		Protected Overrides Function CreateTransaction(levelOfIsolation As System.Data.IsolationLevel, name As String) As ITransaction
			' The isolation level and name are passed through unchanged.
			return new Transaction(levelOfIsolation, name)
		End Function
	End Class
End Namespace
