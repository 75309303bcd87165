Imports System
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports EManager.EntityClasses
Imports EManager.HelperClasses

Namespace FactoryClasses
	''' <summary>
	''' Base EntityFactory implementation. All EntityFactories derive from this base class.
	''' </summary>
	<Serializable()> _
	Public Class EntityFactoryBase
		Inherits SD.LLBLGen.Pro.ORMSupportClasses.EntityFactoryCore
				
		''' <summary>CTor</summary>
		''' <param name="entityName">Name of the entity.</param>
		''' <param name="typeOfEntity">The type of entity.</param>
		Public Sub New(entityName As String, typeOfEntity As EntityType)
			' This name is the key for the inheritance-info lookups below. It must match the name
			' the provider knows for the entity, such as "DocumentEntity".
			Me._entityName = entityName
			' Used for fields and collections, so it must describe the same entity as the name. If
			' it pointed at another entity, name-based lookups and type-based ones would disagree.
			Me._typeOfEntity = typeOfEntity
		End Sub
		
		''' <summary>Creates a new entity instance for the entity type value specified.</summary>
		''' <param name="entityTypeValue">The entity type value.</param>
		Public Overrides Function CreateEntityFromEntityTypeValue(entityTypeValue As Integer) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			' Goes through GeneralEntityFactory rather than Me. The integer can name any entity
			' type, so the result is not limited to this factory's own type.
			Return GeneralEntityFactory.Create(CType(entityTypeValue, EManager.EntityType))
		End Function

		''' <summary>Creates the fields for the entity this factory is for.</summary>
		Public Overrides Function CreateFields() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields
			' Fields come from the stored EntityType alone. A subclass whose name and type
			' disagree gets fields for the type, not for the name.
			Return EntityFieldsFactory.CreateEntityFieldsObject(Me._typeOfEntity)
		End Function

		''' <summary>Creates the hierarchy relations.</summary>
		Public Overrides Function CreateHierarchyRelations() As IRelationCollection
			' Looked up by name. For an entity outside any hierarchy, the result depends entirely
			' on what the provider returns for that name.
			Return InheritanceInfoProviderSingleton.GetInstance().GetHierarchyRelations(Me._entityName)
		End Function
		

		''' <summary>Gets the requested specialized entity factory if available, so custom code which overrules methods can be called</summary>
		''' <param name="fieldValues">Array containing the values of the fields used to determine the type of entity to produce.</param>
		''' <param name="entityFieldStartIndexesPerEntity">Array containing the values of the fields used to determine the type of entity to produce.</param>
		''' <returns>the requested entityfactory if available, otherwise a default EntityFactoryBased implementation class.</returns>
		Public Overrides Function GetEntityFactory(fieldValues As Object(), entityFieldStartIndexesPerEntity As Dictionary(Of String, Integer)) As IEntityFactory
			' Asks the inheritance info which factory suits the row described by fieldValues. The
			' start-index map tells it where each entity's fields begin in that array.
			Dim factoryToUse As IEntityFactory = DirectCast(InheritanceInfoProviderSingleton.GetInstance().GetEntityFactory(Me._entityName, fieldValues, entityFieldStartIndexesPerEntity), IEntityFactory)
			' Nothing means no more specific factory exists for this row, so this factory makes
			' the entity itself.
			If factoryToUse Is Nothing Then
				' Not found as a specialized factory, so 'self' is where entities which need to be produced are defined.
				factoryToUse = Me
			End If
	
			' Never Nothing, because a failed lookup falls back to Me.
			Return factoryToUse
		End Function

		''' <summary>Creates an empty entity collection for the entity for which this factory is for</summary>
		''' <returns>Empty IEntityCollection</returns>
		Public Overrides Function CreateEntityCollection() As IEntityCollection
			' Chosen by type, not by name, like CreateFields.
			Return GeneralEntityCollectionFactory.Create(Me._typeOfEntity)
		End Function
	
		''' <summary>Gets the name of the entity this factory is for</summary>
		''' <value>Name of the entity.</value>
		Public Overrides ReadOnly Property ForEntityName() As String
			Get
				' Returns the same name that drives the hierarchy lookups.
				Return Me._entityName
			End Get
		End Property
		
		' __LLBLGENPRO_USER_CODE_REGION_START EntityFactoryBaseAdditions
		' __LLBLGENPRO_USER_CODE_REGION_END	

