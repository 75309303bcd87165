Imports System
Imports System.Collections
Imports System.Data
Imports System.Data.Common

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports EManager.FactoryClasses
Imports EManager.DaoClasses
Imports EManager.RelationClasses
Imports EManager.HelperClasses
Imports EManager.EntityClasses

Namespace DaoClasses
	''' <summary>
	''' Specialized DAO class for entity Website.
	''' </summary>
	Public Class WebsiteDAO
		Inherits DaoBase

#Region "Class Member Declarations"
#End Region

		''' <summary>CTor</summary>
		Public Sub New()
			' The entity name and factory make fetched rows come back as WebsiteEntity instances.
			' Website is not part of an inheritance hierarchy.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.Firebird.DynamicQueryEngine(), InheritanceHierarchyType.None, "WebsiteEntity", New EManager.FactoryClasses.WebsiteEntityFactory())
		End Sub

		''' <summary>CTor, only used for inheritance, by derived DAO classes. Not for public use.</summary>
		''' <param name="inheritanceInfoProviderToUse">inheritance info provider to use for this WebsiteDAO instance</param>
		''' <param name="dqeToUse">dynamic query engine to use for this WebsiteDAO instance</param>
		''' <param name="typeOfInheritance">the inheritance hierarchy type (if any) to use by this WebsiteDAO instance, specified as InheritanceHierarchyType value.</param>
		''' <param name="entityName">Name of the entity this DAO is for. Used for deriving classes.</param>
		''' <param name="entityFactory">Factory to produce entity objects. Used for DAO classes in inheritance hierarchies.</param>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			' This constructor is Friend, so only code in this assembly can choose another query
			' engine, hierarchy type or factory. Every argument goes unchanged to DaoBase.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary>Gets a datatable with the result of a typedlist fetch.</summary>
		''' <param name="maxNumberOfItemsToReturn">the maximum amount of items to return with this retrieval query. 0 equals unlimited.</param>
		''' <param name="sortClauses">The sort clause, how the resultset should be sorted.</param>
		''' <param name="selectFilter">the filter to apply, i.e. the where clause.</param>
		''' <param name="relations">The set of relations necessary to join the various targets together and to filter using the filter.</param>
		''' <param name="pageNumber">Page number to retrieve. Leave to zero to disable paging.</param>
		''' <param name="pageSize">Page size of the page to retrieve. Leave to zero to disable paging.</param>
		''' <returns>The filled datatable</returns>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.WebsiteEntity)
			' This returns a new DataTable instead of filling one the caller passes in. A
			' maxNumberOfItemsToReturn of 0 means no limit, and page values left at zero disable
			' paging.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


#Region "Included code"
#End Region

		''' <summary>Determines the connection to use.</summary>
		''' <returns>the connection to use</returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			' Connection choice is left to DbUtils, the same as in the other DAOs. The transaction
			' may be Nothing.
			Return HelperClasses.DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function


		''' <summary>Creates a new DataAdapterObject</summary>
		''' <returns>the new DataAdapter object</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			' The adapter comes from DbUtils, shared with the other DAOs of this layer.
			Return HelperClasses.DbUtils.CreateDataAdapter()
		End Function
	End Class
End Namespace
