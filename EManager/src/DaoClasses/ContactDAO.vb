Imports System
Imports System.Data
Imports System.Data.Common

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports EManager.FactoryClasses
Imports EManager.HelperClasses
Imports EManager.DaoClasses

Namespace DaoClasses
	''' <summary>Generic DAO implementation for the ContactEntity.</summary>
	Public Class ContactDAO
		Inherits DaoBase
		''' <summary> CTor</summary>
			Public Sub New()
				' Each instance gets its own Firebird query engine. None means Contact rows are
				' never mapped to subtypes.
				MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.Firebird.DynamicQueryEngine(), InheritanceHierarchyType.None, "ContactEntity", New ContactEntityFactory())
			End Sub

		' CTor for inheritance queries.
		Friend Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory)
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
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ContactEntity)
			' selectFilter and relations are passed on unchanged. A filter on a related entity's
			' field needs that relation in relations.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


		''' <summary>Retrieves in the calling ContactCollection object all ContactEntity objects, using a relation of type 'm:m', which are related to the passed in ProjectsEntity through the 'Projectoutsource' relation</summary>
		''' <param name="containingTransaction">Transaction to execute the fetch in.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of the items to return.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		''' <param name="entityFactoryToUse">Factory to use for instantiating the entity objects in the collection</param>
		''' <param name="projectsInstance">the FK-field of this field is compared with value 'projectsInstance.Id'</param>
		''' <param name="pageNumber">the page number to retrieve when page size > 0</param>
		''' <param name="pageSize">the page size of the page</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiUsingProjectsCollectionViaProjectoutsource(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, projectsInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ContactEntity)
			Dim selectionBucket As RelationCollection = New RelationCollection()
			' This joins Contact to Projectoutsource through the Outsourceid relation and names
			' the joined table "Projectoutsource_".
			selectionBucket.Add(EntityClasses.ContactEntity.Relations.ProjectoutsourceEntityUsingOutsourceid, "Projectoutsource_")
			' The start alias must equal the alias given above so that Projects is joined from
			' that same aliased Projectoutsource table. Renaming one alias without the other
			' breaks the join chain.
			selectionBucket.Add(EntityClasses.ProjectoutsourceEntity.Relations.ProjectsEntityUsingProjectid, "Projectoutsource_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' projectsInstance must not be Nothing, since its Fields are read directly. The
			' predicate is built on the first field of that entity.
			filter.Add(New FieldCompareValuePredicate(projectsInstance.Fields(0), ComparisonOperator.Equal))
			' In this overload the base fetch applies pageNumber and pageSize together with the
			' joins above.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, selectionBucket, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling ContactCollection object all ContactEntity objects, using a relation of type 'm:m', which are related to the passed in ProjectsEntity through the 'Projectoutsource' relation</summary>
		''' <param name="containingTransaction">Transaction to execute the fetch in.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of the items to return.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		''' <param name="entityFactoryToUse">Factory to use for instantiating the entity objects in the collection</param>
		''' <param name="projectsInstance">the FK-field of this field is compared with value 'projectsInstance.Id'</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiUsingProjectsCollectionViaProjectoutsource(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, projectsInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ContactEntity)
			Dim selectionBucket As RelationCollection = New RelationCollection()
			' These are the same joins as in the paging overload. Keep both overloads in step when
			' the relation changes.
			selectionBucket.Add(EntityClasses.ContactEntity.Relations.ProjectoutsourceEntityUsingOutsourceid, "Projectoutsource_")
			selectionBucket.Add(EntityClasses.ProjectoutsourceEntity.Relations.ProjectsEntityUsingProjectid, "Projectoutsource_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			filter.Add(New FieldCompareValuePredicate(projectsInstance.Fields(0), ComparisonOperator.Equal))
			' This overload passes a prefetch path instead of paging values.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, selectionBucket, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in the calling ContactCollection object all ContactEntity objects, using a relation of type 'm:m', which are related to the passed in ReminderEntity through the 'Contactreminder' relation</summary>
		''' <param name="containingTransaction">Transaction to execute the fetch in.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of the items to return.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		''' <param name="entityFactoryToUse">Factory to use for instantiating the entity objects in the collection</param>
		''' <param name="reminderInstance">the FK-field of this field is compared with value 'reminderInstance.Id'</param>
		''' <param name="pageNumber">the page number to retrieve when page size > 0</param>
		''' <param name="pageSize">the page size of the page</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiUsingReminderCollectionViaContactreminder(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, reminderInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ContactEntity)
			Dim selectionBucket As RelationCollection = New RelationCollection()
			' This joins Contact to Contactreminder through Contactid and names the joined table
			' "Contactreminder_".
			selectionBucket.Add(EntityClasses.ContactEntity.Relations.ContactreminderEntityUsingContactid, "Contactreminder_")
			' The start alias must match "Contactreminder_" above so that Reminder is joined from
			' the aliased link table. Otherwise the chain breaks.
			selectionBucket.Add(EntityClasses.ContactreminderEntity.Relations.ReminderEntityUsingReminderid, "Contactreminder_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' reminderInstance must not be Nothing, since its Fields are read directly. The
			' predicate uses the first field of that entity.
			filter.Add(New FieldCompareValuePredicate(reminderInstance.Fields(0), ComparisonOperator.Equal))
			' Paging values go to the base fetch together with the joins above.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, selectionBucket, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling ContactCollection object all ContactEntity objects, using a relation of type 'm:m', which are related to the passed in ReminderEntity through the 'Contactreminder' relation</summary>
		''' <param name="containingTransaction">Transaction to execute the fetch in.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of the items to return.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		''' <param name="entityFactoryToUse">Factory to use for instantiating the entity objects in the collection</param>
		''' <param name="reminderInstance">the FK-field of this field is compared with value 'reminderInstance.Id'</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiUsingReminderCollectionViaContactreminder(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, reminderInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ContactEntity)
			Dim selectionBucket As RelationCollection = New RelationCollection()
			selectionBucket.Add(EntityClasses.ContactEntity.Relations.ContactreminderEntityUsingContactid, "Contactreminder_")
			' Keep these joins identical to the paging overload so both return the same contacts.
			selectionBucket.Add(EntityClasses.ContactreminderEntity.Relations.ReminderEntityUsingReminderid, "Contactreminder_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			filter.Add(New FieldCompareValuePredicate(reminderInstance.Fields(0), ComparisonOperator.Equal))
			' This overload passes a prefetch path instead of paging values.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, selectionBucket, prefetchPathToUse)
		End Function


		#Region "Custom DAO code"
    

		#End Region

		#Region "Class Property Declarations"
		#End Region		


		''' <summary>Override which determines the connection to use based on the passed in transaction and/or passsed in elements.</summary>
		''' <param name="transactionToUse">Transaction to use as the connection to use.</param>
		''' <returns>The connection to use when executing the query in this dao</returns>
		Protected Overrides Function DetermineConnectionToUse(transactionToUse As ITransaction) As IDbConnection
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates a DataAdapter object which is set up to execute queries for this type of element. </summary>
		''' <returns>ready to use dataadapter</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			Return DbUtils.CreateDataAdapter()
		End Function
	End Class
End Namespace
