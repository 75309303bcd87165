' Holds a typed, serializable set of website entities and routes reads through a WebsiteDAO
' obtained from DAOFactory. The shared GetMultiAsDataTable overloads narrow down to one call that
' returns matching rows as a DataTable with no collection involved. The GetScalar overloads narrow
' down to one method that computes a single aggregated value under the collection's Transaction.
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
	Public Class WebsiteCollection
		Inherits EntityCollectionBase(Of WebsiteEntity)

		Public Sub New()
			' WebsiteEntityFactory makes the entities created during fetches WebsiteEntity
			' instances.
			MyBase.New(New WebsiteEntityFactory())
		End Sub
		Public Sub New(ByVal initialContents As IList(Of WebsiteEntity))
			MyBase.New(New WebsiteEntityFactory())
			' The given entities are added after the factory is in place.
			Me.AddRange(initialContents)
		End Sub
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			MyBase.New(entityFactoryToUse)
		End Sub	
		''' <summary>
		''' Deserialization constructor needed for the Serializable attribute.
		''' </summary>
		Protected Sub New(ByVal info As SerializationInfo,ByVal context As StreamingContext)
			MyBase.new(info, context)
		End Sub
		''' <summary>
		''' Defaults relations to Nothing and the page number and size to zero.
		''' </summary>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function


		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			Dim dao As WebsiteDAO = DAOFactory.CreateWebsiteDAO()
			' The DAO parameter order puts the limit and sort ahead of the filter.
			return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function		
		Public Function GetScalar(ByVal fieldIndex As WebsiteFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function
		Public Function GetScalar(ByVal fieldIndex As WebsiteFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function
		Public Function GetScalar(ByVal fieldIndex As WebsiteFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function
		Public Function GetScalar(ByVal fieldIndex As WebsiteFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' Passes Nothing for relations and forwards the group-by last.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function
		''' <summary>
		''' Example: for a field with no preset aggregate, passing Count sets Count; for a field
		''' preset to Max, passing AggregateFunction.None keeps Max. A Nothing expression likewise
		''' leaves any preset expression in place.
		''' </summary>
		Public Overridable Function GetScalar(ByVal fieldIndex As WebsiteFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			Dim fields As New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			If fields(0).AggregateFunctionToApply = (SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction.None) OrElse aggregateToApply <> (SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction.None) Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As WebsiteDAO = DAOFactory.CreateWebsiteDAO()
			' The one-field list, filter, relations and group-by go to the DAO along with the
			' collection's Transaction.
			Return dao.GetScalar(fields, Transaction, Filter, relations, groupByClause)
		End Function
		Protected Overrides Function CreateDAOInstance() As IDao
			' Supplies the base class with its DAO.
			Return DAOFactory.CreateWebsiteDAO()
		End Function
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			' Transactions the base class creates are this project's Transaction type.
			Return New Transaction(levelOfIsolation, name)
		End Function
	End Class
End Namespace
