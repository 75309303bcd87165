' Stand-in for the vendor's O/R mapper runtime (Adapter part): the entity base class of generated Adapter
' entities; written from the project's callers.
Imports System.ComponentModel
Imports System.Runtime.Serialization

Namespace SD.LLBLGen.Pro.ORMSupportClasses
	Public Interface IEntity2
		Inherits INotifyPropertyChanged
		Property Fields As IEntityFields2
		Property IsNew As Boolean
		ReadOnly Property IsDirty As Boolean
		ReadOnly Property LLBLGenProEntityName As String
		ReadOnly Property LLBLGenProEntityTypeValue As Integer
		Sub SetRelatedEntity(relatedEntity As IEntity2, fieldName As String)
		Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity2)
		Sub UnsetRelatedEntity(relatedEntity As IEntity2, fieldName As String)
		Sub UnsetRelatedEntity(relatedEntity As IEntity2, fieldName As String, signalRelatedEntityManyToOne As Boolean)
	End Interface

	''' <summary>Base of the generated Adapter entities: field values, related-entity sync, serialization.</summary>
	<Serializable()> Public MustInherit Class EntityBase2
		Implements IEntity2, ISerializable

		Private _name As String
		Private _serialized As Object()
		Private _activeContext As Context
		Public Property Fields As IEntityFields2 Implements IEntity2.Fields
		Public Property IsNew As Boolean Implements IEntity2.IsNew
		Public Property Validator As IValidator
		Public ReadOnly Property IsDeserializing As Boolean
		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
		Public Event AfterSave As EventHandler

		Protected Sub New(name As String)
			_name = name
		End Sub

		Protected Sub New(info As SerializationInfo, context As StreamingContext)
			_IsDeserializing = True
			_name = info.GetString("_name")
			IsNew = info.GetBoolean("_isNew")
			_serialized = CType(info.GetValue("_values", GetType(Object())), Object())
		End Sub

		''' <summary>
		''' Writes only the entity name, IsNew and three slots per field: current value, DB value
		''' and changed flag. Field 2, for example, fills slots 6, 7 and 8. Related entities and
		''' collections are not written, whereas LLBLGen entities serialize their related graph as
		''' well.
		''' </summary>
		Public Overridable Sub GetObjectData(info As SerializationInfo, context As StreamingContext) Implements ISerializable.GetObjectData
			Dim values(Fields.Count * 3 - 1) As Object
			For i As Integer = 0 To Fields.Count - 1
				values(3 * i) = Fields(i).CurrentValue : values(3 * i + 1) = Fields(i).DbValue : values(3 * i + 2) = Fields(i).IsChanged
			Next
			info.AddValue("_name", _name)
			info.AddValue("_isNew", IsNew)
			info.AddValue("_values", values)
		End Sub

		''' <summary>Rebuilds the fields after deserialization, from the field infos of this entity.</summary>
		Protected Sub FixupDeserialization(fieldInfoProvider As IFieldInfoProvider)
			' The fieldInfoProvider argument is ignored here, and the fields come from the
			' entity's factory. LLBLGen uses the provider to rebuild the fields.
			Fields = CreateEntityFactory().CreateFields()
			For i As Integer = 0 To Fields.Count - 1
				Fields(i).DbValue = _serialized(3 * i + 1) : Fields(i).CurrentValue = _serialized(3 * i) : Fields(i).IsChanged = CBool(_serialized(3 * i + 2))
			Next
			_serialized = Nothing
			_IsDeserializing = False
		End Sub

		Protected Sub SetName(name As String)
			_name = name
		End Sub

		Public Overridable ReadOnly Property LLBLGenProEntityName As String Implements IEntity2.LLBLGenProEntityName
			Get
				Return _name
			End Get
		End Property
		Public MustOverride ReadOnly Property LLBLGenProEntityTypeValue As Integer Implements IEntity2.LLBLGenProEntityTypeValue
		Protected MustOverride ReadOnly Property LLBLGenProIsInHierarchyOfType As InheritanceHierarchyType
		Protected MustOverride ReadOnly Property LLBLGenProIsSubType As Boolean
		Protected MustOverride Function CreateEntityFactory() As IEntityFactory2

		Friend Function GetEntityFactory() As IEntityFactory2
			Return CreateEntityFactory()
		End Function

		Protected Overridable Function CreateValidator() As IValidator
			Return Nothing
		End Function

		Protected Overridable Sub OnInitializing()
		End Sub
		Protected Overridable Sub OnInitialized()
		End Sub

		''' <summary>True when a field holds a value not yet saved.</summary>
		Public ReadOnly Property IsDirty As Boolean Implements IEntity2.IsDirty
			Get
				Return Fields.Cast(Of IEntityField2)().Any(Function(f) f.IsChanged)
			End Get
		End Property

		Public Function GetCurrentFieldValue(fieldIndex As Integer) As Object
			Return Fields(fieldIndex).CurrentValue
		End Function

		Public Function CheckIfCurrentFieldValueIsNull(fieldIndex As Integer) As Boolean
			Return Fields(fieldIndex).CurrentValue Is Nothing
		End Function

		Public Overridable Function SetNewFieldValue(fieldIndex As Integer, value As Object) As Boolean
			Return SetNewFieldValue(fieldIndex, value, True)
		End Function

		''' <summary>Sets a field's value and marks it changed; False when the value is the same (nothing to do).</summary>
		Protected Function SetNewFieldValue(fieldIndex As Integer, value As Object, checkForRefetch As Boolean) As Boolean
			' No validator, type check or length check runs before the value is stored. LLBLGen's
			' SetNewFieldValue validates the value first.
			Dim field As IEntityField2 = Fields(fieldIndex)
			If TypeOf value Is DBNull Then value = Nothing
			If Object.Equals(field.CurrentValue, value) Then Return False
			field.CurrentValue = value
			field.IsChanged = True
			Return True
		End Function

		Protected Sub PostFieldValueSetAction(fieldValueSet As Boolean, fieldName As String)
			If fieldValueSet Then OnPropertyChanged(fieldName)
		End Sub

		Protected Overridable Sub OnPropertyChanged(propertyName As String)
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End Sub

		Friend Sub OnSaved()
			RaiseEvent AfterSave(Me, EventArgs.Empty)
		End Sub

		Protected Overridable Sub OnEntityAfterSave(sender As Object, e As EventArgs)
		End Sub

		Public Property ActiveContext As Context
			Get
				Return _activeContext
			End Get
			Set(value As Context)
				_activeContext = value
				AddInternalsToContext()
			End Set
		End Property
		Protected Overridable Sub AddInternalsToContext()
		End Sub