#Region "Class Property Declarations"
		''' <summary>The entity name for this entity.</summary>
		Private _entityName As String
		''' <summary>The entity type for this entity.</summary>
		Private _typeOfEntity As EntityType
#End Region
	End Class
		

	''' <summary>Specialized EntityFactory for entities of type ActivationEntity</summary>	
	<Serializable()> _
	Public Class ActivationEntityFactory
		Inherits EntityFactoryBase
		''' <summary>CTor</summary>
		Public Sub New()
			' The string and the enum member must name the same entity, or the name-based and
			' type-based lookups in the base class diverge.
			MyBase.New("ActivationEntity", EntityType.ActivationEntity)
		End Sub
		
		''' <summary>Creates a new, empty ActivationEntity entity.<br/></summary>
		''' <returns>A new, empty ActivationEntity entity.</returns>	
		Public Overrides Function Create() As IEntity
			' Uses the public parameterless constructor, so the new entity goes through whatever
			' setup that constructor performs.
			Dim toReturn As IEntity = New ActivationEntity()
			' __LLBLGENPRO_USER_CODE_REGION_START AddCreateHandler
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		
		End Function
		
		''' <summary>Creates a new, empty ActivationEntity entity with the specified fields object.<br/></summary>
		''' <returns>A new, empty ActivationEntity entity with the specified fields object.</returns>	
		Public Overrides Function Create(fields As IEntityFields) As IEntity
			' Create() builds a complete entity first, and its Fields are then replaced. Any
			' values the constructor placed in its own fields are not kept.
			Dim toReturn As IEntity = Me.Create()
			toReturn.Fields = fields
			Return toReturn
		End Function
		
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityFactoryMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
	End Class
	

	''' <summary>Specialized EntityFactory for entities of type AppinfoEntity</summary>	
	<Serializable()> _
	Public Class AppinfoEntityFactory
		Inherits EntityFactoryBase
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and type are passed as a pair, and both must refer to AppinfoEntity.
			MyBase.New("AppinfoEntity", EntityType.AppinfoEntity)
		End Sub
		
		''' <summary>Creates a new, empty AppinfoEntity entity.<br/></summary>
		''' <returns>A new, empty AppinfoEntity entity.</returns>	
		Public Overrides Function Create() As IEntity
			Dim toReturn As IEntity = New AppinfoEntity()
			' __LLBLGENPRO_USER_CODE_REGION_START AddCreateHandler
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		
		End Function
		
		''' <summary>Creates a new, empty AppinfoEntity entity with the specified fields object.<br/></summary>
		''' <returns>A new, empty AppinfoEntity entity with the specified fields object.</returns>	
		Public Overrides Function Create(fields As IEntityFields) As IEntity
			' The constructor's own fields are discarded in favour of the passed object, so the
			' result holds exactly the values in fields.
			Dim toReturn As IEntity = Me.Create()
			toReturn.Fields = fields
			Return toReturn
		End Function
		
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityFactoryMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
	End Class
	

	''' <summary>Specialized EntityFactory for entities of type CalllogEntity</summary>	
	<Serializable()> _
	Public Class CalllogEntityFactory
		Inherits EntityFactoryBase
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and enum member must agree, or hierarchy lookups use a different entity than
			' field creation.
			MyBase.New("CalllogEntity", EntityType.CalllogEntity)
		End Sub
		
		''' <summary>Creates a new, empty CalllogEntity entity.<br/></summary>
		''' <returns>A new, empty CalllogEntity entity.</returns>	
		Public Overrides Function Create() As IEntity
			Dim toReturn As IEntity = New CalllogEntity()
			' __LLBLGENPRO_USER_CODE_REGION_START AddCreateHandler
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		
		End Function
		
		''' <summary>Creates a new, empty CalllogEntity entity with the specified fields object.<br/></summary>
		''' <returns>A new, empty CalllogEntity entity with the specified fields object.</returns>	
		Public Overrides Function Create(fields As IEntityFields) As IEntity
			' Replacing Fields after construction means any default the constructor set is lost
			' unless fields already carries it.
			Dim toReturn As IEntity = Me.Create()
			toReturn.Fields = fields
			Return toReturn
		End Function
		
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityFactoryMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
	End Class
	

	''' <summary>Specialized EntityFactory for entities of type CategoryEntity</summary>	
	<Serializable()> _
	Public Class CategoryEntityFactory
		Inherits EntityFactoryBase
		''' <summary>CTor</summary>
		Public Sub New()
			' Both arguments identify CategoryEntity, and the base class uses them for different
			' lookups.
			MyBase.New("CategoryEntity", EntityType.CategoryEntity)
		End Sub
		
		''' <summary>Creates a new, empty CategoryEntity entity.<br/></summary>
		''' <returns>A new, empty CategoryEntity entity.</returns>	
		Public Overrides Function Create() As IEntity
			Dim toReturn As IEntity = New CategoryEntity()
			' __LLBLGENPRO_USER_CODE_REGION_START AddCreateHandler
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		
		End Function
		
		''' <summary>Creates a new, empty CategoryEntity entity with the specified fields object.<br/></summary>
		''' <returns>A new, empty CategoryEntity entity with the specified fields object.</returns>	
		Public Overrides Function Create(fields As IEntityFields) As IEntity
			' Builds through Create() so the usual constructor setup runs, then swaps in the
			' supplied fields.
			Dim toReturn As IEntity = Me.Create()
			toReturn.Fields = fields
			Return toReturn
		End Function
		
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityFactoryMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
	End Class
	

	''' <summary>Specialized EntityFactory for entities of type ContactEntity</summary>	
	<Serializable()> _
	Public Class ContactEntityFactory
		Inherits EntityFactoryBase
		''' <summary>CTor</summary>
		Public Sub New()
			' The string is used for inheritance lookups and the enum for fields and collections,
			' so they must match.
			MyBase.New("ContactEntity", EntityType.ContactEntity)
		End Sub
		
		''' <summary>Creates a new, empty ContactEntity entity.<br/></summary>
		''' <returns>A new, empty ContactEntity entity.</returns>	
		Public Overrides Function Create() As IEntity
			Dim toReturn As IEntity = New ContactEntity()
			' __LLBLGENPRO_USER_CODE_REGION_START AddCreateHandler
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		
		End Function
		
		''' <summary>Creates a new, empty ContactEntity entity with the specified fields object.<br/></summary>
		''' <returns>A new, empty ContactEntity entity with the specified fields object.</returns>	
		Public Overrides Function Create(fields As IEntityFields) As IEntity
			' The fields object replaces the one the constructor made, so values set during
			' construction do not survive.
			Dim toReturn As IEntity = Me.Create()
			toReturn.Fields = fields
			Return toReturn
		End Function
		
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityFactoryMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
	End Class
	

	''' <summary>Specialized EntityFactory for entities of type ContactreminderEntity</summary>	
	<Serializable()> _
	Public Class ContactreminderEntityFactory
		Inherits EntityFactoryBase
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and type must both refer to ContactreminderEntity.
			MyBase.New("ContactreminderEntity", EntityType.ContactreminderEntity)
		End Sub
		
		''' <summary>Creates a new, empty ContactreminderEntity entity.<br/></summary>
		''' <returns>A new, empty ContactreminderEntity entity.</returns>	
		Public Overrides Function Create() As IEntity
			Dim toReturn As IEntity = New ContactreminderEntity()
			' __LLBLGENPRO_USER_CODE_REGION_START AddCreateHandler
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		
		End Function
		
		''' <summary>Creates a new, empty ContactreminderEntity entity with the specified fields object.<br/></summary>
		''' <returns>A new, empty ContactreminderEntity entity with the specified fields object.</returns>	
		Public Overrides Function Create(fields As IEntityFields) As IEntity
			' The constructor runs first, then its fields are overwritten by the supplied object.
			Dim toReturn As IEntity = Me.Create()
			toReturn.Fields = fields
			Return toReturn
		End Function
		
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityFactoryMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
	End Class
	

	''' <summary>Specialized EntityFactory for entities of type ContentuseEntity</summary>	
	<Serializable()> _
	Public Class ContentuseEntityFactory
		Inherits EntityFactoryBase
		''' <summary>CTor</summary>
		Public Sub New()
			' Both values must describe ContentuseEntity for the base-class lookups to agree.
			MyBase.New("ContentuseEntity", EntityType.ContentuseEntity)
		End Sub
		
		''' <summary>Creates a new, empty ContentuseEntity entity.<br/></summary>
		''' <returns>A new, empty ContentuseEntity entity.</returns>	
		Public Overrides Function Create() As IEntity
			Dim toReturn As IEntity = New ContentuseEntity()
			' __LLBLGENPRO_USER_CODE_REGION_START AddCreateHandler
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		
		End Function
		
		''' <summary>Creates a new, empty ContentuseEntity entity with the specified fields object.<br/></summary>
		''' <returns>A new, empty ContentuseEntity entity with the specified fields object.</returns>	
		Public Overrides Function Create(fields As IEntityFields) As IEntity
			' Fields created in the constructor are replaced, so the returned entity reflects only
			' the supplied values.
			Dim toReturn As IEntity = Me.Create()
			toReturn.Fields = fields
			Return toReturn
		End Function
		
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityFactoryMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
	End Class
	

	''' <summary>Specialized EntityFactory for entities of type DocumentEntity</summary>	
	<Serializable()> _
	Public Class DocumentEntityFactory
		Inherits EntityFactoryBase
		''' <summary>CTor</summary>
		Public Sub New()
			' The same name is passed again in CreateHierarchyFields below, so the two strings
			' must stay identical.
			MyBase.New("DocumentEntity", EntityType.DocumentEntity)
		End Sub
		
		''' <summary>Creates a new, empty DocumentEntity entity.<br/></summary>
		''' <returns>A new, empty DocumentEntity entity.</returns>	
		Public Overrides Function Create() As IEntity
			Dim toReturn As IEntity = New DocumentEntity()
			' __LLBLGENPRO_USER_CODE_REGION_START AddCreateHandler
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		
		End Function
		
		''' <summary>Creates a new, empty DocumentEntity entity with the specified fields object.<br/></summary>
		''' <returns>A new, empty DocumentEntity entity with the specified fields object.</returns>	
		Public Overrides Function Create(fields As IEntityFields) As IEntity
			' The entity is built through Create() first, and any fields its constructor set up
			' are then replaced.
			Dim toReturn As IEntity = Me.Create()
			toReturn.Fields = fields
			Return toReturn
		End Function
		

		''' <summary>Creates the fields of a DocumentEntity entity suitable for the hierarchy formed by the passed in root hierarchy entity.<br/></summary>
		''' <returns>The fields of a DocumentEntity entity suitable for the hierarchy in which it's a member</returns>
		Public Overrides Function CreateHierarchyFields() As IEntityFields
			' This is the only factory here that overrides CreateHierarchyFields. The field set
			' comes from the inheritance provider for "DocumentEntity" rather than from
			' EntityType, and Nothing is passed as the third argument.
			Return New EntityFields(EManager.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetHierarchyFields("DocumentEntity"), EManager.HelperClasses.InheritanceInfoProviderSingleton.GetInstance(), Nothing)
		End Function
		
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityFactoryMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
	End Class
	

	''' <summary>Specialized EntityFactory for entities of type DocumentuseEntity</summary>	
	<Serializable()> _
	Public Class DocumentuseEntityFactory
		Inherits EntityFactoryBase
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and type must both refer to DocumentuseEntity.
			MyBase.New("DocumentuseEntity", EntityType.DocumentuseEntity)
		End Sub
		
		''' <summary>Creates a new, empty DocumentuseEntity entity.<br/></summary>
		''' <returns>A new, empty DocumentuseEntity entity.</returns>	
		Public Overrides Function Create() As IEntity
			Dim toReturn As IEntity = New DocumentuseEntity()
			' __LLBLGENPRO_USER_CODE_REGION_START AddCreateHandler
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		
		End Function
		
		''' <summary>Creates a new, empty DocumentuseEntity entity with the specified fields object.<br/></summary>
		''' <returns>A new, empty DocumentuseEntity entity with the specified fields object.</returns>	
		Public Overrides Function Create(fields As IEntityFields) As IEntity
			' The supplied fields replace the constructor's own, so construction-time values are
			' discarded.
			Dim toReturn As IEntity = Me.Create()
			toReturn.Fields = fields
			Return toReturn
		End Function
		
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityFactoryMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
	End Class
	

	''' <summary>Specialized EntityFactory for entities of type FileattachEntity</summary>	
	<Serializable()> _
	Public Class FileattachEntityFactory
		Inherits EntityFactoryBase
		''' <summary>CTor</summary>
		Public Sub New()
			' The string and the enum member must match for this entity.
			MyBase.New("FileattachEntity", EntityType.FileattachEntity)
		End Sub
		
		''' <summary>Creates a new, empty FileattachEntity entity.<br/></summary>
		''' <returns>A new, empty FileattachEntity entity.</returns>	
		Public Overrides Function Create() As IEntity
			Dim toReturn As IEntity = New FileattachEntity()
			' __LLBLGENPRO_USER_CODE_REGION_START AddCreateHandler
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		
		End Function
		
		''' <summary>Creates a new, empty FileattachEntity entity with the specified fields object.<br/></summary>
		''' <returns>A new, empty FileattachEntity entity with the specified fields object.</returns>	
		Public Overrides Function Create(fields As IEntityFields) As IEntity
			' The constructor runs in full before Fields is reassigned to the passed object.
			Dim toReturn As IEntity = Me.Create()
			toReturn.Fields = fields
			Return toReturn
		End Function
		
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityFactoryMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
	End Class
	

	''' <summary>Specialized EntityFactory for entities of type NicheEntity</summary>	
	<Serializable()> _
	Public Class NicheEntityFactory
		Inherits EntityFactoryBase
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and type pair for NicheEntity, and both must refer to it.
			MyBase.New("NicheEntity", EntityType.NicheEntity)
		End Sub
		
		''' <summary>Creates a new, empty NicheEntity entity.<br/></summary>
		''' <returns>A new, empty NicheEntity entity.</returns>	
		Public Overrides Function Create() As IEntity
			Dim toReturn As IEntity = New NicheEntity()
			' __LLBLGENPRO_USER_CODE_REGION_START AddCreateHandler
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		
		End Function
		
		''' <summary>Creates a new, empty NicheEntity entity with the specified fields object.<br/></summary>
		''' <returns>A new, empty NicheEntity entity with the specified fields object.</returns>	
		Public Overrides Function Create(fields As IEntityFields) As IEntity
			' The fields made by the constructor are dropped in favour of the passed ones.
			Dim toReturn As IEntity = Me.Create()
			toReturn.Fields = fields
			Return toReturn
		End Function
		
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityFactoryMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
	End Class
	

	''' <summary>Specialized EntityFactory for entities of type NoteEntity</summary>	
	<Serializable()> _
	Public Class NoteEntityFactory
		Inherits EntityFactoryBase
		''' <summary>CTor</summary>
		Public Sub New()
			' Both arguments must identify NoteEntity.
			MyBase.New("NoteEntity", EntityType.NoteEntity)
		End Sub
		
		''' <summary>Creates a new, empty NoteEntity entity.<br/></summary>
		''' <returns>A new, empty NoteEntity entity.</returns>	
		Public Overrides Function Create() As IEntity
			Dim toReturn As IEntity = New NoteEntity()
			' __LLBLGENPRO_USER_CODE_REGION_START AddCreateHandler
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		
		End Function
		
		''' <summary>Creates a new, empty NoteEntity entity with the specified fields object.<br/></summary>
		''' <returns>A new, empty NoteEntity entity with the specified fields object.</returns>	
		Public Overrides Function Create(fields As IEntityFields) As IEntity
			' Reassigning Fields after Create() keeps only the values held by fields.
			Dim toReturn As IEntity = Me.Create()
			toReturn.Fields = fields
			Return toReturn
		End Function
		
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityFactoryMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
	End Class
	

	''' <summary>Specialized EntityFactory for entities of type OutsourcetypeEntity</summary>	
	<Serializable()> _
	Public Class OutsourcetypeEntityFactory
		Inherits EntityFactoryBase
		''' <summary>CTor</summary>
		Public Sub New()
			' The name and enum member must name the same entity.
			MyBase.New("OutsourcetypeEntity", EntityType.OutsourcetypeEntity)
		End Sub
		
		''' <summary>Creates a new, empty OutsourcetypeEntity entity.<br/></summary>
		''' <returns>A new, empty OutsourcetypeEntity entity.</returns>	
		Public Overrides Function Create() As IEntity
			Dim toReturn As IEntity = New OutsourcetypeEntity()
			' __LLBLGENPRO_USER_CODE_REGION_START AddCreateHandler
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		
		End Function
		
		''' <summary>Creates a new, empty OutsourcetypeEntity entity with the specified fields object.<br/></summary>
		''' <returns>A new, empty OutsourcetypeEntity entity with the specified fields object.</returns>	
		Public Overrides Function Create(fields As IEntityFields) As IEntity
			' Construction runs first, and its fields are then replaced.
			Dim toReturn As IEntity = Me.Create()
			toReturn.Fields = fields
			Return toReturn
		End Function
		
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityFactoryMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
	End Class
	

	''' <summary>Specialized EntityFactory for entities of type ProjectoutsourceEntity</summary>	
	<Serializable()> _
	Public Class ProjectoutsourceEntityFactory
		Inherits EntityFactoryBase
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and type must both refer to ProjectoutsourceEntity.
			MyBase.New("ProjectoutsourceEntity", EntityType.ProjectoutsourceEntity)
		End Sub
		
		''' <summary>Creates a new, empty ProjectoutsourceEntity entity.<br/></summary>
		''' <returns>A new, empty ProjectoutsourceEntity entity.</returns>	
		Public Overrides Function Create() As IEntity
			Dim toReturn As IEntity = New ProjectoutsourceEntity()
			' __LLBLGENPRO_USER_CODE_REGION_START AddCreateHandler
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		
		End Function
		
		''' <summary>Creates a new, empty ProjectoutsourceEntity entity with the specified fields object.<br/></summary>
		''' <returns>A new, empty ProjectoutsourceEntity entity with the specified fields object.</returns>	
		Public Overrides Function Create(fields As IEntityFields) As IEntity
			' Values the constructor placed in its own fields are not kept once Fields is
			' reassigned.
			Dim toReturn As IEntity = Me.Create()
			toReturn.Fields = fields
			Return toReturn
		End Function
		
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityFactoryMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
	End Class
	

	''' <summary>Specialized EntityFactory for entities of type ProjectsEntity</summary>	
	<Serializable()> _
	Public Class ProjectsEntityFactory
		Inherits EntityFactoryBase
		''' <summary>CTor</summary>
		Public Sub New()
			' The string and the enum member must agree for ProjectsEntity.
			MyBase.New("ProjectsEntity", EntityType.ProjectsEntity)
		End Sub
		
		''' <summary>Creates a new, empty ProjectsEntity entity.<br/></summary>
		''' <returns>A new, empty ProjectsEntity entity.</returns>	
		Public Overrides Function Create() As IEntity
			Dim toReturn As IEntity = New ProjectsEntity()
			' __LLBLGENPRO_USER_CODE_REGION_START AddCreateHandler
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		
		End Function
		
		''' <summary>Creates a new, empty ProjectsEntity entity with the specified fields object.<br/></summary>
		''' <returns>A new, empty ProjectsEntity entity with the specified fields object.</returns>	
		Public Overrides Function Create(fields As IEntityFields) As IEntity
			' Replacing Fields after Create() drops anything the constructor set.
			Dim toReturn As IEntity = Me.Create()
			toReturn.Fields = fields
			Return toReturn
		End Function
		
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityFactoryMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
	End Class
	

	''' <summary>Specialized EntityFactory for entities of type ReminderEntity</summary>	
	<Serializable()> _
	Public Class ReminderEntityFactory
		Inherits EntityFactoryBase
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and type pair for ReminderEntity, and both must refer to it.
			MyBase.New("ReminderEntity", EntityType.ReminderEntity)
		End Sub
		
		''' <summary>Creates a new, empty ReminderEntity entity.<br/></summary>
		''' <returns>A new, empty ReminderEntity entity.</returns>	
		Public Overrides Function Create() As IEntity
			Dim toReturn As IEntity = New ReminderEntity()
			' __LLBLGENPRO_USER_CODE_REGION_START AddCreateHandler
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		
		End Function
		
		''' <summary>Creates a new, empty ReminderEntity entity with the specified fields object.<br/></summary>
		''' <returns>A new, empty ReminderEntity entity with the specified fields object.</returns>	
		Public Overrides Function Create(fields As IEntityFields) As IEntity
			' The fields from the constructor are discarded, and the returned entity carries only
			' the supplied values.
			Dim toReturn As IEntity = Me.Create()
			toReturn.Fields = fields
			Return toReturn
		End Function
		
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityFactoryMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
	End Class
	

End Namespace
