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
	''' Collection class for type 'EManager.DocumentEntity'.<br/><br/>
	''' </summary>
	<Serializable()> _
	Public Class DocumentCollection
		Inherits EntityCollectionBase(Of DocumentEntity)

		''' <summary> CTor.</summary>
		Public Sub New()
			' The default factory makes every entity this collection creates, fetches into or
			' deserializes a DocumentEntity.
			MyBase.New(New DocumentEntityFactory())
		End Sub

		''' <summary>CTor</summary>
		''' <param name="initialContents">The vector containing the objects to initially put in this collection object.</param>
		Public Sub New(ByVal initialContents As IList(Of DocumentEntity))
			MyBase.New(New DocumentEntityFactory())
			' The base constructor has to run first so the factory is in place before the initial
			' entities are added.
			Me.AddRange(initialContents)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="entityFactoryToUse">The actual factory to use throughout this entity collection</param>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' Whatever this factory produces is used for every entity the collection creates, so
			' it must yield objects compatible with DocumentEntity.
			MyBase.New(entityFactoryToUse)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="info">Serialization info</param>
		''' <param name="context">Serialization context</param>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' Deserialization needs this constructor because the class is marked Serializable;
			' without it a serialized collection cannot be read back.
			MyBase.New(info, context)
		End Sub


		''' <summary>
		''' The collection's own MaxNumberOfItemsToReturn and SortClauses are used, and page number
		''' and size are both 0, the same values every non-paged overload passes.
		''' </summary>
		Public Function GetMultiManyToManyUsingContentuseCollectionViaDocumentuse(ByVal contentuseInstance As IEntity) As Boolean
			Return GetMultiManyToManyUsingContentuseCollectionViaDocumentuse(contentuseInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		''' <summary>Retrieves in this instance all entities of type 'DocumentEntity', using a relation of type 'n:m' with the entity passed along as an instance</summary>
		''' <param name="contentuseInstance">Instance of an entity of type 'ContentuseEntity' used to walk the n:m relation</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use in an OrderBy clause.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingContentuseCollectionViaDocumentuse(ByVal contentuseInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			' Page number and size of 0 keep this overload unpaged, matching the simpler overload
			' above.
			Return GetMultiManyToManyUsingContentuseCollectionViaDocumentuse(contentuseInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary>Retrieves in this instance all entities of type 'DocumentEntity', using a relation of type 'n:m' with the entity passed along as an instance.
		''' </summary>
		''' <param name="contentuseInstance">Instance of an entity of type 'ContentuseEntity' used to walk the n:m relation</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use in an OrderBy clause.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingContentuseCollectionViaDocumentuse(ByVal contentuseInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Setting SuppressClearInGetMulti keeps the current contents, and the fetched
			' documents are added after them instead of replacing them.
			If Not MyBase.SuppressClearInGetMulti Then
				MyBase.Clear()
			End If
			' Each call creates its own DAO, so no DAO state carries over between fetches.
			Dim dao As DocumentDAO = DAOFactory.CreateDocumentDAO()
			' The DAO takes the transaction first and this collection as the target to fill, so
			' results end up in Me and not in a new collection.
			Return dao.GetMultiUsingContentuseCollectionViaDocumentuse(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, contentuseInstance, pageNumber, pageSize)
		End Function
		''' <summary>
		''' The collection's own limit and sort order are used here, together with the caller's
		''' prefetch path.
		''' </summary>
		Public Function GetMultiManyToManyUsingContentuseCollectionViaDocumentuse(ByVal contentuseInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return GetMultiManyToManyUsingContentuseCollectionViaDocumentuse(contentuseInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this instance all entities of type 'DocumentEntity', using a relation of type 'n:m' with the entity passed along as an instance.
		''' </summary>
		''' <param name="contentuseInstance">Instance of an entity of type 'ContentuseEntity' used to walk the n:m relation</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use in an OrderBy clause.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overridable Function GetMultiManyToManyUsingContentuseCollectionViaDocumentuse(ByVal contentuseInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' The clear rule is the same as in the paged overload: contents are kept only when
			' SuppressClearInGetMulti is set.
			If Not MyBase.SuppressClearInGetMulti Then
				MyBase.Clear()
			End If
			Dim dao As DocumentDAO = DAOFactory.CreateDocumentDAO()
			' This overload passes no page number or size, so a prefetch fetch cannot be paged
			' through this route.
			Return dao.GetMultiUsingContentuseCollectionViaDocumentuse(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, contentuseInstance, prefetchPathToUse)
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
			Dim dao As DocumentDAO = DAOFactory.CreateDocumentDAO()
			' The DAO expects the filter after the sort clauses, not first as in this method's
			' signature.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function
		''' <summary>
		''' Bulk deletion of documents is refused: this always throws NotSupportedException,
		''' whatever the filter.
		''' </summary>
		Public Overridable Function DeleteMulti(ByVal deleteFilter As IPredicate) As Integer
			Throw New NotSupportedException("This method isn't supported for this entity")
		End Function

		''' <summary>
		''' The relation-based overload is refused too, so no DeleteMulti route on this collection
		''' removes documents.
		''' </summary>
		Public Overridable Function DeleteMulti(ByVal deleteFilter As IPredicate, ByVal relations As IRelationCollection) As Integer
			Throw New NotSupportedException("This method isn't supported for this entity")
		End Function

		''' <summary>
		''' With no expression, filter, relations or grouping, the aggregate is taken over every
		''' document row.
		''' </summary>
		Public Function GetScalar(ByVal fieldIndex As DocumentFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' The caller's expression is applied to the field, but no filter, relations or grouping
		''' are passed.
		''' </summary>
		Public Function GetScalar(ByVal fieldIndex As DocumentFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' Relations and grouping are passed as Nothing, so the filter may only refer to document
		''' fields.
		''' </summary>
		Public Function GetScalar(ByVal fieldIndex As DocumentFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>
		''' Relations are passed as Nothing while grouping is passed through.
		''' </summary>
		Public Function GetScalar(ByVal fieldIndex As DocumentFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>
		''' All GetScalar overloads end here, and it runs inside the collection's current
		''' transaction.
		''' </summary>
		Public Overridable Function GetScalar(ByVal fieldIndex As DocumentFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			Dim dao As DocumentDAO
			' The query selects exactly one field, the one the aggregate is applied to.
			Dim extraFields As EntityFields = New EntityFields(1)
			extraFields(0) = EntityFieldFactory.Create(fieldIndex)
			' The field's own expression is replaced only when it has none or when the caller
			' supplies one; passing Nothing never removes an existing expression.
			If extraFields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				extraFields(0).ExpressionToApply = expressionToExecute
			End If
			' An aggregate of None from the caller never overrides one the field already carries.
			' Example: a field carrying Max plus a caller's None keeps Max, and a caller's Count
			' always wins.
			If extraFields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				extraFields(0).AggregateFunctionToApply = aggregateToApply
			End If
			dao = DAOFactory.CreateDocumentDAO()
			Return dao.GetScalar(extraFields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary>Creates and returns a new DAO object and returns it.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' The base class gets a document DAO from here for its own fetch and save work.
			Return DAOFactory.CreateDocumentDAO()
		End Function

		''' <summary>
		''' Transactions created by the collection isolate at the level passed in and carry the
		''' given name.
		''' </summary>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function

	End Class
End Namespace
