Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports GarbeBex.EntityClasses
Imports GarbeBex.HelperClasses

Namespace FactoryClasses
''' <summary>
''' Factory class for CustomerEntity instances. Creates instance of the requested type.
''' </summary>
	<Serializable()>
	Public Class CustomerEntityFactory
		Implements IEntityFactory2

		''' <summary>CTor. Creates a factory for CustomerEntity objects</summary>
		Public Sub New()
			MyBase.New()
		End Sub
		''' <summary> Creates a new IEntity2 object</summary>
		''' <returns>a new, empty entity</returns>
		Public Overridable Overloads Function Create() As IEntity2 Implements IEntityFactory2.Create
			' Returns a new, empty entity with IsNew set; no data is loaded.
			Return New CustomerEntity()  
		End Function

		''' <summary> Creates a new IEntity2 object with the passed IEntityFields2 collection object
		''' </summary>
		Public Overridable Overloads Function Create(fields As IEntityFields2) As IEntity2 Implements IEntityFactory2.Create
			Return New CustomerEntity(fields) 
		End Function

		''' <summary>Creates a new IEntityFields object for the related entity and returns it.</summary>
		Public Overridable Function CreateFields() As IEntityFields2 Implements IEntityFactory2.CreateFields
			' Field layout comes from the CustomerEntity entry of EntityType.
			Return EntityFieldsFactory.CreateEntityFieldsObject(GarbeBex.EntityType.CustomerEntity)
		End Function

		''' <summary>Creates a new IEntityFields object for the hierarchy for the related entity using the entityFieldIndexLookupList passed in and returns it. It's filled with the fields required for future subtypes.</summary>
		Public Overridable Function CreateHierarchyFields() As IEntityFields2 Implements IEntityFactory2.CreateHierarchyFields
			' No subtypes exist, so the hierarchy fields are the plain entity fields.
			Return Me.CreateFields()
		End Function

		''' <summary>Creates for this entity related entities to pass to a derived type or older versions of this entity.</summary>
		Public Overridable Function CreateHierarchyRelations() As IRelationCollection Implements IEntityFactory2.CreateHierarchyRelations
			' Nothing is returned because there are no hierarchy relations to add.
			Return Nothing
		End Function


		''' <summary> Gets the actual entityFactory to use for the entity to create instances. Default: returns itself. </summary>
		''' <param name="fieldValues">The field values of the entity to create. It's up to the implementor to determine which
		''' entity factory to return</param>
		''' <remarks>The default entity factory is used to create an entity factory for which this factory acts as a hierarchy root</remarks>
		''' <param name="entityFieldStartIndexesPerEntity">Lookup table for entity starting indexes in fieldValues Object array</param>
		Public Overridable Function GetEntityFactory(fieldValues() As Object, entityFieldStartIndexesPerEntity As Dictionary(Of String, Integer)) As IEntityFactory2 Implements IEntityFactory2.GetEntityFactory
			' Every row yields a CustomerEntity, so this factory serves all rows regardless of
			' field values.
			Return Me
		End Function

		''' <summary> Implementation of the get property for the property ForEntityName</summary>
		Public Overridable ReadOnly Property ForEntityName() As String Implements IEntityFactory2.ForEntityName
			Get
				' Used as the lookup key in GetEntityTypeFilter, so it must match the name the
				' inheritance info is registered under.
				Return "CustomerEntity"
			End Get
		End Property

		''' <summary>Gets the (download) filter for a specific entity. This takes into account types in type hierarchies</summary>
		''' <param name="negate">Bool which indicates if the filter has to be negated</param>
		Public Overridable Function GetEntityTypeFilter(negate As Boolean) As IPredicateExpression Implements IEntityFactory2.GetEntityTypeFilter
			Return InheritanceInfoProviderSingleton.GetInstance().GetEntityTypeFilter(Me.ForEntityName, negate)
		End Function
	End Class
End Namespace
