Imports System
Imports System.Data
Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.Firebird

Namespace DaoClasses
	''' <summary>DAO class for table 'Outsourcetype'. Will hold all retrieval/persistence logic for entities of type 'OutsourcetypeEntity' in a database. </summary>
	Public Class OutsourcetypeDAO
		Inherits DaoBase
		
		''' <summary>CTor</summary>
		Public Sub New()
			' Outsourcetype is not in an inheritance hierarchy. This DAO has no GetMulti,
			' DeleteMulti or UpdateMulti filtered by foreign key, so rows are selected only
			' through the filter and relations the caller passes.
			MyBase.New(EManager.HelperClasses.InheritanceInfoProviderSingleton.GetInstance, New SD.LLBLGen.Pro.DQE.Firebird.DynamicQueryEngine(), SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType.None, "OutsourcetypeEntity", New FactoryClasses.OutsourcetypeEntityFactory())
		End Sub

		''' <summary>CTor with injectables.</summary>
		Friend Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory)
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary>Retrieves all objects as a databable. This database table is will always be a denormalized structure of the entity. The passed in filter determines which rows are loaded.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the returned elements. When Nothing no sorting is done.</param>
		''' <param name="selectFilter">Predicate expression which determines which rows are loaded. Only rows for which the expression evaluates to true are loaded when the query is executed</param>
		''' <param name="relations">RelationCollection which is needed to determine the joins which are needed to evaluate the expression in the filter.</param>
		''' <param name="pageNumber">The page number to retrieve when page size is set</param>
		''' <param name="pageSize">The page size to apply. When 0, no paging is applied</param>
		Public Overridable Overloads Function GetMultiAsDataTable(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, selectFilter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
			Dim fieldsToReturn As IEntityFields = FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.OutsourcetypeEntity)
			' selectFilter and relations reach the base unchanged. A pageSize of 0 turns paging
			' off, and pageNumber then has no effect.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>
		''' This is the same delegation to DbUtils as in the other DAOs, so the choice of connection
		''' stays consistent across them.
		''' </summary>
		Protected Overrides Function DetermineConnectionToUse(transactionToUse As ITransaction) As IDbConnection
			Return EManager.HelperClasses.DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary> Creates the DbDataAdapter object for use. This method is needed to allow for self servicing of DataAdapter objects in the Insert, Update and Delete methods on this DAO.</summary>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			Return EManager.HelperClasses.DbUtils.CreateDataAdapter()
		End Function

	End Class
End Namespace
