' Stand-in for the vendor's O/R mapper runtime (self-servicing style: entity, collection, factory, DAO and
' transaction contracts, the context), written from the project's callers.

Namespace SD.LLBLGen.Pro.ORMSupportClasses

    Public Interface ITransactionalElement
        Property Transaction As ITransaction
        ReadOnly Property ParticipatesInTransaction As Boolean
    End Interface

    Public Interface ITransaction
        ReadOnly Property ConnectionToUse As IDbConnection
        ReadOnly Property PhysicalTransaction As IDbTransaction
        Sub Add(element As ITransactionalElement)
        Sub Remove(element As ITransactionalElement)
        Sub Commit()
        Sub Rollback()
    End Interface

    Public Interface IEntity
        Inherits ITransactionalElement
        Property Fields As IEntityFields
        Property IsNew As Boolean
        ReadOnly Property LLBLGenProEntityName As String
        Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String)
        Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean)
        Function GetRelatedData() As Dictionary(Of String, Object)
    End Interface

    Public Interface IEntityCollection
        Inherits ITransactionalElement, IList
        Property EntityFactoryToUse As IEntityFactory
    End Interface

    Public Interface IEntityFactory
        Function Create() As IEntity
        Function Create(fields As IEntityFields) As IEntity
        Function CreateFields() As IEntityFields
        Function CreateHierarchyRelations() As IRelationCollection
        ReadOnly Property ForEntityName As String
    End Interface

    Public Interface IDao
        Sub FetchExisting(entity As IEntity, transaction As ITransaction, prefetchPath As IPrefetchPath, context As Context, excludedIncludedFields As ExcludeIncludeFieldsList)
    End Interface

    Public Interface ITypedListLgp
        Function BuildRelationSet() As IRelationCollection
        Function BuildResultset() As IEntityFields
    End Interface

    Public Interface IConcurrencyPredicateFactory
    End Interface

    ''' <summary>Keeps one instance per entity row: Get returns the instance already held for the same key.</summary>
    Public Class Context
        Private ReadOnly _entities As New Dictionary(Of String, IEntity)
        Public Function [Get](entity As IEntity) As IEntity
            Dim key = entity.LLBLGenProEntityName & ":" & String.Join("|", entity.Fields.PrimaryKeyFields.Select(Function(f) Convert.ToString(f.CurrentValue)))
            Dim held As IEntity = Nothing
            If _entities.TryGetValue(key, held) Then Return held
            _entities(key) = entity
            Return entity
        End Function
    End Class

    ''' <summary>Describes a related set to prefetch; this runtime loads related data lazily instead.</summary>
    Public Class PrefetchPathElement
        Implements IPrefetchPathElement
        ''' <summary>
        ''' Every argument is ignored in this stub, so nothing of the path is kept. LLBLGen Pro's
        ''' PrefetchPathElement stores the collection, relation, limit, sorter, filter and property
        ''' name it is given.
        ''' </summary>
        Public Sub New(collection As IEntityCollection, relation As IEntityRelation, a As Integer, b As Integer, max As Integer, sort As ISortExpression, filter As IPredicateExpression, relations As IRelationCollection, propertyName As String, type As RelationType)
        End Sub
    End Class

    ''' <summary>The base of the generated entity factories.</summary>
    <Serializable()> Public Class EntityFactoryCore
        Implements IEntityFactory
        Public Overridable Function Create() As IEntity Implements IEntityFactory.Create
            Return Nothing
        End Function
        Public Overridable Function Create(fields As IEntityFields) As IEntity Implements IEntityFactory.Create
            Dim e = Create()
            e.Fields = fields
            Return e
        End Function
        Public Overridable Function CreateHierarchyFields() As IEntityFields
            Return CreateFields()
        End Function
        Public Overridable Function CreateEntityFromEntityTypeValue(entityTypeValue As Integer) As IEntity
            Return Nothing
        End Function
        Public Overridable Function CreateFields() As IEntityFields Implements IEntityFactory.CreateFields
            Return Nothing
        End Function
        Public Overridable Function CreateHierarchyRelations() As IRelationCollection Implements IEntityFactory.CreateHierarchyRelations
            Return New RelationCollection()
        End Function
        Public Overridable Function GetEntityFactory(fieldValues As Object(), entityFieldStartIndexesPerEntity As Dictionary(Of String, Integer)) As IEntityFactory
            ' This stub always returns this factory and never uses the field values. In LLBLGen
            ' Pro the values select the factory of the row's subtype within an inheritance
            ' hierarchy.
            Return Me
        End Function
        Public Overridable Function CreateEntityCollection() As IEntityCollection
            Return Nothing
        End Function
        Public Overridable ReadOnly Property ForEntityName As String Implements IEntityFactory.ForEntityName
            Get
                Return ""
            End Get
        End Property
    End Class
End Namespace
