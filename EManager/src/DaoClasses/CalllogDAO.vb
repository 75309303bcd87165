Imports System
Imports System.Data
Imports System.Data.Common

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports EManager.FactoryClasses
Imports EManager.HelperClasses
Imports EManager.DaoClasses

Namespace DaoClasses
	''' <summary>Generic DAO implementation for the CalllogEntity.</summary>
	Public Class CalllogDAO
		Inherits DaoBase
		''' <summary> CTor</summary>
			Public Sub New()
				' Every query from this instance runs through the Firebird query engine created
				' here. The inheritance provider is the shared singleton. None means Calllog rows
				' are never mapped to subtypes.
				MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.Firebird.DynamicQueryEngine(), InheritanceHierarchyType.None, "CalllogEntity", New CalllogEntityFactory())
			End Sub

		' CTor for inheritance queries.
		Friend Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory)
			' This lets code in the same assembly supply its own inheritance provider, query
			' engine and entity factory instead of the defaults above.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary>Retrieves in the calling CalllogCollection object all CalllogEntity objects which are related via a relation of type 'm:1' or '1:1' with the passed in ProjectoutsourceEntity.</summary>
		''' <param name="containingTransaction">Transaction to execute the fetch in.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of the items to return.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		''' <param name="entityFactoryToUse">Factory to use for instantiating the entity objects in the collection</param>
		''' <param name="Filter">Extra filter to limit the resultset</param>
		''' <param name="projectoutsourceInstance">ProjectoutsourceEntity instance which is the root of the entity graph to traverse.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMulti(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, Filter As IPredicateExpression, projectoutsourceInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean	
			' This is set before the fetch so the collection is filled through the caller's
			' factory. The value stays on this instance and is used by later calls.
			MyBase.EntityFactoryToUse = entityFactoryToUse
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.CalllogEntity)
			' When projectoutsourceInstance is Nothing the bucket starts empty, and only Filter,
			' if given, narrows the fetch.
			Dim bucket As IPredicateExpression = CreateFilterUsingForeignKeys(projectoutsourceInstance, fieldsToReturn)
			If Not (Filter Is Nothing) Then
				' AddWithAnd means the extra filter can only narrow the foreign-key match, never
				' widen it.
				bucket.AddWithAnd(Filter)
			End If
			Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, bucket, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves the entities directly as a datatable, not connected to entities. It will add the results to the passed in datatable, which could already contain rows. It won't clear the datatable before the actual fetch.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. Only used if elementsToReturn is between [1, maxnumber-of-elements-in-db]</param>
		''' <param name="selectFilter">The select filter to apply.</param>
		''' <param name="relations">The relations to walk.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Overridable Function GetMultiAsDataTable(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, selectFilter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.CalllogEntity)
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


		''' <summary>Deletes entities from the persistent storage using the relations specified during construction of this instance, and the filter specified. Deletes all entities related to the passed in ProjectoutsourceEntity</summary>
		''' <param name="containingTransaction">The transaction to perform this delete action in.</param>
		''' <param name="projectoutsourceInstance">The ProjectoutsourceEntity instance to which all entities have to be related.</param>
		''' <returns>Affected Rows</returns>
		Public Overloads Function DeleteMulti(containingTransaction As ITransaction, projectoutsourceInstance As IEntity) As Integer	
			Dim bucket As IPredicateExpression
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.CalllogEntity)
			' When projectoutsourceInstance is Nothing the bucket holds no predicate, so the
			' delete is not limited to any project outsource.
			bucket = CreateFilterUsingForeignKeys(projectoutsourceInstance, fieldsToReturn)
			Return MyBase.DeleteMulti(containingTransaction, bucket)
		End Function

		''' <summary>Updates in the persistent storage the entities found in the collection which were changed and match the filter supplied, using the relations specified during construction of this instance, and the filter specified. Updates all entities in the collection which are related to the passed in ProjectoutsourceEntity</summary>
		''' <param name="entityWithNewValues">entity fields object containing the new value(s) of the entities to update. Only changed fields will be used to update.</param>
		''' <param name="containingTransaction">The transaction to perform this update action in.</param>
		''' <param name="projectoutsourceInstance">The ProjectoutsourceEntity instance to which all entities have to be related.</param>
		''' <returns>Affected Rows</returns>
		Public Overloads Function UpdateMulti(entityWithNewValues As IEntity, containingTransaction As ITransaction, projectoutsourceInstance As IEntity) As Integer	
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.CalllogEntity)
			' The rule is the same as for the delete: a Nothing instance leaves the update
			' unrestricted by project outsource. The result is the affected row count, zero when
			' no row matched.
			Dim bucket As IPredicateExpression = CreateFilterUsingForeignKeys(projectoutsourceInstance, fieldsToReturn)
			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, bucket)
		End Function


		#Region "Custom DAO code"
    

		#End Region

		#Region "Class Property Declarations"
		#End Region		


		''' <summary>Override which determines the connection to use based on the passed in transaction and/or passsed in elements.</summary>
		''' <param name="transactionToUse">Transaction to use as the connection to use.</param>
		''' <returns>The connection to use when executing the query in this dao</returns>
		Protected Overrides Function DetermineConnectionToUse(transactionToUse As ITransaction) As IDbConnection
			' This is delegated so that each DAO here picks its connection from the transaction
			' the same way.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates a DataAdapter object which is set up to execute queries for this type of element. </summary>
		''' <returns>ready to use dataadapter</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			' Adapter creation is delegated so each DAO here shares one adapter setup.
			Return DbUtils.CreateDataAdapter()
		End Function

		''' <summary>Creates the filter using the foreign key fields in the entity passed and any conflicting filters in the other buckets.</summary>
		''' <param name="projectoutsourceInstance">Related entity to use for filter construction.</param>
		''' <param name="fieldsToReturn">The fields to return.</param>
		''' <returns>predicate bucket containing the filter expressions which filters the related entities to the projectoutsourceInstance instance</returns>
		Private Function CreateFilterUsingForeignKeys(projectoutsourceInstance As IEntity, fieldsToReturn As IEntityFields) As IPredicateExpression
			' A new expression is built on each call, so predicates from one call never carry into
			' the next.
			Dim bucket As IPredicateExpression = New PredicateExpression()
			If Not (projectoutsourceInstance Is Nothing) Then
				' CType throws InvalidCastException when the instance is not a
				' ProjectoutsourceEntity. The match is ProjectoutsourceId equal to that entity's
				' Id.
				bucket.Add(New FieldCompareValuePredicate(fieldsToReturn(CalllogFieldIndex.ProjectoutsourceId), ComparisonOperator.Equal, CType(projectoutsourceInstance, EntityClasses.ProjectoutsourceEntity).Id))
			End If
			Return bucket
		End Function
	End Class
End Namespace
