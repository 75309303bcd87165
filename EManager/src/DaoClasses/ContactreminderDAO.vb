Imports System
Imports System.Data
Imports System.Data.Common

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports EManager.FactoryClasses
Imports EManager.HelperClasses
Imports EManager.DaoClasses

Namespace DaoClasses
	''' <summary>Generic DAO implementation for the ContactreminderEntity.</summary>
	Public Class ContactreminderDAO
		Inherits DaoBase
		''' <summary> CTor</summary>
			Public Sub New()
				' The Firebird query engine is created per instance. None means link rows are
				' never mapped to subtypes.
				MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.Firebird.DynamicQueryEngine(), InheritanceHierarchyType.None, "ContactreminderEntity", New ContactreminderEntityFactory())
			End Sub

		' CTor for inheritance queries.
		Friend Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory)
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary>Retrieves in the calling ContactreminderCollection object all ContactreminderEntity objects which are related via a relation of type 'm:1' or '1:1' with the passed in ContactEntity and which are related via a relation of type 'm:1' or '1:1' with the passed in ReminderEntity.</summary>
		''' <param name="containingTransaction">Transaction to execute the fetch in.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of the items to return.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		''' <param name="entityFactoryToUse">Factory to use for instantiating the entity objects in the collection</param>
		''' <param name="Filter">Extra filter to limit the resultset</param>
		''' <param name="contactInstance">ContactEntity instance which is the root of the entity graph to traverse.</param>
		''' <param name="reminderInstance">ReminderEntity instance which is the root of the entity graph to traverse.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMulti(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, Filter As IPredicateExpression, contactInstance As IEntity, reminderInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean	
			' This is set before the fetch so the caller's factory builds the entities. The value
			' stays on this instance for later calls.
			MyBase.EntityFactoryToUse = entityFactoryToUse
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ContactreminderEntity)
			' Each instance that is not Nothing adds one condition. When both are Nothing the
			' bucket is empty and only Filter, if any, narrows the fetch.
			Dim bucket As IPredicateExpression = CreateFilterUsingForeignKeys(contactInstance, reminderInstance, fieldsToReturn)
			If Not (Filter Is Nothing) Then
				' AddWithAnd lets the extra filter narrow the foreign-key match but never widen
				' it.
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
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ContactreminderEntity)
			' Arguments go to the base unchanged. A filter on Contact or Reminder fields needs the
			' matching relation in relations.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


		''' <summary>Deletes entities from the persistent storage using the relations specified during construction of this instance, and the filter specified. Deletes all entities related to the passed in ContactEntity and the passed in ReminderEntity</summary>
		''' <param name="containingTransaction">The transaction to perform this delete action in.</param>
		''' <param name="contactInstance">The ContactEntity instance to which all entities have to be related.</param>
		''' <param name="reminderInstance">The ReminderEntity instance to which all entities have to be related.</param>
		''' <returns>Affected Rows</returns>
		Public Overloads Function DeleteMulti(containingTransaction As ITransaction, contactInstance As IEntity, reminderInstance As IEntity) As Integer	
			Dim bucket As IPredicateExpression
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ContactreminderEntity)
			' With only contactInstance set, every link of that contact is deleted whatever the
			' reminder. With both Nothing, nothing narrows the delete.
			bucket = CreateFilterUsingForeignKeys(contactInstance, reminderInstance, fieldsToReturn)
			Return MyBase.DeleteMulti(containingTransaction, bucket)
		End Function

		''' <summary>Updates in the persistent storage the entities found in the collection which were changed and match the filter supplied, using the relations specified during construction of this instance, and the filter specified. Updates all entities in the collection which are related to the passed in ContactEntity and the passed in ReminderEntity</summary>
		''' <param name="entityWithNewValues">entity fields object containing the new value(s) of the entities to update. Only changed fields will be used to update.</param>
		''' <param name="containingTransaction">The transaction to perform this update action in.</param>
		''' <param name="contactInstance">The ContactEntity instance to which all entities have to be related.</param>
		''' <param name="reminderInstance">The ReminderEntity instance to which all entities have to be related.</param>
		''' <returns>Affected Rows</returns>
		Public Overloads Function UpdateMulti(entityWithNewValues As IEntity, containingTransaction As ITransaction, contactInstance As IEntity, reminderInstance As IEntity) As Integer	
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ContactreminderEntity)
			' Filtering follows the same rules as the delete: each Nothing instance drops its
			' condition. The result is the affected row count, zero when no row matched.
			Dim bucket As IPredicateExpression = CreateFilterUsingForeignKeys(contactInstance, reminderInstance, fieldsToReturn)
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
			' This is delegated so connection choice stays the same across all DAOs here.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates a DataAdapter object which is set up to execute queries for this type of element. </summary>
		''' <returns>ready to use dataadapter</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			Return DbUtils.CreateDataAdapter()
		End Function

		''' <summary>Creates the filter using the foreign key fields in the entity passed and any conflicting filters in the other buckets.</summary>
		''' <param name="contactInstance">Related entity to use for filter construction.</param>
		''' <param name="reminderInstance">Related entity to use for filter construction.</param>
		''' <param name="fieldsToReturn">The fields to return.</param>
		''' <returns>predicate bucket containing the filter expressions which filters the related entities to the contactInstance instance and the reminderInstance instance</returns>
		Private Function CreateFilterUsingForeignKeys(contactInstance As IEntity, reminderInstance As IEntity, fieldsToReturn As IEntityFields) As IPredicateExpression
			' A new expression per call keeps predicates from carrying over between calls.
			Dim bucket As IPredicateExpression = New PredicateExpression()
			If Not (contactInstance Is Nothing) Then
				' Add joins predicates with AND, so when both instances are set a row must match
				' both ids. CType throws InvalidCastException when the instance is not a
				' ContactEntity.
				bucket.Add(New FieldCompareValuePredicate(fieldsToReturn(ContactreminderFieldIndex.ContactId), ComparisonOperator.Equal, CType(contactInstance, EntityClasses.ContactEntity).Id))
			End If
			If Not (reminderInstance Is Nothing) Then
				' CType throws InvalidCastException when the instance is not a ReminderEntity. The
				' match is ReminderId equal to that entity's Id.
				bucket.Add(New FieldCompareValuePredicate(fieldsToReturn(ContactreminderFieldIndex.ReminderId), ComparisonOperator.Equal, CType(reminderInstance, EntityClasses.ReminderEntity).Id))
			End If
			Return bucket
		End Function
	End Class
End Namespace
