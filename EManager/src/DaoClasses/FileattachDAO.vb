Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Common

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.Firebird

Imports EManager.EntityClasses
Imports EManager.HelperClasses
Imports EManager.FactoryClasses
Imports EManager.RelationClasses

Namespace DaoClasses

    ''' <summary>Data Access Object (DAO) class for fetching and saving EntityType.FileattachEntity objects. Is able to save and fetch InheritanceHierarchyType.None, InheritanceHierarchyType.TargetPerEntityHierarchy and InheritanceHierarchyType.TargetPerEntity hierarchy factories.</summary>
	Public Class FileattachDAO
		Inherits DaoBase

		''' <summary>This constructor will use the InheritanceInfoProvider singleton as the provider for inheritance information, which has to be requested based on a persisted patch for the entity in the project, otherwise inheritance won't work properly.</summary>
		Public Sub New()
			' Fileattach rows are fetched as a single entity type, with no inheritance.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New DynamicQueryEngine(), InheritanceHierarchyType.None, "FileattachEntity", New FileattachEntityFactory())
		End Sub

		''' <summary>Constructor for inheritance uses.</summary>
		Friend Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory)
			' The values are passed to the base unchanged.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub
		
		''' <summary>Retrieves a set of EntityType.FileattachEntity objects, using an optional predicate filter.</summary>
		''' <remarks>The function is meant as Prefetch (alike) function, however the result is returned in <i>collectionToFill</i>.</remarks>
		''' <param name="containingTransaction">If the retrieval has to take place inside a transaction, pass a valid Transaction object, otherwise pass Nothing</param>
		''' <param name="collectionToFill">IEntityCollection to fill with the entity objects retrieved</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When paging is used, this value will be used as the page size.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, pass Nothing to leave the 
		''' resultset unsorted.</param>
		''' <param name="entityFactoryToUse">If the entitycollection is to be of a different type than the type specified by this entity, a factory of that entity should be passed. This parameter can be Nothing.</param>
		''' <param name="Filter">Optional predicate expression which will be added to the filter to select a subset of the data to return based on the relations and the fields already in the filter expression passed in</param>
		''' <param name="contactInstance">Optional EntityType.ContactEntity instance to be used as the filter for the relation for the foreign key Contactid in EntityType.FileattachEntity</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The pagesize to use for paging.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overloads Function GetMulti( containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, Filter As IPredicateExpression, contactInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
		
			' The factory stays set on this DAO instance after the call, and every call of this
			' method replaces it, including with Nothing.
			MyBase.EntityFactoryToUse = entityFactoryToUse
			
			' The foreign key predicate below picks its field from this list by position.
			Dim fieldsReturned as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.FileattachEntity)

			' A Nothing contact adds no predicate. Without a Filter as well, all attached files
			' are fetched.
			Dim selectFilter As IPredicateExpression = CreateFilterUsingForeignKeys(contactInstance, fieldsReturned)
			If Not (Filter Is Nothing) Then
				' The caller's Filter is joined with And, so it can only narrow the contact match.
				selectFilter.AddWithAnd(Filter)
			End If
			

			' No relations are passed, so Filter may refer only to Fileattach fields.
			Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, selectFilter, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function
		
		''' <summary>Retrieves in a DataTable a projection of fields in a set of EntityType.FileattachEntity objects fetched using the filter specified.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When paging is used, this value will be used as the page size.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, pass Nothing to leave the 
		''' resultset unsorted.</param>
		''' <param name="selectFilter">Predicate expression used to define the filter to apply.</param>
		''' <param name="relations">Set of relations to walk to construct to total query.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size used for paging.</param>
		Public Overridable Function GetMultiAsDataTable(maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, selectFilter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable

            ' Create an array of field references 
            Dim fieldsReturned as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.FileattachEntity)

			' The filter, relations and paging go through unchanged to the base projection.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
            
        End Function

		''' <summary>Deletes a set of EntityType.FileattachEntity objects, using a relation the EntityType.FileattachEntity object has to EntityType.ContactEntity using the passed in EntityType.ContactEntity object.</summary>
		''' <param name="containingTransaction">If the retrieval has to take place inside a transaction, pass a valid Transaction object, otherwise pass Nothing</param>
		''' <param name="contactInstance">EntityType.ContactEntity instance to be used as a filter in the relation EntityType.FileattachEntity - EntityType.ContactEntity</param>
		''' <returns>The amount of entities deleted</returns>
		Public Overloads Function DeleteMulti(containingTransaction As ITransaction, contactInstance As IEntity) As Integer

			' Create a bucket for the relation filter
			Dim selectFilter As IPredicateExpression

            ' Create an array of field references
            Dim fieldsReturned as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.FileattachEntity) 

            ' With contactInstance Nothing the filter is empty, and every attached file row is
            ' deleted. The count of deleted rows is returned.
            selectFilter = CreateFilterUsingForeignKeys(contactInstance, fieldsReturned)

            ' Delete entities from the DB
            Return MyBase.DeleteMulti(containingTransaction, selectFilter)

        End Function
		
		''' <summary>
		''' Updates a set of EntityType.FileattachEntity objects in the data store, mapped using optional relations to the passed in EntityType.ContactEntity instance. All entities encountered in the resultset of the embedded query are updated with the changed field values on the <i>entityWithNewValues</i> instance.
		''' </summary>
		''' <param name="entityWithNewValues">EntityType.FileattachEntity instance with the fields set which have to be updated in the datastore. Fields not set will be ignored.</param>
		''' <param name="containingTransaction">The transaction instance which has to be used to perform the update. If Nothing, no transaction is active.</param>
		''' <param name="contactInstance">EntityType.ContactEntity instance to be used as a filter in the relation EntityType.FileattachEntity - EntityType.ContactEntity</param>
		''' <returns>The amount of elements updated</returns>
		Public Overloads Function UpdateMulti(entityWithNewValues As IEntity, containingTransaction As ITransaction, contactInstance As IEntity) As Integer

            ' Create an array of field references
            Dim fieldsReturned as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.FileattachEntity)

            ' Create a bucket for the relation filter
            Dim selectFilter As IPredicateExpression

            ' Nothing for the contact gives an empty filter, so the changed fields are written to
            ' every attached file row.
            selectFilter = CreateFilterUsingForeignKeys(contactInstance, fieldsReturned)

            ' Update entities in the DB
            Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, selectFilter)

        End Function

		
		''' <summary>Determines the connection to use based on the transaction to use (if any)</summary>
		''' <param name="transactionToUse">transaction to use</param>
		''' <returns>IDbConnection instance</returns>
		Protected Overrides Function DetermineConnectionToUse( transactionToUse As ITransaction ) As IDbConnection
			' Connections come from DbUtils, as in the other DAOs.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function
		
		''' <summary>Creates a new DbDataAdapter instance.</summary>
		''' <returns>A new DbDataAdapter instance</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
            ' The adapter comes from DbUtils to match the connection's provider.
            Return DbUtils.CreateDataAdapter()
        End Function


		''' <summary>Creates the filter used for the foreign keys defined in EntityType.FileattachEntity</summary>
		''' <param name="contactInstance">EntityType.ContactEntity instance for foreign key Contactid</param>
		''' <param name="fieldsToReturn">An array of IEntityField objects.</param>
		''' <returns>The filter expression to use for the retrieval</returns>
		Private Function CreateFilterUsingForeignKeys(contactInstance As IEntity, fieldsToReturn As IEntityFields) As IPredicateExpression
			' The expression starts empty and stays empty when no contact is given.
			Dim returnValue As IPredicateExpression = New PredicateExpression()
			If Not (contactInstance Is Nothing) Then
				' Position 4 is the field holding the contact key. The position must follow the
				' field order of FileattachEntity. The value is the contact's Id, and an instance
				' that is not a ContactEntity makes DirectCast throw.
				returnValue.Add(New FieldCompareValuePredicate(fieldsToReturn(4), ComparisonOperator.Equal, DirectCast(contactInstance, ContactEntity).Id))
			End If
			' Returns the expression even when empty; callers then cover the whole table.
			return returnValue
		End Function

	End Class

End Namespace
