Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace HelperClasses
	''' <summary>Field Creation Class for entity ContentuseEntity</summary>
	Public Class ContentuseFields
		''' <summary>Creates a new ContentuseEntity.Righttype field instance</summary>
		Public Shared ReadOnly Property Righttype() As EntityField
			Get
				' Each read asks the factory anew. ContentuseFieldIndex.Righttype alone decides
				' the column the returned field targets.
				Return DirectCast(EntityFieldFactory.Create(ContentuseFieldIndex.Righttype), EntityField)
			End Get 
		End Property
	End Class
End Namespace
