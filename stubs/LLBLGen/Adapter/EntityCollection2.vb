' Stand-in for the vendor's O/R mapper runtime (Adapter part): entity factories, entity collections and
' views; written from the project's callers.
Imports System.Collections.ObjectModel
Imports System.Runtime.Serialization

Namespace SD.LLBLGen.Pro.ORMSupportClasses
	Public Interface IEntityFactory2
		Function Create() As IEntity2
		Function Create(fields As IEntityFields2) As IEntity2
		Function CreateFields() As IEntityFields2
		Function CreateHierarchyFields() As IEntityFields2
		Function CreateHierarchyRelations() As IRelationCollection
		Function GetEntityFactory(fieldValues As Object(), entityFieldStartIndexesPerEntity As Dictionary(Of String, Integer)) As IEntityFactory2
		ReadOnly Property ForEntityName As String
		Function GetEntityTypeFilter(negate As Boolean) As IPredicateExpression
	End Interface

	''' <summary>What the adapter needs of any entity collection, generic or not.</summary>
	Public Interface IEntityCollection2
		Inherits IEnumerable
		Property EntityFactoryToUse As IEntityFactory2
		ReadOnly Property Count As Integer
		ReadOnly Property ContainingEntityNavigator As String
		Function Add(entity As IEntity2) As Integer
		Sub Remove(entity As IEntity2)
	End Interface

	''' <summary>A list of entities of one type; when it is an entity's navigator, added entities are linked back to that entity.</summary>
	<Serializable()> Public MustInherit Class EntityCollectionBase2(Of TEntity As {EntityBase2, IEntity2})
		Inherits Collection(Of TEntity)
		Implements IEntityCollection2, ISerializable, IDeserializationCallback

		Private _factory As IEntityFactory2
		Private _containingEntity As IEntity2
		Private _navigator As String
		Private _deserialized As TEntity()
		Public Property ActiveContext As Context

		Public Sub New(entityFactoryToUse As IEntityFactory2)
			_factory = entityFactoryToUse
		End Sub

		Public Sub New(initialContents As IList(Of TEntity))
			For Each e As TEntity In initialContents
				Add(e)
			Next
		End Sub

		Protected Sub New(info As SerializationInfo, context As StreamingContext)
			_factory = CType(info.GetValue("_factory", GetType(IEntityFactory2)), IEntityFactory2)
			_deserialized = CType(info.GetValue("_items", GetType(TEntity())), TEntity())
		End Sub

		''' <summary>The entities are complete only once the whole graph is read: they are added then.</summary>
		Public Sub OnDeserialization(sender As Object) Implements IDeserializationCallback.OnDeserialization
			If _deserialized Is Nothing Then Return
			For Each e As TEntity In _deserialized
				Items.Add(e)
			Next
			_deserialized = Nothing
		End Sub

		Public Overridable Sub GetObjectData(info As SerializationInfo, context As StreamingContext) Implements ISerializable.GetObjectData
			info.AddValue("_factory", _factory)
			info.AddValue("_items", Me.ToArray())
		End Sub

		''' <summary>The factory that makes this collection's entities; without one, an entity of TEntity supplies it.</summary>
		Public Property EntityFactoryToUse As IEntityFactory2 Implements IEntityCollection2.EntityFactoryToUse
			Get
				If _factory Is Nothing AndAlso Not GetType(TEntity).IsAbstract Then _factory = DirectCast(Activator.CreateInstance(GetType(TEntity)), EntityBase2).GetEntityFactory()
				Return _factory
			End Get
			Set(value As IEntityFactory2)
				_factory = value
			End Set
		End Property

		Public Sub SetContainingEntityInfo(containingEntity As IEntity2, navigatorName As String)
			_containingEntity = containingEntity
			_navigator = navigatorName
		End Sub

		Public ReadOnly Property ContainingEntityNavigator As String Implements IEntityCollection2.ContainingEntityNavigator
			Get
				Return _navigator
			End Get
		End Property

		Protected Overrides Sub InsertItem(index As Integer, item As TEntity)
			MyBase.InsertItem(index, item)
			If _containingEntity IsNot Nothing Then item.SetRelatedEntity(_containingEntity, _navigator)
		End Sub

		Public ReadOnly Property DefaultView As EntityView2(Of TEntity)
			Get
				Return GetDefaultView()
			End Get
		End Property
		Protected Overridable Function GetDefaultView() As EntityView2(Of TEntity)
			Return New EntityView2(Of TEntity)(Me)
		End Function

		Private ReadOnly Property CountOf As Integer Implements IEntityCollection2.Count
			Get
				Return Count
			End Get
		End Property
		Private Function AddEntity(entity As IEntity2) As Integer Implements IEntityCollection2.Add
			Add(DirectCast(entity, TEntity))
			Return Count - 1
		End Function
		Private Sub RemoveEntity(entity As IEntity2) Implements IEntityCollection2.Remove
			Remove(DirectCast(entity, TEntity))
		End Sub
	End Class

	''' <summary>An entity collection of any entity type.</summary>
	<Serializable()> Public Class EntityCollectionNonGeneric
		Inherits EntityCollectionBase2(Of EntityBase2)
		Public Sub New()
			MyBase.New(CType(Nothing, IEntityFactory2))
		End Sub
		Public Sub New(entityFactoryToUse As IEntityFactory2)
			MyBase.New(entityFactoryToUse)
		End Sub
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>A live read-only view on an entity collection.</summary>
	Public Class EntityView2(Of TEntity As {EntityBase2, IEntity2})
		Inherits ReadOnlyCollection(Of TEntity)
		''' <summary>
		''' This stub view takes only the collection, with no filter or sorter, so it shows every
		''' entity in collection order; the runtime's EntityView2 also has constructors that take a
		''' filter and a sorter.
		''' </summary>
		Public Sub New(relatedCollection As EntityCollectionBase2(Of TEntity))
			MyBase.New(relatedCollection)
		End Sub
	End Class
End Namespace
