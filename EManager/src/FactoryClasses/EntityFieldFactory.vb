Imports System
Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports EManager.HelperClasses

Namespace FactoryClasses
	''' <summary>Factory class to produce new IEntityField objects.</summary>
	Public Class EntityFieldFactory
		''' <summary>private CTor since this class can't be instantiated.</summary>
		Private Sub New()
		End Sub

		''' <summary>Creates a new IEntityField object for the field indicated</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>Fully initialized IEntityField object for the fieldindex specified</returns>
		Public Shared Function Create(fieldIndex As ActivationFieldIndex) As IEntityField
			' CInt turns the enum into the field's position within ActivationEntity, so the name
			' string and the enum type must belong to the same entity.
			Dim fieldInfo As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ActivationEntity", CInt(fieldIndex))
			' Persistence info is looked up with the name and containing object recorded in
			' fieldInfo, so both halves of the new field describe the same field. A new
			' EntityField is built on every call and nothing is cached.
			return new EntityField(fieldInfo, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(fieldInfo.ContainingObjectName, fieldInfo.Name))
		End Function

		''' <summary>Creates a new IEntityField object for the field indicated</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>Fully initialized IEntityField object for the fieldindex specified</returns>
		Public Shared Function Create(fieldIndex As AppinfoFieldIndex) As IEntityField
			' "AppinfoEntity" must stay paired with AppinfoFieldIndex, since the index is only a
			' position inside that entity's fields.
			Dim fieldInfo As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("AppinfoEntity", CInt(fieldIndex))
			return new EntityField(fieldInfo, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(fieldInfo.ContainingObjectName, fieldInfo.Name))
		End Function

		''' <summary>Creates a new IEntityField object for the field indicated</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>Fully initialized IEntityField object for the fieldindex specified</returns>
		Public Shared Function Create(fieldIndex As CalllogFieldIndex) As IEntityField
			' "CalllogEntity" pairs with CalllogFieldIndex. An integer cast into that enum outside
			' its defined range has no field to look up.
			Dim fieldInfo As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("CalllogEntity", CInt(fieldIndex))
			return new EntityField(fieldInfo, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(fieldInfo.ContainingObjectName, fieldInfo.Name))
		End Function

		''' <summary>Creates a new IEntityField object for the field indicated</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>Fully initialized IEntityField object for the fieldindex specified</returns>
		Public Shared Function Create(fieldIndex As CategoryFieldIndex) As IEntityField
			' If the entity is renamed, the string "CategoryEntity" and the CategoryFieldIndex
			' type must change together.
			Dim fieldInfo As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("CategoryEntity", CInt(fieldIndex))
			return new EntityField(fieldInfo, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(fieldInfo.ContainingObjectName, fieldInfo.Name))
		End Function

		''' <summary>Creates a new IEntityField object for the field indicated</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>Fully initialized IEntityField object for the fieldindex specified</returns>
		Public Shared Function Create(fieldIndex As ContactFieldIndex) As IEntityField
			' This follows the same pattern as the Activation overload: the entity name plus the
			' field's position within it.
			Dim fieldInfo As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ContactEntity", CInt(fieldIndex))
			return new EntityField(fieldInfo, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(fieldInfo.ContainingObjectName, fieldInfo.Name))
		End Function

		''' <summary>Creates a new IEntityField object for the field indicated</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>Fully initialized IEntityField object for the fieldindex specified</returns>
		Public Shared Function Create(fieldIndex As ContactreminderFieldIndex) As IEntityField
			Dim fieldInfo As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ContactreminderEntity", CInt(fieldIndex))
			return new EntityField(fieldInfo, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(fieldInfo.ContainingObjectName, fieldInfo.Name))
		End Function

		''' <summary>Creates a new IEntityField object for the field indicated</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>Fully initialized IEntityField object for the fieldindex specified</returns>
		Public Shared Function Create(fieldIndex As ContentuseFieldIndex) As IEntityField
			Dim fieldInfo As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ContentuseEntity", CInt(fieldIndex))
			return new EntityField(fieldInfo, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(fieldInfo.ContainingObjectName, fieldInfo.Name))
		End Function

		''' <summary>Creates a new IEntityField object for the field indicated</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>Fully initialized IEntityField object for the fieldindex specified</returns>
		Public Shared Function Create(fieldIndex As DocumentFieldIndex) As IEntityField
			' DocumentEntity is one of the two entities that EntityFieldsFactory.CreateFields also
			' handles by name, so both places use the string "DocumentEntity".
			Dim fieldInfo As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("DocumentEntity", CInt(fieldIndex))
			return new EntityField(fieldInfo, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(fieldInfo.ContainingObjectName, fieldInfo.Name))
		End Function

		''' <summary>Creates a new IEntityField object for the field indicated</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>Fully initialized IEntityField object for the fieldindex specified</returns>
		Public Shared Function Create(fieldIndex As DocumentuseFieldIndex) As IEntityField
			Dim fieldInfo As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("DocumentuseEntity", CInt(fieldIndex))
			return new EntityField(fieldInfo, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(fieldInfo.ContainingObjectName, fieldInfo.Name))
		End Function

		''' <summary>Creates a new IEntityField object for the field indicated</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>Fully initialized IEntityField object for the fieldindex specified</returns>
		Public Shared Function Create(fieldIndex As FileattachFieldIndex) As IEntityField
			Dim fieldInfo As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("FileattachEntity", CInt(fieldIndex))
			return new EntityField(fieldInfo, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(fieldInfo.ContainingObjectName, fieldInfo.Name))
		End Function

		''' <summary>Creates a new IEntityField object for the field indicated</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>Fully initialized IEntityField object for the fieldindex specified</returns>
		Public Shared Function Create(fieldIndex As NicheFieldIndex) As IEntityField
			Dim fieldInfo As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("NicheEntity", CInt(fieldIndex))
			return new EntityField(fieldInfo, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(fieldInfo.ContainingObjectName, fieldInfo.Name))
		End Function

		''' <summary>Creates a new IEntityField object for the field indicated</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>Fully initialized IEntityField object for the fieldindex specified</returns>
		Public Shared Function Create(fieldIndex As NoteFieldIndex) As IEntityField
			Dim fieldInfo As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("NoteEntity", CInt(fieldIndex))
			return new EntityField(fieldInfo, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(fieldInfo.ContainingObjectName, fieldInfo.Name))
		End Function

		''' <summary>Creates a new IEntityField object for the field indicated</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>Fully initialized IEntityField object for the fieldindex specified</returns>
		Public Shared Function Create(fieldIndex As OutsourcetypeFieldIndex) As IEntityField
			Dim fieldInfo As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("OutsourcetypeEntity", CInt(fieldIndex))
			return new EntityField(fieldInfo, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(fieldInfo.ContainingObjectName, fieldInfo.Name))
		End Function

		''' <summary>Creates a new IEntityField object for the field indicated</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>Fully initialized IEntityField object for the fieldindex specified</returns>
		Public Shared Function Create(fieldIndex As ProjectoutsourceFieldIndex) As IEntityField
			Dim fieldInfo As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ProjectoutsourceEntity", CInt(fieldIndex))
			return new EntityField(fieldInfo, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(fieldInfo.ContainingObjectName, fieldInfo.Name))
		End Function

		''' <summary>Creates a new IEntityField object for the field indicated</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>Fully initialized IEntityField object for the fieldindex specified</returns>
		Public Shared Function Create(fieldIndex As ProjectsFieldIndex) As IEntityField
			Dim fieldInfo As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ProjectsEntity", CInt(fieldIndex))
			return new EntityField(fieldInfo, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(fieldInfo.ContainingObjectName, fieldInfo.Name))
		End Function

		''' <summary>Creates a new IEntityField object for the field indicated</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>Fully initialized IEntityField object for the fieldindex specified</returns>
		Public Shared Function Create(fieldIndex As ReminderFieldIndex) As IEntityField
			Dim fieldInfo As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ReminderEntity", CInt(fieldIndex))
			return new EntityField(fieldInfo, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(fieldInfo.ContainingObjectName, fieldInfo.Name))
		End Function

		''' <summary>Creates a new IEntityField object for the field indicated</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>Fully initialized IEntityField object for the fieldindex specified</returns>
		Public Shared Function Create(fieldIndex As ResellercontentFieldIndex) As IEntityField
			' ResellercontentEntity is also handled by name in EntityFieldsFactory.CreateFields
			' and ResellercontentEntityFactory, so keep the spelling identical in all three.
			Dim fieldInfo As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ResellercontentEntity", CInt(fieldIndex))
			return new EntityField(fieldInfo, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(fieldInfo.ContainingObjectName, fieldInfo.Name))
		End Function

		''' <summary>Creates a new IEntityField object for the field indicated</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>Fully initialized IEntityField object for the fieldindex specified</returns>
		Public Shared Function Create(fieldIndex As WebsiteFieldIndex) As IEntityField
			' Overload resolution picks this method from the enum type alone. Passing a plain
			' Integer would not select it.
			Dim fieldInfo As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("WebsiteEntity", CInt(fieldIndex))
			return new EntityField(fieldInfo, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(fieldInfo.ContainingObjectName, fieldInfo.Name))
		End Function


		''' <summary>creates a new IEntityField object for the fieldname specified using the entityname specified</summary>
		''' <param name="objectName">Name of the object containing the field</param>
		''' <param name="fieldName">Name of the field</param>
		Public Shared Function Create(objectName As String, fieldName As String) As IEntityField
			' Both lookups use the caller's strings directly, and nothing here checks that
			' fieldName belongs to objectName. Unlike the typed overloads, the persistence key is
			' not taken from the returned fieldInfo.
			return new EntityField(FieldInfoProviderSingleton.GetInstance().GetFieldInfo(objectName, fieldName), PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(objectName, fieldName))
		End Function
	End Class
End Namespace
