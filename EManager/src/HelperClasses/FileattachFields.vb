Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace HelperClasses
	''' <summary>Field Creation Class for entity FileattachEntity</summary>
	Public Class FileattachFields
		''' <summary>Creates a new FileattachEntity.Filename field instance</summary>
		Public Shared ReadOnly Property Filename() As EntityField
			Get
				' Each read calls the factory again. DirectCast throws InvalidCastException if the
				' factory returns something other than an EntityField.
				Return DirectCast(EntityFieldFactory.Create(FileattachFieldIndex.Filename), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new FileattachEntity.Fileid field instance</summary>
		Public Shared ReadOnly Property Fileid() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(FileattachFieldIndex.Fileid), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new FileattachEntity.Filepath field instance</summary>
		Public Shared ReadOnly Property Filepath() As EntityField
			Get
				' The FileattachFieldIndex member selects the column, so renaming this property
				' changes nothing in the resulting query.
				Return DirectCast(EntityFieldFactory.Create(FileattachFieldIndex.Filepath), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new FileattachEntity.Filedescription field instance</summary>
		Public Shared ReadOnly Property Filedescription() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(FileattachFieldIndex.Filedescription), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new FileattachEntity.Contactid field instance</summary>
		Public Shared ReadOnly Property Contactid() As EntityField
			Get
				' Contactid comes from FileattachFieldIndex. A field from ContactFields.Id belongs
				' to another entity and carries its own index.
				Return DirectCast(EntityFieldFactory.Create(FileattachFieldIndex.Contactid), EntityField)
			End Get 
		End Property
	End Class
End Namespace
