' Stand-in for the vendor's O/R mapper runtime (self-servicing style: the data access base the generated
' DAOs derive from; it runs the QueryBuilder's commands), written from the project's callers.
Imports System.Data.Common

Namespace SD.LLBLGen.Pro.ORMSupportClasses

    ''' <summary>Runs fetch, insert, update and delete for one entity type (its fields may span a table per hierarchy level).</summary>
    Public Class DaoBase
        Implements IDao
        Private ReadOnly _iip As IInheritanceInfoProvider, _dqe As DynamicQueryEngineBase, _entityName As String
        Private _factory As IEntityFactory

        Public Sub New(inheritanceInfoProvider As IInheritanceInfoProvider, dqe As DynamicQueryEngineBase, hierarchyType As InheritanceHierarchyType, entityName As String, factory As IEntityFactory)
            _iip = inheritanceInfoProvider : _dqe = dqe : _entityName = entityName : _factory = factory
        End Sub

        Public Property EntityFactoryToUse As IEntityFactory
            Get
                Return _factory
            End Get
            Set(value As IEntityFactory)
                _factory = value
            End Set
        End Property

        ''' <summary>
        ''' With no transaction, this stub gives Nothing, so Execute needs a derived class that
        ''' supplies a connection. The real DaoBase creates a new connection in that case.
        ''' </summary>
        Protected Overridable Function DetermineConnectionToUse(transaction As ITransaction) As IDbConnection
            Return If(transaction Is Nothing, Nothing, transaction.ConnectionToUse)
        End Function
        Protected Overridable Function CreateDataAdapter() As DbDataAdapter
            Return Nothing
        End Function

        ''' <summary>Runs the work on a command of the transaction's connection, or of a connection of its own that it closes after.</summary>
        Protected Function Execute(Of TResult)(transaction As ITransaction, work As Func(Of QueryBuilder, TResult)) As TResult
            Dim connection = DetermineConnectionToUse(transaction)
            Dim own = transaction Is Nothing
            Try
                If connection.State <> ConnectionState.Open Then connection.Open()
                Using command = connection.CreateCommand()
                    If transaction IsNot Nothing Then command.Transaction = transaction.PhysicalTransaction
                    command.CommandTimeout = DynamicQueryEngineBase.CommandTimeOut
                    Return work(_dqe.CreateBuilder(command))
                End Using
            Finally
                If own Then connection.Dispose()
            End Try
        End Function

        Private Shared Function List(fields As IEntityFields) As IList(Of IEntityFieldCore)
            Return fields.Cast(Of IEntityFieldCore)().ToList()
        End Function
        ''' <summary>The joins to the supertype tables, then the caller's relations.</summary>
        Private Function AllRelations(relations As IRelationCollection) As List(Of IEntityRelation)
            Dim result As New List(Of IEntityRelation)
            If _entityName <> "" Then result.AddRange(_iip.GetHierarchyRelations(_entityName))
            If relations IsNot Nothing Then result.AddRange(relations)
            Return result
        End Function

        ''' <summary>Reads the row with the entity's set key values into its fields; a missing row leaves the entity new.</summary>
        Public Sub FetchExisting(entity As IEntity, transaction As ITransaction, prefetchPath As IPrefetchPath, context As Context, excludedIncludedFields As ExcludeIncludeFieldsList) Implements IDao.FetchExisting
            If FetchFields(entity.Fields, transaction) Then entity.IsNew = False
        End Sub
        Private Function FetchFields(fields As IEntityFields, transaction As ITransaction) As Boolean
            Dim all = List(fields)
            Dim filter As New PredicateExpression
            For Each f In all.Where(Function(x) x.IsPrimaryKey AndAlso x.CurrentValue IsNot Nothing)
                filter.Add(New FieldCompareValuePredicate(f, ComparisonOperator.Equal, f.CurrentValue))
            Next
            If filter.Count = 0 Then Return False
            Dim found = Execute(transaction, Function(b)
                                                 b.SetSelect(all, filter, AllRelations(Nothing), Nothing, 0, 0)
                                                 Using reader = b.Command.ExecuteReader()
                                                     If Not reader.Read() Then Return False
                                                     QueryBuilder.ReadRow(reader, all)
                                                     Return True
                                                 End Using
                                             End Function)
            If found Then
                fields.State = EntityState.Fetched : fields.IsDirty = False
            End If
            Return found
        End Function

        ''' <summary>
        ''' This stub always builds the entity with this DAO's own factory. The real method picks
        ''' the subtype's factory from the inheritance info, so a subtype row becomes a subtype
        ''' entity.
        ''' </summary>
        Public Function FetchExistingPolymorphic(transaction As ITransaction, fields As IEntityFields, context As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As IEntity
            If Not FetchFields(fields, transaction) Then Return Nothing
            Dim entity = _factory.Create(fields)
            entity.IsNew = False
            Return If(context Is Nothing, entity, context.Get(entity))
        End Function

        ''' <summary>Inserts a row per table, supertype first.</summary>
        Public Function AddNew(fields As IEntityFields, transaction As ITransaction) As Boolean
            Dim all = List(fields)
            Return Execute(transaction, Function(b)
                                            b.SyncHierarchyKeys(all)
                                            For Each table In b.Tables(all)
                                                b.Command.Parameters.Clear()
                                                If b.SetInsert(all, table) Then b.Command.ExecuteNonQuery()
                                            Next
                                            Return Saved(fields)
                                        End Function)
        End Function

        Public Function UpdateExisting(fields As IEntityFields, transaction As ITransaction) As Boolean
            Return UpdateExisting(fields, transaction, Nothing)
        End Function
        ''' <summary>Updates the changed fields of each table in the key's row; False when a row was not there.</summary>
        Public Function UpdateExisting(fields As IEntityFields, transaction As ITransaction, restriction As IPredicate) As Boolean
            Dim all = List(fields)
            Return Execute(transaction, Function(b)
                                            For Each table In b.Tables(all)
                                                b.Command.Parameters.Clear()
                                                If b.SetUpdate(all, table, restriction) AndAlso b.Command.ExecuteNonQuery() = 0 Then Return False
                                            Next
                                            Return Saved(fields)
                                        End Function)
        End Function
        Private Shared Function Saved(fields As IEntityFields) As Boolean
            For Each f As IEntityFieldCore In fields
                f.ReadFromDb(f.CurrentValue)
            Next
            fields.State = EntityState.Fetched : fields.IsDirty = False
            Return True
        End Function

        ''' <summary>Deletes the key's rows, subtype table first; True when the row was there.</summary>
        Public Function DeleteExisting(fields As IEntityFields, transaction As ITransaction) As Boolean
            Dim all = List(fields)
            Return Execute(transaction, Function(b)
                                            Dim deleted = 0
                                            For Each table In Enumerable.Reverse(b.Tables(all))
                                                b.Command.Parameters.Clear()
                                                b.SetDelete(all, table, Nothing)
                                                deleted += b.Command.ExecuteNonQuery()
                                            Next
                                            Return deleted > 0
                                        End Function)
        End Function

        ''' <summary>Deletes the rows of the entity's own table that the filter selects.</summary>
        Public Function DeleteMulti(transaction As ITransaction, filter As IPredicate) As Integer
            Dim all = List(_factory.CreateFields())
            Return Execute(transaction, Function(b)
                                            b.SetDeleteMulti(b.Tables(all).Last(), filter)
                                            Return b.Command.ExecuteNonQuery()
                                        End Function)
        End Function

        ''' <summary>Writes the changed fields of the entity into every row the filter selects.</summary>
        Public Function UpdateMulti(entityWithNewValues As IEntity, transaction As ITransaction, filter As IPredicate) As Integer
            Dim all = List(entityWithNewValues.Fields)
            Return Execute(transaction, Function(b)
                                            Dim count = 0
                                            For Each table In b.Tables(all)
                                                b.Command.Parameters.Clear()
                                                If b.SetUpdateMulti(all, table, filter) Then count = Math.Max(count, b.Command.ExecuteNonQuery())
                                            Next
                                            Return count
                                        End Function)
        End Function

        Public Function GetMulti(transaction As ITransaction, collection As IEntityCollection, max As Long, sort As ISortExpression, factory As IEntityFactory, filter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As Boolean
            EntityFactoryToUse = factory
            Return PerformGetMultiAction(transaction, collection, max, sort, filter, relations, Nothing, Nothing, pageNumber, pageSize)
        End Function
        ''' <summary>
        ''' The prefetch path is ignored in this stub. The real method fetches the related entities
        ''' it names.
        ''' </summary>
        Public Function GetMulti(transaction As ITransaction, collection As IEntityCollection, max As Long, sort As ISortExpression, factory As IEntityFactory, filter As IPredicate, relations As IRelationCollection, prefetchPath As IPrefetchPath) As Boolean
            Return GetMulti(transaction, collection, max, sort, factory, filter, relations, 0, 0)
        End Function

        ''' <summary>Fetches the selected rows as entities into the collection; rows whose key is already in it are skipped.</summary>
        Public Function PerformGetMultiAction(transaction As ITransaction, collection As IEntityCollection, max As Long, sort As ISortExpression, filter As IPredicate, relations As IRelationCollection, prefetchPath As IPrefetchPath, excludedIncludedFields As ExcludeIncludeFieldsList, pageNumber As Integer, pageSize As Integer) As Boolean
            Dim template = List(_factory.CreateFields())
            Dim keysHeld As New HashSet(Of String)(collection.Cast(Of IEntity)().Select(Function(e) KeyOf(List(e.Fields))))
            Dim rows = Execute(transaction, Function(b)
                                                SetPagedSelect(b, template, filter, relations, sort, max, pageNumber, pageSize)
                                                Dim result As New List(Of IEntityFields)
                                                Using reader = b.Command.ExecuteReader()
                                                    While reader.Read()
                                                        Dim fields = _factory.CreateFields()
                                                        QueryBuilder.ReadRow(reader, List(fields))
                                                        fields.State = EntityState.Fetched
                                                        result.Add(fields)
                                                    End While
                                                End Using
                                                Return result
                                            End Function)
            For Each fields In rows
                If Not keysHeld.Add(KeyOf(List(fields))) Then Continue For
                Dim entity = _factory.Create(fields)
                entity.IsNew = False
                collection.Add(entity)
            Next
            Return True
        End Function
        Private Shared Function KeyOf(fields As IList(Of IEntityFieldCore)) As String
            Return String.Join("|", fields.Where(Function(f) f.IsPrimaryKey).Select(Function(f) Convert.ToString(f.CurrentValue)))
        End Function
        Private Sub SetPagedSelect(b As QueryBuilder, fields As IList(Of IEntityFieldCore), filter As IPredicate, relations As IRelationCollection, sort As ISortExpression, max As Long, pageNumber As Integer, pageSize As Integer)
            If pageSize > 0 Then
                b.SetSelect(fields, filter, AllRelations(relations), sort, pageSize, CLng(Math.Max(pageNumber - 1, 0)) * pageSize)
            Else
                b.SetSelect(fields, filter, AllRelations(relations), sort, max, 0)
            End If
        End Sub

        ''' <summary>The entity's rows as a table with a column per field.</summary>
        Public Function PerformGetMultiAsDataTableAction(max As Long, sort As ISortExpression, filter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
            Dim table As New DataTable(_entityName)
            PerformGetMultiAsDataTableAction(_factory.CreateFields(), table, max, sort, filter, relations, True, Nothing, Nothing, pageNumber, pageSize)
            Return table
        End Function
        ''' <summary>
        ''' The allowDuplicates and groupBy arguments are ignored in this stub. The real method adds
        ''' DISTINCT when duplicates are not allowed and a GROUP BY clause for the collection.
        ''' </summary>
        Public Function PerformGetMultiAsDataTableAction(fields As IEntityFields, table As DataTable, max As Long, sort As ISortExpression, filter As IPredicate, relations As IRelationCollection, allowDuplicates As Boolean, groupBy As IGroupByCollection, transaction As ITransaction, pageNumber As Integer, pageSize As Integer) As Boolean
            Dim all = List(fields)
            For Each f In all.Where(Function(x) Not table.Columns.Contains(x.Alias))
                table.Columns.Add(f.Alias, If(Nullable.GetUnderlyingType(f.DataType), f.DataType))
            Next
            Return Execute(transaction, Function(b)
                                            SetPagedSelect(b, all, filter, relations, sort, max, pageNumber, pageSize)
                                            Using reader = b.Command.ExecuteReader()
                                                While reader.Read()
                                                    Dim row = table.NewRow()
                                                    For i = 0 To all.Count - 1
                                                        row(all(i).Alias) = If(QueryBuilder.ReadValue(reader, i, all(i).DataType), DBNull.Value)
                                                    Next
                                                    table.Rows.Add(row)
                                                End While
                                            End Using
                                            Return True
                                        End Function)
        End Function

        ''' <summary>
        ''' groupBy is ignored in this stub, unlike the real method, which groups the query by it.
        ''' </summary>
        Public Function GetScalar(fields As IEntityFields, transaction As ITransaction, filter As IPredicate, relations As IRelationCollection, groupBy As IGroupByCollection) As Object
            Dim all = List(fields)
            Return Execute(transaction, Function(b)
                                            b.SetSelect(all, filter, AllRelations(relations), Nothing, 0, 0)
                                            Dim value = b.Command.ExecuteScalar()
                                            Return If(TypeOf value Is DBNull, Nothing, value)
                                        End Function)
        End Function

        ''' <summary>
        ''' groupBy and allowDuplicates are ignored in this stub. The real method groups by the
        ''' collection and counts distinct rows when duplicates are not allowed.
        ''' </summary>
        Public Function GetDbCount(fields As IEntityFields, transaction As ITransaction, filter As IPredicate, relations As IRelationCollection, groupBy As IGroupByCollection, allowDuplicates As Boolean) As Integer
            Dim all = List(fields)
            Return Execute(transaction, Function(b)
                                            b.SetCount(all, filter, AllRelations(relations))
                                            Return Convert.ToInt32(b.Command.ExecuteScalar())
                                        End Function)
        End Function
    End Class
End Namespace
