' Builds an in-memory catalog that ties each entity name to a Firebird table and each entity field
' to a column, with its nullability, Firebird type, length, scale, precision and .NET type. The
' constructor runs Init, which sets up the base class for 18 entities and then calls one private
' routine per entity. Each routine registers its table once, then adds one field mapping per
' column. The entity name string links a routine's field mappings to its table mapping. The base
' class keeps all of these entries, and the provider's lookups read from it once construction has
' finished.
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports FirebirdSql.Data.FirebirdClient
Imports EManager.HelperClasses
Imports EManager.RelationClasses
Imports EManager.FactoryClasses
Namespace HelperClasses
	''' <summary>
	''' Declared Friend, so it can only be built inside this assembly. It holds no fields of its
	''' own; all mapping state is kept in PersistenceInfoProviderBase.
	''' </summary>
	Friend Class PersistenceInfoProviderCore
		Inherits PersistenceInfoProviderBase
		''' <summary>
		''' The mappings are filled during construction, so a new instance is complete before any
		''' caller can use it.
		''' </summary>
		Friend Sub New()
			Init()
		End Sub
		''' <summary>
		''' Order matters: InitClass has to run before any AddElementMapping or
		''' AddElementFieldMapping call, because those calls store entries in the state it sets up.
		''' The order of the per-entity calls after it does not matter, since each one touches only
		''' its own entity name.
		''' </summary>
		Private Sub Init()
			' The 18 here equals the number of Init...EntityMappings calls that follow. When an
			' entity is added or removed, change this count along with the call list.
			MyBase.InitClass(18)
			' Each call registers one entity's table and every column of that entity. Nothing here
			' checks whether a call was left out or made twice.
			Me.InitActivationEntityMappings()
			Me.InitAppinfoEntityMappings()
			Me.InitCalllogEntityMappings()
			Me.InitCategoryEntityMappings()
			Me.InitContactEntityMappings()
			Me.InitContactreminderEntityMappings()
			Me.InitContentuseEntityMappings()
			Me.InitDocumentEntityMappings()
			Me.InitDocumentuseEntityMappings()
			Me.InitFileattachEntityMappings()
			Me.InitNicheEntityMappings()
			Me.InitNoteEntityMappings()
			Me.InitOutsourcetypeEntityMappings()
			Me.InitProjectoutsourceEntityMappings()
			Me.InitProjectsEntityMappings()
			Me.InitReminderEntityMappings()
			Me.InitResellercontentEntityMappings()
			Me.InitWebsiteEntityMappings()
		End Sub
		''' <summary>
		''' Each routine follows the same pattern. It makes one AddElementMapping call that gives
		''' catalog, schema, table name and field count, then one AddElementFieldMapping per column,
		''' with indexes running from 0 to count minus 1.
		''' </summary>
		Private Sub InitActivationEntityMappings()
			' The final argument is the field count: 4 here, matching the four field mappings
			' below with indexes 0 to 3. A field added to this entity must raise the count and
			' take the next free index.
			MyBase.AddElementMapping("ActivationEntity", "ETIGERCONTENT", "Default", "ACTIVATION", 4)
			' The arguments are, in order: entity name, field name, column name, nullability flag,
			' Firebird column type cast to Integer, maximum length, scale, precision, identity
			' flag, sequence name, type converter (Nothing, so no conversion) and .NET type. The
			' field index comes last. Here the column is marked not nullable and stored as a
			' VarChar of up to 70 characters.
			MyBase.AddElementFieldMapping("ActivationEntity", "Modulename", "MODULENAME", False, CInt(FbDbType.VarChar), 70, 0, 0, False, "", Nothing, GetType(String), 0)
			MyBase.AddElementFieldMapping("ActivationEntity", "Email", "EMAIL", True, CInt(FbDbType.VarChar), 70, 0, 0, False, "", Nothing, GetType(String), 1)
			' For fixed-size types the length is the byte size of the column. SmallInt is given 2
			' and maps to Int16, while the Integer columns elsewhere are given 4 and map to Int32.
			MyBase.AddElementFieldMapping("ActivationEntity", "Trialperiod", "TRIALPERIOD", True, CInt(FbDbType.SmallInt), 2, 0, 0, False, "", Nothing, GetType(Int16), 2)
			' Firebird DATE is given length 4 and comes back as DateTime. The time-of-day part is
			' not kept in this column, unlike the TimeStamp columns in the reminder mapping.
			MyBase.AddElementFieldMapping("ActivationEntity", "Activationdate", "ACTIVATIONDATE", True, CInt(FbDbType.Date), 4, 0, 0, False, "", Nothing, GetType(DateTime), 3)
		End Sub
		''' <summary>
		''' Two columns, both VarChar(75). Only the first is marked not nullable. The field is named
		''' PropertyField while its column is PROPERTY, so field names and column names need not
		''' match.
		''' </summary>
		Private Sub InitAppinfoEntityMappings()
			MyBase.AddElementMapping("AppinfoEntity", "ETIGERCONTENT", "Default", "APPINFO", 2)
			MyBase.AddElementFieldMapping("AppinfoEntity", "PropertyField", "PROPERTY", False, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 0)
			MyBase.AddElementFieldMapping("AppinfoEntity", "Propertyvalue", "PROPERTYVALUE", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 1)
		End Sub
		Private Sub InitCalllogEntityMappings()
			MyBase.AddElementMapping("CalllogEntity", "ETIGERCONTENT", "Default", "CALLLOG", 4)
			' The not-nullable column here is a fixed-length Char of 38 characters, not a VarChar.
			' The same Char(38) shape is used for every column whose name ends in ID or Id in this
			' file.
			MyBase.AddElementFieldMapping("CalllogEntity", "Callid", "CALLID", False, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 0)
			MyBase.AddElementFieldMapping("CalllogEntity", "Calldate", "CALLDATE", True, CInt(FbDbType.Date), 4, 0, 0, False, "", Nothing, GetType(DateTime), 1)
			' 2147483647 is Int32.MaxValue, given as the maximum length for every FbDbType.Text
			' column. No length limit is set for these text columns, unlike the VarChar columns,
			' which carry explicit lengths such as 75 or 200.
			MyBase.AddElementFieldMapping("CalllogEntity", "Callnote", "CALLNOTE", True, CInt(FbDbType.Text), 2147483647, 0, 0, False, "", Nothing, GetType(String), 2)
			' Stored as the same Char(38) shape as the Id column of the PROJECTOUTSOURCE mapping,
			' but marked nullable.
			MyBase.AddElementFieldMapping("CalllogEntity", "Projectoutsourceid", "PROJECTOUTSOURCEID", True, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 3)
		End Sub
		Private Sub InitCategoryEntityMappings()
			' Single-column tables like this one register a field count of 1 and one field at
			' index 0, marked not nullable.
			MyBase.AddElementMapping("CategoryEntity", "ETIGERCONTENT", "Default", "CATEGORY", 1)
			MyBase.AddElementFieldMapping("CategoryEntity", "Categorytype", "CATEGORYTYPE", False, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 0)
		End Sub
		Private Sub InitContactEntityMappings()
			' The largest mapping in the file, at 16 columns. Every field after Id at index 0 is a
			' nullable VarChar, with lengths between 20 and 200 characters.
			MyBase.AddElementMapping("ContactEntity", "ETIGERCONTENT", "Default", "CONTACT", 16)
			MyBase.AddElementFieldMapping("ContactEntity", "Id", "ID", False, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 0)
			MyBase.AddElementFieldMapping("ContactEntity", "Name", "NAME", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 1)
			MyBase.AddElementFieldMapping("ContactEntity", "Address", "ADDRESS", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 2)
			MyBase.AddElementFieldMapping("ContactEntity", "City", "CITY", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 3)
			' The lengths vary per column: ZIP is 20, COUNTY 50, and the phone columns 25. The
			' VarChar length passed must match the column as defined in the database, because each
			' mapping restates that definition.
			MyBase.AddElementFieldMapping("ContactEntity", "Zip", "ZIP", True, CInt(FbDbType.VarChar), 20, 0, 0, False, "", Nothing, GetType(String), 4)
			MyBase.AddElementFieldMapping("ContactEntity", "State", "STATE", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 5)
			MyBase.AddElementFieldMapping("ContactEntity", "County", "COUNTY", True, CInt(FbDbType.VarChar), 50, 0, 0, False, "", Nothing, GetType(String), 6)
			MyBase.AddElementFieldMapping("ContactEntity", "Phone", "PHONE", True, CInt(FbDbType.VarChar), 25, 0, 0, False, "", Nothing, GetType(String), 7)
			MyBase.AddElementFieldMapping("ContactEntity", "Fax", "FAX", True, CInt(FbDbType.VarChar), 25, 0, 0, False, "", Nothing, GetType(String), 8)
			MyBase.AddElementFieldMapping("ContactEntity", "Cell", "CELL", True, CInt(FbDbType.VarChar), 25, 0, 0, False, "", Nothing, GetType(String), 9)
			MyBase.AddElementFieldMapping("ContactEntity", "Workphone", "WORKPHONE", True, CInt(FbDbType.VarChar), 25, 0, 0, False, "", Nothing, GetType(String), 10)
			MyBase.AddElementFieldMapping("ContactEntity", "Email", "EMAIL", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 11)
			MyBase.AddElementFieldMapping("ContactEntity", "Companyname", "COMPANYNAME", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 12)
			MyBase.AddElementFieldMapping("ContactEntity", "Contacttype", "CONTACTTYPE", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 13)
			MyBase.AddElementFieldMapping("ContactEntity", "Referral", "REFERRAL", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 14)
			MyBase.AddElementFieldMapping("ContactEntity", "Website", "WEBSITE", True, CInt(FbDbType.VarChar), 200, 0, 0, False, "", Nothing, GetType(String), 15)
		End Sub
		Private Sub InitContactreminderEntityMappings()
			MyBase.AddElementMapping("ContactreminderEntity", "ETIGERCONTENT", "Default", "CONTACTREMINDER", 3)
			MyBase.AddElementFieldMapping("ContactreminderEntity", "Contactreminderid", "CONTACTREMINDERID", False, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 0)
			MyBase.AddElementFieldMapping("ContactreminderEntity", "Reminderid", "REMINDERID", True, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 1)
			MyBase.AddElementFieldMapping("ContactreminderEntity", "Contactid", "CONTACTID", True, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 2)
		End Sub
		Private Sub InitContentuseEntityMappings()
			MyBase.AddElementMapping("ContentuseEntity", "ETIGERCONTENT", "Default", "CONTENTUSE", 1)
			MyBase.AddElementFieldMapping("ContentuseEntity", "Righttype", "RIGHTTYPE", False, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 0)
		End Sub
		Private Sub InitDocumentEntityMappings()
			' The count of 13 matches the field indexes 0 to 12 that follow.
			MyBase.AddElementMapping("DocumentEntity", "ETIGERCONTENT", "Default", "DOCUMENT", 13)
			MyBase.AddElementFieldMapping("DocumentEntity", "Id", "ID", False, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 0)
			MyBase.AddElementFieldMapping("DocumentEntity", "Name", "NAME", True, CInt(FbDbType.VarChar), 200, 0, 0, False, "", Nothing, GetType(String), 1)
			MyBase.AddElementFieldMapping("DocumentEntity", "Description", "DESCRIPTION", True, CInt(FbDbType.Text), 2147483647, 0, 0, False, "", Nothing, GetType(String), 2)
			MyBase.AddElementFieldMapping("DocumentEntity", "Category", "CATEGORY", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 3)
			' This Integer column is marked not nullable, unlike the other Integer columns in this
			' file. So two fields here are not nullable: Id and this one.
			MyBase.AddElementFieldMapping("DocumentEntity", "Discrimator", "DISCRIMATOR", False, CInt(FbDbType.Integer), 4, 0, 0, False, "", Nothing, GetType(Int32), 4)
			MyBase.AddElementFieldMapping("DocumentEntity", "Createddate", "CREATEDDATE", True, CInt(FbDbType.Date), 4, 0, 0, False, "", Nothing, GetType(DateTime), 5)
			MyBase.AddElementFieldMapping("DocumentEntity", "Niche", "NICHE", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 6)
			MyBase.AddElementFieldMapping("DocumentEntity", "Documentpassword", "DOCUMENTPASSWORD", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 7)
			MyBase.AddElementFieldMapping("DocumentEntity", "Permissionpassword", "PERMISSIONPASSWORD", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 8)
			' The column names suggest flags, but these two are VarChar(100) mapped to String.
			' ENABLECONTENTS and ENABLECOPY below are Integer columns mapped to Int32.
			MyBase.AddElementFieldMapping("DocumentEntity", "Printingallowed", "PRINTINGALLOWED", True, CInt(FbDbType.VarChar), 100, 0, 0, False, "", Nothing, GetType(String), 9)
			MyBase.AddElementFieldMapping("DocumentEntity", "Changesallowed", "CHANGESALLOWED", True, CInt(FbDbType.VarChar), 100, 0, 0, False, "", Nothing, GetType(String), 10)
			MyBase.AddElementFieldMapping("DocumentEntity", "Enablecontents", "ENABLECONTENTS", True, CInt(FbDbType.Integer), 4, 0, 0, False, "", Nothing, GetType(Int32), 11)
			MyBase.AddElementFieldMapping("DocumentEntity", "Enablecopy", "ENABLECOPY", True, CInt(FbDbType.Integer), 4, 0, 0, False, "", Nothing, GetType(Int32), 12)
		End Sub
		Private Sub InitDocumentuseEntityMappings()
			' Both fields of this table are marked not nullable, so two columns carry the
			' non-nullable flag here instead of one.
			MyBase.AddElementMapping("DocumentuseEntity", "ETIGERCONTENT", "Default", "DOCUMENTUSE", 2)
			MyBase.AddElementFieldMapping("DocumentuseEntity", "Documentright", "DOCUMENTRIGHT", False, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 0)
			MyBase.AddElementFieldMapping("DocumentuseEntity", "Contentid", "CONTENTID", False, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 1)
		End Sub
		Private Sub InitFileattachEntityMappings()
			MyBase.AddElementMapping("FileattachEntity", "ETIGERCONTENT", "Default", "FILEATTACH", 5)
			' Here the field at index 0 is a nullable VarChar, and the not-nullable Char(38)
			' column comes second at index 1. The indexes follow the order of these calls, not
			' which column is the non-nullable one.
			MyBase.AddElementFieldMapping("FileattachEntity", "Filename", "FILENAME", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 0)
			MyBase.AddElementFieldMapping("FileattachEntity", "Fileid", "FILEID", False, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 1)
			MyBase.AddElementFieldMapping("FileattachEntity", "Filepath", "FILEPATH", True, CInt(FbDbType.Text), 2147483647, 0, 0, False, "", Nothing, GetType(String), 2)
			MyBase.AddElementFieldMapping("FileattachEntity", "Filedescription", "FILEDESCRIPTION", True, CInt(FbDbType.Text), 2147483647, 0, 0, False, "", Nothing, GetType(String), 3)
			MyBase.AddElementFieldMapping("FileattachEntity", "Contactid", "CONTACTID", True, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 4)
		End Sub
		Private Sub InitNicheEntityMappings()
			MyBase.AddElementMapping("NicheEntity", "ETIGERCONTENT", "Default", "NICHE", 1)
			MyBase.AddElementFieldMapping("NicheEntity", "Nichetype", "NICHETYPE", False, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 0)
		End Sub
		Private Sub InitNoteEntityMappings()
			MyBase.AddElementMapping("NoteEntity", "ETIGERCONTENT", "Default", "NOTE", 4)
			' Uses the same four-column pattern as the call log mapping: a Char(38) column marked
			' not nullable, a Date, a Text column and a nullable Char(38) reference.
			MyBase.AddElementFieldMapping("NoteEntity", "Noteid", "NOTEID", False, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 0)
			MyBase.AddElementFieldMapping("NoteEntity", "Notedate", "NOTEDATE", True, CInt(FbDbType.Date), 4, 0, 0, False, "", Nothing, GetType(DateTime), 1)
			MyBase.AddElementFieldMapping("NoteEntity", "Note", "NOTE", True, CInt(FbDbType.Text), 2147483647, 0, 0, False, "", Nothing, GetType(String), 2)
			MyBase.AddElementFieldMapping("NoteEntity", "Contactid", "CONTACTID", True, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 3)
		End Sub
		Private Sub InitOutsourcetypeEntityMappings()
			MyBase.AddElementMapping("OutsourcetypeEntity", "ETIGERCONTENT", "Default", "OUTSOURCETYPE", 1)
			MyBase.AddElementFieldMapping("OutsourcetypeEntity", "Typevalue", "TYPEVALUE", False, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 0)
		End Sub
		Private Sub InitProjectoutsourceEntityMappings()
			' The count of 9 matches field indexes 0 to 8. Only the first column is marked not
			' nullable.
			MyBase.AddElementMapping("ProjectoutsourceEntity", "ETIGERCONTENT", "Default", "PROJECTOUTSOURCE", 9)
			MyBase.AddElementFieldMapping("ProjectoutsourceEntity", "Id", "ID", False, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 0)
			MyBase.AddElementFieldMapping("ProjectoutsourceEntity", "Enddate", "ENDDATE", True, CInt(FbDbType.Date), 4, 0, 0, False, "", Nothing, GetType(DateTime), 1)
			MyBase.AddElementFieldMapping("ProjectoutsourceEntity", "Description", "DESCRIPTION", True, CInt(FbDbType.Text), 2147483647, 0, 0, False, "", Nothing, GetType(String), 2)
			MyBase.AddElementFieldMapping("ProjectoutsourceEntity", "Status", "STATUS", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 3)
			MyBase.AddElementFieldMapping("ProjectoutsourceEntity", "Startdate", "STARTDATE", True, CInt(FbDbType.Date), 4, 0, 0, False, "", Nothing, GetType(DateTime), 4)
			' Decimal takes length 8, scale 4 and precision 8. That means up to 8 significant
			' digits with 4 after the decimal point, so the largest value is 9999.9999. The value
			' is read back as .NET Decimal.
			MyBase.AddElementFieldMapping("ProjectoutsourceEntity", "Cost", "COST", True, CInt(FbDbType.Decimal), 8, 4, 8, False, "", Nothing, GetType(Decimal), 5)
			' The project reference and outsource reference are both nullable Char(38) columns,
			' stored the same way as the Id columns they share their shape with.
			MyBase.AddElementFieldMapping("ProjectoutsourceEntity", "Projectid", "PROJECTID", True, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 6)
			MyBase.AddElementFieldMapping("ProjectoutsourceEntity", "Outsourceid", "OUTSOURCEID", True, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 7)
			MyBase.AddElementFieldMapping("ProjectoutsourceEntity", "Task", "TASK", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 8)
		End Sub
		Private Sub InitProjectsEntityMappings()
			MyBase.AddElementMapping("ProjectsEntity", "ETIGERCONTENT", "Default", "PROJECTS", 3)
			MyBase.AddElementFieldMapping("ProjectsEntity", "Id", "ID", False, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 0)
			MyBase.AddElementFieldMapping("ProjectsEntity", "Description", "DESCRIPTION", True, CInt(FbDbType.Text), 2147483647, 0, 0, False, "", Nothing, GetType(String), 1)
			MyBase.AddElementFieldMapping("ProjectsEntity", "Projectname", "PROJECTNAME", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 2)
		End Sub
		Private Sub InitReminderEntityMappings()
			' This mapping registers 13 fields, with indexes 0 to 12, and mixes TimeStamp, Text,
			' VarChar and Integer columns.
			MyBase.AddElementMapping("ReminderEntity", "ETIGERCONTENT", "Default", "REMINDER", 13)
			MyBase.AddElementFieldMapping("ReminderEntity", "Id", "ID", False, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 0)
			' TimeStamp is given length 8 and keeps both date and time. Only this table uses it;
			' the other date columns in this file are Date with length 4.
			MyBase.AddElementFieldMapping("ReminderEntity", "Enddate", "ENDDATE", True, CInt(FbDbType.TimeStamp), 8, 0, 0, False, "", Nothing, GetType(DateTime), 1)
			MyBase.AddElementFieldMapping("ReminderEntity", "Description", "DESCRIPTION", True, CInt(FbDbType.Text), 2147483647, 0, 0, False, "", Nothing, GetType(String), 2)
			MyBase.AddElementFieldMapping("ReminderEntity", "Subject", "SUBJECT", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 3)
			MyBase.AddElementFieldMapping("ReminderEntity", "Recurrencepattern", "RECURRENCEPATTERN", True, CInt(FbDbType.Text), 2147483647, 0, 0, False, "", Nothing, GetType(String), 4)
			MyBase.AddElementFieldMapping("ReminderEntity", "Remindertype", "REMINDERTYPE", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 5)
			MyBase.AddElementFieldMapping("ReminderEntity", "Startdate", "STARTDATE", True, CInt(FbDbType.TimeStamp), 8, 0, 0, False, "", Nothing, GetType(DateTime), 6)
			MyBase.AddElementFieldMapping("ReminderEntity", "Reminderinfo", "REMINDERINFO", True, CInt(FbDbType.Text), 2147483647, 0, 0, False, "", Nothing, GetType(String), 7)
			' STATUS here is an Integer mapped to Int32, while the PROJECTOUTSOURCE mapping has a
			' STATUS column of VarChar(75) mapped to String. Columns that share a name can have
			' different types in different tables.
			MyBase.AddElementFieldMapping("ReminderEntity", "Status", "STATUS", True, CInt(FbDbType.Integer), 4, 0, 0, False, "", Nothing, GetType(Int32), 8)
			MyBase.AddElementFieldMapping("ReminderEntity", "Label", "LABEL", True, CInt(FbDbType.Integer), 4, 0, 0, False, "", Nothing, GetType(Int32), 9)
			MyBase.AddElementFieldMapping("ReminderEntity", "Location", "LOCATION", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 10)
			MyBase.AddElementFieldMapping("ReminderEntity", "Eventtype", "EVENTTYPE", True, CInt(FbDbType.Integer), 4, 0, 0, False, "", Nothing, GetType(Int32), 11)
			MyBase.AddElementFieldMapping("ReminderEntity", "Allday", "ALLDAY", True, CInt(FbDbType.Integer), 4, 0, 0, False, "", Nothing, GetType(Int32), 12)
		End Sub
		Private Sub InitResellercontentEntityMappings()
			MyBase.AddElementMapping("ResellercontentEntity", "ETIGERCONTENT", "Default", "RESELLERCONTENT", 7)
			' The not-nullable Char(38) column here has the same name as CONTENTID in the
			' DOCUMENTUSE mapping. Both have the same type and length.
			MyBase.AddElementFieldMapping("ResellercontentEntity", "Contentid", "CONTENTID", False, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 0)
			MyBase.AddElementFieldMapping("ResellercontentEntity", "Contenttype", "CONTENTTYPE", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 1)
			' FILETYPE allows only 5 characters. Writing a longer value would exceed the column
			' length passed here.
			MyBase.AddElementFieldMapping("ResellercontentEntity", "Filetype", "FILETYPE", True, CInt(FbDbType.VarChar), 5, 0, 0, False, "", Nothing, GetType(String), 2)
			MyBase.AddElementFieldMapping("ResellercontentEntity", "Filelocation", "FILELOCATION", True, CInt(FbDbType.Text), 2147483647, 0, 0, False, "", Nothing, GetType(String), 3)
			MyBase.AddElementFieldMapping("ResellercontentEntity", "Sellername", "SELLERNAME", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 4)
			MyBase.AddElementFieldMapping("ResellercontentEntity", "Selleremail", "SELLEREMAIL", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 5)
			' This uses the same Decimal shape as COST above: length 8, scale 4, precision 8,
			' which gives a largest value of 9999.9999.
			MyBase.AddElementFieldMapping("ResellercontentEntity", "Purchaseprice", "PURCHASEPRICE", True, CInt(FbDbType.Decimal), 8, 4, 8, False, "", Nothing, GetType(Decimal), 6)
		End Sub
		Private Sub InitWebsiteEntityMappings()
			' The last entity registered by Init. Its count of 5 matches the field indexes 0 to 4
			' below.
			MyBase.AddElementMapping("WebsiteEntity", "ETIGERCONTENT", "Default", "WEBSITE", 5)
			MyBase.AddElementFieldMapping("WebsiteEntity", "Websiteid", "WEBSITEID", False, CInt(FbDbType.Char), 38, 0, 0, False, "", Nothing, GetType(String), 0)
			MyBase.AddElementFieldMapping("WebsiteEntity", "Websitename", "WEBSITENAME", True, CInt(FbDbType.VarChar), 200, 0, 0, False, "", Nothing, GetType(String), 1)
			' COMPANYNAME is VarChar(100) here but VarChar(75) in the CONTACT mapping. Each table
			' states its own column length.
			MyBase.AddElementFieldMapping("WebsiteEntity", "Companyname", "COMPANYNAME", True, CInt(FbDbType.VarChar), 100, 0, 0, False, "", Nothing, GetType(String), 2)
			MyBase.AddElementFieldMapping("WebsiteEntity", "Contactemail", "CONTACTEMAIL", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 3)
			' This is the last field mapping added by the constructor. After it, all 18 entities
			' and their columns are registered with the base class.
			MyBase.AddElementFieldMapping("WebsiteEntity", "Aboutus", "ABOUTUS", True, CInt(FbDbType.Text), 2147483647, 0, 0, False, "", Nothing, GetType(String), 4)
		End Sub
	End Class
End Namespace
