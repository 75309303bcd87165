Imports System
Imports System.Data
Imports System.Data.Common

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports EManager.FactoryClasses
Imports EManager.HelperClasses
Imports EManager.DaoClasses

Namespace DaoClasses
	''' <summary>Generic DAO implementation for the CategoryEntity.</summary>
	Public Class CategoryDAO
		Inherits DaoBase
		''' <summary> CTor</summary>
			Public Sub New()
				' The Firebird query engine is created per instance and the inheritance provider
				' is shared. None means Category rows are never mapped to subtypes.
				MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.Firebird.DynamicQueryEngine(), InheritanceHierarchyType.None, "CategoryEntity", New CategoryEntityFactory())
			End Sub

		' CTor for inheritance queries.
		Friend Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory)
			' This lets code in the same assembly pass its own provider, query engine and factory.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary>Retrieves the entities directly as a datatable, not connected to entities. It will add the results to the passed in datatable, which could already contain rows. It won't clear the datatable before the actual fetch.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. Only used if elementsToReturn is between [1, maxnumber-of-elements-in-db]</param>
		''' <param name="selectFilter">The select filter to apply.</param>
		''' <param name="relations">The relations to walk.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Overridable Function GetMultiAsDataTable(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, selectFilter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.CategoryEntity)
			' selectFilter and relations go to the base unchanged. A filter on another entity's
			' field needs the matching relation in relations.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


		#Region "Custom DAO code"
    

		#End Region

		#Region "Class Property Declarations"
		#End Region		


		''' <summary>Override which determines the connection to use based on the passed in transaction and/or passsed in elements.</summary>
		''' <param name="transactionToUse">Transaction to use as the connection to use.</param>
		''' <returns>The connection to use when executing the query in this dao</returns>
		Protected Overrides Function DetermineConnectionToUse(transactionToUse As ITransaction) As IDbConnection
			' This is delegated so connection choice stays the same across all DAOs here.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates a DataAdapter object which is set up to execute queries for this type of element. </summary>
		''' <returns>ready to use dataadapter</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			' This is delegated so each DAO here shares one adapter setup.
			Return DbUtils.CreateDataAdapter()
		End Function
	End Class
End Namespace
