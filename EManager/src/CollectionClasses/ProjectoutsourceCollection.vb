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
	''' <summary>Collection class for storing and retrieving collections of ProjectoutsourceEntity objects.</summary>
	<Serializable()>
	Public Class ProjectoutsourceCollection
		Inherits EntityCollectionBase(Of ProjectoutsourceEntity)

		''' <summary>CTor. Creates a new, empty collection</summary>
		Public Sub New()
			MyBase.New(New ProjectoutsourceEntityFactory())
		End Sub
		''' <summary>CTor. Creates a new, empty collection, but will add the passed initialContents to the collection. </summary>
		Public Sub New(ByVal initialContents As IList(Of ProjectoutsourceEntity))
			MyBase.New(New ProjectoutsourceEntityFactory())
			' The base constructor runs first so the factory is set, then the given entities are
			' appended in list order.
			MyBase.AddRange(initialContents)
		End Sub

		''' <summary>CTor. Creates a new, empty collection</summary>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' The supplied factory replaces the ProjectoutsourceEntityFactory used by the other
			' constructors.
			MyBase.New(entityFactoryToUse)
		End Sub

#If Not CF Then
		''' <summary> CTor</summary>
		''' <param name="info">Serialization info</param>
		''' <param name="context">Serialization context</param>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			' This deserialization constructor is compiled only when the CF symbol is not defined.
			' The base class rebuilds the contents from info.
			MyBase.New(info, context)
		End Sub	

#End If


		''' <summary>Retrieves in this ProjectoutsourceCollection all ProjectoutsourceEntity objects which are related via a relation of type 'n:1' with the passed in ContactEntity. </summary>
		''' <returns>true if succeeded, false otherwise</returns>
		''' <remarks>If a concurrency error occured, a ORMConcurrencyException is thrown.</remarks>
		Public Function GetMultiManyToOne(ByVal contactInstance As IEntity, ByVal projectsInstance As IEntity) As Boolean
			' This overload uses the collection's own MaxNumberOfItemsToReturn and SortClauses,
			' with no filter and no paging. All overloads end in the Overridable seven-argument
			' one, so an override there changes them all.
			Return GetMultiManyToOne(contactInstance, projectsInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves in this ProjectoutsourceCollection all ProjectoutsourceEntity objects which are related via a relation of type 'n:1' with the passed in ContactEntity. </summary>
		''' <param name="Filter">Additional filter to limit the projectoutsources to retrieve.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		''' <remarks>If a concurrency error occured, a ORMConcurrencyException is thrown.</remarks>
		Public Function GetMultiManyToOne(ByVal contactInstance As IEntity, ByVal projectsInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean
			' Same collection defaults as above, with the caller's Filter passed through to the
			' related fetch.
			Return GetMultiManyToOne(contactInstance, projectsInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)
		End Function

		''' <summary>Retrieves in this ProjectoutsourceCollection all ProjectoutsourceEntity objects which are related via a relation of type 'n:1' with the passed in ContactEntity. </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items which should be returned. Should be bigger than 0 (zero)</param>
		''' <param name="sortClauses">Specification of the sort order of the entities to return. Use Nothing or an empty sortExpression to leave the resultset in random order</param>
		''' <returns>True if succeeded, false otherwise</returns>
		''' <remarks>If a concurrency error occured, a ORMConcurrencyException is thrown.</remarks>
		Public Function GetMultiManyToOne(ByVal contactInstance As IEntity, ByVal projectsInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression) As Boolean
			' Paging values of 0 mean no specific page is requested. Only the seven-argument
			' overload pages.
			Return GetMultiManyToOne(contactInstance, projectsInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function

		''' <summary>Retrieves in this ProjectoutsourceCollection all ProjectoutsourceEntity objects which are related via a relation of type 'n:1' with the passed in ContactEntity. </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items which should be returned. Should be bigger than 0 (zero)</param>
		''' <param name="sortClauses">Specification of the sort order of the entities to return. Use Nothing or an empty sortExpression to leave the resultset in random order</param>
		''' <param name="pageNumber">Page to retrieve</param>
		''' <param name="pageSize">Page size of the result page</param>
		''' <returns>true if succeeded, false otherwise</returns>
		''' <remarks>If a concurrency error occured, a ORMConcurrencyException is thrown.</remarks>
		Public Overridable Function GetMultiManyToOne(ByVal contactInstance As IEntity, ByVal projectsInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim toReturn As Boolean = False
			' toReturn becomes True when at least one of the two related instances is given.
			' Either instance alone is enough to take the related path below.
			toReturn = toReturn Or (Not contactInstance Is Nothing)
			toReturn = toReturn Or (Not projectsInstance Is Nothing)
			' When both instances are Nothing, the call falls back to a plain GetMulti with only
			' Filter, the limit, sort and paging. No contact or project restriction applies then,
			' and the clear below is skipped in this method.
			If Not toReturn Then
				Return GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			End If
			' The clear must come before the DAO call, because the DAO fills Me with the fetched
			' entities. With SuppressClearInGetMulti set, new results are appended to the entities
			' already held.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
            Dim dao As ProjectoutsourceDAO = DAOFactory.CreateProjectoutsourceDAO()
			' One of the two instances may still be Nothing here, as long as the other is not. The
			' DAO gets both, the extra Filter and the collection's Transaction.
			Return dao.GetMulti(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, Filter, contactInstance, projectsInstance, pageNumber, pageSize)
		End Function

		''' <summary>Deletes all entities from the persistent storage in the current collection because of the contactInstance passed. It uses the foreign-keys of the current collection
		''' to delete the entities from persistent storage. Collection will be empty after this call.</summary>
		''' <returns>Amount of deleted rows</returns>
		Public Function DeleteMultiManyToOne(ByVal contactInstance As IEntity, ByVal projectsInstance As IEntity) As Integer
            ' The collection's Transaction is passed, so the delete commits or rolls back together
            ' with other work in that transaction.
            Dim dao As ProjectoutsourceDAO = DAOFactory.CreateProjectoutsourceDAO()
			' The instances go to the DAO as given; this method does not check them for Nothing.
			' The return value is the DAO's count of deleted rows.
			Return dao.DeleteMulti(MyBase.Transaction, contactInstance, projectsInstance)
		End Function

		''' <summary>Updates with the entity specified all entities in the persistent storage which match with the name and Prefetchpath and parameter specified. It uses the foreign-keys of the current collection
		''' to update the entities in the persistent storage. All entities in memory are going to be updated with the values in the parameter entity. </summary>
		''' <returns>Amount of updated rows</returns>
		Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As ProjectoutsourceEntity, ByVal contactInstance As IEntity, ByVal projectsInstance As IEntity) As Integer		    
            ' As with the delete, the collection's Transaction is passed so the update takes part
            ' in it.
            Dim dao As ProjectoutsourceDAO = DAOFactory.CreateProjectoutsourceDAO()
			' entityWithNewValues supplies the values to write, and the two instances decide which
			' rows are updated. The affected-row count comes back from the DAO.
			Return dao.UpdateMulti(entityWithNewValues, MyBase.Transaction, contactInstance, projectsInstance)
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
            ' This method is Shared, so no collection Transaction reaches the DAO.
            Dim dao As ProjectoutsourceDAO = DAOFactory.CreateProjectoutsourceDAO()
			' The DAO takes limit and sort first and selectFilter third, unlike this signature.
			' Keep the positions aligned.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Method for executing a scalar query, returning it's value. </summary>
		''' <param name="fieldIndex">FieldIndex which represents the field to execute the aggregate on.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the field specified.</param>
		''' <returns>The result of the scalar query execution</returns>
		Public Function GetScalar(ByVal fieldIndex As ProjectoutsourceFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' No expression, filter, relations or grouping are passed, so the aggregate covers all
			' Projectoutsource rows. Every short overload routes to the Overridable six-argument
			' one.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Method for executing a scalar query, returning it's value. </summary>
		''' <param name="fieldIndex">FieldIndex which represents the field to execute the aggregate on.</param>
		''' <param name="expressionToExecute">An expression which should contain a call to the aggregate function.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the field specified. If you provide for the fieldIndex parameter a value created from a constructor
		''' call as created in the second overload, you can assign 0 or Nothing to this parameter</param>
		''' <returns>The result of the scalar query execution</returns>
		''' <remarks>It's usefull to supply the aggregate function to apply as a parameter if you want to re-use the expression but with different aggregate functions.</remarks>
		Public Function GetScalar(ByVal fieldIndex As ProjectoutsourceFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Method for executing a scalar query, returning it's value. </summary>
		''' <param name="fieldIndex">FieldIndex which represents the field to execute the aggregate on.</param>
		''' <param name="expressionToExecute">An expression which should contain a call to the aggregate function.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the field specified. If you provide for the fieldIndex parameter a value created from a constructor
		''' call as created in the second overload, you can assign 0 or Nothing to this parameter</param>
		''' <param name="Filter">Filter to be used for the query. Pass Nothing if no filter is necessary</param>
		''' <returns>The result of the scalar query execution</returns>
		Public Function GetScalar(ByVal fieldIndex As ProjectoutsourceFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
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
		Public Function GetScalar(ByVal fieldIndex As ProjectoutsourceFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' Relations are passed as Nothing. Grouping or filtering on related entities' fields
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
		Public Overridable Function GetScalar(ByVal fieldIndex As ProjectoutsourceFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
            ' This field set holds one field, so the query returns a single column and one value.
            Dim fields As IEntityFields = New EntityFields(1)

			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' Keep any expression already on the created field unless a non-Nothing one is passed.
			' Passing Nothing never clears a preset expression.
			If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' If the field already carries Max and None is passed, Max is kept; passing Avg
			' replaces it. A field that starts with None always takes the argument.
			If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If

            Dim dao As ProjectoutsourceDAO = DAOFactory.CreateProjectoutsourceDAO()
			' The scalar query runs in the collection's Transaction, together with other work on
			' this collection.
			Return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary>Creates the DAO instance for this type</summary>
		''' <remarks>Generated code</remarks>
		Protected Overrides Function CreateDAOInstance() As IDao
			' The base class calls this for its DAO. It matches the ProjectoutsourceDAO that this
			' class's methods create themselves.
			Return DAOFactory.CreateProjectoutsourceDAO()
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The requested level of isolation by the transaction.</param>
		''' <param name="name">The requested name for the transaction.</param>
		''' <remarks>Generated code</remarks>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			' Transactions started through this collection use this Transaction type with the
			' given isolation level and name.
			Return New Transaction(levelOfIsolation, name)
		End Function


	End Class
End Namespace
