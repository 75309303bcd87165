' Holds a typed, serializable set of reseller content entities and passes reads to a
' ResellercontentDAO obtained from DAOFactory. The shared GetMultiAsDataTable overloads all end in
' one that returns rows as a DataTable. The GetScalar overloads all end in one that builds a
' single field, with an optional expression and aggregate, and asks the DAO for one value.
' Filter-based deletion through this collection is refused outright, because both DeleteMulti
' overloads throw.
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
	Public Class ResellercontentCollection
		Inherits EntityCollectionBase(Of ResellercontentEntity)

		Public Sub New()
			' ResellercontentEntityFactory makes the entities created during fetches
			' ResellercontentEntity instances.
			MyBase.New(New ResellercontentEntityFactory())
		End Sub
		Public Sub New(ByVal initialContents As IList(Of ResellercontentEntity))
			MyBase.New(New ResellercontentEntityFactory())
			' The given entities are copied in after the base constructor has set up the factory.
			Me.AddRange(initialContents)
		End Sub
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			MyBase.New(entityFactoryToUse)
		End Sub	
		''' <summary>
		''' Deserialization constructor; the base class rebuilds all state.
		''' </summary>
		Protected Sub New(ByVal info As SerializationInfo,ByVal context As StreamingContext)
			MyBase.new(info, context)
		End Sub
		''' <summary>
		''' The shorter overloads default relations to Nothing and the page number and size to zero.
		''' </summary>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function


		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			Dim dao As ResellercontentDAO = DAOFactory.CreateResellercontentDAO()
			' Argument order changes here: the DAO expects the limit and sort before the filter.
			return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function		


		''' <summary>
		''' Throws NotSupportedException for any filter before any database access, and hides any
		''' base member with the same signature.
		''' </summary>
		Public Overridable Overloads Function DeleteMulti(ByVal deleteFilter As IPredicate) As Integer
			Throw New System.NotSupportedException("This method isn't supported for this entity")
		End Function
		''' <summary>
		''' The same refusal applies when relations are also given.
		''' </summary>
		Public Overridable Overloads Function DeleteMulti(ByVal deleteFilter As IPredicate, ByVal relations As IRelationCollection) As Integer
			Throw New System.NotSupportedException("This method isn't supported for this entity")
		End Function
		Public Function GetScalar(ByVal fieldIndex As ResellercontentFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function
		Public Function GetScalar(ByVal fieldIndex As ResellercontentFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function
		Public Function GetScalar(ByVal fieldIndex As ResellercontentFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function
		Public Function GetScalar(ByVal fieldIndex As ResellercontentFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' Nothing is passed for relations, while the group-by keeps its place as the final
			' parameter.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function
		''' <summary>
		''' If the field for fieldIndex already carries an expression and expressionToExecute is
		''' Nothing, the field's own expression is kept; a non-Nothing argument always replaces it.
		''' Aggregates follow the same rule, with AggregateFunction.None meaning keep the existing
		''' one.
		''' </summary>
		Public Overridable Function GetScalar(ByVal fieldIndex As ResellercontentFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			Dim fields As New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			If fields(0).AggregateFunctionToApply = (SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction.None) OrElse aggregateToApply <> (SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction.None) Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As ResellercontentDAO = DAOFactory.CreateResellercontentDAO()
			' The query runs under the collection's Transaction, with the one-field list built
			' above.
			Return dao.GetScalar(fields, Transaction, Filter, relations, groupByClause)
		End Function
		Protected Overrides Function CreateDAOInstance() As IDao
			' Gives the base class the DAO it uses for its own operations.
			Return DAOFactory.CreateResellercontentDAO()
		End Function
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			' Transactions the base class creates are this project's Transaction type.
			Return New Transaction(levelOfIsolation, name)
		End Function
	End Class
End Namespace
