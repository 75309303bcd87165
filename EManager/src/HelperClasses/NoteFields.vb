Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace HelperClasses
	''' <summary>Field Creation Class for entity NoteEntity</summary>
	Public Class NoteFields
		''' <summary>Creates a new NoteEntity.Noteid field instance</summary>
		Public Shared ReadOnly Property Noteid() As EntityField
			Get
				' Each read calls the factory again and keeps nothing. The index member, not the
				' property name, selects the column.
				Return DirectCast(EntityFieldFactory.Create(NoteFieldIndex.Noteid), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new NoteEntity.Notedate field instance</summary>
		Public Shared ReadOnly Property Notedate() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(NoteFieldIndex.Notedate), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new NoteEntity.Note field instance</summary>
		Public Shared ReadOnly Property Note() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(NoteFieldIndex.Note), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new NoteEntity.Contactid field instance</summary>
		Public Shared ReadOnly Property Contactid() As EntityField
			Get
				' Contactid comes from NoteFieldIndex. Fields of other entities with the same name
				' carry different index enums.
				Return DirectCast(EntityFieldFactory.Create(NoteFieldIndex.Contactid), EntityField)
			End Get 
		End Property
	End Class
End Namespace
