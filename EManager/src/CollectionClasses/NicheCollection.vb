Option Strict Off
Imports System
Imports System.Collections.Generic


Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.DaoClasses
Imports EManager.FactoryClasses
Imports EManager.RelationClasses
Imports EManager.HelperClasses
Imports EManager.EntityClasses

Namespace CollectionClasses
	''' <summary>
	''' Collection for storing NicheEntity instances.<br/><br/>
	''' The transaction to use of a Transaction object is set to that of the TransactionToUse property of this collection when this collection is
	''' passed to a data-access routine like Fetch(), Save() or Delete(), using the ITransactionalCollection interface. 
	''' </summary>
	<Serializable()> _
	Public Class NicheCollection
		Inherits EntityCollectionBase(Of NicheEntity)
		''' <summary>CTor</summary>
		Public Sub New()
			' The default factory decides what every fetch into this collection builds, so
			' NicheEntity instances unless the factory constructor is used.
			MyBase.New(new NicheEntityFactory())
		End Sub

		''' <summary>CTor. Initializes the collection with the elements specified.
		''' <param name="initialContents">The entity objects to add to this collection.</param></summary>
		Public Sub New(ByVal initialContents As IList(Of NicheEntity))
			MyBase.New(new NicheEntityFactory())
			' The given entities are only added in memory. No database access happens here.
			Me.AddRange(initialContents)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="entityFactoryToUse">the Factory to use throughout the lifetime of this collection</param>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			MyBase.New(entityFactoryToUse)
		End Sub

		''' <summary>CTor. Used for deserialization of this collection object</summary>
		Protected Sub New(info As Runtime.Serialization.SerializationInfo, context As Runtime.Serialization.StreamingContext)
			' The serializer requires this constructor because the class is Serializable. Keep it
			' Protected and pass both arguments to the base.
			MyBase.New(info, context)
		End Sub


#Region "Custom Collection Code"

		''' <summary>Gets the multi as data table.</summary>
		''' <param name="selectFilter">The select filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The max number of items to return.</param>
		''' <param name="sortClauses">The sort clauses.</param>
		Public Shared Function GetMultiAsDataTable(selectFilter As IPredicate, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression) As DataTable
			' A page number and page size of 0 mean no paging, so only maxNumberOfItemsToReturn
			' caps the rows.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Gets the multi as data table.</summary>
		''' <param name="selectFilter">The select filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The max number of items to return.</param>
		''' <param name="sortClauses">The sort clauses.</param>
		''' <param name="relations">The relations.</param>
		Public Shared Function GetMultiAsDataTable(selectFilter As IPredicate, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, relations As IRelationCollection) As DataTable
			' These are the same no-paging defaults as the overload above, but with the caller's
			' relations.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Gets the multi as data table.</summary>
		''' <param name="selectFilter">The select filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The max number of items to return.</param>
		''' <param name="sortClauses">The sort clauses.</param>
		''' <param name="relations">The relations.</param>
		''' <param name="pageNumber">The page number.</param>
		''' <param name="pageSize">Size of the page.</param>
		Public Shared Function GetMultiAsDataTable(selectFilter As IPredicate, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
			' This method is Shared and no transaction is handed to the DAO, so the query runs
			' apart from any collection's transaction.
			Dim s As NicheDAO = CType(DAOFactory.CreateNicheDAO(), NicheDAO)
			' The DAO expects the limit and sort order before the filter, unlike this method's
			' parameter order. Keep the positions matched.
			Return s.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

	
#End Region

#Region "Custom DAO code"
		''' <summary>This function will create a single scalar value by executing an aggregate on the persistent storage for the field specified
		''' and the filter specified. The value is converted to the object type specified by aggregateToApply's specified output field.</summary>
		''' <param name="fieldIndex">The field to apply the aggregate to.</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field.</param>
		''' <returns>the output of the aggregate as an Object instance</returns>
		Public Function GetScalar(fieldIndex As NicheFieldIndex, aggregateToApply As AggregateFunction) As Object
			' With no filter the aggregate spans every niche row.
			return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>This function will create a single scalar value by executing an aggregate on the persistent storage for the field specified
		''' and the filter specified. The value is converted to the object type specified by aggregateToApply's specified output field.</summary>
		''' <param name="fieldIndex">The field to apply the aggregate to.</param>
		''' <param name="expressionToExecute">The expression to execute, usually not set.</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field.</param>
		''' <returns>the output of the aggregate as an Object instance</returns>
		Public Function GetScalar(fieldIndex As NicheFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction) As Object 
			return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>This function will create a single scalar value by executing an aggregate on the persistent storage for the field specified
		''' and the filter specified. The value is converted to the object type specified by aggregateToApply's specified output field.</summary>
		''' <param name="fieldIndex">The field to apply the aggregate to.</param>
		''' <param name="expressionToExecute">The expression to execute, usually not set.</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field.</param>
		''' <param name="Filter">Additional filter to limit the resultset</param>
		''' <returns>the output of the aggregate as an Object instance</returns>
		Public Function GetScalar(fieldIndex As NicheFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate) As Object
			return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>This function will create a single scalar value by executing an aggregate on the persistent storage for the field specified
		''' and the filter specified. The value is converted to the object type specified by aggregateToApply's specified output field.</summary>
		''' <param name="fieldIndex">The field to apply the aggregate to.</param>
		''' <param name="expressionToExecute">The expression to execute, usually not set.</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field.</param>
		''' <param name="Filter">Additional filter to limit the resultset</param>
		''' <param name="groupByClause">group by clause, can be used to get group by result lines.</param>
		''' <returns>the output of the aggregate as an Object instance</returns>
		Public Function GetScalar(fieldIndex As NicheFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate, groupByClause As IGroupByCollection) As Object
			' Relations are passed as Nothing. Use the six-argument overload when filtering or
			' grouping on related entities.
			return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>This function will create a single scalar value by executing an aggregate on the persistent storage for the field specified
		''' and the filter specified. The value is converted to the object type specified by aggregateToApply's specified output field.</summary>
		''' <param name="fieldIndex">The field to apply the aggregate to.</param>
		''' <param name="expressionToExecute">The expression to execute, usually not set.</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field.</param>
		''' <param name="Filter">Additional filter to limit the resultset</param>
		''' <param name="relations">Collection of 0 or more relations to override the default relationships defined in this entity or to specify relationships which are not defined</param>
		''' <param name="groupByClause">group by clause, can be used to get group by result lines.</param>
		''' <returns>the output of the aggregate as an Object instance</returns>
		Public Overridable Function GetScalar(fieldIndex As NicheFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate, relations As IRelationCollection, groupByClause As IGroupByCollection) As Object
			' The select list holds exactly one field, so the expression and aggregate apply only
			' to it.
			Dim selectList As EntityFields = New EntityFields(1)
			Dim s As NicheDAO
			selectList(0) = EntityFieldFactory.Create(fieldIndex)
			' The caller's expression wins only when it is not Nothing or when the field has none.
			' Passing Nothing leaves an existing expression in place.
			If selectList(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				selectList(0).ExpressionToApply = expressionToExecute
			End If
			' An aggregate of None from the caller keeps any aggregate preset on the field. For
			' example, with Max preset, passing None still returns the maximum, while passing
			' Count switches to Count.
			If selectList(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				selectList(0).AggregateFunctionToApply = aggregateToApply
			End If
			s = CType(DAOFactory.CreateNicheDAO(), NicheDAO)
			return s.GetScalar(selectList, Me.Transaction, Filter, relations, groupByClause)
		End Function

#End Region

		''' <summary>Creates the DAO instance for this type</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' This supplies the DAO the base class uses for this collection's own fetch, save and
			' delete work.
			Return EManager.FactoryClasses.DAOFactory.CreateNicheDAO()
		End Function

		''' <summary>CreateTransaction() creates a new Transaction object</summary>
		Protected Overrides Function CreateTransaction(levelOfIsolation As System.Data.IsolationLevel, name As String) As ITransaction
			' The isolation level and name are passed through unchanged.
			return new Transaction(levelOfIsolation, name)
		End Function
	End Class
End Namespace
