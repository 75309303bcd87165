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

    ''' <summary>Data Access Object (DAO) class for fetching and saving EntityType.DocumentuseEntity objects. Is able to save and fetch InheritanceHierarchyType.None, InheritanceHierarchyType.TargetPerEntityHierarchy and InheritanceHierarchyType.TargetPerEntity hierarchy factories.</summary>
	Public Class DocumentuseDAO
		Inherits DaoBase

		''' <summary>This constructor will use the InheritanceInfoProvider singleton as the provider for inheritance information, which has to be requested based on a persisted patch for the entity in the project, otherwise inheritance won't work properly.</summary>
		Public Sub New()
			' Documentuse is the linking table between documents and rights. It has no
			' inheritance, so every row becomes a DocumentuseEntity.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New DynamicQueryEngine(), InheritanceHierarchyType.None, "DocumentuseEntity", New DocumentuseEntityFactory())
		End Sub

		''' <summary>Constructor for inheritance uses.</summary>
		Friend Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory)
			' The values are passed to the base unchanged.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub
		
		''' <summary>Retrieves a set of EntityType.DocumentuseEntity objects, using an optional predicate filter.</summary>
		''' <remarks>The function is meant as Prefetch (alike) function, however the result is returned in <i>collectionToFill</i>.</remarks>
		''' <param name="containingTransaction">If the retrieval has to take place inside a transaction, pass a valid Transaction object, otherwise pass Nothing</param>
		''' <param name="collectionToFill">IEntityCollection to fill with the entity objects retrieved</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When paging is used, this value will be used as the page size.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, pass Nothing to leave the 
		''' resultset unsorted.</param>
		''' <param name="entityFactoryToUse">If the entitycollection is to be of a different type than the type specified by this entity, a factory of that entity should be passed. This parameter can be Nothing.</param>
		''' <param name="Filter">Optional predicate expression which will be added to the filter to select a subset of the data to return based on the relations and the fields already in the filter expression passed in</param>
        ''' <param name="contentuseInstance">Optional EntityType.ContentuseEntity instance to be used as the filter for the relation for the foreign key ContentId in EntityType.DocumentuseEntity</param>
        ''' <param name="documentInstance">Optional EntityType.DocumentEntity instance to be used as the filter for the relation for the foreign key Id in EntityType.DocumentuseEntity</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The pagesize to use for paging.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overloads Function GetMulti( containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, Filter As IPredicateExpression, contentuseInstance As IEntity, documentInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
		
			' The factory is stored on the DAO instance, not per call. Every call of this method
			' overwrites it, including with Nothing, and it stays set for later calls on the same
			' instance.
			MyBase.EntityFactoryToUse = entityFactoryToUse
			
			' This field list is the one the foreign key predicates index into by position.
			Dim fieldsReturned as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.DocumentuseEntity)

			' An instance passed as Nothing adds no predicate. With both instances and Filter left
			' as Nothing, the filter is empty and every Documentuse row is fetched.
			Dim selectFilter As IPredicateExpression = CreateFilterUsingForeignKeys(contentuseInstance, documentInstance, fieldsReturned)
			If Not (Filter Is Nothing) Then
				' AddWithAnd makes the caller's Filter narrow the foreign key match; it never
				' widens it.
				selectFilter.AddWithAnd(Filter)
			End If
			

			' No relations are passed, so Filter can only refer to Documentuse fields. A predicate
			' on another entity would have no join to bind to.
			Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, selectFilter, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function
		
		''' <summary>Retrieves in a DataTable a projection of fields in a set of EntityType.DocumentuseEntity objects fetched using the filter specified.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When paging is used, this value will be used as the page size.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, pass Nothing to leave the 
		''' resultset unsorted.</param>
		''' <param name="selectFilter">Predicate expression used to define the filter to apply.</param>
		''' <param name="relations">Set of relations to walk to construct to total query.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size used for paging.</param>
		Public Overridable Function GetMultiAsDataTable(maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, selectFilter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable

            ' Create an array of field references 
            Dim fieldsReturned as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.DocumentuseEntity)

			' The filter and relations are passed through unchanged. A filter on related fields
			' needs the matching relations in the same call.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
            
        End Function

		''' <summary>Deletes a set of EntityType.DocumentuseEntity objects, using a relation the EntityType.DocumentuseEntity object has to EntityType.ContentuseEntity using the passed in EntityType.ContentuseEntity object, and a relation the EntityType.DocumentuseEntity object has to EntityType.DocumentEntity using the passed in EntityType.DocumentEntity object.</summary>
		''' <param name="containingTransaction">If the retrieval has to take place inside a transaction, pass a valid Transaction object, otherwise pass Nothing</param>
        ''' <param name="contentuseInstance">EntityType.ContentuseEntity instance to be used as a filter in the relation EntityType.DocumentuseEntity - EntityType.ContentuseEntity</param>
        ''' <param name="documentInstance">EntityType.DocumentEntity instance to be used as a filter in the relation EntityType.DocumentuseEntity - EntityType.DocumentEntity</param>
		''' <returns>The amount of entities deleted</returns>
		Public Overloads Function DeleteMulti(containingTransaction As ITransaction, contentuseInstance As IEntity, documentInstance As IEntity) As Integer

			' Create a bucket for the relation filter
			Dim selectFilter As IPredicateExpression

            ' Create an array of field references
            Dim fieldsReturned as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.DocumentuseEntity) 

            ' If both instances are Nothing the filter is empty, and the delete affects every
            ' Documentuse row. The return value is the number of rows removed.
            selectFilter = CreateFilterUsingForeignKeys(contentuseInstance, documentInstance, fieldsReturned)

            ' Delete entities from the DB
            Return MyBase.DeleteMulti(containingTransaction, selectFilter)

        End Function
		
		''' <summary>
		''' Updates a set of EntityType.DocumentuseEntity objects in the data store, mapped using optional relations to the passed in EntityType.ContentuseEntity instance as well as the passed in EntityType.DocumentEntity instance. All entities encountered in the resultset of the embedded query are updated with the changed field values on the <i>entityWithNewValues</i> instance.
		''' </summary>
		''' <param name="entityWithNewValues">EntityType.DocumentuseEntity instance with the fields set which have to be updated in the datastore. Fields not set will be ignored.</param>
		''' <param name="containingTransaction">The transaction instance which has to be used to perform the update. If Nothing, no transaction is active.</param>
        ''' <param name="contentuseInstance">EntityType.ContentuseEntity instance to be used as a filter in the relation EntityType.DocumentuseEntity - EntityType.ContentuseEntity</param>
        ''' <param name="documentInstance">EntityType.DocumentEntity instance to be used as a filter in the relation EntityType.DocumentuseEntity - EntityType.DocumentEntity</param>
		''' <returns>The amount of elements updated</returns>
		Public Overloads Function UpdateMulti(entityWithNewValues As IEntity, containingTransaction As ITransaction, contentuseInstance As IEntity, documentInstance As IEntity) As Integer

            ' Create an array of field references
            Dim fieldsReturned as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.DocumentuseEntity)

            ' Create a bucket for the relation filter
            Dim selectFilter As IPredicateExpression

            ' As with the delete, Nothing for both instances gives an empty filter. Every
            ' Documentuse row then gets the changed fields of entityWithNewValues.
            selectFilter = CreateFilterUsingForeignKeys(contentuseInstance, documentInstance, fieldsReturned)

            ' Update entities in the DB
            Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, selectFilter)

        End Function

		
		''' <summary>Determines the connection to use based on the transaction to use (if any)</summary>
		''' <param name="transactionToUse">transaction to use</param>
		''' <returns>IDbConnection instance</returns>
		Protected Overrides Function DetermineConnectionToUse( transactionToUse As ITransaction ) As IDbConnection
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function
		
		''' <summary>Creates a new DbDataAdapter instance.</summary>
		''' <returns>A new DbDataAdapter instance</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
            ' The adapter comes from DbUtils, as in the other DAOs.
            Return DbUtils.CreateDataAdapter()
        End Function


		''' <summary>Creates the filter used for the foreign keys defined in EntityType.DocumentuseEntity</summary>
		''' <param name="contentuseInstance">EntityType.ContentuseEntity instance for foreign key ContentId</param>
        ''' <param name="documentInstance">EntityType.DocumentEntity instance for foreign key Id</param>
		''' <param name="fieldsToReturn">An array of IEntityField objects.</param>
		''' <returns>The filter expression to use for the retrieval</returns>
		Private Function CreateFilterUsingForeignKeys(contentuseInstance As IEntity, documentInstance As IEntity, fieldsToReturn As IEntityFields) As IPredicateExpression
			' Predicates added with Add are joined with And, so passing both instances matches
			' only rows that agree on both keys.
			Dim returnValue As IPredicateExpression = New PredicateExpression()
			If Not (contentuseInstance Is Nothing) Then
				' The field at position 0 is compared with the Righttype of the passed right, not
				' with its first field. Both the position and the property must follow the field
				' order of DocumentuseEntity. An instance that is not a ContentuseEntity makes
				' DirectCast throw.
				returnValue.Add(New FieldCompareValuePredicate(fieldsToReturn(0), ComparisonOperator.Equal, DirectCast(contentuseInstance, ContentuseEntity).Righttype))
			End If
			if Not (documentInstance Is Nothing) Then
				' The field at position 1 is compared with the document's Id. Passing any other
				' entity type throws at DirectCast.
				returnValue.Add(New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, DirectCast(documentInstance, DocumentEntity).Id))
			End If
			' The expression can be returned empty; callers then work on the whole table.
			return returnValue
		End Function

	End Class

End Namespace
