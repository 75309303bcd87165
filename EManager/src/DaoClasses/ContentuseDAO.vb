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

    ''' <summary>Data Access Object class for fetching and saving EntityType.ContentuseEntity objects.</summary>
	Public Class ContentuseDAO
		Inherits DaoBase

		''' <summary>This constructor will use the InheritanceInfoProvider singleton as the provider for inheritance information, which has to be requested based on a persisted patch for the entity in the project, otherwise inheritance won't work properly.</summary>
		Public Sub New()
			' Contentuse is registered as a plain entity with no inheritance. Every fetched row
			' becomes a ContentuseEntity built by this factory. The entity name string and the
			' factory must name the same entity.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New DynamicQueryEngine(), InheritanceHierarchyType.None, "ContentuseEntity", New ContentuseEntityFactory())
		End Sub

		''' <summary>Constructor for inheritance uses.</summary>
		Friend Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory)
			' This constructor lets code in the same assembly choose the query engine, hierarchy
			' type and factory. It passes them to the base unchanged, with no defaults filled in.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub
		
		''' <summary>Retrieves in a DataTable a projection of fields in a set of EntityType.ContentuseEntity objects fetched using the filter specified.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When paging is used, this value will be used as the page size.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, pass Nothing to leave the 
		''' resultset unsorted.</param>
		''' <param name="selectFilter">Predicate expression used to define the filter to apply.</param>
		''' <param name="relations">Set of relations to walk to construct to total query.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size used for paging.</param>
		Public Overridable Function GetMultiAsDataTable(maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, selectFilter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable

            ' Create an array of field references 
            Dim fieldsReturned as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ContentuseEntity)

			' The projection, filter, relations and paging are all built by the base class from
			' the entity given in the constructor. A filter may refer to fields of related
			' entities only if the matching relations are passed as well.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
            
        End Function

		''' <summary>Retrieves a set of EntityType.ContentuseEntity objects, using a relation the EntityType.ContentuseEntity object has to EntityType.DocumentuseEntity objects, using the EntityType.DocumentEntity object passed in.</summary>
		''' <remarks>The function is meant as Prefetch (alike) function, however the result is returned in <i>collectionToFill</i>.</remarks>
		''' <param name="containingTransaction">If the retrieval has to take place inside a transaction, pass a valid Transaction object, otherwise pass Nothing</param>
		''' <param name="collectionToFill">IEntityCollection to fill with the entity objects retrieved</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When paging is used, this value will be used as the page size.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, pass Nothing to leave the 
		''' resultset unsorted.</param>
		''' <param name="entityFactoryToUse">If the entitycollection is to be of a different type than the type specified by this entity, a factory of that entity should be passed. This parameter can be Nothing.</param>
        ''' <param name="documentInstance">EntityType.DocumentEntity instance to be used as a filter in the relation EntityType.ContentuseEntity - EntityType.DocumentuseEntity</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size used for paging.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overloads Function GetMultiUsingDocumentCollectionViaDocumentuse( containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, documentInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean

            ' Create an array of field references
            Dim fieldsReturned as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ContentuseEntity)

            ' Create a collection of relations to walk
            Dim relations as New RelationCollection()    
            ' The alias "Documentuse_" names the shared usage table. The second relation starts
            ' from the same alias, so both joins go through one Documentuse row. Keep this
            ' relation first: the second join needs the aliased Documentuse table to be already in
            ' the query.
            relations.Add(ContentuseEntity.Relations.DocumentuseEntityUsingDocumentright, "Documentuse_")
            ' String.Empty leaves the Document table without an alias, so the predicate built from
            ' the document's fields below binds to it. JoinHint.None keeps the default inner join,
            ' so a right with no usage row for the document is not returned.
            relations.Add(DocumentuseEntity.Relations.DocumentEntityUsingContentid, "Documentuse_", String.Empty, JoinHint.None)

            ' Create a predicate (filter) based on fields
            Dim selectFilter as IPredicateExpression = New PredicateExpression()
            ' Only the first field of the passed document is compared, using the value that field
            ' currently holds on that instance. A Nothing documentInstance fails here before any
            ' query runs.
            selectFilter.Add(New FieldCompareValuePredicate(documentInstance.Fields(0), ComparisonOperator.Equal))

		    ' This paging overload and the prefetch overload build the same joins and the same
		    ' filter. A change to the join path or the filter has to be made in both.
		    Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)

		End Function

		''' <summary>Retrieves a set of EntityType.ContentuseEntity objects, using a relation the EntityType.ContentuseEntity object has to EntityType.DocumentuseEntity objects, using the EntityType.DocumentEntity object passed in.</summary>
		''' <remarks>The function is meant as Prefetch (alike) function, however the result is returned in <i>collectionToFill</i>.</remarks>
		''' <param name="containingTransaction">If the retrieval has to take place inside a transaction, pass a valid Transaction object, otherwise pass Nothing</param>
		''' <param name="collectionToFill">IEntityCollection to fill with the entity objects retrieved</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When paging is used, this value will be used as the page size.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, pass Nothing to leave the 
		''' resultset unsorted.</param>
		''' <param name="entityFactoryToUse">If the entitycollection is to be of a different type than the type specified by this entity, a factory of that entity should be passed. This parameter can be Nothing.</param>
        ''' <param name="documentInstance">EntityType.DocumentEntity instance to be used as a filter in the relation EntityType.ContentuseEntity - EntityType.DocumentuseEntity</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use, to use for a hierarchical fetch.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overloads Function GetMultiUsingDocumentCollectionViaDocumentuse( containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, documentInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean

            ' Create an array of field references
            Dim fieldsReturned as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ContentuseEntity)

            ' Create a collection of relations to walk
            Dim relations as New RelationCollection()    
            ' The joins and alias match the paging overload. Only the paging arguments are
            ' replaced by a prefetch path.
            relations.Add(ContentuseEntity.Relations.DocumentuseEntityUsingDocumentright, "Documentuse_")
            relations.Add(DocumentuseEntity.Relations.DocumentEntityUsingContentid, "Documentuse_", String.Empty, JoinHint.None)

            ' Create a predicate (filter) based on fields
            Dim selectFilter as IPredicateExpression = New PredicateExpression()
            ' Uses the first field of the passed document, as in the paging overload. Nothing
            ' fails here too.
            selectFilter.Add(New FieldCompareValuePredicate(documentInstance.Fields(0), ComparisonOperator.Equal))

		    ' The prefetch path is applied to the rights found through the join, not to the
		    ' document passed in.
		    Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)

		End Function
		
		''' <summary>Determines the connection to use based on the transaction to use (if any)</summary>
		''' <param name="transactionToUse">transaction to use</param>
		''' <returns>IDbConnection instance</returns>
		Protected Overrides Function DetermineConnectionToUse( transactionToUse As ITransaction ) As IDbConnection
			' Every DAO in this layer gets its connection through DbUtils. Connections used with
			' or without a transaction are therefore chosen in one place.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function
		
		''' <summary>Creates a new DbDataAdapter instance.</summary>
		''' <returns>A new DbDataAdapter instance</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
            ' The adapter also comes from DbUtils, so it belongs to the same provider as the
            ' connection from DetermineConnectionToUse.
            Return DbUtils.CreateDataAdapter()
        End Function

	End Class

End Namespace
