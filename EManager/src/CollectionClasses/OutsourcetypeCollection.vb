Imports System
Imports System.Collections.Generic

Imports System.Data
Imports System.Xml.Serialization
Imports System.Runtime.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports EManager.EntityClasses
Imports EManager.HelperClasses
Imports EManager.FactoryClasses
Imports EManager.DaoClasses
Namespace CollectionClasses
	''' <summary>Collection class for storing and retrieving collections of OutsourcetypeEntity objects.</summary>
	<Serializable()>
	Public Class OutsourcetypeCollection
		Inherits EntityCollectionBase(Of OutsourcetypeEntity)

		''' <summary>CTor. Creates a new, empty collection</summary>
		Public Sub New()
			MyBase.New(New OutsourcetypeEntityFactory())
		End Sub
		''' <summary>CTor. Creates a new, empty collection, but will add the passed initialContents to the collection. </summary>
		Public Sub New(ByVal initialContents As IList(Of OutsourcetypeEntity))
			MyBase.New(New OutsourcetypeEntityFactory())
			' The base constructor must run first so the factory is set. After that, the given
			' entities are appended in the order of the list.
			MyBase.AddRange(initialContents)
		End Sub

		''' <summary>CTor. Creates a new, empty collection</summary>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' The supplied factory replaces the OutsourcetypeEntityFactory that the other
			' constructors use.
			MyBase.New(entityFactoryToUse)
		End Sub


