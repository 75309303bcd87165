Imports System

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports EManager.HelperClasses

Namespace FactoryClasses
	''' <summary>Factory class to produce new IEntityFields objects.</summary>
	Public Class EntityFieldsFactory
	
		''' <summary>private CTor since this class can't be instantiated.</summary>
		Private Sub New()
		End Sub

		''' <summary>Creates a new entity fields object with the right amount of fields for the entitytype specified.</summary>
		''' <param name="relatedEntityType">The related entity type of which the appropriate fields object has to be created.</param>
		''' <returns>a new entityfields object with the right amount of fields</returns>
		Public Shared Function CreateEntityFieldsObject(relatedEntityType As EntityType) As IEntityFields
			Dim objectToReturn As IEntityFields = Nothing			' used for more type save code below.
			' The three provider singletons are fetched once per call and shared by every branch
			' below.
			Dim iip As IInheritanceInfoProvider = InheritanceInfoProviderSingleton.GetInstance()
			Dim fip As IFieldInfoProvider = FieldInfoProviderSingleton.GetInstance()
			Dim pmip As IPersistenceInfoProvider = PersistenceInfoProviderSingleton.GetInstance()
			' There is no Case Else, so an EntityType not listed leaves objectToReturn as Nothing,
			' and that is returned.
			Select Case relatedEntityType
				Case EntityType.ActivationEntity
					' Each name string must match its EntityType case, because the providers are
					' keyed by these names, not by the enum.
					objectToReturn = fip.GetEntityFields(iip, pmip, "ActivationEntity")
				Case EntityType.AppinfoEntity
					objectToReturn = fip.GetEntityFields(iip, pmip, "AppinfoEntity")
				Case EntityType.CalllogEntity
					objectToReturn = fip.GetEntityFields(iip, pmip, "CalllogEntity")
				Case EntityType.CategoryEntity
					objectToReturn = fip.GetEntityFields(iip, pmip, "CategoryEntity")
				Case EntityType.ContactEntity
					objectToReturn = fip.GetEntityFields(iip, pmip, "ContactEntity")
				Case EntityType.ContactreminderEntity
					objectToReturn = fip.GetEntityFields(iip, pmip, "ContactreminderEntity")
				Case EntityType.ContentuseEntity
					objectToReturn = fip.GetEntityFields(iip, pmip, "ContentuseEntity")
				Case EntityType.DocumentEntity
					objectToReturn = fip.GetEntityFields(iip, pmip, "DocumentEntity")
				Case EntityType.DocumentuseEntity
					objectToReturn = fip.GetEntityFields(iip, pmip, "DocumentuseEntity")
				Case EntityType.FileattachEntity
					objectToReturn = fip.GetEntityFields(iip, pmip, "FileattachEntity")
				Case EntityType.NicheEntity
					objectToReturn = fip.GetEntityFields(iip, pmip, "NicheEntity")
				Case EntityType.NoteEntity
					objectToReturn = fip.GetEntityFields(iip, pmip, "NoteEntity")
				Case EntityType.OutsourcetypeEntity
					objectToReturn = fip.GetEntityFields(iip, pmip, "OutsourcetypeEntity")
				Case EntityType.ProjectoutsourceEntity
					objectToReturn = fip.GetEntityFields(iip, pmip, "ProjectoutsourceEntity")
				Case EntityType.ProjectsEntity
					objectToReturn = fip.GetEntityFields(iip, pmip, "ProjectsEntity")
				Case EntityType.ReminderEntity
					objectToReturn = fip.GetEntityFields(iip, pmip, "ReminderEntity")
				Case EntityType.ResellercontentEntity
					objectToReturn = fip.GetEntityFields(iip, pmip, "ResellercontentEntity")
				Case EntityType.WebsiteEntity
					objectToReturn = fip.GetEntityFields(iip, pmip, "WebsiteEntity")
			End Select
			Return objectToReturn
		End Function
		
		''' <summary>Creates for the entity specified the fields collection ready to use for a dynamic query</summary>
		''' <param name="entityName">Name of the entity to create the fields collection for</param>
		''' <returns>Array of IEntityFieldCore objects</returns>
		Friend Shared Function CreateFields(entityName As String) As IEntityFieldCore()
			Dim fieldsToReturn() As IEntityFieldCore = Nothing
			Dim fip As IFieldInfoProvider = FieldInfoProviderSingleton.GetInstance()
			Dim pmip As IPersistenceInfoProvider = PersistenceInfoProviderSingleton.GetInstance()

			' Only DocumentEntity and ResellercontentEntity are handled. Every other name,
			' including other entity names such as "ContactEntity", returns Nothing, so callers
			' building a dynamic query must check for it.
			Select Case entityName 
				Case "DocumentEntity" 
					' Unlike CreateEntityFieldsObject, this asks for a plain field array and
					' passes no inheritance provider.
					fieldsToReturn = fip.GetEntityFieldsArray("DocumentEntity", pmip)
				Case "ResellercontentEntity" 
					fieldsToReturn = fip.GetEntityFieldsArray("ResellercontentEntity", pmip)
				Case Else
					fieldsToReturn = Nothing
			End Select
			return fieldsToReturn
		End Function
		
	End Class
End Namespace
