Imports System

''' <summary>Enum which contains the entitytypes supported by DaoClasses in this namespace.</summary>
Public Enum EntityType
	''' <summary>
	''' Members are numbered from 0 in the order listed, so inserting one shifts the numbers of
	''' every member after it.
	''' </summary>
	ActivationEntity
	AppinfoEntity
	CalllogEntity
	CategoryEntity
	ContactEntity
	ContactreminderEntity
	ContentuseEntity
	DocumentEntity
	DocumentuseEntity
	FileattachEntity
	NicheEntity
	NoteEntity
	OutsourcetypeEntity
	ProjectoutsourceEntity
	ProjectsEntity
	ReminderEntity
	ResellercontentEntity
	WebsiteEntity
End Enum

''' <summary>Enum which contains the document types.</summary>
Public Enum DocumentTypes
	''' <summary>
	''' Values run from Document 0 to Purchased 4 and are matched against the Discrimator column
	''' by GetList. Reordering or inserting members changes which stored rows each kind selects.
	''' </summary>
	Document
	Ebook
	Article
	Template
	Purchased
End Enum
''' <summary>Enum with field indexes for the DocumentTypedList typed list.</summary>
Public Enum DocumentTypedListFieldIndex
	''' <summary>
	''' Positions match the DefineField indexes in DocumentTypedList.BuildResultset.
	''' AmountOfFields is 7, the field count.
	''' </summary>
	Discrimator
	Id
	Name
	Description
	Category
	Createddate
	Niche
	AmountOfFields
End Enum

''' <summary>Enum with field indexes for the EntityType.ActivationEntity</summary>
Public Enum ActivationFieldIndex
	''' <summary>
	''' Each of these enums ends in AmountOfFields, whose value is the number of members before
	''' it, e.g. 4 here.
	''' </summary>
	Modulename
	Email
	Trialperiod
	Activationdate
	AmountOfFields
End Enum
''' <summary>Enum with field indexes for the EntityType.AppinfoEntity</summary>
Public Enum AppinfoFieldIndex
	[PropertyField]
	Propertyvalue
	AmountOfFields
End Enum
''' <summary>Enum with field indexes for the EntityType.CalllogEntity</summary>
Public Enum CalllogFieldIndex
	Callid
	Calldate
	Callnote
	Projectoutsourceid
	AmountOfFields
End Enum
''' <summary>Enum with field indexes for the EntityType.CategoryEntity</summary>
Public Enum CategoryFieldIndex
	Categorytype
	AmountOfFields
End Enum
''' <summary>Enum with field indexes for the EntityType.ContactEntity</summary>
Public Enum ContactFieldIndex
	Id
	Name
	Address
	City
	Zip
	State
	County
	Phone
	Fax
	Cell
	Workphone
	Email
	Companyname
	Contacttype
	Referral
	Website
	AmountOfFields
End Enum
''' <summary>Enum with field indexes for the EntityType.ContactreminderEntity</summary>
Public Enum ContactreminderFieldIndex
	Contactreminderid
	Reminderid
	Contactid
	AmountOfFields
End Enum
''' <summary>Enum with field indexes for the EntityType.ContentuseEntity</summary>
Public Enum ContentuseFieldIndex
	Righttype
	AmountOfFields
End Enum
''' <summary>Enum with field indexes for the EntityType.DocumentEntity</summary>
Public Enum DocumentFieldIndex
	''' <summary>
	''' Entity order differs from the typed list. Discrimator is 4 here but 0 in
	''' DocumentTypedListFieldIndex, so the two enums cannot be swapped.
	''' </summary>
	Id
	Name
	Description
	Category
	Discrimator
	Createddate
	Niche
	Documentpassword
	Permissionpassword
	Printingallowed
	Changesallowed
	Enablecontents
	Enablecopy
	AmountOfFields
End Enum
''' <summary>Enum with field indexes for the EntityType.DocumentuseEntity</summary>
Public Enum DocumentuseFieldIndex
	Documentright
	Contentid
	AmountOfFields
End Enum
''' <summary>Enum with field indexes for the EntityType.FileattachEntity</summary>
Public Enum FileattachFieldIndex
	Filename
	Fileid
	Filepath
	Filedescription
	Contactid
	AmountOfFields
End Enum
''' <summary>Enum with field indexes for the EntityType.NicheEntity</summary>
Public Enum NicheFieldIndex
	Nichetype
	AmountOfFields
End Enum
''' <summary>Enum with field indexes for the EntityType.NoteEntity</summary>
Public Enum NoteFieldIndex
	Noteid
	Notedate
	Note
	Contactid
	AmountOfFields
End Enum
''' <summary>Enum with field indexes for the EntityType.OutsourcetypeEntity</summary>
Public Enum OutsourcetypeFieldIndex
	Typevalue
	AmountOfFields
End Enum
''' <summary>Enum with field indexes for the EntityType.ProjectoutsourceEntity</summary>
Public Enum ProjectoutsourceFieldIndex
	Id
	Enddate
	Description
	Status
	Startdate
	Cost
	Projectid
	Outsourceid
	Task
	AmountOfFields
End Enum
''' <summary>Enum with field indexes for the EntityType.ProjectsEntity</summary>
Public Enum ProjectsFieldIndex
	Id
	Description
	Projectname
	AmountOfFields
End Enum
''' <summary>Enum with field indexes for the EntityType.ReminderEntity</summary>
Public Enum ReminderFieldIndex
	Id
	Enddate
	Description
	Subject
	Recurrencepattern
	Remindertype
	Startdate
	Reminderinfo
	Status
	Label
	Location
	Eventtype
	Allday
	AmountOfFields
End Enum
''' <summary>Enum with field indexes for the EntityType.ResellercontentEntity</summary>
Public Enum ResellercontentFieldIndex
	''' <summary>
	''' The first 13 members repeat DocumentFieldIndex at the same positions. The reseller
	''' fields start at Contentid (13).
	''' </summary>
	Id
	Name
	Description
	Category
	Discrimator
	Createddate
	Niche
	Documentpassword
	Permissionpassword
	Printingallowed
	Changesallowed
	Enablecontents
	Enablecopy
	Contentid
	Contenttype
	Filetype
	Filelocation
	Sellername
	Selleremail
	Purchaseprice
	AmountOfFields
End Enum
''' <summary>Enum with field indexes for the EntityType.WebsiteEntity</summary>
Public Enum WebsiteFieldIndex
	Websiteid
	Websitename
	Companyname
	Contactemail
	Aboutus
	AmountOfFields
End Enum
