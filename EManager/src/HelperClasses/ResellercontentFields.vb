Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace HelperClasses
	''' <summary>Field Creation Class for entity ResellercontentEntity</summary>
	Public Class ResellercontentFields
		''' <summary>Creates a new ResellercontentEntity.Id field instance</summary>
		Public Shared ReadOnly Property Id() As EntityField
			Get
				' Each read calls the factory again and caches nothing. DirectCast throws
				' InvalidCastException if the result is not an EntityField.
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Id), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Name field instance</summary>
		Public Shared ReadOnly Property Name() As EntityField
			Get
				' The ResellercontentFieldIndex member, not the property name, selects the column,
				' so renaming this property leaves queries unchanged.
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Name), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Description field instance</summary>
		Public Shared ReadOnly Property Description() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Description), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Category field instance</summary>
		Public Shared ReadOnly Property Category() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Category), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Discrimator field instance</summary>
		Public Shared ReadOnly Property Discrimator() As EntityField
			Get
				' The member name Discrimator is used as it stands. It must match the enum member
				' exactly, or the code does not compile.
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Discrimator), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Createddate field instance</summary>
		Public Shared ReadOnly Property Createddate() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Createddate), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Niche field instance</summary>
		Public Shared ReadOnly Property Niche() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Niche), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Documentpassword field instance</summary>
		Public Shared ReadOnly Property Documentpassword() As EntityField
			Get
				' DocumentFields has same-named properties, but they take DocumentFieldIndex.
				' Mixing the two enums targets the wrong entity's column.
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Documentpassword), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Permissionpassword field instance</summary>
		Public Shared ReadOnly Property Permissionpassword() As EntityField
			Get
				' Only a field descriptor is built here. No password value is read, compared or
				' stored by this accessor.
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Permissionpassword), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Printingallowed field instance</summary>
		Public Shared ReadOnly Property Printingallowed() As EntityField
			Get
				' The four permission accessors from here on each use their own index member.
				' Swapping two members still compiles but filters on the wrong column.
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Printingallowed), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Changesallowed field instance</summary>
		Public Shared ReadOnly Property Changesallowed() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Changesallowed), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Enablecontents field instance</summary>
		Public Shared ReadOnly Property Enablecontents() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Enablecontents), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Enablecopy field instance</summary>
		Public Shared ReadOnly Property Enablecopy() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Enablecopy), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Contentid field instance</summary>
		Public Shared ReadOnly Property Contentid() As EntityField
			Get
				' Contentid here comes from ResellercontentFieldIndex. DocumentuseFields.Contentid
				' uses DocumentuseFieldIndex and targets another entity.
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Contentid), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Contenttype field instance</summary>
		Public Shared ReadOnly Property Contenttype() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Contenttype), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Filetype field instance</summary>
		Public Shared ReadOnly Property Filetype() As EntityField
			Get
				' Filetype and Filelocation map to separate members. A copy-paste slip between
				' them still compiles unnoticed.
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Filetype), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Filelocation field instance</summary>
		Public Shared ReadOnly Property Filelocation() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Filelocation), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Sellername field instance</summary>
		Public Shared ReadOnly Property Sellername() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Sellername), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Selleremail field instance</summary>
		Public Shared ReadOnly Property Selleremail() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Selleremail), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ResellercontentEntity.Purchaseprice field instance</summary>
		Public Shared ReadOnly Property Purchaseprice() As EntityField
			Get
				' Only a descriptor for the price column is returned. No value is converted or
				' rounded by this accessor.
				Return DirectCast(EntityFieldFactory.Create(ResellercontentFieldIndex.Purchaseprice), EntityField)
			End Get 
		End Property
	End Class
End Namespace
