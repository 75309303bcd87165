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

    ''' <summary>Data Access Object (DAO) class for fetching and saving EntityType.DocumentEntity objects. Is able to save and fetch InheritanceHierarchyType.None, InheritanceHierarchyType.TargetPerEntityHierarchy and InheritanceHierarchyType.TargetPerEntity hierarchy factories.</summary>
	Public Class DocumentDAO
		Inherits DaoBase

		''' <summary>This constructor will use the InheritanceInfoProvider singleton as the provider for inheritance information, which has to be requested based on a persisted patch for the entity in the project, otherwise inheritance won't work properly.</summary>
		Public Sub New()
            ' Unlike the other DAOs here, documents are declared as a target-per-entity hierarchy.
            ' The base class uses the inheritance provider to decide which subtype each fetched
            ' row becomes. Setting this to None would make every row a plain DocumentEntity.
            MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New DynamicQueryEngine(), InheritanceHierarchyType.TargetPerEntityHierarchy, "DocumentEntity", New DocumentEntityFactory())
		End Sub

		''' <summary>Constructor for inheritance uses.</summary>
		Friend Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory)
			' The values are passed to the base unchanged. The caller supplies the hierarchy type,
			' so subtypes can reuse this DAO with their own factory.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub
		
		''' <summary>Retrieves in a DataTable a projection of fields in a set of EntityType.DocumentEntity objects fetched using the filter specified.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When paging is used, this value will be used as the page size.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, pass Nothing to leave the 
		''' resultset unsorted.</param>
		''' <param name="selectFilter">Predicate expression used to define the filter to apply.</param>
		''' <param name="relations">Set of relations to walk to construct to total query.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size used for paging.</param>
		Public Overridable Function GetMultiAsDataTable(maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, selectFilter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable

            ' Create an array of field references 
            Dim fieldsReturned as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.DocumentEntity)

			' The base builds the projection for the entity named in the constructor. With the
			' hierarchy type above, the query may also cover subtype tables.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
            
        End Function

		''' <summary>Retrieves a set of EntityType.DocumentEntity objects, using a relation the EntityType.DocumentEntity object has to EntityType.DocumentuseEntity objects, using the EntityType.ContentuseEntity object passed in.</summary>
		''' <remarks>The function is meant as Prefetch (alike) function, however the result is returned in <i>collectionToFill</i>.</remarks>
		''' <param name="containingTransaction">If the retrieval has to take place inside a transaction, pass a valid Transaction object, otherwise pass Nothing</param>
		''' <param name="collectionToFill">IEntityCollection to fill with the entity objects retrieved</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When paging is used, this value will be used as the page size.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, pass Nothing to leave the 
		''' resultset unsorted.</param>
		''' <param name="entityFactoryToUse">If the entitycollection is to be of a different type than the type specified by this entity, a factory of that entity should be passed. This parameter can be Nothing.</param>
        ''' <param name="contentuseInstance">EntityType.ContentuseEntity instance to be used as a filter in the relation EntityType.DocumentEntity - EntityType.DocumentuseEntity</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size used for paging.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
        Public Overloads Function GetMultiUsingContentuseCollectionViaDocumentuse(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, contentuseInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean

            ' Create an array of field references
            Dim fieldsReturned As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.DocumentEntity)

            ' Create a collection of relations to walk
            Dim relations As New RelationCollection()
            ' This is the reverse of the join used in ContentuseDAO. Documents join to Documentuse
            ' first, under the alias "Documentuse_", and the next relation has to start from that
            ' alias.
            relations.Add(DocumentEntity.Relations.DocumentuseEntityUsingContentid, "Documentuse_")
            ' The Contentuse side is left without an alias so the predicate on the passed right's
            ' field binds to it. The default inner join drops documents that have no usage row for
            ' that right.
            relations.Add(DocumentuseEntity.Relations.ContentuseEntityUsingDocumentright, "Documentuse_", String.Empty, JoinHint.None)

            ' Create a predicate (filter) based on fields
            Dim selectFilter As IPredicateExpression = New PredicateExpression()
            ' Only the first field of the passed right is compared, with its current value. A
            ' Nothing contentuseInstance throws here before any query runs.
            selectFilter.Add(New FieldCompareValuePredicate(contentuseInstance.Fields(0), ComparisonOperator.Equal))

            ' This paging overload and the prefetch overload below share the join path and filter,
            ' so keep them the same.
            Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)

        End Function

		''' <summary>Retrieves a set of EntityType.DocumentEntity objects, using a relation the EntityType.DocumentEntity object has to EntityType.DocumentuseEntity objects, using the EntityType.ContentuseEntity object passed in.</summary>
		''' <remarks>The function is meant as Prefetch (alike) function, however the result is returned in <i>collectionToFill</i>.</remarks>
		''' <param name="containingTransaction">If the retrieval has to take place inside a transaction, pass a valid Transaction object, otherwise pass Nothing</param>
		''' <param name="collectionToFill">IEntityCollection to fill with the entity objects retrieved</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When paging is used, this value will be used as the page size.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, pass Nothing to leave the 
		''' resultset unsorted.</param>
		''' <param name="entityFactoryToUse">If the entitycollection is to be of a different type than the type specified by this entity, a factory of that entity should be passed. This parameter can be Nothing.</param>
        ''' <param name="contentuseInstance">EntityType.ContentuseEntity instance to be used as a filter in the relation EntityType.DocumentEntity - EntityType.DocumentuseEntity</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use, to use for a hierarchical fetch.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
        Public Overloads Function GetMultiUsingContentuseCollectionViaDocumentuse(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, contentuseInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean

            ' Create an array of field references
            Dim fieldsReturned As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.DocumentEntity)

            ' Create a collection of relations to walk
            Dim relations As New RelationCollection()
            ' These are the same two joins and the same alias as the paging overload. The
            ' Documentuse join stays first.
            relations.Add(DocumentEntity.Relations.DocumentuseEntityUsingContentid, "Documentuse_")
            relations.Add(DocumentuseEntity.Relations.ContentuseEntityUsingDocumentright, "Documentuse_", String.Empty, JoinHint.None)

            ' Create a predicate (filter) based on fields
            Dim selectFilter As IPredicateExpression = New PredicateExpression()
            ' Compares the first field of the passed right, as in the paging overload. Nothing
            ' fails here as well.
            selectFilter.Add(New FieldCompareValuePredicate(contentuseInstance.Fields(0), ComparisonOperator.Equal))

            ' The prefetch path runs on the documents found through the usage table.
            Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)

        End Function
		
		''' <summary>Determines the connection to use based on the transaction to use (if any)</summary>
		''' <param name="transactionToUse">transaction to use</param>
		''' <returns>IDbConnection instance</returns>
		Protected Overrides Function DetermineConnectionToUse( transactionToUse As ITransaction ) As IDbConnection
			' Connections are resolved through DbUtils, as in every other DAO here.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function
		
		''' <summary>Creates a new DbDataAdapter instance.</summary>
		''' <returns>A new DbDataAdapter instance</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
            ' The adapter comes from DbUtils and matches the provider of that connection.
            Return DbUtils.CreateDataAdapter()
        End Function

	End Class

End Namespace
