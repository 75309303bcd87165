Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports EManager.FactoryClasses

Namespace HelperClasses
	''' <summary>
	''' Final class for ActivationFields. In a normal scenario the user can specify his/her own/extended objects and can request
	''' these via another factory but the EntityFieldFactory.Create(). This final class offers the actual fields to the user so he/she can
	''' use these fields as sorting criteria for preftehtings, predicates and the likes.
	''' </summary>
	Public Class ActivationFields
		''' <summary>Creates a new instance of the ActivationFields class</summary>
		Public Sub New()
		End Sub
		
		''' <summary>Gets fieldinfo for field: Modulename</summary>
		Public Shared ReadOnly Property Modulename() As EntityField 
			Get
				' Every read builds a new EntityField, so two reads never return the same
				' instance. The DirectCast holds because EntityFieldFactory.Create always
				' constructs an EntityField.
				return DirectCast(EntityFieldFactory.Create(ActivationFieldIndex.Modulename), EntityField)
			End Get
		End Property

		''' <summary>Gets fieldinfo for field: Email</summary>
		Public Shared ReadOnly Property Email() As EntityField 
			Get
				return DirectCast(EntityFieldFactory.Create(ActivationFieldIndex.Email), EntityField)
			End Get
		End Property

		''' <summary>Gets fieldinfo for field: Trialperiod</summary>
		Public Shared ReadOnly Property Trialperiod() As EntityField 
			Get
				return DirectCast(EntityFieldFactory.Create(ActivationFieldIndex.Trialperiod), EntityField)
			End Get
		End Property

		''' <summary>Gets fieldinfo for field: Activationdate</summary>
		Public Shared ReadOnly Property Activationdate() As EntityField 
			Get
				return DirectCast(EntityFieldFactory.Create(ActivationFieldIndex.Activationdate), EntityField)
			End Get
		End Property

	End Class

	''' <summary>
	''' Final class for AppinfoFields. In a normal scenario the user can specify his/her own/extended objects and can request
	''' these via another factory but the EntityFieldFactory.Create(). This final class offers the actual fields to the user so he/she can
	''' use these fields as sorting criteria for preftehtings, predicates and the likes.
	''' </summary>
	Public Class AppinfoFields
		''' <summary>Creates a new instance of the AppinfoFields class</summary>
		Public Sub New()
		End Sub
		
		''' <summary>Gets fieldinfo for field: PropertyField</summary>
		Public Shared ReadOnly Property PropertyField() As EntityField 
			Get
				' This reads AppinfoFieldIndex.PropertyField and likewise returns a new field
				' object on each read.
				return DirectCast(EntityFieldFactory.Create(AppinfoFieldIndex.PropertyField), EntityField)
			End Get
		End Property

		''' <summary>Gets fieldinfo for field: Propertyvalue</summary>
		Public Shared ReadOnly Property Propertyvalue() As EntityField 
			Get
				return DirectCast(EntityFieldFactory.Create(AppinfoFieldIndex.Propertyvalue), EntityField)
			End Get
		End Property

	End Class

End Namespace
