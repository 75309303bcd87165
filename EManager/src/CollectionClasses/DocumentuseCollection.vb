Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Data
Imports System.Runtime.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports EManager.FactoryClasses
Imports EManager.HelperClasses
Imports EManager.EntityClasses
Imports EManager.DaoClasses


Namespace CollectionClasses
	''' <summary>
	''' Collection class for type 'EManager.DocumentuseEntity'.<br/><br/>
	''' </summary>
	<Serializable()> _
	Public Class DocumentuseCollection
		Inherits EntityCollectionBase(Of DocumentuseEntity)

		''' <summary> CTor.</summary>
		Public Sub New()
			' The default factory makes every entity this collection creates, fetches into or
			' deserializes a DocumentuseEntity.
			MyBase.New(New DocumentuseEntityFactory())
		End Sub

		''' <summary>CTor</summary>
		''' <param name="initialContents">The vector containing the objects to initially put in this collection object.</param>
		Public Sub New(ByVal initialContents As IList(Of DocumentuseEntity))
			' The factory has to be in place before the initial entities are added.
			MyBase.New(New DocumentuseEntityFactory())
			' The initial entities go in as given; nothing is fetched at this point.
			Me.AddRange(initialContents)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="entityFactoryToUse">The actual factory to use throughout this entity collection</param>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' Entities made by the given factory must be compatible with DocumentuseEntity, since
			' this collection holds only that type.
			MyBase.New(entityFactoryToUse)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="info">Serialization info</param>
		''' <param name="context">Serialization context</param>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' Deserialization needs this constructor because the class is marked Serializable.
			MyBase.New(info, context)
		End Sub


		''' <summary>Retrieves in this instance all entities of type 'DocumentuseEntity', using a many-to-one relation with the passed in entities.
		''' </summary>
		''' <param name="contentuseInstance">Instance of an entity of type 'ContentuseEntity' to force a relation to on.</param>
		''' <param name="documentInstance">Instance of an entity of type 'DocumentEntity' to force a relation to on.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal contentuseInstance As IEntity, ByVal documentInstance As IEntity) As Boolean
			' The collection's own limit and sort order are used, with no extra filter and no
			' paging.
			Return GetMultiManyToOne(contentuseInstance, documentInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves in this instance all entities of type 'DocumentuseEntity', using a many-to-one relation with the passed in entities.
		''' </summary>
		''' <param name="contentuseInstance">Instance of an entity of type 'ContentuseEntity' to force a relation to on.</param>
		''' <param name="documentInstance">Instance of an entity of type 'DocumentEntity' to force a relation to on.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal contentuseInstance As IEntity, ByVal documentInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean
			' The collection's own limit and sort order are used with the caller's filter,
			' unpaged.
			Return GetMultiManyToOne(contentuseInstance, documentInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)
		End Function

		''' <summary>Retrieves in this instance all entities of type 'DocumentuseEntity', using a many-to-one relation with the passed in entities.
		''' </summary>
		''' <param name="contentuseInstance">Instance of an entity of type 'ContentuseEntity' to force a relation to on.</param>
		''' <param name="documentInstance">Instance of an entity of type 'DocumentEntity' to force a relation to on.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use in an OrderBy clause.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal contentuseInstance As IEntity, ByVal documentInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression) As Boolean
			' Page number and size of 0 keep this overload unpaged.
			Return GetMultiManyToOne(contentuseInstance, documentInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function

		''' <summary>Retrieves in this instance all entities of type 'DocumentuseEntity', using a many-to-one relation with the passed in entities.
		''' </summary>
		''' <param name="contentuseInstance">Instance of an entity of type 'ContentuseEntity' to force a relation to on.</param>
		''' <param name="documentInstance">Instance of an entity of type 'DocumentEntity' to force a relation to on.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use in an OrderBy clause.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overridable Function GetMultiManyToOne(ByVal contentuseInstance As IEntity, ByVal documentInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim dao As DocumentuseDAO
			' Relations are used only when at least one of the two instances is given.
			Dim useRelations As Boolean = False
			useRelations = useRelations Or (contentuseInstance IsNot Nothing)
			useRelations = useRelations Or (documentInstance IsNot Nothing)
			' When both instances are Nothing the query needs no relation, so it falls back to a
			' plain filtered fetch.
			If Not useRelations Then
				' On this path the clear step below is not reached, and relations are passed as
				' Nothing.
				Return GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			End If
			' Setting SuppressClearInGetMulti keeps the current contents, and the fetched records
			' are added to them.
			If Not MyBase.SuppressClearInGetMulti Then
				MyBase.Clear()
			End If
			dao = DAOFactory.CreateDocumentuseDAO()
			' The filter is applied on top of the relations to whichever of the two instances is
			' non-null; a Nothing instance adds no restriction.
			Return dao.GetMulti(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, Filter, contentuseInstance, documentInstance, pageNumber, pageSize)
		End Function

		''' <summary>Deletes entities from the persistent storage which are related to the passed in entity instances with one or more many-to-one relations.
		''' </summary>
		''' <param name="contentuseInstance">Instance of an entity of type 'ContentuseEntity' to force a relation to on.</param>
		''' <param name="documentInstance">Instance of an entity of type 'DocumentEntity' to force a relation to on.</param>
		''' <returns>The number of entities deleted.</returns>
		Public Function DeleteMultiManyToOne(ByVal contentuseInstance As IEntity, ByVal documentInstance As IEntity) As Integer
			' Unlike DocumentCollection, this collection allows bulk deletion, and it runs inside
			' the collection's current transaction.
			Dim dao As DocumentuseDAO = DAOFactory.CreateDocumentuseDAO()
			' Both instances go to the DAO unchanged. Unlike the fetch path, there is no fallback
			' here when both are Nothing.
			Return dao.DeleteMulti(MyBase.Transaction, contentuseInstance, documentInstance)
		End Function

		''' <summary>Updates entities in the persistent storage, related with the passed in entities, with one or more many-to-one relations.
		''' </summary>
		''' <param name="entityWithNewValues">The entity which has to be the source of the new field values. Any fields which new values have to be updated have to be marked dirty!</param>
		''' <param name="contentuseInstance">Instance of an entity of type 'ContentuseEntity' to force a relation to on.</param>
		''' <param name="documentInstance">Instance of an entity of type 'DocumentEntity' to force a relation to on.</param>
		''' <returns>The number of entities updated.</returns>
		Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As DocumentuseEntity, ByVal contentuseInstance As IEntity, ByVal documentInstance As IEntity) As Integer
			' The update runs inside the collection's current transaction, so it commits or rolls
			' back with the other work done there.
			Dim dao As DocumentuseDAO = DAOFactory.CreateDocumentuseDAO()
			Return dao.UpdateMulti(entityWithNewValues, MyBase.Transaction, contentuseInstance, documentInstance)
		End Function

		''' <summary>Gets All entities directly, without the need of walking an n:m relation, through calling the method GetMulti() using the passed in filter, and maximum number of items.
		''' Simple overload
		''' </summary>
		''' <param name="selectFilter">Predicate expression which defines which elements have to be fetched</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will fetch</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use in an OrderBy clause.</param>
		''' <returns>A datatable with the resultset.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As DataTable
			' No relations are passed and page number and size are 0, so only the filter, the
			' limit and the sort order shape the query.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function


		''' <summary>Gets All entities directly, without the need of walking an n:m relation, through calling the method GetMulti() using the passed in filter, relations and maximum number of items.
		''' </summary>
		''' <param name="selectFilter">Predicate expression which defines which elements have to be fetched</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will fetch</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use in an OrderBy clause.</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		''' <returns>A datatable with the resultset.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			' Page number and size of 0 keep this overload unpaged.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function


		''' <summary>Gets All entities directly, without the need of walking an n:m relation, through calling the method GetMulti() using the passed in filter, relations and maximum number of items (which defines the page size)
		''' </summary>
		''' <param name="selectFilter">Predicate expression which defines which elements have to be fetched</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will fetch</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use in an OrderBy clause.</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' This method is Shared, so no collection transaction is involved; the DAO call
			' receives no transaction argument.
			Dim dao As DocumentuseDAO = DAOFactory.CreateDocumentuseDAO()
			' The DAO expects the filter after the sort clauses, not first as in this method's
			' signature.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>
		''' With no expression, filter, relations or grouping, the aggregate is taken over every row
		''' of this table.
		''' </summary>
		Public Function GetScalar(ByVal fieldIndex As DocumentuseFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' The caller's expression is applied to the field, but no filter, relations or grouping
		''' are passed.
		''' </summary>
		Public Function GetScalar(ByVal fieldIndex As DocumentuseFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' Relations and grouping are passed as Nothing, so the filter may only refer to this
		''' entity's own fields.
		''' </summary>
		Public Function GetScalar(ByVal fieldIndex As DocumentuseFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>
		''' Relations are passed as Nothing while grouping is passed through.
		''' </summary>
		Public Function GetScalar(ByVal fieldIndex As DocumentuseFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>
		''' All GetScalar overloads end here, and it runs inside the collection's current
		''' transaction.
		''' </summary>
		Public Overridable Function GetScalar(ByVal fieldIndex As DocumentuseFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			Dim dao As DocumentuseDAO
			' The query selects exactly one field, the one the aggregate is applied to.
			Dim extraFields As EntityFields = New EntityFields(1)
			extraFields(0) = EntityFieldFactory.Create(fieldIndex)
			' The caller's expression replaces the field's own expression only when it is non-null
			' or when the field has none.
			If extraFields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				extraFields(0).ExpressionToApply = expressionToExecute
			End If
			' A caller's None leaves an aggregate already on the field in place. Example: a field
			' carrying Sum plus None keeps Sum, while a caller's Avg replaces it.
			If extraFields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				extraFields(0).AggregateFunctionToApply = aggregateToApply
			End If
			dao = DAOFactory.CreateDocumentuseDAO()
			Return dao.GetScalar(extraFields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary>Creates and returns a new DAO object and returns it.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' The base class gets this DAO for its own fetch and save work.
			Return DAOFactory.CreateDocumentuseDAO()
		End Function

		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			' Transactions created by the collection isolate at the level passed in and carry the
			' given name.
			Return New Transaction(levelOfIsolation, name)
		End Function

	End Class
End Namespace
