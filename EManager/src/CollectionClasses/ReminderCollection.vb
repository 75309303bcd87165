' Holds a typed, serializable set of reminder entities and sends each database read shown here to
' a ReminderDAO obtained from DAOFactory. The instance fetch methods first clear the collection
' unless SuppressClearInGetMulti is set, then let the DAO fill this same collection within the
' collection's Transaction. Their short overloads fill in the collection's own
' MaxNumberOfItemsToReturn and SortClauses. The shared GetMultiAsDataTable methods return rows as
' a DataTable without touching any collection instance. The GetScalar overloads all end in one
' method that builds a single-field list and asks the DAO for one aggregated value.
Imports System
Imports System.Collections.Generic
Imports System.Runtime.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports EManager.DaoClasses
Imports EManager.EntityClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses


Namespace CollectionClasses
	<Serializable()> _
	Public Class ReminderCollection
		Inherits EntityCollectionBase(Of ReminderEntity)

		Public Sub New()
			' ReminderEntityFactory makes the entities created during fetches ReminderEntity
			' instances.
			MyBase.New(New ReminderEntityFactory())
		End Sub
		Public Sub New(ByVal initialContents As IList(Of ReminderEntity))
			MyBase.New(New ReminderEntityFactory())
			' The given entities are added only after the base constructor has set up the factory.
			Me.AddRange(initialContents)
		End Sub
		''' <summary>
		''' A caller can substitute another factory, which the fetch methods below hand to the DAO
		''' as EntityFactoryToUse.
		''' </summary>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			MyBase.New(entityFactoryToUse)
		End Sub	
		''' <summary>
		''' Deserialization constructor required by the Serializable attribute; restoring state is
		''' left entirely to the base class.
		''' </summary>
		Protected Sub New(ByVal info As SerializationInfo,ByVal context As StreamingContext)
			MyBase.new(info, context)
		End Sub
		Public Overloads Function GetMultiManyToManyUsingContactCollectionViaContactreminder(ByVal contactInstance As IEntity) As Boolean
			' Uses the collection's current limit and sort settings, with zero for both page
			' number and page size.
			Return GetMultiManyToManyUsingContactCollectionViaContactreminder(contactInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function
		Public Overloads Function GetMultiManyToManyUsingContactCollectionViaContactreminder(ByVal contactInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingContactCollectionViaContactreminder(contactInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function
		''' <summary>
		''' Clearing first makes the fetched rows replace the earlier contents; with
		''' SuppressClearInGetMulti set, they are added to whatever the collection already holds.
		''' The DAO writes into Me and returns its own success flag as this method's result.
		''' </summary>
		Public Overloads Function GetMultiManyToManyUsingContactCollectionViaContactreminder(ByVal contactInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			If Not Me.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ReminderDAO = DAOFactory.CreateReminderDAO()
			' Transaction is passed along so the fetch runs under whatever transaction this
			' collection carries.
			return dao.GetMultiUsingContactCollectionViaContactreminder(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, contactInstance, pageNumber, pageSize)
		End Function
		Public Overloads Function GetMultiManyToManyUsingContactCollectionViaContactreminder(ByVal contactInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' No paging arguments exist on this path; only the collection's limit and sort are
			' supplied.
			Return GetMultiManyToManyUsingContactCollectionViaContactreminder(contactInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function				
		''' <summary>
		''' Prefetch variant: it follows the same clearing rule as the paged form, but it takes a
		''' prefetch path instead of a page number and size.
		''' </summary>
		Public Overloads Overridable Function GetMultiManyToManyUsingContactCollectionViaContactreminder(ByVal contactInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			If Not Me.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ReminderDAO = DAOFactory.CreateReminderDAO()
			return dao.GetMultiUsingContactCollectionViaContactreminder(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, contactInstance, prefetchPathToUse)
		End Function		
		''' <summary>
		''' Shared, so it needs no collection instance and passes no transaction; the shorter
		''' overloads default relations to Nothing and paging to zero.
		''' </summary>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function


		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			Dim dao As ReminderDAO = DAOFactory.CreateReminderDAO()
			' The DAO takes the limit and sort before the filter, which is the reverse of this
			' method's parameter order.
			return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function		
		Public Function GetScalar(ByVal fieldIndex As ReminderFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function
		Public Function GetScalar(ByVal fieldIndex As ReminderFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function
		Public Function GetScalar(ByVal fieldIndex As ReminderFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function
		Public Function GetScalar(ByVal fieldIndex As ReminderFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' Nothing is passed for relations, while the group-by stays in the last position of
			' the full overload.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function
		''' <summary>
		''' Example: if the field for fieldIndex already carries a Sum aggregate and the caller
		''' passes AggregateFunction.None, Sum is kept; passing Count replaces it. The expression
		''' follows the same rule, with Nothing meaning keep the field's own.
		''' </summary>
		Public Overridable Function GetScalar(ByVal fieldIndex As ReminderFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			' A one-element field list is used because a scalar query selects exactly one column.
			Dim fields As New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			If fields(0).AggregateFunctionToApply = (SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction.None) OrElse aggregateToApply <> (SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction.None) Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As ReminderDAO = DAOFactory.CreateReminderDAO()
			Return dao.GetScalar(fields, Transaction, Filter, relations, groupByClause)
		End Function
		''' <summary>
		''' Supplies the base class with the DAO it uses for operations that are not defined in this
		''' class.
		''' </summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateReminderDAO()
		End Function
		''' <summary>
		''' Transactions created through the base class are this project's Transaction type, with
		''' the requested isolation level and name.
		''' </summary>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function
	End Class
End Namespace
