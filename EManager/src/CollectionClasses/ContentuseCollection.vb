Imports System.Runtime.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.EntityClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace CollectionClasses
	''' <summary>Collection of Contentuse objects.</summary>
	<Serializable()> _
	Public Class ContentuseCollection
		Inherits EntityCollectionBase(Of ContentuseEntity)

		''' <summary>CTor. Creates a new empty EManager.CollectionClasses.ContentuseCollection collection</summary>
		Public Sub New()
			MyBase.New(New EManager.FactoryClasses.ContentuseEntityFactory())
			
		End Sub

		''' <summary>CTor. Creates a new EManager.CollectionClasses.ContentuseCollection collection, set initially as the passed in list of entities</summary>
		''' <remarks>Uses a typed list of ContentuseEntity objects as the objects to initially set into the collection.</remarks>
		Public Sub New(initialContents As System.Collections.Generic.IList(Of EManager.EntityClasses.ContentuseEntity))
			MyBase.New(New EManager.FactoryClasses.ContentuseEntityFactory())
			Me.AddRange(initialContents)
		End Sub

		''' <summary>CTor. Creates a new empty EManager.CollectionClasses.ContentuseCollection collection, using the specified entity factory to create the entity objects.</summary>
		Public Sub New(entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
			MyBase.New(entityFactoryToUse)
		End Sub

#If CF = 0 Then
		''' <summary>CTor. Deserialization constructor</summary>
		Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
