Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace HelperClasses
	''' <summary>Field Creation Class for entity ContactEntity</summary>
	Public Class ContactFields
		''' <summary>Creates a new ContactEntity.Id field instance</summary>
		Public Shared ReadOnly Property Id() As EntityField
			Get
				' Each read calls the factory anew, so two reads may give two separate objects.
				' Keep one in a local when a filter needs the same instance twice.
				Return DirectCast(EntityFieldFactory.Create(ContactFieldIndex.Id), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ContactEntity.Name field instance</summary>
		Public Shared ReadOnly Property Name() As EntityField
			Get
				' DirectCast throws InvalidCastException, rather than returning Nothing, when the
				' factory hands back an object that is not an EntityField.
				Return DirectCast(EntityFieldFactory.Create(ContactFieldIndex.Name), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ContactEntity.Address field instance</summary>
		Public Shared ReadOnly Property Address() As EntityField
			Get
				' The ContactFieldIndex member decides the column. Changing the property name
				' alone leaves the generated query untouched.
				Return DirectCast(EntityFieldFactory.Create(ContactFieldIndex.Address), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ContactEntity.City field instance</summary>
		Public Shared ReadOnly Property City() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ContactFieldIndex.City), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ContactEntity.Zip field instance</summary>
		Public Shared ReadOnly Property Zip() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ContactFieldIndex.Zip), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ContactEntity.State field instance</summary>
		Public Shared ReadOnly Property State() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ContactFieldIndex.State), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ContactEntity.County field instance</summary>
		Public Shared ReadOnly Property County() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ContactFieldIndex.County), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ContactEntity.Phone field instance</summary>
		Public Shared ReadOnly Property Phone() As EntityField
			Get
				' Phone, Fax, Cell and Workphone each map to their own index member. Swapping two
				' members compiles but filters on the wrong column.
				Return DirectCast(EntityFieldFactory.Create(ContactFieldIndex.Phone), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ContactEntity.Fax field instance</summary>
		Public Shared ReadOnly Property Fax() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ContactFieldIndex.Fax), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ContactEntity.Cell field instance</summary>
		Public Shared ReadOnly Property Cell() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ContactFieldIndex.Cell), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ContactEntity.Workphone field instance</summary>
		Public Shared ReadOnly Property Workphone() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ContactFieldIndex.Workphone), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ContactEntity.Email field instance</summary>
		Public Shared ReadOnly Property Email() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ContactFieldIndex.Email), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ContactEntity.Companyname field instance</summary>
		Public Shared ReadOnly Property Companyname() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ContactFieldIndex.Companyname), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ContactEntity.Contacttype field instance</summary>
		Public Shared ReadOnly Property Contacttype() As EntityField
			Get
				' Nothing here caches or shares state between reads, so calling this from several
				' threads at once adds no shared state of its own.
				Return DirectCast(EntityFieldFactory.Create(ContactFieldIndex.Contacttype), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ContactEntity.Referral field instance</summary>
		Public Shared ReadOnly Property Referral() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ContactFieldIndex.Referral), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ContactEntity.Website field instance</summary>
		Public Shared ReadOnly Property Website() As EntityField
			Get
				' The Website column on a contact is reached only through this accessor.
				' WebsiteFields builds fields for a separate entity.
				Return DirectCast(EntityFieldFactory.Create(ContactFieldIndex.Website), EntityField)
			End Get 
		End Property
	End Class
End Namespace
