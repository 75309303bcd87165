Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace HelperClasses
	''' <summary>Field Creation Class for entity DocumentEntity</summary>
	Public Class DocumentFields
		''' <summary>Creates a new DocumentEntity.Id field instance</summary>
		Public Shared ReadOnly Property Id() As EntityField
			Get
				' Each read calls the factory again and caches nothing. DirectCast throws
				' InvalidCastException if the result is not an EntityField.
				Return DirectCast(EntityFieldFactory.Create(DocumentFieldIndex.Id), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new DocumentEntity.Name field instance</summary>
		Public Shared ReadOnly Property Name() As EntityField
			Get
				' The DocumentFieldIndex member selects the column. Renaming this property does
				' not alter any query built with it.
				Return DirectCast(EntityFieldFactory.Create(DocumentFieldIndex.Name), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new DocumentEntity.Description field instance</summary>
		Public Shared ReadOnly Property Description() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(DocumentFieldIndex.Description), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new DocumentEntity.Category field instance</summary>
		Public Shared ReadOnly Property Category() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(DocumentFieldIndex.Category), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new DocumentEntity.Discrimator field instance</summary>
		Public Shared ReadOnly Property Discrimator() As EntityField
			Get
				' The member name Discrimator is used as it stands. It must match the enum member
				' exactly, or the code does not compile.
				Return DirectCast(EntityFieldFactory.Create(DocumentFieldIndex.Discrimator), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new DocumentEntity.Createddate field instance</summary>
		Public Shared ReadOnly Property Createddate() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(DocumentFieldIndex.Createddate), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new DocumentEntity.Niche field instance</summary>
		Public Shared ReadOnly Property Niche() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(DocumentFieldIndex.Niche), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new DocumentEntity.Documentpassword field instance</summary>
		Public Shared ReadOnly Property Documentpassword() As EntityField
			Get
				' This returns only a field descriptor for filtering or selecting. No column value
				' is read or written here.
				Return DirectCast(EntityFieldFactory.Create(DocumentFieldIndex.Documentpassword), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new DocumentEntity.Permissionpassword field instance</summary>
		Public Shared ReadOnly Property Permissionpassword() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(DocumentFieldIndex.Permissionpassword), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new DocumentEntity.Printingallowed field instance</summary>
		Public Shared ReadOnly Property Printingallowed() As EntityField
			Get
				' Printingallowed, Changesallowed, Enablecontents and Enablecopy each map to their
				' own index member. Swapping two members compiles but targets the wrong column.
				Return DirectCast(EntityFieldFactory.Create(DocumentFieldIndex.Printingallowed), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new DocumentEntity.Changesallowed field instance</summary>
		Public Shared ReadOnly Property Changesallowed() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(DocumentFieldIndex.Changesallowed), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new DocumentEntity.Enablecontents field instance</summary>
		Public Shared ReadOnly Property Enablecontents() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(DocumentFieldIndex.Enablecontents), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new DocumentEntity.Enablecopy field instance</summary>
		Public Shared ReadOnly Property Enablecopy() As EntityField
			Get
				' Same pattern as the members above, and ResellercontentFields repeats these
				' columns with its own enum. Each class must use its own index type.
				Return DirectCast(EntityFieldFactory.Create(DocumentFieldIndex.Enablecopy), EntityField)
			End Get 
		End Property
	End Class
End Namespace
