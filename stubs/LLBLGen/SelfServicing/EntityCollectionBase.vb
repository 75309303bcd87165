' Stand-in for the vendor's O/R mapper runtime (self-servicing style: the base of the generated entity
' collections, a bindable list that fetches and saves its entities), written from the project's callers.
Imports System.ComponentModel
Imports System.Runtime.Serialization

Namespace SD.LLBLGen.Pro.ORMSupportClasses

    ''' <summary>
    ''' A binding list of entities that loads them through a data access object and saves its new
    ''' and changed members, in the collection's transaction or in one it creates and commits. Items
    ''' added after SetContainingEntityInfo are first tied to the owning entity. That tie may add
    ''' them to this list already, so InsertItem then skips the add. Unlike the library, the
    ''' serialization constructor leaves the factory unset.
    ''' </summary>
    <Serializable()> Public Class EntityCollectionBase(Of T As EntityBase)
        Inherits BindingList(Of T)
        Implements IEntityCollection
        Private _factory As IEntityFactory, _transaction As ITransaction
        Private _containing As IEntity, _containingName As String

        Public Sub New(factory As IEntityFactory)
            _factory = factory
        End Sub
        Protected Sub New(info As SerializationInfo, context As StreamingContext)
        End Sub

        Public Property EntityFactoryToUse As IEntityFactory Implements IEntityCollection.EntityFactoryToUse
            Get
                Return _factory
            End Get
            Set(value As IEntityFactory)
                _factory = value
            End Set
        End Property
        Public Property Transaction As ITransaction Implements ITransactionalElement.Transaction
            Get
                Return _transaction
            End Get
            Set(value As ITransaction)
                _transaction = value
            End Set
        End Property
        Public ReadOnly Property ParticipatesInTransaction As Boolean Implements ITransactionalElement.ParticipatesInTransaction
            Get
                Return _transaction IsNot Nothing
            End Get
        End Property
        Public Property SuppressClearInGetMulti As Boolean
        Public Property SortClauses As ISortExpression
        Public Property MaxNumberOfItemsToReturn As Long
        Public Property ActiveContext As Context
        Public Property DoNotPerformAddIfPresent As Boolean
        Public Property Capacity As Integer
        Public Property ConcurrencyPredicateFactoryToUse As IConcurrencyPredicateFactory
        Public Property IsReadOnly As Boolean

        ''' <summary>Entities added from now on get the owner set as their related entity of that name.</summary>
        Public Sub SetContainingEntityInfo(containingEntity As IEntity, fieldName As String)
            _containing = containingEntity : _containingName = fieldName
        End Sub

        Public Shadows Function Add(entity As T) As Integer
            MyBase.Add(entity)
            Return IndexOf(entity)
        End Function
        Public Sub AddRange(entities As IEnumerable(Of T))
            If entities Is Nothing Then Return
            For Each e In entities.ToList()
                Add(e)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If DoNotPerformAddIfPresent AndAlso Contains(item) Then Return
            If _containing IsNot Nothing AndAlso item IsNot Nothing Then
                Dim current As Object = Nothing
                item.GetRelatedData().TryGetValue(_containingName, current)
                If current IsNot _containing Then item.SetRelatedEntity(_containing, _containingName)
                If Contains(item) Then Return
            End If
            MyBase.InsertItem(Math.Min(index, Count), item)
        End Sub

        Public Function GetMulti(filter As IPredicate) As Boolean
            Return GetMulti(filter, MaxNumberOfItemsToReturn, SortClauses, Nothing, 0, 0)
        End Function
        Public Function GetMulti(filter As IPredicate, relations As IRelationCollection) As Boolean
            Return GetMulti(filter, MaxNumberOfItemsToReturn, SortClauses, relations, 0, 0)
        End Function
        Public Function GetMulti(filter As IPredicate, max As Long, sort As ISortExpression, relations As IRelationCollection) As Boolean
            Return GetMulti(filter, max, sort, relations, 0, 0)
        End Function
        ''' <summary>Loads the entities the filter selects (all when Nothing), clearing the list first unless told not to.</summary>
        Public Function GetMulti(filter As IPredicate, max As Long, sort As ISortExpression, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As Boolean
            If Not SuppressClearInGetMulti Then Clear()
            Return DirectCast(CreateDAOInstance(), DaoBase).GetMulti(_transaction, Me, max, sort, _factory, filter, relations, pageNumber, pageSize)
        End Function

        ''' <summary>Saves the new and changed entities, in the collection's transaction or one of its own; returns how many.</summary>
        Public Function SaveMulti() As Integer
            Dim toSave = Me.Where(Function(e) e.IsNew OrElse e.IsDirty).ToList()
            If toSave.Count = 0 Then Return 0
            Dim own = If(_transaction Is Nothing, CreateTransaction(IsolationLevel.ReadCommitted, "CollectionSave"), Nothing)
            Dim tx = If(own, _transaction)
            Try
                For Each e In toSave
                    tx.Add(e)
                    e.Save()
                Next
                If own IsNot Nothing Then own.Commit()
            Catch
                If own IsNot Nothing Then own.Rollback()
                Throw
            End Try
            Return toSave.Count
        End Function

        Protected Overridable Function CreateDAOInstance() As IDao
            Return Nothing
        End Function
        Protected Overridable Function CreateTransaction(levelOfIsolation As IsolationLevel, name As String) As ITransaction
            Return Nothing
        End Function
    End Class
End Namespace
