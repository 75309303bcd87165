Imports System.Runtime.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.EntityClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace CollectionClasses
	''' <summary>Collection of Contactreminder objects.</summary>
	<Serializable()> _
	Public Class ContactreminderCollection
		Inherits EntityCollectionBase(Of ContactreminderEntity)

		''' <summary>CTor. Creates a new empty EManager.CollectionClasses.ContactreminderCollection collection</summary>
		Public Sub New()
			MyBase.New(New EManager.FactoryClasses.ContactreminderEntityFactory())
			
		End Sub

		''' <summary>CTor. Creates a new EManager.CollectionClasses.ContactreminderCollection collection, set initially as the passed in list of entities</summary>
		''' <remarks>Uses a typed list of ContactreminderEntity objects as the objects to initially set into the collection.</remarks>
		Public Sub New(initialContents As System.Collections.Generic.IList(Of EManager.EntityClasses.ContactreminderEntity))
			MyBase.New(New EManager.FactoryClasses.ContactreminderEntityFactory())
			' AddRange runs after the base constructor, so the entity factory is already set when
			' the initial entities are added.
			Me.AddRange(initialContents)
		End Sub

		''' <summary>CTor. Creates a new empty EManager.CollectionClasses.ContactreminderCollection collection, using the specified entity factory to create the entity objects.</summary>
		Public Sub New(entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
			' Entities built by later fetches come from this factory, because EntityFactoryToUse
			' is what the fetch methods pass on.
			MyBase.New(entityFactoryToUse)
		End Sub

#If CF = 0 Then
		''' <summary>CTor. Deserialization constructor</summary>
		Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
			' Compiled only when CF is 0, so builds with CF set have no deserialization
			' constructor.
			MyBase.New(info, context)
		End Sub
