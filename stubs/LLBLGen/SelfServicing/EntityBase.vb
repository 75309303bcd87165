' Stand-in for the vendor's O/R mapper runtime (self-servicing style: the base of the generated entities,
' which save, delete and load themselves and keep foreign keys in step with related entities), written
' from the project's callers.
Imports System.ComponentModel
Imports System.Runtime.Serialization

Namespace SD.LLBLGen.Pro.ORMSupportClasses

    ''' <summary>
    ''' Keeps an entity's fields, new and dirty state and transaction, and saves or deletes it
    ''' through overridable hooks like InsertEntity, CreateDAOInstance and CreateTransaction that
    ''' here return False or Nothing. Save(True) saves referred-to entities first, then itself, then
    ''' its collections and depending entities, enlisting each in the transaction and skipping any
    ''' already visited. Entities registered through PerformSetupSyncRelatedEntity have their keys
    ''' copied into this entity's foreign key fields before its saves and after theirs. Unlike the
    ''' library, the serialization constructor and GetObjectData do nothing, and the design-mode and
    ''' serialization flags are always False.
    ''' </summary>
    <Serializable()> Public MustInherit Class EntityBase
        Implements IEntity, INotifyPropertyChanged, ISerializable
        Private _fields As IEntityFields, _isNew As Boolean = True, _markedForDeletion As Boolean
        Private _transaction As ITransaction, _validator As IValidator, _context As Context
        Private _defaults As ITypeDefaultValue
        ''' <summary>The primary key side entities this entity refers to, with the relation to each.</summary>
        <NonSerialized()> Private _synced As New List(Of KeyValuePair(Of EntityBase, IEntityRelation))

        Public Event AfterSave As EventHandler
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Public Sub New()
        End Sub
        Protected Sub New(info As SerializationInfo, context As StreamingContext)
        End Sub

        Public Property Fields As IEntityFields Implements IEntity.Fields
            Get
                Return _fields
            End Get
            Set(value As IEntityFields)
                _fields = value
            End Set
        End Property
        Public Property IsNew As Boolean Implements IEntity.IsNew
            Get
                Return _isNew
            End Get
            Set(value As Boolean)
                _isNew = value
            End Set
        End Property
        Public ReadOnly Property IsDirty As Boolean
            Get
                Return _fields IsNot Nothing AndAlso _fields.IsDirty
            End Get
        End Property
        Public Property MarkedForDeletion As Boolean
            Get
                Return _markedForDeletion
            End Get
            Set(value As Boolean)
                _markedForDeletion = value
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
        Public Property Validator As IValidator
            Get
                Return _validator
            End Get
            Set(value As IValidator)
                _validator = value
            End Set
        End Property
        Public Property ActiveContext As Context
            Get
                Return _context
            End Get
            Set(value As Context)
                _context = value
                AddInternalsToContext()
            End Set
        End Property
        Public ReadOnly Property InDesignMode As Boolean
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property IsDeserializing As Boolean
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property IsSerializing As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>The field's value; for NULL the type's default when asked for.</summary>
        Public Function GetValue(fieldIndex As Integer, returnDefaultIfNull As Boolean) As Object
            Dim field = _fields(fieldIndex)
            If field.CurrentValue IsNot Nothing OrElse Not returnDefaultIfNull Then Return field.CurrentValue
            If _defaults Is Nothing Then _defaults = CreateTypeDefaultValueProvider()
            Return If(_defaults Is Nothing, Nothing, _defaults.DefaultValue(field.DataType))
        End Function

        ''' <summary>Sets the field and marks it changed; False when the value is the same.</summary>
        Public Function SetValue(fieldIndex As Integer, value As Object, checkForRefetch As Boolean) As Boolean
            Dim field = _fields(fieldIndex)
            If Equals(field.CurrentValue, value) AndAlso (field.IsChanged OrElse Not _isNew OrElse value Is Nothing) Then Return False
            field.CurrentValue = value
            field.IsChanged = True
            _fields.IsDirty = True
            If field.IsForeignKey Then PerformDesyncSetupFKFieldChange(fieldIndex)
            OnPropertyChanged(field.Name)
            Return True
        End Function

        Public Function CheckIfCurrentFieldValueIsNull(fieldIndex As Integer) As Boolean
            Return _fields(fieldIndex).CurrentValue Is Nothing
        End Function

        Public Function Save() As Boolean
            Return Save(False)
        End Function
        ''' <summary>Saves the entity; with recurse also, in one transaction, the entities it refers to (first) and its collections and dependants (after).</summary>
        Public Function Save(recurse As Boolean) As Boolean
            Return InTransaction("EntitySave", Function() SaveCore(recurse, New HashSet(Of EntityBase)))
        End Function
        Private Function SaveCore(recurse As Boolean, visited As HashSet(Of EntityBase)) As Boolean
            If Not visited.Add(Me) Then Return True
            If recurse Then
                For Each e In GetDependentRelatedEntities().Cast(Of EntityBase)()
                    If Not Enlisted(e).SaveCore(True, visited) Then Return False
                Next
            End If
            SyncForeignKeys()
            Dim ok = True
            If _isNew Then
                If IsDirty Then ok = InsertEntity()
                If ok AndAlso IsDirty = False AndAlso _fields.State = EntityState.Fetched Then _isNew = False
            ElseIf IsDirty Then
                ok = UpdateEntity()
            End If
            If Not ok Then Return False
            RaiseEvent AfterSave(Me, EventArgs.Empty)
            If recurse Then
                Dim after = GetMemberEntityCollections().SelectMany(Function(c) c.Cast(Of EntityBase)()).Concat(GetDependingRelatedEntities().Cast(Of EntityBase)())
                For Each e In after.ToList()
                    If Not Enlisted(e).SaveCore(True, visited) Then Return False
                Next
            End If
            Return True
        End Function
        Private Function Enlisted(e As EntityBase) As EntityBase
            If _transaction IsNot Nothing Then _transaction.Add(e)
            Return e
        End Function

        ''' <summary>Deletes the entity's row(s); True when they were there.</summary>
        Public Function Delete() As Boolean
            Dim done = InTransaction("EntityDelete", Function() DirectCast(CreateDAOInstance(), DaoBase).DeleteExisting(_fields, _transaction))
            If done Then _fields.State = EntityState.Deleted : _markedForDeletion = True
            Return done
        End Function

        ''' <summary>Runs the work in the entity's transaction, or in one of its own that commits on success.</summary>
        Private Function InTransaction(name As String, work As Func(Of Boolean)) As Boolean
            If _transaction IsNot Nothing Then Return work()
            Dim own = CreateTransaction(IsolationLevel.ReadCommitted, name)
            own.Add(Me)
            Try
                Dim ok = work()
                If ok Then own.Commit() Else own.Rollback()
                Return ok
            Catch
                own.Rollback()
                Throw
            End Try
        End Function

        ''' <summary>Copies the keys of the referred-to entities into this entity's foreign key fields.</summary>
        Private Sub SyncForeignKeys()
            For Each pair In _synced
                For i = 0 To pair.Value.ForeignKeyFields.Count - 1
                    Dim fk = FindField(_fields, pair.Value.ForeignKeyFields(i)), pk = FindField(pair.Key.Fields, pair.Value.PrimaryKeyFields(i))
                    If fk Is Nothing OrElse pk Is Nothing OrElse Equals(fk.CurrentValue, pk.CurrentValue) Then Continue For
                    fk.CurrentValue = pk.CurrentValue : fk.IsChanged = True : _fields.IsDirty = True
                Next
            Next
        End Sub
        Private Shared Function FindField(fields As IEntityFields, field As IEntityFieldCore) As IEntityField
            For Each f As IEntityField In fields
                If f.Name = field.Name AndAlso f.ContainingObjectName = field.ContainingObjectName Then Return f
            Next
            Return Nothing
        End Function

        Protected Sub PerformSetupSyncRelatedEntity(relatedEntity As IEntity, handler As PropertyChangedEventHandler, fieldName As String, relation As IEntityRelation, thisIsFkSide As Boolean, ByRef alreadyFetched As Boolean, propertiesToForward As String())
            Dim related = TryCast(relatedEntity, EntityBase)
            If related Is Nothing Then Return
            alreadyFetched = True
            _synced.Add(New KeyValuePair(Of EntityBase, IEntityRelation)(related, relation))
            AddHandler related.AfterSave, AddressOf OnEntityAfterSave
            AddHandler related.PropertyChanged, handler
            SyncForeignKeys()
        End Sub
        Protected Sub PerformDesetupSyncRelatedEntity(relatedEntity As IEntity, handler As PropertyChangedEventHandler, fieldName As String, relation As IEntityRelation, thisIsFkSide As Boolean, signalRelatedEntity As Boolean, relatedFieldName As String, resetFKFields As Boolean, fkFieldIndexes As Integer())
            Dim related = TryCast(relatedEntity, EntityBase)
            If related Is Nothing Then Return
            _synced.RemoveAll(Function(p) p.Key Is related)
            RemoveHandler related.AfterSave, AddressOf OnEntityAfterSave
            RemoveHandler related.PropertyChanged, handler
            If signalRelatedEntity Then related.UnsetRelatedEntity(Me, relatedFieldName, False)
            If resetFKFields Then
                For Each i In fkFieldIndexes
                    _fields(i).CurrentValue = Nothing : _fields(i).IsChanged = True : _fields.IsDirty = True
                Next
            End If
        End Sub
        Protected Sub OnEntityAfterSave(sender As Object, e As EventArgs)
            SyncForeignKeys()
        End Sub
        Protected Sub PerformRelatedEntityRemoval(collection As IEntityCollection, relatedEntity As IEntity, signalRelatedEntity As Boolean)
            If collection.Contains(relatedEntity) Then collection.Remove(relatedEntity)
        End Sub
        ''' <summary>A related entity can be looked up when all foreign key fields of the relation hold a value.</summary>
        Protected Function CheckIfLazyLoadingShouldOccur(relation As IEntityRelation) As Boolean
            Return relation.ForeignKeyFields.All(Function(f)
                                                     Dim own = FindField(_fields, f)
                                                     Return own IsNot Nothing AndAlso own.CurrentValue IsNot Nothing
                                                 End Function)
        End Function

        Protected Sub OnPropertyChanged(propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
        Protected Overridable Sub OnInitializing()
        End Sub
        Protected Overridable Sub OnInitialized()
        End Sub
        Protected Overridable Sub OnFetch()
        End Sub
        Protected Overridable Sub OnFetchComplete()
        End Sub
        Protected Overridable Sub OnInitClassMembersComplete()
        End Sub
        Protected Overridable Sub PerformDependencyInjection()
        End Sub
        Protected Overridable Sub OnRelatedEntitySet(relatedEntity As IEntity, fieldName As String)
        End Sub
        Protected Overridable Sub OnRelatedEntityUnset(relatedEntity As IEntity, fieldName As String)
        End Sub
        Protected Sub FixupDeserialization(fieldInfoProvider As IFieldInfoProvider, persistenceInfoProvider As IPersistenceInfoProvider)
        End Sub

        Public Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String)
            UnsetRelatedEntity(relatedEntity, fieldName, True)
        End Sub
        Public Overridable Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String) Implements IEntity.SetRelatedEntity
        End Sub
        Public Overridable Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean) Implements IEntity.UnsetRelatedEntity
        End Sub
        Public Overridable Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity)
        End Sub
        Protected Overridable Sub PerformDesyncSetupFKFieldChange(fieldIndex As Integer)
        End Sub
        Protected Overridable Sub PostReadXmlFixups()
        End Sub
        Public Overridable Function GetInheritanceInfo() As IInheritanceInfo
            Return Nothing
        End Function
        Public Overridable Sub GetObjectData(info As SerializationInfo, context As StreamingContext) Implements ISerializable.GetObjectData
        End Sub
        Public Overridable Function GetDependingRelatedEntities() As List(Of IEntity)
            Return New List(Of IEntity)
        End Function
        Public Overridable Function GetDependentRelatedEntities() As List(Of IEntity)
            Return New List(Of IEntity)
        End Function
        Public Overridable Function GetMemberEntityCollections() As List(Of IEntityCollection)
            Return New List(Of IEntityCollection)
        End Function
        Public Overridable Function Refetch() As Boolean
            Return False
        End Function
        Public Overridable Function CheckIfIsSubTypeOf(typeOfEntity As Integer) As Boolean
            Return False
        End Function
        Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
            Return New List(Of IEntityRelation)
        End Function
        Protected Overridable Sub AddInternalsToContext()
        End Sub
        Protected Overridable Function InsertEntity() As Boolean
            Return False
        End Function
        Protected Overridable Function UpdateEntity() As Boolean
            Return False
        End Function
        Protected Overridable Function UpdateEntity(updateRestriction As IPredicate) As Boolean
            Return False
        End Function
        Protected Overridable Function CreateTransaction(levelOfIsolation As IsolationLevel, name As String) As ITransaction
            Return Nothing
        End Function
        Protected Overridable Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
            Return Nothing
        End Function
        Public Overridable Function GetRelatedData() As Dictionary(Of String, Object) Implements IEntity.GetRelatedData
            Return New Dictionary(Of String, Object)
        End Function
        Protected Overridable Function CreateDAOInstance() As IDao
            Return Nothing
        End Function
        Protected Overridable Function CreateEntityFactory() As IEntityFactory
            Return Nothing
        End Function
        Public Overridable ReadOnly Property LLBLGenProEntityName As String Implements IEntity.LLBLGenProEntityName
            Get
                Return GetType(EntityBase).Name
            End Get
        End Property
        Public Overridable ReadOnly Property CustomPropertiesOfType As Dictionary(Of String, String)
            Get
                Return New Dictionary(Of String, String)
            End Get
        End Property
        Public Overridable ReadOnly Property FieldsCustomPropertiesOfType As Dictionary(Of String, Dictionary(Of String, String))
            Get
                Return New Dictionary(Of String, Dictionary(Of String, String))
            End Get
        End Property
        Protected Overridable ReadOnly Property LLBLGenProIsInHierarchyOfType As InheritanceHierarchyType
            Get
                Return InheritanceHierarchyType.None
            End Get
        End Property
        Protected Overridable ReadOnly Property LLBLGenProIsSubType As Boolean
            Get
                Return False
            End Get
        End Property
        Public Overridable ReadOnly Property LLBLGenProEntityTypeValue As Integer
            Get
                Return 0
            End Get
        End Property
    End Class
End Namespace
