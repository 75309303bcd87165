Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace HelperClasses
	''' <summary>Field Creation Class for entity CategoryEntity</summary>
	Public Class CategoryFields
		''' <summary>Creates a new CategoryEntity.Categorytype field instance</summary>
		Public Shared ReadOnly Property Categorytype() As EntityField
			Get
				' The enum member, not the property name, picks the column. Every read asks the
				' factory again.
				Return DirectCast(EntityFieldFactory.Create(CategoryFieldIndex.Categorytype), EntityField)
			End Get 
		End Property
	End Class
End Namespace