#End If
		
		''' <summary>Retrieves in this ContentuseCollection all ContentuseEntity objects which are related via a relation of type 'M:N' with the passed in DocumentEntity.</summary>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingDocumentCollectionViaDocumentuse(documentInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The instance's limit and sort apply, and 0, 0 disables paging.
			Return GetMultiManyToManyUsingDocumentCollectionViaDocumentuse(documentInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function
		
		''' <summary>Retrieves in this ContentuseCollection all ContentuseEntity objects which are related via a relation of type 'M:N' with the passed in DocumentEntity.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum amount of entities to return. 0 returns all objects</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ALL fields can be used</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <remarks>Any previous content of this collection is removed from the collection.</remarks>
		Public Function GetMultiManyToManyUsingDocumentCollectionViaDocumentuse(documentInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, maxNumberOfItemsToReturn As Long, sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' The caller supplies the limit and sort. Paging stays off with 0, 0.
			Return GetMultiManyToManyUsingDocumentCollectionViaDocumentuse(documentInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this ContentuseCollection all ContentuseEntity objects which are related via a relation of type 'M:N' with the passed in DocumentEntity.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum amount of entities to return. 0 returns all objects</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ALL fields can be used</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <remarks>Any previous content of this collection is removed from the collection.</remarks>
		Public Function GetMultiManyToManyUsingDocumentCollectionViaDocumentuse(documentInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, maxNumberOfItemsToReturn As Long, sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			' When SuppressClearInGetMulti is set, fetched entities are appended to the current
			' content instead of replacing it.
			IF Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			
			Dim dao as EManager.DaoClasses.ContentuseDAO = DAOFactory.CreateContentuseDAO
			' Loads Contentuse rows linked to the document through Documentuse, inside the
			' collection's current Transaction. documentInstance is not checked for Nothing here
			' and is handed to the DAO as given.
			Return dao.GetMultiUsingDocumentCollectionViaDocumentuse(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses,
				MyBase.EntityFactoryToUse, documentInstance, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in this ContentuseCollection all ContentuseEntity objects which are related via a relation of type 'M:N' with the passed in DocumentEntity.</summary>
		''' <param name="prefetchPathToUse">The prefetch path to use for fetching related entities.</param>
		Public Function GetMultiManyToManyUsingDocumentCollectionViaDocumentuse(documentInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The IPrefetchPath argument selects the prefetch overload below, not the paging one,
			' so this path has no paging.
			Return GetMultiManyToManyUsingDocumentCollectionViaDocumentuse(documentInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function
		
		''' <summary>Retrieves in this ContentuseCollection all ContentuseEntity objects which are related via a relation of type 'M:N' with the passed in DocumentEntity.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum amount of entities to return. 0 returns all objects</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ALL fields can be used</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for fetching related entities.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <remarks>Any previous content of this collection is removed from the collection before adding new entities.</remarks>
		Public Overridable Function GetMultiManyToManyUsingDocumentCollectionViaDocumentuse(documentInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, maxNumberOfItemsToReturn As Long, sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' Same clearing rule as the paging overload, so suppressing the clear appends here as
			' well.
			IF Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			
			Dim dao as EManager.DaoClasses.ContentuseDAO = DAOFactory.CreateContentuseDAO
			' The prefetch path is passed in place of the page number and page size. Related
			' entities are fetched in the same call, inside the current Transaction.
			Return dao.GetMultiUsingDocumentCollectionViaDocumentuse(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses,
				MyBase.EntityFactoryToUse, documentInstance, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in a DataTable all Contentuse rows which match the specified filter.</summary>
		''' <param name="selectFilter">IPredicate instance which holds a filter to apply on the rows to retrieve</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum amount of items that will be returned. When set to 0, all rows satisfying the filter are returned</param>
		''' <param name="sortClauses">The sort clauses object used for sorting the returned rows.</param>
		Public Overloads Shared Function GetMultiAsDataTable(selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, maxNumberOfItemsToReturn As Long, sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As DataTable
			' Shared, so no Transaction is passed. Relations are Nothing, and 0, 0 turns paging
			' off.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves in a DataTable all Contentuse rows which match the specified filter.</summary>
		''' <param name="selectFilter">IPredicate instance which holds a filter to apply on the rows to retrieve</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum amount of items that will be returned. When set to 0, all rows satisfying the filter are returned</param>
		''' <param name="sortClauses">The sort clauses object used for sorting the returned rows.</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		Public Overloads Shared Function GetMultiAsDataTable(selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, maxNumberOfItemsToReturn As Long, sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, relations As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection) As DataTable
			' Same as the overload above, but the caller's relations shape the query. Paging stays
			' off.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Retrieves in a DataTable all Contentuse rows which match the specified filter.</summary>
		''' <param name="selectFilter">IPredicate instance which holds a filter to apply on the rows to retrieve</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum amount of items that will be returned. When set to 0, all rows satisfying the filter are returned</param>
		''' <param name="sortClauses">The sort clauses object used for sorting the returned rows.</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		''' <param name="pageNumber">The page to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Overloads Shared Function GetMultiAsDataTable(selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, maxNumberOfItemsToReturn As Long, sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, relations As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
			Dim dao as EManager.DaoClasses.ContentuseDAO = DAOFactory.CreateContentuseDAO
			' The DAO expects the filter after the limit and sort, which is not the order the
			' caller passes.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate function specified, over the field specified by the fieldIndex parameter.</summary>
		''' <param name="fieldIndex">The field of which the value has to be calculated.</param>
		Public Function GetScalar(fieldIndex As ContentuseFieldIndex, aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction) As Object
			' With no expression, filter, relations or group-by, the aggregate covers every
			' Contentuse row.
			return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function


		''' <summary>Gets a scalar value, calculated with the aggregate function and/or expression specified, over the field specified by the fieldIndex parameter.</summary>
		''' <param name="fieldIndex">The field of which the value has to be calculated.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the specified field.</param>
		''' <param name="expressionToExecute">The expression to execute as <i>select</i> expression. If Nothing is supplied, no expression is supplied.</param>
		Public Function GetScalar(fieldIndex As ContentuseFieldIndex, expressionToExecute As SD.LLBLGen.Pro.ORMSupportClasses.IExpression, aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction) As Object
			return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function


		''' <summary>Gets a scalar value, calculated with the aggregate function and/or expression specified, over the field specified by the fieldIndex parameter.</summary>
		''' <param name="fieldIndex">The field of which the value has to be calculated.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the specified field.</param>
		''' <param name="expressionToExecute">The expression to execute as <i>select</i> expression. If Nothing is supplied, no expression is supplied.</param>
		''' <param name="Filter">Predicate to apply to the select operation</param>
		Public Function GetScalar(fieldIndex As ContentuseFieldIndex, expressionToExecute As SD.LLBLGen.Pro.ORMSupportClasses.IExpression, aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction , Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate) As Object
			' Relations and group-by stay Nothing, so only the filter narrows the rows aggregated.
			return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function


		''' <summary>Gets a scalar value, calculated with the aggregate function and/or expression specified, over the field specified by the fieldIndex parameter.</summary>
		''' <param name="fieldIndex">The field of which the value has to be calculated.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the specified field.</param>
		''' <param name="expressionToExecute">The expression to execute as <i>select</i> expression. If Nothing is supplied, no expression is supplied.</param>
		''' <param name="Filter">Predicate to apply to the select operation</param>
		''' <param name="groupByClause">The group by clause to use in this call.</param>
		''' <remarks>Usable for aggregate selects</remarks>
		Public Function GetScalar(fieldIndex As ContentuseFieldIndex, expressionToExecute As SD.LLBLGen.Pro.ORMSupportClasses.IExpression, aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction , Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate , groupByClause As SD.LLBLGen.Pro.ORMSupportClasses.IGroupByCollection) As Object
			' Relations are Nothing and go in the fifth position, before groupByClause, which
			' differs from this overload's parameter order.
			return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function


		''' <summary>Gets a scalar value, calculated with the aggregate function and/or expression specified, over the field specified by the fieldIndex parameter.</summary>
		''' <param name="fieldIndex">The field of which the value has to be calculated.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the specified field.</param>
		''' <param name="expressionToExecute">The expression to execute as <i>select</i> expression. If Nothing is supplied, no expression is supplied.</param>
		''' <param name="Filter">Predicate to apply to the select operation</param>
		''' <param name="groupByClause">The group by clause to use in this call.</param>
		''' <param name="relations">The relations to walk</param>
		Public Overridable Function GetScalar(fieldIndex As ContentuseFieldIndex, expressionToExecute As SD.LLBLGen.Pro.ORMSupportClasses.IExpression, aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction , Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate , relations As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection, groupByClause As SD.LLBLGen.Pro.ORMSupportClasses.IGroupByCollection) As Object
			Dim dao as EManager.DaoClasses.ContentuseDAO

			' A single field, since one scalar is returned.
			Dim fields as SD.LLBLGen.Pro.ORMSupportClasses.EntityFields = New SD.LLBLGen.Pro.ORMSupportClasses.EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' A preset expression survives when expressionToExecute is Nothing. A supplied
			' expression always replaces it.
			if fields(0).ExpressionToApply is nothing OrElse expressionToExecute IsNot nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			end if
			' A preset aggregate such as Sum survives when None is passed. Any other aggregate
			' passed replaces it.
			if fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			end if
			
			dao = DAOFactory.CreateContentuseDAO
			' Filter, relations and group-by are forwarded unchanged, and the read joins the
			' collection's current Transaction.
			return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function
		
		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		''' <returns>A new DAO instance of the type belonging to this collection.</returns>
		Protected Overrides Function CreateDAOInstance() As SD.LLBLGen.Pro.ORMSupportClasses.IDao
			' Lets base-class operations run through the Contentuse DAO.
			Return EManager.FactoryClasses.DAOFactory.CreateContentuseDAO
		End Function

		''' <summary>Creates a new Transaction object</summary>
		''' <param name="levelOfIsolation">A IsolationLevel enum value.</param>
		''' <param name="name">A string containing some name which will be given to the transaction.</param>
		''' <returns>A new Transaction object.</returns>
		Protected Overrides Function CreateTransaction(levelOfIsolation As IsolationLevel, name As String) As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction
			' Gives the base class this project's Transaction type with the requested isolation
			' level and name.
			Return New Transaction(levelOfIsolation, name)
		End Function

	End Class
End Namespace
