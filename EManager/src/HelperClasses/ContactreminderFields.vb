Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace HelperClasses
	''' <summary>Field Creation Class for entity ContactreminderEntity</summary>
	Public Class ContactreminderFields
		''' <summary>Creates a new ContactreminderEntity.Contactreminderid field instance</summary>
		Public Shared ReadOnly Property Contactreminderid() As EntityField
			Get
				' Each read calls the factory again. The index member, not the property name,
				' chooses which column the field stands for.
				Return DirectCast(EntityFieldFactory.Create(ContactreminderFieldIndex.Contactreminderid), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ContactreminderEntity.Reminderid field instance</summary>
		Public Shared ReadOnly Property Reminderid() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ContactreminderFieldIndex.Reminderid), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ContactreminderEntity.Contactid field instance</summary>
		Public Shared ReadOnly Property Contactid() As EntityField
			Get
				' Contactid here and Reminderid above come from the ContactreminderFieldIndex
				' enum. Fields from ContactFields carry their own, separate index.
				Return DirectCast(EntityFieldFactory.Create(ContactreminderFieldIndex.Contactid), EntityField)
			End Get 
		End Property
	End Class
End Namespace