#If Not CF Then
		''' <summary> CTor</summary>
		''' <param name="info">Serialization info</param>
		''' <param name="context">Serialization context</param>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            ' This deserialization constructor is compiled only when the CF symbol is not defined.
            ' The base class restores the contents from info and context.
            MyBase.New(info, context)
	    End Sub	

#End If

		''' <summary>Static CreateAsDataTable method which will create a new DataTable based on the List of Entities specified, using the passed in fieldIndexes.</summary>
		''' <param name="selectFilter">The predicate expression to use as the filter for the query</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order. Pass Nothing to leave the sorting order default.</param>
		''' <returns>A new DataTable containing the requested subset of data</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As DataTable
			' Paging values of 0 are passed, so these shorter overloads never ask for a specific
			' page. Only the six-argument overload can.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Static CreateAsDataTable method which will create a new DataTable based on the List of Entities specified, using the passed in fieldIndexes.</summary>
		''' <param name="selectFilter">The predicate expression to use as the filter for the query</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order. Pass Nothing to leave the sorting order default.</param>
		''' <param name="relations">The set of relations between the entity on which the query will be executed and other entities.</param>
		''' <returns>A new DataTable containing the requested subset of data</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Static CreateAsDataTable method which will create a new DataTable based on the List of Entities specified, using the passed in fieldIndexes.</summary>
		''' <param name="selectFilter">The predicate expression to use as the filter for the query</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order. Pass Nothing to leave the sorting order default.</param>
		''' <param name="relations">The set of relations between the entity on which the query will be executed and other entities.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>A new DataTable containing the requested subset of data</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
            ' This method is Shared, so it has no collection instance and no Transaction is handed
            ' to the DAO.
            Dim dao As OutsourcetypeDAO = DAOFactory.CreateOutsourcetypeDAO()
			' The DAO takes its arguments in a different order from this method: limit and sort
			' first, the filter third. Keep the positions aligned when editing either side.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Method for executing a scalar query, returning it's value. </summary>
		''' <param name="fieldIndex">FieldIndex which represents the field to execute the aggregate on.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the field specified.</param>
		''' <returns>The result of the scalar query execution</returns>
		Public Function GetScalar(ByVal fieldIndex As OutsourcetypeFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' This overload passes no expression, filter, relations or grouping, so the aggregate
			' covers every row of the table. All the shorter overloads route to the Overridable
			' six-argument one, so an override there changes them too.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Method for executing a scalar query, returning it's value. </summary>
		''' <param name="fieldIndex">FieldIndex which represents the field to execute the aggregate on.</param>
		''' <param name="expressionToExecute">An expression which should contain a call to the aggregate function.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the field specified. If you provide for the fieldIndex parameter a value created from a constructor
		''' call as created in the second overload, you can assign 0 or Nothing to this parameter</param>
		''' <returns>The result of the scalar query execution</returns>
		''' <remarks>It's usefull to supply the aggregate function to apply as a parameter if you want to re-use the expression but with different aggregate functions.</remarks>
		Public Function GetScalar(ByVal fieldIndex As OutsourcetypeFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Method for executing a scalar query, returning it's value. </summary>
		''' <param name="fieldIndex">FieldIndex which represents the field to execute the aggregate on.</param>
		''' <param name="expressionToExecute">An expression which should contain a call to the aggregate function.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the field specified. If you provide for the fieldIndex parameter a value created from a constructor
		''' call as created in the second overload, you can assign 0 or Nothing to this parameter</param>
		''' <param name="Filter">Filter to be used for the query. Pass Nothing if no filter is necessary</param>
		''' <returns>The result of the scalar query execution</returns>
		Public Function GetScalar(ByVal fieldIndex As OutsourcetypeFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>Method for executing a scalar query, returning it's value. </summary>
		''' <param name="fieldIndex">FieldIndex which represents the field to execute the aggregate on.</param>
		''' <param name="expressionToExecute">An expression which should contain a call to the aggregate function.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the field specified. If you provide for the fieldIndex parameter a value created from a constructor
		''' call as created in the second overload, you can assign 0 or Nothing to this parameter</param>
		''' <param name="Filter">Filter to be used for the query. Pass Nothing if no filter is necessary</param>
		''' <param name="groupByClause">The group by clause to use, if any. Ignored if NULL</param>
		''' <returns>The result of the scalar query execution</returns>
		Public Function GetScalar(ByVal fieldIndex As OutsourcetypeFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' No relations are passed here. Filtering or grouping on fields of related entities
			' needs the six-argument overload, which takes relations.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>Method for executing a scalar query, returning it's value. </summary>
		''' <param name="fieldIndex">FieldIndex which represents the field to execute the aggregate on.</param>
		''' <param name="expressionToExecute">An expression which should contain a call to the aggregate function.</param>
		''' <param name="aggregateToApply">The aggregate function to apply on the field specified. If you provide for the fieldIndex parameter a value created from a constructor
		''' call as created in the second overload, you can assign 0 or Nothing to this parameter</param>
		''' <param name="Filter">Filter to be used for the query. Pass Nothing if no filter is necessary</param>
		''' <param name="relations">The set of relations between the entity on which the query will be executed and other entities.</param>
		''' <param name="groupByClause">The group by clause to use, if any. Ignored if NULL</param>
		''' <returns>The result of the scalar query execution</returns>
		Public Overridable Function GetScalar(ByVal fieldIndex As OutsourcetypeFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
            ' This field set holds one field, so the query returns a single column and one value.
            ' Index 0 is the only slot.
            Dim fields As IEntityFields = New EntityFields(1)

			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' Keep any expression the field factory already put on the field unless the caller
			' passes one. A Nothing argument never removes a preset expression, and any
			' non-Nothing expression always replaces it.
			If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' The aggregate follows the same rule. If the created field already carries Sum and
			' the caller passes AggregateFunction.None, Sum is kept; passing Count replaces it
			' with Count. If the field has None, the argument is always copied, even when it is
			' None as well.
			If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If

            Dim dao As OutsourcetypeDAO = DAOFactory.CreateOutsourcetypeDAO()
			' The collection's Transaction is passed so the scalar query runs in the same
			' transaction as other work done through this collection.
			Return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary>Creates the DAO instance for this type</summary>
		''' <remarks>Generated code</remarks>
		Protected Overrides Function CreateDAOInstance() As IDao
			' The base class calls this to get its DAO. It returns the same OutsourcetypeDAO type
			' that the methods of this class create directly.
			Return DAOFactory.CreateOutsourcetypeDAO()
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The requested level of isolation by the transaction.</param>
		''' <param name="name">The requested name for the transaction.</param>
		''' <remarks>Generated code</remarks>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			' Transactions started through this collection use this Transaction type, with the
			' requested isolation level and name.
			Return New Transaction(levelOfIsolation, name)
		End Function


	End Class
End Namespace
