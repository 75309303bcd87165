Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Common

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.Firebird

Imports EManager.HelperClasses
Imports EManager.FactoryClasses
Imports EManager.RelationClasses

Namespace DaoClasses
	
	''' <summary>Data Access Object class for fetching and saving EntityType.NicheEntity objects.</summary>
	Public Class NicheDAO
		Inherits DaoBase

		''' <summary>This constructor will use the InheritanceInfoProvider singleton as the provider for inheritance information, which has to be requested based on a persisted patch for the entity in the project, otherwise inheritance won't work properly.</summary>
		Public Sub New()
			' Niche categories are a plain entity with no inheritance, fetched through this
			' factory.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New DynamicQueryEngine(), InheritanceHierarchyType.None, "NicheEntity", New NicheEntityFactory())
		End Sub

		''' <summary>Constructor for inheritance uses.</summary>
		Friend Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory)
			' The values are passed to the base unchanged.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub
		
		''' <summary>Retrieves in a DataTable a projection of fields in a set of EntityType.NicheEntity objects fetched using the filter specified.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When paging is used, this value will be used as the page size.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, pass Nothing to leave the 
		''' resultset unsorted.</param>
		''' <param name="selectFilter">Predicate expression used to define the filter to apply.</param>
		''' <param name="relations">Set of relations to walk to construct to total query.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size used for paging.</param>
		Public Overridable Function GetMultiAsDataTable(maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, selectFilter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable

            ' Create an array of field references 
            Dim fieldsReturned as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.NicheEntity)

			' The base builds the projection for the entity named in the constructor. The filter,
			' relations and paging pass through unchanged.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
            
        End Function

		
		''' <summary>Determines the connection to use based on the transaction to use (if any)</summary>
		''' <param name="transactionToUse">transaction to use</param>
		''' <returns>IDbConnection instance</returns>
		Protected Overrides Function DetermineConnectionToUse( transactionToUse As ITransaction ) As IDbConnection
			' Connections come from DbUtils, as in every DAO here.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function
		
		''' <summary>Creates a new DbDataAdapter instance.</summary>
		''' <returns>A new DbDataAdapter instance</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
            ' The adapter comes from DbUtils to match that connection's provider.
            Return DbUtils.CreateDataAdapter()
        End Function

	End Class

End Namespace
