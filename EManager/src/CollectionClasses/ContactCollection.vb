Imports System.IO
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports EManager.DaoClasses
Imports EManager.EntityClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses
Imports EManager.RelationClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace CollectionClasses
	''' <summary>Collection of Entities of the type 'ContactEntity'</summary>
	<Serializable()> _
	Public Class ContactCollection
	Inherits EntityCollectionBase(of ContactEntity)

		''' <summary>Initializes a new instance of the <see cref="ContactCollection"/> class.</summary>
		Public Sub New()
			' The contact factory decides which entity type this collection creates when it
			' fetches or adds new items.
			MyBase.New(New ContactEntityFactory())
		End Sub

		''' <summary>Initializes a new instance of the <see cref="ContactCollection"/> class.</summary>
		Public Sub New(byVal initialContents As IList(Of ContactEntity))
			MyBase.New(New ContactEntityFactory())
			' MyBase.New has already set the factory when AddRange runs. The given contacts are
			' added as they are, so no query is made.
			MyBase.AddRange(initialContents)
		End Sub

		''' <summary>Initializes a new instance of the <see cref="ContactCollection"/> class.</summary>
		''' <param name="entityFactoryToUse">The factory to use when instantiating new Entity objects.</param>
		Public Sub New(byVal entityFactoryToUse As IEntityFactory)
			MyBase.New(entityFactoryToUse)
		End Sub
		''' <summary>Initializes a new instance of the <see cref="ContactCollection"/> class.</summary>
		''' <param name="info">The serialization info.</param>
		''' <param name="context">The context.</param>
		''' <remarks>Used for deserialization of this collection</remarks>
		Protected Sub New(byVal info As SerializationInfo, byVal context As StreamingContext)
			' This only forwards to the base deserialization constructor. Keep the signature,
			' because deserialization finds the constructor by its arguments.
			MyBase.new(info, context)
		End Sub


		''' <summary>Retrieves in this ContactCollection all ContactEntity elements which are related via a relation of type 'm:n' with the passed in Entity. For ManyToMany they will be fetched using a filter which uses an exists sub query to target the entity to load the related elements for</summary>
		''' <param name="projectsInstance">Entity instance which is related to the entities which are fetched.</param>
		Public Function GetMultiManyToManyUsingProjectsCollectionViaProjectoutsource(byVal projectsInstance As IEntity) As Boolean
			' This uses the collection's own MaxNumberOfItemsToReturn and SortClauses, so changing
			' those properties changes what this call fetches.
			Return GetMultiManyToManyUsingProjectsCollectionViaProjectoutsource(projectsInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		''' <summary>Retrieves in this ContactCollection all ContactEntity elements which are related via a relation of type 'm:n' with the passed in Entity. For ManyToMany they will be fetched using a filter which uses an exists sub query to target the entity to load the related elements for</summary>
		''' <param name="projectsInstance">Entity instance which is related to the entities which are fetched.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use expression</param>
		Public Function GetMultiManyToManyUsingProjectsCollectionViaProjectoutsource(byVal projectsInstance As IEntity, byVal maxNumberOfItemsToReturn As Long, byVal sortClauses As ISortExpression) As Boolean
			' Zero page number and zero page size are the values every non-paged overload here
			' passes, and they ask for no paging.
			Return GetMultiManyToManyUsingProjectsCollectionViaProjectoutsource(projectsInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary>Retrieves in this ContactCollection all ContactEntity elements which are related via a relation of type 'm:n' with the passed in Entity. For ManyToMany they will be fetched using a filter which uses an exists sub query to target the entity to load the related elements for</summary>
		''' <param name="projectsInstance">Entity instance which is related to the entities which are fetched.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use expression</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		Public Function GetMultiManyToManyUsingProjectsCollectionViaProjectoutsource(byVal projectsInstance As IEntity, byVal maxNumberOfItemsToReturn As Long, byVal sortClauses As ISortExpression, ByVal pageNumber As Integer, byVal pageSize As Integer) As Boolean
			' Unless SuppressClearInGetMulti is set, the current contents are dropped first. With
			' it set, the fetched contacts are added after the existing ones, and this method does
			' not check for duplicates.
			If(Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As ContactDAO = DAOFactory.CreateContactDAO()
			' The DAO fills Me directly, using the collection's transaction and entity factory.
			' The project filter is an exists subquery over the Projectoutsource link, so each
			' contact appears once however many links it has to the project.
			Return dao.GetMultiUsingProjectsCollectionViaProjectoutsource(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, projectsInstance, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in this ContactCollection all ContactEntity elements which are related via a relation of type 'm:n' with the passed in Entity. For ManyToMany they will be fetched using a filter which uses an exists sub query to target the entity to load the related elements for. Uses a prefetch path</summary>
		''' <param name="projectsInstance">Entity instance which is related to the entities which are fetched.</param>
		''' <param name="prefetchPathToUse">A fully filled prefetch path. For prefetching it's recommended to use the base collection's Prefetch method, and not the Fetch methods if you want to supply a prefetch path.</param>
		Public Function GetMultiManyToManyUsingProjectsCollectionViaProjectoutsource(byVal projectsInstance As IEntity, byVal prefetchPathToUse As IPrefetchPath) As Boolean
			' This goes to the prefetch overload, which takes no page arguments, so these methods
			' never combine paging with a prefetch path.
			Return GetMultiManyToManyUsingProjectsCollectionViaProjectoutsource(projectsInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this ContactCollection all ContactEntity elements which are related via a relation of type 'm:n' with the passed in Entity. For ManyToMany they will be fetched using a filter which uses an exists sub query to target the entity to load the related elements for. Uses a prefetch path</summary>
		''' <param name="projectsInstance">Entity instance which is related to the entities which are fetched.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use expression</param>
		''' <param name="prefetchPathToUse">A fully filled prefetch path. For prefetching it's recommended to use the base collection's Prefetch method, and not the Fetch methods if you want to supply a prefetch path.</param>
		Public Overridable Function GetMultiManyToManyUsingProjectsCollectionViaProjectoutsource(byVal projectsInstance As IEntity, byVal maxNumberOfItemsToReturn As Long, byVal sortClauses As ISortExpression, byVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Clear runs before the DAO call, so a fetch that throws leaves the collection empty
			' unless SuppressClearInGetMulti is set.
			If(Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As ContactDAO = DAOFactory.CreateContactDAO()
			' No page arguments are passed here, so everything matching, up to
			' maxNumberOfItemsToReturn, is loaded.
			Return dao.GetMultiUsingProjectsCollectionViaProjectoutsource(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, projectsInstance, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in this ContactCollection all ContactEntity elements which are related via a relation of type 'm:n' with the passed in Entity. For ManyToMany they will be fetched using a filter which uses an exists sub query to target the entity to load the related elements for</summary>
		''' <param name="reminderInstance">Entity instance which is related to the entities which are fetched.</param>
		Public Function GetMultiManyToManyUsingReminderCollectionViaContactreminder(byVal reminderInstance As IEntity) As Boolean
			' The reminder fetch uses the same defaults as the project fetch: the collection's own
			' limit and sort, with no paging.
			Return GetMultiManyToManyUsingReminderCollectionViaContactreminder(reminderInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		''' <summary>Retrieves in this ContactCollection all ContactEntity elements which are related via a relation of type 'm:n' with the passed in Entity. For ManyToMany they will be fetched using a filter which uses an exists sub query to target the entity to load the related elements for</summary>
		''' <param name="reminderInstance">Entity instance which is related to the entities which are fetched.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use expression</param>
		Public Function GetMultiManyToManyUsingReminderCollectionViaContactreminder(byVal reminderInstance As IEntity, byVal maxNumberOfItemsToReturn As Long, byVal sortClauses As ISortExpression) As Boolean
			' The caller's limit and sort replace the collection's properties for this call only,
			' because the properties themselves are not changed.
			Return GetMultiManyToManyUsingReminderCollectionViaContactreminder(reminderInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary>Retrieves in this ContactCollection all ContactEntity elements which are related via a relation of type 'm:n' with the passed in Entity. For ManyToMany they will be fetched using a filter which uses an exists sub query to target the entity to load the related elements for</summary>
		''' <param name="reminderInstance">Entity instance which is related to the entities which are fetched.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use expression</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		Public Function GetMultiManyToManyUsingReminderCollectionViaContactreminder(byVal reminderInstance As IEntity, byVal maxNumberOfItemsToReturn As Long, byVal sortClauses As ISortExpression, ByVal pageNumber As Integer, byVal pageSize As Integer) As Boolean
			' If SuppressClearInGetMulti is set, contacts linked to the reminder are appended to
			' whatever the collection already holds, for example the contacts of an earlier
			' project fetch.
			If(Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As ContactDAO = DAOFactory.CreateContactDAO()
			' The filter is an exists subquery through the Contactreminder link, so a contact
			' linked to the reminder several times is still fetched once.
			Return dao.GetMultiUsingReminderCollectionViaContactreminder(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, reminderInstance, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in this ContactCollection all ContactEntity elements which are related via a relation of type 'm:n' with the passed in Entity. For ManyToMany they will be fetched using a filter which uses an exists sub query to target the entity to load the related elements for. Uses a prefetch path</summary>
		''' <param name="reminderInstance">Entity instance which is related to the entities which are fetched.</param>
		''' <param name="prefetchPathToUse">A fully filled prefetch path. For prefetching it's recommended to use the base collection's Prefetch method, and not the Fetch methods if you want to supply a prefetch path.</param>
		Public Function GetMultiManyToManyUsingReminderCollectionViaContactreminder(byVal reminderInstance As IEntity, byVal prefetchPathToUse As IPrefetchPath) As Boolean
			' The two-argument prefetch overload routes through the Overridable four-argument one,
			' so an override there covers both.
			Return GetMultiManyToManyUsingReminderCollectionViaContactreminder(reminderInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this ContactCollection all ContactEntity elements which are related via a relation of type 'm:n' with the passed in Entity. For ManyToMany they will be fetched using a filter which uses an exists sub query to target the entity to load the related elements for. Uses a prefetch path</summary>
		''' <param name="reminderInstance">Entity instance which is related to the entities which are fetched.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use expression</param>
		''' <param name="prefetchPathToUse">A fully filled prefetch path. For prefetching it's recommended to use the base collection's Prefetch method, and not the Fetch methods if you want to supply a prefetch path.</param>
		Public Overridable Function GetMultiManyToManyUsingReminderCollectionViaContactreminder(byVal reminderInstance As IEntity, byVal maxNumberOfItemsToReturn As Long, byVal sortClauses As ISortExpression, byVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Clear runs before the DAO call, so the old contents are gone even when the reminder
			' has no contacts or the fetch throws.
			If(Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As ContactDAO = DAOFactory.CreateContactDAO()
			' The prefetch path goes to the DAO as given, and no page arguments are passed.
			Return dao.GetMultiUsingReminderCollectionViaContactreminder(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, reminderInstance, prefetchPathToUse)
		End Function


		''' <summary>Retrieves all ContactEntity elements which match the filter as a DataTable.</summary>
		''' <param name="selectFilter">Predicate expression to use as a filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use expression</param>
		Public Shared Function GetMultiAsDataTable(byVal selectFilter As IPredicate, byVal maxNumberOfItemsToReturn As Long, byVal sortClauses As ISortExpression) As DataTable
			' Zero page number and zero page size mean no paging. The result is limited only by
			' the filter and maxNumberOfItemsToReturn.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves all ContactEntity elements which are related via the relation specified as a DataTable.</summary>
		''' <param name="selectFilter">Predicate expression to use as a filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use expression</param>
		''' <param name="relations">RelationCollection instance with the relations for the query. </param>
		Public Shared Function GetMultiAsDataTable(byVal selectFilter As IPredicate, byVal maxNumberOfItemsToReturn As Long, byVal sortClauses As ISortExpression, byVal relations as IRelationCollection) As DataTable
			' The relations let the filter use fields of joined entities, and the rows still come
			' back as contacts in a DataTable.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Retrieves all ContactEntity elements which are related via the relations specified as a DataTable. Page based overload</summary>
		''' <param name="selectFilter">Predicate expression to use as a filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use expression</param>
		''' <param name="relations">RelationCollection instance with the relations for the query. </param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		Public Shared Function GetMultiAsDataTable(byVal selectFilter As IPredicate, byVal maxNumberOfItemsToReturn As Long, byVal sortClauses As ISortExpression, byVal relations As IRelationCollection, byval pageNumber As Integer, byval pageSize As Integer) As DataTable
			' The method is Shared, so no collection transaction applies. The query runs outside
			' any transaction held by a ContactCollection instance.
			Dim dao As ContactDAO = DAOFactory.CreateContactDAO()
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		#Region "Custom Functionality"
		''' <summary>
		''' Gets a scalar value which represents an aggregate always. 
		''' </summary>
		''' <param name="fieldIndex">Index of field which has to be aggregated</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field specified with fieldIndex</param>
		''' <returns>the aggregate value of the field specified</returns>
		Public Function GetScalar(byVal fieldIndex As ContactFieldIndex, byVal aggregateToApply As AggregateFunction) As Object
			' With no expression, filter, relations or group-by, the aggregate covers every
			' contact row.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' Gets a scalar value which represents an aggregate always. 
		''' </summary>
		''' <param name="fieldIndex">Index of field which has to be aggregated</param>
		''' <param name="expressionToExecute">An expression like Country.CountryName + " " + Country.CountryCode</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field specified with fieldIndex</param>
		''' <returns>the aggregate value of the field specified</returns>
		Public Function GetScalar(byVal fieldIndex As ContactFieldIndex, byVal expressionToExecute As IExpression, byVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' Gets a scalar value which represents an aggregate always. 
		''' </summary>
		''' <param name="fieldIndex">Index of field which has to be aggregated</param>
		''' <param name="expressionToExecute">An expression like Country.CountryName + " " + Country.CountryCode</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field specified with fieldIndex</param>
		''' <param name="Filter">Extra filter to limit the resultset of the aggregate</param>
		''' <returns>the aggregate value of the field specified</returns>
		Public Function GetScalar(byVal fieldIndex As ContactFieldIndex, byVal expressionToExecute As IExpression, byVal aggregateToApply As AggregateFunction, byVal Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>
		''' Gets a scalar value which represents an aggregate always. 
		''' </summary>
		''' <param name="fieldIndex">Index of field which has to be aggregated</param>
		''' <param name="expressionToExecute">An expression like Country.CountryName + " " + Country.CountryCode</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field specified with fieldIndex</param>
		''' <param name="Filter">Extra filter to limit the resultset of the aggregate</param>
		''' <param name="groupByClause">Extra GroupBy clause to group the resultset of the aggregate. Optional, can be used if you're using expressions instead of direct aggregates through the fieldIndex parameter. </param>
		''' <returns>the aggregate value of the field specified</returns>
		Public Function GetScalar(byVal fieldIndex As ContactFieldIndex, byVal expressionToExecute As IExpression, byVal aggregateToApply As AggregateFunction, byVal Filter As IPredicate, byVal groupByClause As IGroupByCollection) As Object
			' Relations is passed as Nothing, and groupByClause moves to the last argument because
			' the full overload takes relations before it.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>
		''' Gets a scalar value which represents an aggregate always. 
		''' </summary>
		''' <param name="fieldIndex">Index of field which has to be aggregated</param>
		''' <param name="expressionToExecute">An expression like Country.CountryName + " " + Country.CountryCode</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field specified with fieldIndex</param>
		''' <param name="Filter">Extra filter to limit the resultset of the aggregate</param>
		''' <param name="relations">Extra collection of relations to construct a bigger resultset eligible for the aggregate</param>
		''' <param name="groupByClause">Extra GroupBy clause to group the resultset of the aggregate. Optional, can be used if you're using expressions instead of direct aggregates through the fieldIndex parameter. </param>
		''' <returns>the aggregate value of the field specified</returns>
		Public Overridable Function GetScalar(byVal fieldIndex As ContactFieldIndex, byVal expressionToExecute As IExpression, byVal aggregateToApply As AggregateFunction, byVal Filter As IPredicate, byVal relations As IRelationCollection, byVal groupByClause As IGroupByCollection) As Object
			' All the shorter GetScalar overloads route here, so an override of this method
			' changes every one of them.
			Dim dao As ContactDAO = Nothing
			' The query is built over one field only, the one named by fieldIndex.
			Dim fields As EntityFields = New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' The factory field may come with its own expression. A caller's Nothing keeps it, and
			' a caller's expression replaces it.
			If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' AggregateFunction.None from the caller keeps any aggregate already set on the field,
			' and any other value replaces it.
			If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			dao = DAOFactory.CreateContactDAO()
			' The aggregate runs inside MyBase.Transaction when the collection has one set.
			Return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function
		#End Region

		#Region "Overrides"
		''' <summary>Creates a ready to use and configured DAO from the factory, used in Fetch() and PersistEntityCollection(), must be overriden in derived classes, otherwise a NotSupportedException will be thrown.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao 
			' The base class uses this DAO for Fetch and PersistEntityCollection, so it must be
			' the contact DAO.
			Return DAOFactory.CreateContactDAO()
		End Function

		''' <summary>Creates a Transaction instance.</summary>
		Protected Overrides Function CreateTransaction(byVal levelOfIsolation As IsolationLevel, Byval name As String) As ITransaction
			' Transactions started through the collection keep the caller's isolation level and
			' name unchanged.
			Return New Transaction(levelOfIsolation, name)
		End Function
		#End Region

	End Class
End Namespace