#Region "Related entities"
		Public Overridable Sub SetRelatedEntity(relatedEntity As IEntity2, fieldName As String) Implements IEntity2.SetRelatedEntity
		End Sub
		Public Overridable Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity2) Implements IEntity2.SetRelatedEntityProperty
		End Sub
		Public Overridable Sub UnsetRelatedEntity(relatedEntity As IEntity2, fieldName As String, signalRelatedEntityManyToOne As Boolean) Implements IEntity2.UnsetRelatedEntity
		End Sub
		Public Sub UnsetRelatedEntity(relatedEntity As IEntity2, fieldName As String) Implements IEntity2.UnsetRelatedEntity
			UnsetRelatedEntity(relatedEntity, fieldName, True)
		End Sub
		Public Overridable Function GetDependingRelatedEntities() As List(Of IEntity2)
			Return New List(Of IEntity2)()
		End Function
		Public Overridable Function GetDependentRelatedEntities() As List(Of IEntity2)
			Return New List(Of IEntity2)()
		End Function
		Public Overridable Function GetMemberEntityCollections() As List(Of IEntityCollection2)
			Return New List(Of IEntityCollection2)()
		End Function
		Protected Overridable Sub OnRelatedEntitySet(relatedEntity As IEntity2, fieldName As String)
		End Sub
		Protected Overridable Sub OnRelatedEntityUnset(relatedEntity As IEntity2, fieldName As String)
		End Sub

		''' <summary>Removes an entity from a navigator collection; when asked, the removed entity drops its side too.</summary>
		Protected Sub PerformRelatedEntityRemoval(collection As IEntityCollection2, relatedEntity As IEntity2, signalRelatedEntity As Boolean)
			collection.Remove(relatedEntity)
			If signalRelatedEntity AndAlso collection.ContainingEntityNavigator IsNot Nothing Then relatedEntity.UnsetRelatedEntity(Me, collection.ContainingEntityNavigator, False)
		End Sub

		''' <summary>Links a related entity: follows its changes and, when this side holds the foreign key, copies its key values into the FK fields.</summary>
		Protected Sub PerformSetupSyncRelatedEntity(relatedEntity As IEntity2, handler As PropertyChangedEventHandler, navigatorName As String, relation As IEntityRelation, thisIsFkSide As Boolean, propertiesToWatch As String())
			If relatedEntity Is Nothing Then Return
			AddHandler relatedEntity.PropertyChanged, handler
			If Not thisIsFkSide Then Return
			For i As Integer = 0 To relation.PrimaryKeyFields.Count - 1
				Dim value As Object = relatedEntity.Fields(relation.PrimaryKeyFields(i).Name).CurrentValue
				Dim fk As IEntityField2 = Fields(relation.ForeignKeyFields(i).Name)
				If Not Object.Equals(fk.CurrentValue, value) Then fk.CurrentValue = value : fk.IsChanged = True
			Next
		End Sub

		''' <summary>Unlinks a related entity: stops following it, tells it when asked, and clears the FK fields when asked.</summary>
		Protected Sub PerformDesetupSyncRelatedEntity(relatedEntity As IEntity2, handler As PropertyChangedEventHandler, navigatorName As String, relation As IEntityRelation, thisIsFkSide As Boolean, signalRelatedEntity As Boolean, relatedNavigatorName As String, resetFKFields As Boolean, fkFieldIndexes As Integer())
			If relatedEntity Is Nothing Then Return
			RemoveHandler relatedEntity.PropertyChanged, handler
			If signalRelatedEntity Then relatedEntity.UnsetRelatedEntity(Me, relatedNavigatorName, False)
			If resetFKFields Then
				For Each i As Integer In fkFieldIndexes
					SetNewFieldValue(i, Nothing, False)
				Next
			End If
		End Sub

#End Region
	End Class
End Namespace
