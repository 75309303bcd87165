Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace HelperClasses
	''' <summary>Field Creation Class for entity NicheEntity</summary>
	Public Class NicheFields
		''' <summary>Creates a new NicheEntity.Nichetype field instance</summary>
		Public Shared ReadOnly Property Nichetype() As EntityField
			Get
				' Every read asks the factory anew. NicheFieldIndex.Nichetype alone decides which
				' column the field stands for.
				Return DirectCast(EntityFieldFactory.Create(NicheFieldIndex.Nichetype), EntityField)
			End Get 
		End Property
	End Class
End Namespace
