Imports System.IO
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports EManager.DaoClasses
Imports EManager.EntityClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses
Imports EManager.RelationClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace CollectionClasses
	''' <summary>Collection of Entities of the type 'CategoryEntity'</summary>
	<Serializable()> _
	Public Class CategoryCollection
	Inherits EntityCollectionBase(of CategoryEntity)

		''' <summary>Initializes a new instance of the <see cref="CategoryCollection"/> class.</summary>
		Public Sub New()
			' The entity factory decides which entity type the collection creates when it fetches
			' or adds new items.
			MyBase.New(New CategoryEntityFactory())
		End Sub

		''' <summary>Initializes a new instance of the <see cref="CategoryCollection"/> class.</summary>
		Public Sub New(byVal initialContents As IList(Of CategoryEntity))
			MyBase.New(New CategoryEntityFactory())
			' MyBase.New has already set the factory when AddRange runs. The initial entities are
			' added as given, so nothing is read from the database.
			MyBase.AddRange(initialContents)
		End Sub

		''' <summary>Initializes a new instance of the <see cref="CategoryCollection"/> class.</summary>
		''' <param name="entityFactoryToUse">The factory to use when instantiating new Entity objects.</param>
		Public Sub New(byVal entityFactoryToUse As IEntityFactory)
			MyBase.New(entityFactoryToUse)
		End Sub
		''' <summary>Initializes a new instance of the <see cref="CategoryCollection"/> class.</summary>
		''' <param name="info">The serialization info.</param>
		''' <param name="context">The context.</param>
		''' <remarks>Used for deserialization of this collection</remarks>
		Protected Sub New(byVal info As SerializationInfo, byVal context As StreamingContext)
			' This only forwards to the base deserialization constructor, which restores the
			' collection's state. Keep this signature, because deserialization finds the
			' constructor by its arguments.
			MyBase.new(info, context)
		End Sub

		''' <summary>Retrieves all CategoryEntity elements which match the filter as a DataTable.</summary>
		''' <param name="selectFilter">Predicate expression to use as a filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use expression</param>
		Public Shared Function GetMultiAsDataTable(byVal selectFilter As IPredicate, byVal maxNumberOfItemsToReturn As Long, byVal sortClauses As ISortExpression) As DataTable
			' Zero page number and zero page size are what every non-paged overload passes. The
			' whole filtered set comes back, capped by maxNumberOfItemsToReturn.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves all CategoryEntity elements which are related via the relation specified as a DataTable.</summary>
		''' <param name="selectFilter">Predicate expression to use as a filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use expression</param>
		''' <param name="relations">RelationCollection instance with the relations for the query. </param>
		Public Shared Function GetMultiAsDataTable(byVal selectFilter As IPredicate, byVal maxNumberOfItemsToReturn As Long, byVal sortClauses As ISortExpression, byVal relations as IRelationCollection) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Retrieves all CategoryEntity elements which are related via the relations specified as a DataTable. Page based overload</summary>
		''' <param name="selectFilter">Predicate expression to use as a filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, ready to use expression</param>
		''' <param name="relations">RelationCollection instance with the relations for the query. </param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		Public Shared Function GetMultiAsDataTable(byVal selectFilter As IPredicate, byVal maxNumberOfItemsToReturn As Long, byVal sortClauses As ISortExpression, byVal relations As IRelationCollection, byval pageNumber As Integer, byval pageSize As Integer) As DataTable
			' The method is Shared, so there is no instance transaction. The query runs outside
			' any transaction that a collection instance holds.
			Dim dao As CategoryDAO = DAOFactory.CreateCategoryDAO()
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		#Region "Custom Functionality"
		''' <summary>
		''' Gets a scalar value which represents an aggregate always. 
		''' </summary>
		''' <param name="fieldIndex">Index of field which has to be aggregated</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field specified with fieldIndex</param>
		''' <returns>the aggregate value of the field specified</returns>
		Public Function GetScalar(byVal fieldIndex As CategoryFieldIndex, byVal aggregateToApply As AggregateFunction) As Object
			' With Nothing for expression, filter, relations and group-by, the field keeps its own
			' expression and the aggregate covers every row.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' Gets a scalar value which represents an aggregate always. 
		''' </summary>
		''' <param name="fieldIndex">Index of field which has to be aggregated</param>
		''' <param name="expressionToExecute">An expression like Country.CountryName + " " + Country.CountryCode</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field specified with fieldIndex</param>
		''' <returns>the aggregate value of the field specified</returns>
		Public Function GetScalar(byVal fieldIndex As CategoryFieldIndex, byVal expressionToExecute As IExpression, byVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' Gets a scalar value which represents an aggregate always. 
		''' </summary>
		''' <param name="fieldIndex">Index of field which has to be aggregated</param>
		''' <param name="expressionToExecute">An expression like Country.CountryName + " " + Country.CountryCode</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field specified with fieldIndex</param>
		''' <param name="Filter">Extra filter to limit the resultset of the aggregate</param>
		''' <returns>the aggregate value of the field specified</returns>
		Public Function GetScalar(byVal fieldIndex As CategoryFieldIndex, byVal expressionToExecute As IExpression, byVal aggregateToApply As AggregateFunction, byVal Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>
		''' Gets a scalar value which represents an aggregate always. 
		''' </summary>
		''' <param name="fieldIndex">Index of field which has to be aggregated</param>
		''' <param name="expressionToExecute">An expression like Country.CountryName + " " + Country.CountryCode</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field specified with fieldIndex</param>
		''' <param name="Filter">Extra filter to limit the resultset of the aggregate</param>
		''' <param name="groupByClause">Extra GroupBy clause to group the resultset of the aggregate. Optional, can be used if you're using expressions instead of direct aggregates through the fieldIndex parameter. </param>
		''' <returns>the aggregate value of the field specified</returns>
		Public Function GetScalar(byVal fieldIndex As CategoryFieldIndex, byVal expressionToExecute As IExpression, byVal aggregateToApply As AggregateFunction, byVal Filter As IPredicate, byVal groupByClause As IGroupByCollection) As Object
			' Relations goes in as Nothing, and groupByClause moves to the last argument because
			' the full overload takes relations before it.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>
		''' Gets a scalar value which represents an aggregate always. 
		''' </summary>
		''' <param name="fieldIndex">Index of field which has to be aggregated</param>
		''' <param name="expressionToExecute">An expression like Country.CountryName + " " + Country.CountryCode</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field specified with fieldIndex</param>
		''' <param name="Filter">Extra filter to limit the resultset of the aggregate</param>
		''' <param name="relations">Extra collection of relations to construct a bigger resultset eligible for the aggregate</param>
		''' <param name="groupByClause">Extra GroupBy clause to group the resultset of the aggregate. Optional, can be used if you're using expressions instead of direct aggregates through the fieldIndex parameter. </param>
		''' <returns>the aggregate value of the field specified</returns>
		Public Overridable Function GetScalar(byVal fieldIndex As CategoryFieldIndex, byVal expressionToExecute As IExpression, byVal aggregateToApply As AggregateFunction, byVal Filter As IPredicate, byVal relations As IRelationCollection, byVal groupByClause As IGroupByCollection) As Object
			' All the shorter GetScalar overloads end here, so an override of this method changes
			' every one of them.
			Dim dao As CategoryDAO = Nothing
			' The query is built over one field only, the one named by fieldIndex.
			Dim fields As EntityFields = New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' The field from the factory may already carry an expression. It is replaced only when
			' it has none or when the caller passes one, so passing Nothing keeps the field's own
			' expression instead of clearing it.
			If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' The aggregate follows the same rule. AggregateFunction.None from the caller keeps
			' whatever aggregate the field already has, and any other value overrides it.
			If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			dao = DAOFactory.CreateCategoryDAO()
			' Passing MyBase.Transaction runs the aggregate inside this collection's transaction
			' when one is set.
			Return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function
		#End Region

		#Region "Overrides"
		''' <summary>Creates a ready to use and configured DAO from the factory, used in Fetch() and PersistEntityCollection(), must be overriden in derived classes, otherwise a NotSupportedException will be thrown.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao 
			' The base class calls this for Fetch and PersistEntityCollection. A DAO for any other
			' entity would point those calls at the wrong entity type.
			Return DAOFactory.CreateCategoryDAO()
		End Function

		''' <summary>Creates a Transaction instance.</summary>
		Protected Overrides Function CreateTransaction(byVal levelOfIsolation As IsolationLevel, Byval name As String) As ITransaction
			' Transactions started through the collection keep the caller's isolation level and
			' name unchanged.
			Return New Transaction(levelOfIsolation, name)
		End Function
		#End Region

	End Class
End Namespace
