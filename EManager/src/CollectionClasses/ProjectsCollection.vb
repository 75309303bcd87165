Imports System
Imports System.Collections.Generic

Imports System.Data
Imports System.Xml.Serialization
Imports System.Runtime.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports EManager.EntityClasses
Imports EManager.HelperClasses
Imports EManager.FactoryClasses
Imports EManager.DaoClasses
Namespace CollectionClasses
	''' <summary>Collection class for storing and retrieving collections of ProjectsEntity objects.</summary>
	<Serializable()>
	Public Class ProjectsCollection
		Inherits EntityCollectionBase(Of ProjectsEntity)

		''' <summary>CTor. Creates a new, empty collection</summary>
		Public Sub New()
			MyBase.New(New ProjectsEntityFactory())
		End Sub
		''' <summary>CTor. Creates a new, empty collection, but will add the passed initialContents to the collection. </summary>
		Public Sub New(ByVal initialContents As IList(Of ProjectsEntity))
			' The base constructor runs first so the factory is set, then the given entities are
			' appended in list order.
			MyBase.New(New ProjectsEntityFactory())
			MyBase.AddRange(initialContents)
		End Sub

		''' <summary>CTor. Creates a new, empty collection</summary>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' The supplied factory replaces the ProjectsEntityFactory used by the other
			' constructors.
			MyBase.New(entityFactoryToUse)
		End Sub


