Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace HelperClasses
	''' <summary>Field Creation Class for entity DocumentuseEntity</summary>
	Public Class DocumentuseFields
		''' <summary>Creates a new DocumentuseEntity.Documentright field instance</summary>
		Public Shared ReadOnly Property Documentright() As EntityField
			Get
				' Each read calls the factory anew. DocumentuseFieldIndex.Documentright alone
				' decides the column.
				Return DirectCast(EntityFieldFactory.Create(DocumentuseFieldIndex.Documentright), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new DocumentuseEntity.Contentid field instance</summary>
		Public Shared ReadOnly Property Contentid() As EntityField
			Get
				' The index member, not the property name, picks the column. A fresh factory call
				' happens on every read.
				Return DirectCast(EntityFieldFactory.Create(DocumentuseFieldIndex.Contentid), EntityField)
			End Get 
		End Property
	End Class
End Namespace
