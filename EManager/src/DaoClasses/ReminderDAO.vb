Imports System
Imports System.Data
Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.Firebird
Imports EManager.EntityClasses

Namespace DaoClasses
	''' <summary>DAO class for table 'Reminder'. Will hold all retrieval/persistence logic for entities of type 'ReminderEntity' in a database. </summary>
	Public Class ReminderDAO
		Inherits DaoBase
		
		''' <summary>CTor</summary>
		Public Sub New()
			' Reminder is not in an inheritance hierarchy, hence InheritanceHierarchyType.None.
			MyBase.New(EManager.HelperClasses.InheritanceInfoProviderSingleton.GetInstance, New SD.LLBLGen.Pro.DQE.Firebird.DynamicQueryEngine(), SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType.None, "ReminderEntity", New FactoryClasses.ReminderEntityFactory())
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
			Dim fieldsToReturn As IEntityFields = FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ReminderEntity)
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling ReminderDAO instance all Reminder entities, using the relations specified in the parameters.</summary>
		''' <param name="containingTransaction">The Transaction object to use for executing the query. Can be Nothing if no transaction is used.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the returned elements. When Nothing no sorting is performed.</param>
		''' <param name="entityFactoryToUse">Factory to use while creating entity objects</param>
		''' <param name="contactInstance">Instance of 'Contact' to use for related entity retrieval using the 'Contactreminder' relation collection</param>
		''' <param name="pageNumber">The page number to retrieve when page size is set</param>
		''' <param name="pageSize">The page size to apply. When 0, no paging is applied.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiUsingContactCollectionViaContactreminder(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, contactInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ReminderEntity)
			Dim relations As RelationCollection = New RelationCollection()
			' Joins Reminder to Contactreminder under the alias "Contactreminder_". The Contact
			' relation below starts from the same alias, so the two must be changed together.
			relations.Add(ReminderEntity.Relations.ContactreminderEntityUsingReminderid, "Contactreminder_")
			' The empty end alias leaves the Contact table unaliased, and the contact field in the
			' filter refers to that table.
			relations.Add(ContactreminderEntity.Relations.ContactEntityUsingContactid, "Contactreminder_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' No value is passed, so the predicate compares against the current value of field 0
			' of contactInstance. A Nothing contactInstance throws NullReferenceException here.
			filter.Add(New FieldCompareValuePredicate(contactInstance.Fields(0), ComparisonOperator.Equal))
			' Calls the base GetMulti overload with relations and paging. A pageSize of 0 fetches
			' without paging.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling ReminderDAO instance all Reminder entities, using the relations specified in the parameters.</summary>
		''' <param name="containingTransaction">The Transaction object to use for executing the query. Can be Nothing if no transaction is used.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the returned elements. When Nothing no sorting is performed.</param>
		''' <param name="entityFactoryToUse">Factory to use while creating entity objects</param>
		''' <param name="contactInstance">Instance of 'Contact' to use for related entity retrieval using the 'Contactreminder' relation collection</param>
		''' <param name="prefetchPathToUse">IPrefetchPath implementation which will direct which elements have to be eagerly loaded after the entities have been retrieved.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiUsingContactCollectionViaContactreminder(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, contactInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ReminderEntity)
			Dim relations As RelationCollection = New RelationCollection()
			' The alias must match the start alias of the Contact relation on the next line.
			relations.Add(ReminderEntity.Relations.ContactreminderEntityUsingReminderid, "Contactreminder_")
			relations.Add(ContactreminderEntity.Relations.ContactEntityUsingContactid, "Contactreminder_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' This is the same contact filter as in the paging overload, and contactInstance must
			' not be Nothing.
			filter.Add(New FieldCompareValuePredicate(contactInstance.Fields(0), ComparisonOperator.Equal))
			' Passes a prefetch path instead of paging arguments, so related elements are loaded
			' after the Reminder rows are fetched.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>
		''' Delegates to DbUtils so connection choice matches the other DAOs.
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
