Imports System
Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports EManager.EntityClasses
Imports EManager.CollectionClasses
Imports EManager.HelperClasses

Namespace FactoryClasses

	''' <summary>Factory to create new, empty ResellercontentEntity objects.</summary>
	<Serializable()> _
	Public Class ResellercontentEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The name string is the key the runtime providers use for this entity and must match
			' the one in CreateHierarchyFields below. The enum value must be the matching
			' EntityType.
			MyBase.New("ResellercontentEntity", EntityType.ResellercontentEntity)
		End Sub

		''' <summary>Creates a new, empty ResellercontentEntity object.</summary>
		''' <returns>A new, empty ResellercontentEntity object.</returns>
		Public Overrides Function Create() As IEntity
			Dim toReturn As IEntity = New ResellercontentEntity()
			Return toReturn
		End Function

		''' <summary>Creates a new, empty ResellercontentEntity object, using the given fields object to initialize fields.</summary>
		''' <returns>A new, empty ResellercontentEntity object.</returns>
		Public Overrides Function Create(fields As IEntityFields) As IEntity
			' Goes through the parameterless Create so both overloads build the same entity type.
			' The given fields object is then assigned to it.
			Dim toReturn As IEntity = Create()
			toReturn.Fields = fields
			Return toReturn
		End Function

		''' <summary>Creates the hierarchy fields for the entity to which this factory belongs.</summary>
		''' <returns>IEntityFields object with the fields of all types in the hierarchy of this entity</returns>
		Public Overrides Function CreateHierarchyFields() As IEntityFields
			' Uses the same "ResellercontentEntity" key as the constructor, so the two strings
			' must change together.
			Return New EntityFields(InheritanceInfoProviderSingleton.GetInstance().GetHierarchyFields("ResellercontentEntity"), InheritanceInfoProviderSingleton.GetInstance(), Nothing)
		End Function

	End Class

	''' <summary>Factory to create new, empty WebsiteEntity objects.</summary>
	<Serializable()> _
	Public Class WebsiteEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' This factory has no CreateHierarchyFields override, so the EntityFactoryBase
			' implementation applies to WebsiteEntity.
			MyBase.New("WebsiteEntity", EntityType.WebsiteEntity)
		End Sub

		''' <summary>Creates a new, empty WebsiteEntity object.</summary>
		''' <returns>A new, empty WebsiteEntity object.</returns>
		Public Overrides Function Create() As IEntity
			Dim toReturn As IEntity = New WebsiteEntity()
			Return toReturn
		End Function

		''' <summary>Creates a new, empty WebsiteEntity object, using the given fields object to initialize fields.</summary>
		''' <returns>A new, empty WebsiteEntity object.</returns>
		Public Overrides Function Create(fields As IEntityFields) As IEntity
			Dim toReturn As IEntity = Create()
			toReturn.Fields = fields
			Return toReturn
		End Function

	End Class

	''' <summary>Factory to create new, empty Entity collection objects.</summary>
	<Serializable()> _
	Public Class GeneralEntityCollectionFactory

		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Creates a new entity collection for the entity type specified.</summary>
		''' <param name="typeToUse">The entity type to create the collection for.</param>
		''' <returns>A new, empty collection object, or Nothing if the type is unknown.</returns>
		Public Shared Function Create(typeToUse As EntityType) As IEntityCollection
			' A type not listed falls to Case Else and returns Nothing, so callers must check the
			' result. Adding an entity means adding a case here, in GeneralEntityFactory and in
			' EntityFieldsFactory.
			Select Case typeToUse
				Case EntityType.ActivationEntity
					Return New ActivationCollection()
				Case EntityType.AppinfoEntity
					Return New AppinfoCollection()
				Case EntityType.CalllogEntity
					Return New CalllogCollection()
				Case EntityType.CategoryEntity
					Return New CategoryCollection()
				Case EntityType.ContactEntity
					Return New ContactCollection()
				Case EntityType.ContactreminderEntity
					Return New ContactreminderCollection()
				Case EntityType.ContentuseEntity
					Return New ContentuseCollection()
				Case EntityType.DocumentEntity
					Return New DocumentCollection()
				Case EntityType.DocumentuseEntity
					Return New DocumentuseCollection()
				Case EntityType.FileattachEntity
					Return New FileattachCollection()
				Case EntityType.NicheEntity
					Return New NicheCollection()
				Case EntityType.NoteEntity
					Return New NoteCollection()
				Case EntityType.OutsourcetypeEntity
					Return New OutsourcetypeCollection()
				Case EntityType.ProjectoutsourceEntity
					Return New ProjectoutsourceCollection()
				Case EntityType.ProjectsEntity
					Return New ProjectsCollection()
				Case EntityType.ReminderEntity
					Return New ReminderCollection()
				Case EntityType.ResellercontentEntity
					Return New ResellercontentCollection()
				Case EntityType.WebsiteEntity
					Return New WebsiteCollection()
				Case Else
					Return Nothing
			End Select
		End Function

	End Class

	''' <summary>Factory to create new, empty Entity objects based on the entity type specified.</summary>
	<Serializable()> _
	Public Class GeneralEntityFactory

		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Creates a new, empty Entity object of the type specified</summary>
		''' <param name="entityTypeToCreate">The entity type to create.</param>
		''' <returns>A new, empty Entity object.</returns>
		Public Shared Function Create(entityTypeToCreate As EntityType) As IEntity
			Dim factoryToUse As IEntityFactory = Nothing
			' Unlike GeneralEntityCollectionFactory, there is no Case Else. A type not listed
			' leaves factoryToUse as Nothing, and the call below throws NullReferenceException
			' instead of returning Nothing.
			Select Case entityTypeToCreate
				Case EntityType.ActivationEntity
					factoryToUse = New ActivationEntityFactory()
				Case EntityType.AppinfoEntity
					factoryToUse = New AppinfoEntityFactory()
				Case EntityType.CalllogEntity
					factoryToUse = New CalllogEntityFactory()
				Case EntityType.CategoryEntity
					factoryToUse = New CategoryEntityFactory()
				Case EntityType.ContactEntity
					factoryToUse = New ContactEntityFactory()
				Case EntityType.ContactreminderEntity
					factoryToUse = New ContactreminderEntityFactory()
				Case EntityType.ContentuseEntity
					factoryToUse = New ContentuseEntityFactory()
				Case EntityType.DocumentEntity
					factoryToUse = New DocumentEntityFactory()
				Case EntityType.DocumentuseEntity
					factoryToUse = New DocumentuseEntityFactory()
				Case EntityType.FileattachEntity
					factoryToUse = New FileattachEntityFactory()
				Case EntityType.NicheEntity
					factoryToUse = New NicheEntityFactory()
				Case EntityType.NoteEntity
					factoryToUse = New NoteEntityFactory()
				Case EntityType.OutsourcetypeEntity
					factoryToUse = New OutsourcetypeEntityFactory()
				Case EntityType.ProjectoutsourceEntity
					factoryToUse = New ProjectoutsourceEntityFactory()
				Case EntityType.ProjectsEntity
					factoryToUse = New ProjectsEntityFactory()
				Case EntityType.ReminderEntity
					factoryToUse = New ReminderEntityFactory()
				Case EntityType.ResellercontentEntity
					factoryToUse = New ResellercontentEntityFactory()
				Case EntityType.WebsiteEntity
					factoryToUse = New WebsiteEntityFactory()
			End Select
			' A new factory is built on every call, and only its parameterless Create is used, so
			' no fields object is passed in.
			Return factoryToUse.Create()
		End Function

	End Class
End Namespace
