' Reads rows for the entity named AppinfoEntity, with SQL produced by the Firebird dynamic query
' engine and no inheritance hierarchy. Its DataTable fetch hands the caller's limit, sort, filter,
' relations and paging to the base class. Creating connections and data adapters is left to
' DbUtils.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports EManager.EntityClasses
Imports EManager.FactoryClasses
Imports EManager.RelationClasses
Imports EManager.CollectionClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.HelperClasses

Namespace DaoClasses
	Public Class AppinfoDAO
		Inherits DaoBase

		Public sub New()
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance, new SD.LLBLGen.Pro.DQE.Firebird.DynamicQueryEngine, InheritanceHierarchyType.None, "AppinfoEntity", new AppinfoEntityFactory())
		End sub

		''' <summary>
		''' The Friend constructor lets code in this assembly choose another query engine, factory
		''' or inheritance setup.
		''' </summary>
		Friend sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable

			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AppinfoEntity)
	
			' The arguments pass straight through in the same order.
			Return PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			' Connection choice is passed to DbUtils together with the given transaction.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		Protected Overrides Function CreateDataAdapter() As System.Data.Common.DbDataAdapter
			Return DbUtils.CreateDataAdapter()
		End Function
	End Class
End Namespace
