Imports System
Imports System.Data
Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.Firebird
Imports EManager.EntityClasses

Namespace DaoClasses
	''' <summary>DAO class for table 'Projectoutsource'. Will hold all retrieval/persistence logic for entities of type 'ProjectoutsourceEntity' in a database. </summary>
	Public Class ProjectoutsourceDAO
		Inherits DaoBase
		
		''' <summary>CTor</summary>
		Public Sub New()
			' The entity name and the factory both refer to ProjectoutsourceEntity. There is no
			' inheritance hierarchy.
			MyBase.New(EManager.HelperClasses.InheritanceInfoProviderSingleton.GetInstance, New SD.LLBLGen.Pro.DQE.Firebird.DynamicQueryEngine(), SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType.None, "ProjectoutsourceEntity", New FactoryClasses.ProjectoutsourceEntityFactory())
		End Sub

		''' <summary>CTor with injectables.</summary>
		Friend Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory)
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary>Retrieves in the calling ProjectoutsourceDAO instance all Projectoutsource entities, using the relations specified in the parameters.</summary>
		''' <param name="containingTransaction">The Transaction object to use for executing the query. Can be Nothing if no transaction is used.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the returned elements. When Nothing no sorting is performed.</param>
		''' <param name="entityFactoryToUse">Factory to use while creating entity objects</param>
		''' <param name="contactInstance">Foreign key filter</param>
		''' <param name="projectsInstance">Foreign key filter</param>
		''' <param name="Filter">Extra filter to limit the elements to load.</param>
		''' <param name="pageNumber">The page number to retrieve when page size is set</param>
		''' <param name="pageSize">The page size to apply. When 0, no paging is applied.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMulti(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, Filter As IPredicateExpression, contactInstance As IEntity, projectsInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
			' Set before the fetch so the entities are built by the caller's factory.
			Me.EntityFactoryToUse = entityFactoryToUse
			Dim fieldsToReturn As IEntityFields = FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ProjectoutsourceEntity)
			' Either instance may be Nothing. Each instance that is given adds one equality
			' condition, and with both Nothing the filter is empty.
			Dim filterUsingForeignKeys As IPredicateExpression = CreateFilterUsingForeignKeys(contactInstance, projectsInstance, fieldsToReturn)
			' The extra filter is joined with AND onto the foreign key conditions.
			If Filter IsNot Nothing Then
				' extra filter elements: add it to our internal filter.
				filterUsingForeignKeys.AddWithAnd(Filter)
			End If
			' We're ready to fetch the entities requested.
			Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, filterUsingForeignKeys, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves all objects as a databable. This database table is will always be a denormalized structure of the entity. The passed in filter determines which rows are loaded.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the returned elements. When Nothing no sorting is done.</param>
		''' <param name="selectFilter">Predicate expression which determines which rows are loaded. Only rows for which the expression evaluates to true are loaded when the query is executed</param>
		''' <param name="relations">RelationCollection which is needed to determine the joins which are needed to evaluate the expression in the filter.</param>
		''' <param name="pageNumber">The page number to retrieve when page size is set</param>
		''' <param name="pageSize">The page size to apply. When 0, no paging is applied</param>
		Public Overridable Overloads Function GetMultiAsDataTable(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, selectFilter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
			Dim fieldsToReturn As IEntityFields = FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ProjectoutsourceEntity)
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Deletes from the DB a set of objects which are related to the passed in foreign key field values. All entities of type 'ProjectoutsourceEntity' which meet the predicate specified are deleted as well.</summary>
		''' <param name="containingTransaction"> </param>
		''' <param name="contactInstance">ForeignKey field of reference (corresponding to Contact.Id)</param>
		''' <param name="projectsInstance">ForeignKey field of reference (corresponding to Projects.Id)</param>
		''' <returns>number of entities deleted</returns>
		Public Overloads Function DeleteMulti(containingTransaction As ITransaction, contactInstance As IEntity, projectsInstance As IEntity) As Integer
			Dim fieldsToReturn As IEntityFields = FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ProjectoutsourceEntity)
			' For example, a contactInstance with Id 5 and a projectsInstance of Nothing give a
			' filter that matches every Projectoutsource row whose contact column is 5, whatever
			' its project.
			Dim selectFilter As IPredicateExpression = CreateFilterUsingForeignKeys(contactInstance, projectsInstance, fieldsToReturn)
			Return MyBase.DeleteMulti(containingTransaction, selectFilter)
		End Function

		''' <summary>Updates in the DB all objects which are related to the passed in related ID field values. All entities of type 'ProjectoutsourceEntity' which are targeted by the filter specified in updateRestriction are updated.</summary>
		''' <param name="entityWithNewValues">Entity with new values. The new values will be read from this passed-in entity and used to update the targeted entities in the persistent storage. Will be changed to point to the persisted entity.</param>
		''' <param name="containingTransaction"> </param>
		''' <param name="contactInstance">ForeignKey field of reference (corresponding to Contact.Id)</param>
		''' <param name="projectsInstance">ForeignKey field of reference (corresponding to Projects.Id)</param>
		''' <returns>number of entities updated</returns>
		Public Overloads Function UpdateMulti(entityWithNewValues As IEntity, containingTransaction As ITransaction, contactInstance As IEntity, projectsInstance As IEntity) As Integer
			Dim fieldsToReturn As IEntityFields = FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ProjectoutsourceEntity)
			' Uses the same filter as DeleteMulti, so the rows updated for a pair of instances are
			' exactly those that would be deleted.
			Dim selectFilter As IPredicateExpression = CreateFilterUsingForeignKeys(contactInstance, projectsInstance, fieldsToReturn)
			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, selectFilter)
		End Function

		Protected Overrides Function DetermineConnectionToUse(transactionToUse As ITransaction) As IDbConnection
			Return EManager.HelperClasses.DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary> Creates the DbDataAdapter object for use. This method is needed to allow for self servicing of DataAdapter objects in the Insert, Update and Delete methods on this DAO.</summary>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			Return EManager.HelperClasses.DbUtils.CreateDataAdapter()
		End Function

		''' <summary>
		''' Field indexes 7 and 6 are the columns matched against Contact.Id and Projects.Id. Both
		''' depend on the field order that EntityFieldsFactory produces for ProjectoutsourceEntity.
		''' </summary>
		Private Function CreateFilterUsingForeignKeys(contactInstance As IEntity, projectsInstance As IEntity, fieldsToReturn As IEntityFields) As IPredicateExpression
			Dim toReturn As IPredicateExpression = New PredicateExpression()
			If contactInstance IsNot Nothing Then
				' Add on a PredicateExpression joins with AND, so when both instances are given a
				' row must match both Ids.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(7), ComparisonOperator.Equal, (DirectCast((contactInstance), ContactEntity)).Id))
			End If

			If projectsInstance IsNot Nothing Then
				' DirectCast throws InvalidCastException unless projectsInstance is a
				' ProjectsEntity.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(6), ComparisonOperator.Equal, (DirectCast((projectsInstance), ProjectsEntity)).Id))
			End If

			Return toReturn
		End Function

	End Class
End Namespace
