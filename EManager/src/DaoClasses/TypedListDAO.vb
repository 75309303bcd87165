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
	''' Specialized DAO class which is used for TypedLists, dedicated DAO class for TypedListDAO instances
	''' </summary>
	Public Class TypedListDAO
		Inherits DaoBase

#Region "Class Member Declarations"
#End Region

		''' <summary> CTor</summary>
		Public Sub New()
			' Typed lists can span several entities, so no entity name and no entity factory are
			' passed (String.Empty and Nothing). The Firebird query engine builds the SQL, and no
			' inheritance hierarchy applies.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.Firebird.DynamicQueryEngine(), InheritanceHierarchyType.None, String.Empty, Nothing)
		End Sub

		''' <summary>Gets a datatable with the result of a typedlist fetch. Only available in DAO classes for typed lists.</summary>
		''' <param name="fieldsToReturn">all fields with an alias which have to be retrieved from the db.</param>
		''' <param name="tableToFill">The table to fill. It will be cleared before use.</param>
		''' <param name="maxNumberOfItemsToReturn">the maximum amount of items to return with this retrieval query. 0 equals unlimited.</param>
		''' <param name="sortClauses">The sort clause, how the resultset should be sorted.</param>
		''' <param name="selectFilter">the filter to apply, i.e. the where clause.</param>
		''' <param name="relations">The set of relations necessary to join the various targets together and to filter using the filter.</param>
		''' <param name="allowDuplicates">Determines whether the query produced will filter out duplicates. If true, duplicates will be removed, otherwise they won't. Filtering them out (leaving this parameter to false, the default) will impose a performance penalty, so don't activate it if you're sure there aren't duplicates.</param>
		''' <param name="groupByClause">A custom, user-specified GROUP BY clause. Not always used.</param>
		''' <param name="transactionToUse">the transaction object to use for executing this fetch query. Can be Nothing. </param>
		''' <param name="pageNumber">Page number to retrieve. Leave to zero to disable paging.</param>
		''' <param name="pageSize">Page size of the page to retrieve. Leave to zero to disable paging.</param>
		''' <returns>The result of the fetch action</returns>
		Public Function GetMultiAsDataTable(ByVal fieldsToReturn As IEntityFields, ByVal tableToFill As DataTable, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal allowDuplicates As Boolean, ByVal groupByClause As IGroupByCollection, ByVal transactionToUse As ITransaction, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The caller supplies the field set, because no single entity defines the columns of a
			' typed list. A maxNumberOfItemsToReturn of 0 means no limit, and page values left at
			' zero disable paging.
			Return MyBase.PerformGetMultiAsDataTableAction(fieldsToReturn, tableToFill, maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, allowDuplicates, groupByClause, transactionToUse, pageNumber, pageSize)
		End Function

#Region "Custom TypedListDAO code"
#End Region


#Region "Included code"
#End Region

		''' <summary>Determines the connection to use.</summary>
		''' <returns>the connection to use</returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			' Connection choice is left to DbUtils so every DAO in this layer resolves connections
			' the same way. The transaction is passed on as given and may be Nothing.
			Return HelperClasses.DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function


		''' <summary>Creates a new DataAdapterObject</summary>
		''' <returns>the new DataAdapter object</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			' Adapter creation also goes through DbUtils, shared with the other DAOs of this
			' layer.
			Return HelperClasses.DbUtils.CreateDataAdapter()
		End Function
	End Class
End Namespace