#If Not CF Then
		''' <summary> CTor</summary>
		''' <param name="info">Serialization info</param>
		''' <param name="context">Serialization context</param>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			' This deserialization constructor is compiled only when the CF symbol is not defined.
			' The base class restores the contents.
			MyBase.New(info, context)
		End Sub	

#End If

		''' <summary>Retrieves in this ProjectsCollection all ProjectsEntity objects which are related via 'ProjectoutsourceEntity'.'contactId', 'ContactEntity'.'contactId' with the given ContactEntity. </summary>
		''' <param name="contactInstance">ContactEntity object to be used as a filter in the m:n relation. contactInstance can be a new entity in which non pk fields has been set.</param>
		''' <returns>true if succeeded, false otherwise, for example: contactInstance was Nothing.</returns>
		''' <remarks>If contactInstance is Nothing, the field(s) given for this relation in the Projectoutsource table are set to NULL. If conflicting filtering is performed the result of the retrieval query will be empty, or an exception will be thrown.</remarks>
		Public Function GetMultiManyToManyUsingContactCollectionViaProjectoutsource(ByVal contactInstance As IEntity) As Boolean
			' The collection's own limit and sort are used, with paging values of 0, so no
			' specific page is requested.
			Return GetMultiManyToManyUsingContactCollectionViaProjectoutsource(contactInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		''' <summary>Retrieves in this ProjectsCollection all ProjectsEntity objects which are related via 'ProjectoutsourceEntity'.'contactId', 'ContactEntity'.'contactId' with the given ContactEntity. </summary>
		''' <param name="contactInstance">ContactEntity object to be used as a filter in the m:n relation. contactInstance can be a new entity in which non pk fields has been set.</param>
		''' <returns>true if succeeded, false otherwise, for example: contactInstance was Nothing.</returns>
		''' <remarks>If contactInstance is Nothing, the field(s) given for this relation in the Projectoutsource table are set to NULL. If conflicting filtering is performed the result of the retrieval query will be empty, or an exception will be thrown.</remarks>
		Public Function GetMultiManyToManyUsingContactCollectionViaProjectoutsource(ByVal contactInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			' Paging values of 0 are passed. Use the five-argument overload to pick a page, or the
			' prefetch overloads to load related data.
			Return GetMultiManyToManyUsingContactCollectionViaProjectoutsource(contactInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary>Retrieves in this ProjectsCollection all ProjectsEntity objects which are related via 'ProjectoutsourceEntity'.'contactId', 'ContactEntity'.'contactId' with the given ContactEntity. </summary>
		''' <param name="contactInstance">ContactEntity object to be used as a filter in the m:n relation. contactInstance can be a new entity in which non pk fields has been set.</param>
		''' <returns>true if succeeded, false otherwise, for example: contactInstance was Nothing.</returns>
		''' <remarks>If contactInstance is Nothing, the field(s) given for this relation in the Projectoutsource table are set to NULL. If conflicting filtering is performed the result of the retrieval query will be empty, or an exception will be thrown.</remarks>
		Public Function GetMultiManyToManyUsingContactCollectionViaProjectoutsource(ByVal contactInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The clear must come before the fetch, because the DAO adds results into Me. With
			' SuppressClearInGetMulti set, the projects found are appended to those already held,
			' so duplicates across calls are possible.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ProjectsDAO = DAOFactory.CreateProjectsDAO()
			' DirectCast hands this collection to the DAO as the IEntityCollection it fills.
			' Projects are reached through Projectoutsource rows that match contactInstance,
			' inside the collection's Transaction. contactInstance is passed as given; this method
			' does no Nothing check of its own.
			Return dao.GetMultiUsingContactCollectionViaProjectoutsource(MyBase.Transaction, DirectCast(Me, IEntityCollection), maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, contactInstance, pageNumber, pageSize)
		End Function


		''' <summary>Retrieves in this ProjectsCollection all ProjectsEntity objects which are related via 'ProjectoutsourceEntity'.'contactId', 'ContactEntity'.'contactId' with the given ContactEntity. </summary>
		''' <param name="prefetchPathToUse">The path to prefetch in a breadth-first way</param>
		''' <param name="contactInstance">ContactEntity object to be used as a filter in the m:n relation. contactInstance can be a new entity in which non pk fields has been set.</param>
		''' <returns>true if succeeded, false otherwise, for example: contactInstance was Nothing.</returns>
		''' <remarks>If contactInstance is Nothing, the field(s) given for this relation in the Projectoutsource table are set to NULL. If conflicting filtering is performed the result of the retrieval query will be empty, or an exception will be thrown.</remarks>
		Public Function GetMultiManyToManyUsingContactCollectionViaProjectoutsource(ByVal contactInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' The collection's MaxNumberOfItemsToReturn and SortClauses are used. The call goes to
			' the Overridable prefetch overload, so an override there also changes this call.
			Return GetMultiManyToManyUsingContactCollectionViaProjectoutsource(contactInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this ProjectsCollection all ProjectsEntity objects which are related via 'ProjectoutsourceEntity'.'contactId', 'ContactEntity'.'contactId' with the given ContactEntity. </summary>
		''' <param name="prefetchPathToUse">The path to prefetch in a breadth-first way</param>
		''' <param name="contactInstance">ContactEntity object to be used as a filter in the m:n relation. contactInstance can be a new entity in which non pk fields has been set.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items which should be returned. Should be bigger than 0 (zero)</param>
		''' <param name="sortClauses">Specification of the sort order of the entities to return. Use Nothing or an empty sortExpression to leave the resultset in random order</param>
		''' <returns>true if succeeded, false otherwise, for example: contactInstance was Nothing.</returns>
		''' <remarks>If contactInstance is Nothing, the field(s) given for this relation in the Projectoutsource table are set to NULL. If conflicting filtering is performed the result of the retrieval query will be empty, or an exception will be thrown.</remarks>
		Public Overridable Function GetMultiManyToManyUsingContactCollectionViaProjectoutsource(ByVal contactInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Same ordering rule as the paged overload: clear first unless suppressed, because the
			' DAO writes into this collection.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ProjectsDAO = DAOFactory.CreateProjectsDAO()				
			' This prefetch overload takes no page number or page size. A fetch with a prefetch
			' path returns up to maxNumberOfItemsToReturn projects, with no page selection, and
			' the prefetchPathToUse is passed to the DAO along with them.
			Return dao.GetMultiUsingContactCollectionViaProjectoutsource(MyBase.Transaction, DirectCast(Me, IEntityCollection), maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, contactInstance, prefetchPathToUse)
		End Function

		''' <summary>Static CreateAsDataTable method which will create a new DataTable based on the List of Entities specified, using the passed in fieldIndexes.</summary>
		''' <param name="selectFilter">The predicate expression to use as the filter for the query</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order. Pass Nothing to leave the sorting order default.</param>
		''' <returns>A new DataTable containing the requested subset of data</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As DataTable
			' Paging values of 0 mean these shorter overloads never request a specific page.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Static CreateAsDataTable method which will create a new DataTable based on the List of Entities specified, using the passed in fieldIndexes.</summary>
		''' <param name="selectFilter">The predicate expression to use as the filter for the query</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order. Pass Nothing to leave the sorting order default.</param>
		''' <param name="relations">The set of relations between the entity on which the query will be executed and other entities.</param>
		''' <returns>A new DataTable containing the requested subset of data</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Static CreateAsDataTable method which will create a new DataTable based on the List of Entities specified, using the passed in fieldIndexes.</summary>
		''' <param name="selectFilter">The predicate expression to use as the filter for the query</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order. Pass Nothing to leave the sorting order default.</param>
		''' <param name="relations">The set of relations between the entity on which the query will be executed and other entities.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>A new DataTable containing the requested subset of data</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' This method is Shared, so there is no collection Transaction to pass to the DAO.
			Dim dao As ProjectsDAO = DAOFactory.CreateProjectsDAO()
			' The DAO's argument order differs from this method's: limit and sort come first,
			' selectFilter third. Keep them aligned.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Method for executing a scalar query, returning it's value. </summary>
		''' <param name="fieldIndex">FieldIndex which represents the field to execute the aggregate on.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the field specified.</param>
		''' <returns>The result of the scalar query execution</returns>
		Public Function GetScalar(ByVal fieldIndex As ProjectsFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' No expression, filter, relations or grouping are passed, so the aggregate spans all
			' Projects rows. All shorter overloads route to the Overridable six-argument one.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Method for executing a scalar query, returning it's value. </summary>
		''' <param name="fieldIndex">FieldIndex which represents the field to execute the aggregate on.</param>
		''' <param name="expressionToExecute">An expression which should contain a call to the aggregate function.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the field specified. If you provide for the fieldIndex parameter a value created from a constructor
		''' call as created in the second overload, you can assign 0 or Nothing to this parameter</param>
		''' <returns>The result of the scalar query execution</returns>
		''' <remarks>It's usefull to supply the aggregate function to apply as a parameter if you want to re-use the expression but with different aggregate functions.</remarks>
		Public Function GetScalar(ByVal fieldIndex As ProjectsFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Method for executing a scalar query, returning it's value. </summary>
		''' <param name="fieldIndex">FieldIndex which represents the field to execute the aggregate on.</param>
		''' <param name="expressionToExecute">An expression which should contain a call to the aggregate function.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the field specified. If you provide for the fieldIndex parameter a value created from a constructor
		''' call as created in the second overload, you can assign 0 or Nothing to this parameter</param>
		''' <param name="Filter">Filter to be used for the query. Pass Nothing if no filter is necessary</param>
		''' <returns>The result of the scalar query execution</returns>
		Public Function GetScalar(ByVal fieldIndex As ProjectsFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>Method for executing a scalar query, returning it's value. </summary>
		''' <param name="fieldIndex">FieldIndex which represents the field to execute the aggregate on.</param>
		''' <param name="expressionToExecute">An expression which should contain a call to the aggregate function.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the field specified. If you provide for the fieldIndex parameter a value created from a constructor
		''' call as created in the second overload, you can assign 0 or Nothing to this parameter</param>
		''' <param name="Filter">Filter to be used for the query. Pass Nothing if no filter is necessary</param>
		''' <param name="groupByClause">The group by clause to use, if any. Ignored if NULL</param>
		''' <returns>The result of the scalar query execution</returns>
		Public Function GetScalar(ByVal fieldIndex As ProjectsFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' No relations are passed here. Grouping or filtering by fields of related entities
			' needs the six-argument overload.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>Method for executing a scalar query, returning it's value. </summary>
		''' <param name="fieldIndex">FieldIndex which represents the field to execute the aggregate on.</param>
		''' <param name="expressionToExecute">An expression which should contain a call to the aggregate function.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the field specified. If you provide for the fieldIndex parameter a value created from a constructor
		''' call as created in the second overload, you can assign 0 or Nothing to this parameter</param>
		''' <param name="Filter">Filter to be used for the query. Pass Nothing if no filter is necessary</param>
		''' <param name="relations">The set of relations between the entity on which the query will be executed and other entities.</param>
		''' <param name="groupByClause">The group by clause to use, if any. Ignored if NULL</param>
		''' <returns>The result of the scalar query execution</returns>
		Public Overridable Function GetScalar(ByVal fieldIndex As ProjectsFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			' This field set holds one field, so the scalar query selects one column and returns
			' one value.
			Dim fields As IEntityFields = New EntityFields(1)

			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' Keep any expression the field factory already set unless a non-Nothing one is
			' passed. Nothing never removes a preset expression.
			If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' For example, a created field carrying Count with None passed keeps Count, while
			' passing Sum switches it to Sum. A field that starts with None always takes the
			' argument, even None.
			If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If

			Dim dao As ProjectsDAO = DAOFactory.CreateProjectsDAO()
			' The collection's Transaction is passed, so the aggregate reads within the same
			' transaction as other work on this collection.
			Return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary>Creates the DAO instance for this type</summary>
		''' <remarks>Generated code</remarks>
		Protected Overrides Function CreateDAOInstance() As IDao
			' The base class calls this for its DAO. It matches the ProjectsDAO created directly
			' in the methods above.
			Return DAOFactory.CreateProjectsDAO()
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The requested level of isolation by the transaction.</param>
		''' <param name="name">The requested name for the transaction.</param>
		''' <remarks>Generated code</remarks>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			' Transactions started through this collection use this Transaction type with the
			' requested isolation level and name.
			Return New Transaction(levelOfIsolation, name)
		End Function


	End Class
End Namespace
