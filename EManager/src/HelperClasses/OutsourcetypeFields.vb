Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace HelperClasses
	''' <summary>Field Creation Class for entity OutsourcetypeEntity</summary>
	Public Class OutsourcetypeFields
		''' <summary>Creates a new OutsourcetypeEntity.Typevalue field instance</summary>
		Public Shared ReadOnly Property Typevalue() As EntityField
			Get
				' Each read calls the factory anew. OutsourcetypeFieldIndex.Typevalue alone
				' decides the column of the returned field.
				Return DirectCast(EntityFieldFactory.Create(OutsourcetypeFieldIndex.Typevalue), EntityField)
			End Get 
		End Property
	End Class
End Namespace