#End If
		
		''' <summary>Retrieves in this ContactreminderCollection all ContactreminderEntity objects which are related to the specified contact and/or reminder entities.</summary>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToOne(contactInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, reminderInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The collection's own MaxNumberOfItemsToReturn and SortClauses apply here, so
			' settings made on the instance carry over. Passing 0 for both page number and page
			' size means no paging.
			Return GetMultiManyToOne(contactInstance, reminderInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Nothing, 0, 0)
		End Function
		
		''' <summary>Retrieves in this ContactreminderCollection all ContactreminderEntity objects which are related to the specified contact and/or reminder entities, applying a filter on the entities to load.</summary>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToOne(contactInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, reminderInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression) As Boolean
			' Same defaults as the overload above, with the caller's filter added. The 0, 0 paging
			' arguments again fetch a single unpaged result.
			Return GetMultiManyToOne(contactInstance, reminderInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)
		End Function
		
		''' <summary>Retrieves in this ContactreminderCollection all ContactreminderEntity objects which are related to the specified contact and/or reminder entities, applying a filter on the entities to load, sorting and limiting the number of entities returned if amount is > 0</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum amount of entities to return. 0 returns all objects</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ALL fields can be used</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <remarks>Any previous content of this collection is removed from the collection.</remarks>
		Public Function GetMultiManyToOne(contactInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, reminderInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, maxNumberOfItemsToReturn As Long, sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression) As Boolean
			' The caller supplies the limit and sort instead of the instance settings. Paging is
			' still disabled by passing 0, 0.
			Return GetMultiManyToOne(contactInstance, reminderInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function


		''' <summary>Retrieves in this ContactreminderCollection all ContactreminderEntity objects which are related to the specified contact and/or reminder entities, applying a filter on the entities to load, sorting, paging and limiting the number of entities returned if amount is > 0</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum amount of entities to return. 0 returns all objects</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ALL fields can be used</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <remarks>Any previous content of this collection is removed from the collection.</remarks>
		Public Overridable Function GetMultiManyToOne(contactInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, reminderInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, maxNumberOfItemsToReturn As Long, sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			' Declared early because the method can return through GetMulti before the DAO is ever
			' created.
			Dim dao as EManager.DaoClasses.ContactreminderDAO
			Dim hasHit as Boolean = False
				
			' Either instance alone is enough to take the related-entity path. The contact and
			' reminder restrictions are only added for the instances that are not Nothing.
			If contactInstance IsNot Nothing Then
				hasHit = True
			End If
			
			If reminderInstance IsNot Nothing Then
				hasHit = True
			End If
			
			' With neither instance given, the load falls back to the plain GetMulti using only
			' Filter, limit, sort and paging. Nothing goes in the fourth argument.
			If Not hasHit Then
				Return GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			End If

			' When SuppressClearInGetMulti is set, fetched entities are appended to whatever the
			' collection already holds. The "previous content is removed" remark holds only when
			' it is not set.
			IF Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			
			dao = DAOFactory.CreateContactreminderDAO
			' Results are loaded into Me, and the collection's current Transaction is passed first
			' so the read joins it. EntityFactoryToUse decides which entity objects are created,
			' including a factory given to the constructor.
			Return dao.GetMulti(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses,
				MyBase.EntityFactoryToUse, Filter, contactInstance, reminderInstance, pageNumber, pageSize)
		End Function


		''' <summary>Deletes all ContactreminderEntity objects which are related to the specified contact and/or reminder entities, as a multi-row delete.</summary>
		''' <returns>Amount of deleted entities.</returns>		
		Public Function DeleteMultiManyToOne(contactInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, reminderInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Integer
			' The delete runs as one statement against the database. Entities already loaded in
			' this collection are not removed by this code. Unlike GetMultiManyToOne, there is no
			' branch for both instances being Nothing, and both are handed to the DAO as given.
			Dim dao as EManager.DaoClasses.ContactreminderDAO = DAOFactory.CreateContactreminderDAO
			Return dao.DeleteMulti(MyBase.Transaction, contactInstance, reminderInstance)
		End Function


		''' <summary>Updates all ContactreminderEntity objects which are related to the specified contact and/or reminder entities, as a multi-row update using the values in the fields of the entity specified in entityWithNewValues.</summary>
		''' <param name="entityWithNewValues">Entity of type ContactreminderEntity which holds the new values for the entities to update</param>
		''' <returns>Amount of updated entities.</returns>
		Public Function UpdateMultiManyToOne(entityWithNewValues As EManager.EntityClasses.ContactreminderEntity, contactInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, reminderInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Integer
			Dim dao as EManager.DaoClasses.ContactreminderDAO = DAOFactory.CreateContactreminderDAO
			' Here the entity holding the new values comes before the transaction. DeleteMulti
			' takes the transaction first. Entities already in this collection are not refreshed
			' by this code.
			Return dao.UpdateMulti(entityWithNewValues, MyBase.Transaction, contactInstance, reminderInstance)
		End Function


		''' <summary>Retrieves in a DataTable all Contactreminder rows which match the specified filter.</summary>
		''' <param name="selectFilter">IPredicate instance which holds a filter to apply on the rows to retrieve</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum amount of items that will be returned. When set to 0, all rows satisfying the filter are returned</param>
		''' <param name="sortClauses">The sort clauses object used for sorting the returned rows.</param>
		Public Overloads Shared Function GetMultiAsDataTable(selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, maxNumberOfItemsToReturn As Long, sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As DataTable
			' Shared, so no instance Transaction is available and none is passed. Relations are
			' Nothing, and 0, 0 turns paging off.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves in a DataTable all Contactreminder rows which match the specified filter.</summary>
		''' <param name="selectFilter">IPredicate instance which holds a filter to apply on the rows to retrieve</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum amount of items that will be returned. When set to 0, all rows satisfying the filter are returned</param>
		''' <param name="sortClauses">The sort clauses object used for sorting the returned rows.</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		Public Overloads Shared Function GetMultiAsDataTable(selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, maxNumberOfItemsToReturn As Long, sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, relations As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection) As DataTable
			' Same as the overload above, but the caller's relations are walked to build the
			' query. Paging stays off.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Retrieves in a DataTable all Contactreminder rows which match the specified filter.</summary>
		''' <param name="selectFilter">IPredicate instance which holds a filter to apply on the rows to retrieve</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum amount of items that will be returned. When set to 0, all rows satisfying the filter are returned</param>
		''' <param name="sortClauses">The sort clauses object used for sorting the returned rows.</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		''' <param name="pageNumber">The page to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Overloads Shared Function GetMultiAsDataTable(selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, maxNumberOfItemsToReturn As Long, sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, relations As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
			Dim dao as EManager.DaoClasses.ContactreminderDAO = DAOFactory.CreateContactreminderDAO
			' The DAO expects the filter third, after the limit and sort. The caller passes it
			' first, so keep this reordering if the signature changes.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate function specified, over the field specified by the fieldIndex parameter.</summary>
		''' <param name="fieldIndex">The field of which the value has to be calculated.</param>
		Public Function GetScalar(fieldIndex As ContactreminderFieldIndex, aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction) As Object
			' With no expression, filter, relations or group-by, the aggregate covers every
			' Contactreminder row.
			return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function


		''' <summary>Gets a scalar value, calculated with the aggregate function and/or expression specified, over the field specified by the fieldIndex parameter.</summary>
		''' <param name="fieldIndex">The field of which the value has to be calculated.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the specified field.</param>
		''' <param name="expressionToExecute">The expression to execute as <i>select</i> expression. If Nothing is supplied, no expression is supplied.</param>
		Public Function GetScalar(fieldIndex As ContactreminderFieldIndex, expressionToExecute As SD.LLBLGen.Pro.ORMSupportClasses.IExpression, aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction) As Object
			return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function


		''' <summary>Gets a scalar value, calculated with the aggregate function and/or expression specified, over the field specified by the fieldIndex parameter.</summary>
		''' <param name="fieldIndex">The field of which the value has to be calculated.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the specified field.</param>
		''' <param name="expressionToExecute">The expression to execute as <i>select</i> expression. If Nothing is supplied, no expression is supplied.</param>
		''' <param name="Filter">Predicate to apply to the select operation</param>
		Public Function GetScalar(fieldIndex As ContactreminderFieldIndex, expressionToExecute As SD.LLBLGen.Pro.ORMSupportClasses.IExpression, aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction , Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate) As Object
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
		Public Function GetScalar(fieldIndex As ContactreminderFieldIndex, expressionToExecute As SD.LLBLGen.Pro.ORMSupportClasses.IExpression, aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction , Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate , groupByClause As SD.LLBLGen.Pro.ORMSupportClasses.IGroupByCollection) As Object
			' Relations are Nothing and go in the fifth position, before groupByClause. The
			' callee's parameter order differs from this overload's.
			return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function


		''' <summary>Gets a scalar value, calculated with the aggregate function and/or expression specified, over the field specified by the fieldIndex parameter.</summary>
		''' <param name="fieldIndex">The field of which the value has to be calculated.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the specified field.</param>
		''' <param name="expressionToExecute">The expression to execute as <i>select</i> expression. If Nothing is supplied, no expression is supplied.</param>
		''' <param name="Filter">Predicate to apply to the select operation</param>
		''' <param name="groupByClause">The group by clause to use in this call.</param>
		''' <param name="relations">The relations to walk</param>
		Public Overridable Function GetScalar(fieldIndex As ContactreminderFieldIndex, expressionToExecute As SD.LLBLGen.Pro.ORMSupportClasses.IExpression, aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction , Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate , relations As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection, groupByClause As SD.LLBLGen.Pro.ORMSupportClasses.IGroupByCollection) As Object
			Dim dao as EManager.DaoClasses.ContactreminderDAO

			' A one-field set, because the DAO returns a single scalar for that field.
			Dim fields as SD.LLBLGen.Pro.ORMSupportClasses.EntityFields = New SD.LLBLGen.Pro.ORMSupportClasses.EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' A field created with an expression keeps it unless the caller passes a new one.
			' Example: the field has expression E and expressionToExecute is Nothing, so E is
			' kept. If the field has none, it stays Nothing.
			if fields(0).ExpressionToApply is nothing OrElse expressionToExecute IsNot nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			end if
			' The same precedence applies to the aggregate. A field preset to Sum keeps Sum when
			' None is passed. Passing Count replaces it. A field preset to None takes whatever is
			' passed, including None.
			if fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			end if
			
			dao = DAOFactory.CreateContactreminderDAO
			' The read runs inside the collection's current Transaction, with the filter,
			' relations and group-by forwarded unchanged.
			return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function
		
		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		''' <returns>A new DAO instance of the type belonging to this collection.</returns>
		Protected Overrides Function CreateDAOInstance() As SD.LLBLGen.Pro.ORMSupportClasses.IDao
			' The base class calls this for its own operations, so they run through the
			' Contactreminder DAO and not a generic one.
			Return EManager.FactoryClasses.DAOFactory.CreateContactreminderDAO
		End Function

		''' <summary>Creates a new Transaction object</summary>
		''' <param name="levelOfIsolation">A IsolationLevel enum value.</param>
		''' <param name="name">A string containing some name which will be given to the transaction.</param>
		''' <returns>A new Transaction object.</returns>
		Protected Overrides Function CreateTransaction(levelOfIsolation As IsolationLevel, name As String) As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction
			' The base class calls this to get this project's Transaction type with the requested
			' isolation level and name.
			Return New Transaction(levelOfIsolation, name)
		End Function

	End Class
End Namespace
