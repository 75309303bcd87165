' Registers the field metadata that the LLBLGen Pro runtime uses for each of the 18 entities: the
' name, .NET type, key flags, nullability, position and size of every field. The constructor runs
' Init. Init sizes the store, calls one Init...EntityInfos method per entity to add each field
' through AddElementFieldInfo, and then hands the inheritance provider to
' ConstructElementFieldStructures so the per-entity field structures can be built. That provider's
' shared instance registers ResellercontentEntity under DocumentEntity, which is why
' ResellercontentEntity's field indices continue where DocumentEntity's stop.
' FieldInfoProviderSingleton creates an instance in its shared field initializer and hands it out
' through GetInstance.
Option Explicit On
Option Strict On


Namespace HelperClasses

	''' <summary>General singleton Field Info provider, which is thread safe.</summary>
	Friend Class FieldInfoProviderCore
		Inherits SD.LLBLGen.Pro.ORMSupportClasses.FieldInfoProviderBase

		''' <summary>
		''' Friend, so only code in this assembly can construct it. FieldInfoProviderSingleton does
		''' so in its shared field initializer, which runs before its GetInstance first returns.
		''' </summary>
		Friend Sub New()
			' All registration happens inside the constructor, so the object is fully filled in
			' before the singleton field is assigned and handed out.
			Init()
		End Sub

		''' <summary>Method which initialize all metadata related to the fields and the entity they belong to.</summary>
		Private Sub Init()
			' The argument is the number of entities registered below. There are 18
			' Init...EntityInfos calls, so adding or removing an entity means changing this count
			' as well.
			InitClass(18)

			' Init info objects per entity type.
			InitActivationEntityInfos()
			InitAppinfoEntityInfos()
			InitCalllogEntityInfos()
			InitCategoryEntityInfos()
			InitContactEntityInfos()
			InitContactreminderEntityInfos()
			InitContentuseEntityInfos()
			InitDocumentEntityInfos()
			InitDocumentuseEntityInfos()
			InitFileattachEntityInfos()
			InitNicheEntityInfos()
			InitNoteEntityInfos()
			InitOutsourcetypeEntityInfos()
			InitProjectoutsourceEntityInfos()
			InitProjectsEntityInfos()
			InitReminderEntityInfos()
			' ResellercontentEntity's fields are numbered 13 to 19, continuing after
			' DocumentEntity's 0 to 12. The hierarchy linking the two comes from the provider
			' passed in the call after this list.
			InitResellercontentEntityInfos()
			InitWebsiteEntityInfos()

			' Must come after every AddElementFieldInfo call, because it builds the per-entity
			' field structures from what has been registered. The inheritance provider lets a
			' subtype such as ResellercontentEntity be combined with its supertype DocumentEntity.
			' Fetching that singleton here also runs its own Init if it has not run yet.
			ConstructElementFieldStructures(InheritanceInfoProviderSingleton.GetInstance())
		End Sub


		''' <summary>Inits ActivationEntity's FieldInfo objects</summary>
		Private Sub InitActivationEntityInfos()
			' Arguments follow the AddElementFieldInfo order: entity name, field name, .NET type,
			' primary key, foreign key, read-only, nullable, field index, maximum length, scale,
			' precision. Modulename is the key and the only non-nullable field here, and indices 0
			' to 3 give each field's position.
			AddElementFieldInfo(
				"ActivationEntity", "Modulename", GetType(String), True, False, False, False, 0, 70, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ActivationEntity", "Email", GetType(String), False, False, False, True, 1, 70, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ActivationEntity", "Trialperiod", GetType(Short), False, False, False, True, 2, 2, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ActivationEntity", "Activationdate", GetType(DateTime), False, False, False, True, 3, 4, CType(0, Byte), CType(0, Byte))
		End Sub

		''' <summary>Inits AppinfoEntity's FieldInfo objects</summary>
		Private Sub InitAppinfoEntityInfos()
			' The key is PropertyField and the paired value is Propertyvalue, both strings with a
			' maximum length of 75.
			AddElementFieldInfo(
				"AppinfoEntity", "PropertyField", GetType(String), True, False, False, False, 0, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"AppinfoEntity", "Propertyvalue", GetType(String), False, False, False, True, 1, 75, CType(0, Byte), CType(0, Byte))
		End Sub

		''' <summary>Inits CalllogEntity's FieldInfo objects</summary>
		Private Sub InitCalllogEntityInfos()
			AddElementFieldInfo(
				"CalllogEntity", "Callid", GetType(String), True, False, False, False, 0, 38, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"CalllogEntity", "Calldate", GetType(DateTime), False, False, False, True, 1, 4, CType(0, Byte), CType(0, Byte))
			' Int32.MaxValue as the maximum length is used for every long text field in this file
			' (notes, descriptions, paths, Aboutus), in place of a fixed cap such as 75.
			AddElementFieldInfo(
				"CalllogEntity", "Callnote", GetType(String), False, False, False, True, 2, Int32.MaxValue, CType(0, Byte), CType(0, Byte))
			' The foreign key flag is set but the field stays nullable, so a call log row may have
			' no value in Projectoutsourceid.
			AddElementFieldInfo(
				"CalllogEntity", "Projectoutsourceid", GetType(String), False, True, False, True, 3, 38, CType(0, Byte), CType(0, Byte))
		End Sub

		''' <summary>Inits CategoryEntity's FieldInfo objects</summary>
		Private Sub InitCategoryEntityInfos()
			' CategoryEntity, ContentuseEntity, NicheEntity and OutsourcetypeEntity each register
			' a single field: their string key, capped at 75.
			AddElementFieldInfo(
				"CategoryEntity", "Categorytype", GetType(String), True, False, False, False, 0, 75, CType(0, Byte), CType(0, Byte))
		End Sub

		''' <summary>Inits ContactEntity's FieldInfo objects</summary>
		Private Sub InitContactEntityInfos()
			' Id is the key at index 0. The other 15 fields are nullable strings at indices 1 to
			' 15, with lengths such as 20 for Zip, 25 for the phone numbers and 200 for Website.
			AddElementFieldInfo(
				"ContactEntity", "Id", GetType(String), True, False, False, False, 0, 38, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ContactEntity", "Name", GetType(String), False, False, False, True, 1, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ContactEntity", "Address", GetType(String), False, False, False, True, 2, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ContactEntity", "City", GetType(String), False, False, False, True, 3, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ContactEntity", "Zip", GetType(String), False, False, False, True, 4, 20, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ContactEntity", "State", GetType(String), False, False, False, True, 5, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ContactEntity", "County", GetType(String), False, False, False, True, 6, 50, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ContactEntity", "Phone", GetType(String), False, False, False, True, 7, 25, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ContactEntity", "Fax", GetType(String), False, False, False, True, 8, 25, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ContactEntity", "Cell", GetType(String), False, False, False, True, 9, 25, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ContactEntity", "Workphone", GetType(String), False, False, False, True, 10, 25, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ContactEntity", "Email", GetType(String), False, False, False, True, 11, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ContactEntity", "Companyname", GetType(String), False, False, False, True, 12, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ContactEntity", "Contacttype", GetType(String), False, False, False, True, 13, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ContactEntity", "Referral", GetType(String), False, False, False, True, 14, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ContactEntity", "Website", GetType(String), False, False, False, True, 15, 200, CType(0, Byte), CType(0, Byte))
		End Sub

		''' <summary>Inits ContactreminderEntity's FieldInfo objects</summary>
		Private Sub InitContactreminderEntityInfos()
			' Reminderid and Contactid are both flagged as foreign keys yet stay nullable. The row
			' is identified by its own key, Contactreminderid.
			AddElementFieldInfo(
				"ContactreminderEntity", "Contactreminderid", GetType(String), True, False, False, False, 0, 38, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ContactreminderEntity", "Reminderid", GetType(String), False, True, False, True, 1, 38, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ContactreminderEntity", "Contactid", GetType(String), False, True, False, True, 2, 38, CType(0, Byte), CType(0, Byte))
		End Sub

		''' <summary>Inits ContentuseEntity's FieldInfo objects</summary>
		Private Sub InitContentuseEntityInfos()
			AddElementFieldInfo(
				"ContentuseEntity", "Righttype", GetType(String), True, False, False, False, 0, 75, CType(0, Byte), CType(0, Byte))
		End Sub

		''' <summary>Inits DocumentEntity's FieldInfo objects</summary>
		Private Sub InitDocumentEntityInfos()
			' DocumentEntity's indices 0 to 12 also fill the first positions of
			' ResellercontentEntity, which continues from 13 in InitResellercontentEntityInfos.
			AddElementFieldInfo(
				"DocumentEntity", "Id", GetType(String), True, False, False, False, 0, 38, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"DocumentEntity", "Name", GetType(String), False, False, False, True, 1, 200, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"DocumentEntity", "Description", GetType(String), False, False, False, True, 2, Int32.MaxValue, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"DocumentEntity", "Category", GetType(String), False, False, False, True, 3, 75, CType(0, Byte), CType(0, Byte))
			' Besides Id, Discrimator is the only field of DocumentEntity registered as not
			' nullable.
			AddElementFieldInfo(
				"DocumentEntity", "Discrimator", GetType(Integer), False, False, False, False, 4, 4, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"DocumentEntity", "Createddate", GetType(DateTime), False, False, False, True, 5, 4, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"DocumentEntity", "Niche", GetType(String), False, False, False, True, 6, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"DocumentEntity", "Documentpassword", GetType(String), False, False, False, True, 7, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"DocumentEntity", "Permissionpassword", GetType(String), False, False, False, True, 8, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"DocumentEntity", "Printingallowed", GetType(String), False, False, False, True, 9, 100, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"DocumentEntity", "Changesallowed", GetType(String), False, False, False, True, 10, 100, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"DocumentEntity", "Enablecontents", GetType(Integer), False, False, False, True, 11, 4, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"DocumentEntity", "Enablecopy", GetType(Integer), False, False, False, True, 12, 4, CType(0, Byte), CType(0, Byte))
		End Sub

		''' <summary>Inits DocumentuseEntity's FieldInfo objects</summary>
		Private Sub InitDocumentuseEntityInfos()
			' Both fields are flagged as primary key and foreign key, so the key is the pair
			' Documentright plus Contentid, and neither may be null.
			AddElementFieldInfo(
				"DocumentuseEntity", "Documentright", GetType(String), True, True, False, False, 0, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"DocumentuseEntity", "Contentid", GetType(String), True, True, False, False, 1, 38, CType(0, Byte), CType(0, Byte))
		End Sub

		''' <summary>Inits FileattachEntity's FieldInfo objects</summary>
		Private Sub InitFileattachEntityInfos()
			' Order follows the field index, not key status: Filename sits at index 0 and the key
			' Fileid at index 1.
			AddElementFieldInfo(
				"FileattachEntity", "Filename", GetType(String), False, False, False, True, 0, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"FileattachEntity", "Fileid", GetType(String), True, False, False, False, 1, 38, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"FileattachEntity", "Filepath", GetType(String), False, False, False, True, 2, Int32.MaxValue, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"FileattachEntity", "Filedescription", GetType(String), False, False, False, True, 3, Int32.MaxValue, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"FileattachEntity", "Contactid", GetType(String), False, True, False, True, 4, 38, CType(0, Byte), CType(0, Byte))
		End Sub

		''' <summary>Inits NicheEntity's FieldInfo objects</summary>
		Private Sub InitNicheEntityInfos()
			AddElementFieldInfo(
				"NicheEntity", "Nichetype", GetType(String), True, False, False, False, 0, 75, CType(0, Byte), CType(0, Byte))
		End Sub

		''' <summary>Inits NoteEntity's FieldInfo objects</summary>
		Private Sub InitNoteEntityInfos()
			AddElementFieldInfo(
				"NoteEntity", "Noteid", GetType(String), True, False, False, False, 0, 38, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"NoteEntity", "Notedate", GetType(DateTime), False, False, False, True, 1, 4, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"NoteEntity", "Note", GetType(String), False, False, False, True, 2, Int32.MaxValue, CType(0, Byte), CType(0, Byte))
			' Same pattern as the call log's foreign key: flagged as a foreign key but nullable,
			' with the same length of 38 as the entity's own key.
			AddElementFieldInfo(
				"NoteEntity", "Contactid", GetType(String), False, True, False, True, 3, 38, CType(0, Byte), CType(0, Byte))
		End Sub

		''' <summary>Inits OutsourcetypeEntity's FieldInfo objects</summary>
		Private Sub InitOutsourcetypeEntityInfos()
			AddElementFieldInfo(
				"OutsourcetypeEntity", "Typevalue", GetType(String), True, False, False, False, 0, 75, CType(0, Byte), CType(0, Byte))
		End Sub

		''' <summary>Inits ProjectoutsourceEntity's FieldInfo objects</summary>
		Private Sub InitProjectoutsourceEntityInfos()
			AddElementFieldInfo(
				"ProjectoutsourceEntity", "Id", GetType(String), True, False, False, False, 0, 38, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ProjectoutsourceEntity", "Enddate", GetType(DateTime), False, False, False, True, 1, 4, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ProjectoutsourceEntity", "Description", GetType(String), False, False, False, True, 2, Int32.MaxValue, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ProjectoutsourceEntity", "Status", GetType(String), False, False, False, True, 3, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ProjectoutsourceEntity", "Startdate", GetType(DateTime), False, False, False, True, 4, 4, CType(0, Byte), CType(0, Byte))
			' A Decimal with scale 4 and precision 8 holds eight digits in all, four after the
			' point, so the largest value is 9999.9999. The maximum length passed is 8.
			AddElementFieldInfo(
				"ProjectoutsourceEntity", "Cost", GetType(Decimal), False, False, False, True, 5, 8, CType(4, Byte), CType(8, Byte))
			AddElementFieldInfo(
				"ProjectoutsourceEntity", "Projectid", GetType(String), False, True, False, True, 6, 38, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ProjectoutsourceEntity", "Outsourceid", GetType(String), False, True, False, True, 7, 38, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ProjectoutsourceEntity", "Task", GetType(String), False, False, False, True, 8, 75, CType(0, Byte), CType(0, Byte))
		End Sub

		''' <summary>Inits ProjectsEntity's FieldInfo objects</summary>
		Private Sub InitProjectsEntityInfos()
			AddElementFieldInfo(
				"ProjectsEntity", "Id", GetType(String), True, False, False, False, 0, 38, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ProjectsEntity", "Description", GetType(String), False, False, False, True, 1, Int32.MaxValue, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ProjectsEntity", "Projectname", GetType(String), False, False, False, True, 2, 75, CType(0, Byte), CType(0, Byte))
		End Sub

		''' <summary>Inits ReminderEntity's FieldInfo objects</summary>
		Private Sub InitReminderEntityInfos()
			AddElementFieldInfo(
				"ReminderEntity", "Id", GetType(String), True, False, False, False, 0, 38, CType(0, Byte), CType(0, Byte))
			' ReminderEntity's DateTime fields Enddate and Startdate are registered with length 8,
			' while the other DateTime fields in this file use 4.
			AddElementFieldInfo(
				"ReminderEntity", "Enddate", GetType(DateTime), False, False, False, True, 1, 8, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ReminderEntity", "Description", GetType(String), False, False, False, True, 2, Int32.MaxValue, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ReminderEntity", "Subject", GetType(String), False, False, False, True, 3, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ReminderEntity", "Recurrencepattern", GetType(String), False, False, False, True, 4, Int32.MaxValue, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ReminderEntity", "Remindertype", GetType(String), False, False, False, True, 5, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ReminderEntity", "Startdate", GetType(DateTime), False, False, False, True, 6, 8, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ReminderEntity", "Reminderinfo", GetType(String), False, False, False, True, 7, Int32.MaxValue, CType(0, Byte), CType(0, Byte))
			' Status, Label, Eventtype and Allday are nullable Integer fields, each with length 4.
			AddElementFieldInfo(
				"ReminderEntity", "Status", GetType(Integer), False, False, False, True, 8, 4, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ReminderEntity", "Label", GetType(Integer), False, False, False, True, 9, 4, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ReminderEntity", "Location", GetType(String), False, False, False, True, 10, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ReminderEntity", "Eventtype", GetType(Integer), False, False, False, True, 11, 4, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ReminderEntity", "Allday", GetType(Integer), False, False, False, True, 12, 4, CType(0, Byte), CType(0, Byte))
		End Sub

		''' <summary>Inits ResellercontentEntity's FieldInfo objects</summary>
		Private Sub InitResellercontentEntityInfos()
			' Indices start at 13 because ResellercontentEntity is registered with DocumentEntity
			' as its supertype, whose fields take 0 to 12. Contentid is this subtype's own key,
			' and together the two entities span 20 positions, 0 to 19.
			AddElementFieldInfo(
				"ResellercontentEntity", "Contentid", GetType(String), True, False, False, False, 13, 38, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ResellercontentEntity", "Contenttype", GetType(String), False, False, False, True, 14, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ResellercontentEntity", "Filetype", GetType(String), False, False, False, True, 15, 5, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ResellercontentEntity", "Filelocation", GetType(String), False, False, False, True, 16, Int32.MaxValue, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ResellercontentEntity", "Sellername", GetType(String), False, False, False, True, 17, 75, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"ResellercontentEntity", "Selleremail", GetType(String), False, False, False, True, 18, 75, CType(0, Byte), CType(0, Byte))
			' Same scale 4 and precision 8 as Cost in ProjectoutsourceEntity, so the largest value
			' is 9999.9999.
			AddElementFieldInfo(
				"ResellercontentEntity", "Purchaseprice", GetType(Decimal), False, False, False, True, 19, 8, CType(4, Byte), CType(8, Byte))
		End Sub

		''' <summary>Inits WebsiteEntity's FieldInfo objects</summary>
		Private Sub InitWebsiteEntityInfos()
			' Websiteid is the key. The other four fields are nullable strings, with Websitename
			' capped at 200 and Companyname at 100.
			AddElementFieldInfo(
				"WebsiteEntity", "Websiteid", GetType(String), True, False, False, False, 0, 38, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"WebsiteEntity", "Websitename", GetType(String), False, False, False, True, 1, 200, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"WebsiteEntity", "Companyname", GetType(String), False, False, False, True, 2, 100, CType(0, Byte), CType(0, Byte))
			AddElementFieldInfo(
				"WebsiteEntity", "Contactemail", GetType(String), False, False, False, True, 3, 75, CType(0, Byte), CType(0, Byte))
			' Aboutus takes the long-text length Int32.MaxValue, like the description fields of
			' the other entities.
			AddElementFieldInfo(
				"WebsiteEntity", "Aboutus", GetType(String), False, False, False, True, 4, Int32.MaxValue, CType(0, Byte), CType(0, Byte))
		End Sub
	End Class
End Namespace
