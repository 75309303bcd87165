Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.HelperClasses

Namespace RelationClasses
	''' <summary>Used for the (internal) construction of relations, can be used to construct custom made relations.</summary>
	Public Class ContactRelations
		''' <summary>Returns all IEntityRelation objects which are defined for the entity's of this class, a so called 'self service' version of GetAllRelations() of RelationFactories, only for internal use for the purposes of the generated code.</summary>
		''' <returns>A List of IEntityRelation objects which contain the relations to the subtypes of this type</returns>
		Public Overridable Function GetAllRelations() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			Dim toReturn As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)  = New System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)()
			' The list order follows the property order below: reminders, attachments, notes, then
			' outsourced projects.
			toReturn.Add(ContactreminderEntityUsingContactid)
			toReturn.Add(FileattachEntityUsingContactid)
			toReturn.Add(NoteEntityUsingContactid)
			toReturn.Add(ProjectoutsourceEntityUsingOutsourceid)
			Return toReturn
		End Function

		#Region "Class Property Declarations"
		''' <summary>Returns a new IEntityRelation object, between ContactEntity and ContactreminderEntity over the 1:n relation they have, using the relation between the fields: 
		''' Contact.Id - Contactreminder.Contactid</summary>
		Public Overridable ReadOnly Property ContactreminderEntityUsingContactid() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' One Contact has many Contactreminder rows. True marks Contact as the side this
				' relation starts from, and each read returns a new object.
				Dim relation As  SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "Contactreminder", True)
				' Contact.Id is the PK side and Contactreminder.Contactid is the FK side.
				relation.AddEntityFieldPair(Of EntityField)(ContactFields.Id, ContactreminderFields.Contactid)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ContactEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ContactreminderEntity", False)
				Return relation
			End Get
		End Property
				
		''' <summary>Returns a new IEntityRelation object, between ContactEntity and FileattachEntity over the 1:n relation they have, using the relation between the fields: 
		''' Contact.Id - Fileattach.Contactid</summary>
		Public Overridable ReadOnly Property FileattachEntityUsingContactid() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				Dim relation As  SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "Fileattach", True)
				' Fileattach rows refer to a contact through Contactid.
				relation.AddEntityFieldPair(Of EntityField)(ContactFields.Id, FileattachFields.Contactid)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ContactEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("FileattachEntity", False)
				Return relation
			End Get
		End Property
				
		''' <summary>Returns a new IEntityRelation object, between ContactEntity and NoteEntity over the 1:n relation they have, using the relation between the fields: 
		''' Contact.Id - Note.Contactid</summary>
		Public Overridable ReadOnly Property NoteEntityUsingContactid() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				Dim relation As  SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "Note", True)
				' Note rows refer to a contact through Contactid.
				relation.AddEntityFieldPair(Of EntityField)(ContactFields.Id, NoteFields.Contactid)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ContactEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("NoteEntity", False)
				Return relation
			End Get
		End Property
				
		''' <summary>Returns a new IEntityRelation object, between ContactEntity and ProjectoutsourceEntity over the 1:n relation they have, using the relation between the fields: 
		''' Contact.Id - Projectoutsource.Outsourceid</summary>
		Public Overridable ReadOnly Property ProjectoutsourceEntityUsingOutsourceid() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' This relation goes to outsourced projects, mapped as "Projectoutsource".
				Dim relation As  SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "Projectoutsource", True)
				' This FK is Outsourceid, not Contactid. A join through Contactid would not match
				' this relation.
				relation.AddEntityFieldPair(Of EntityField)(ContactFields.Id, ProjectoutsourceFields.Outsourceid)
				' Contact, the start entity of this class, is flagged True. The FK-side entity is
				' flagged False.
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ContactEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ProjectoutsourceEntity", False)
				Return relation
			End Get
		End Property
				
		#End Region

		''' <summary>Retrieves the subtype relation with entity name specified.</summary>
		''' <param name="subTypeEntityName">Name of the subtype relationObject to return</param>
		''' <returns>The subtype relation specified</returns>
		''' <remarks>This method is deliberately fixed for custom use. It's exempted from generation.</remarks>
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			' Always returns Nothing, because Contact has no subtypes.
			Return Nothing
		End Function

		''' <summary>Retrieves the super type relation with entity name specified. Only for internal use, called by the entity instances.</summary>
		''' <returns>the super type relation if defined, Nothing otherwise</returns>
		''' <remarks>This method is deliberately fixed for custom use. It's exempted from generation.</remarks>
		Public Overridable Function GetSuperTypeRelation() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			' Always returns Nothing, because Contact has no supertype.
			Return Nothing
		End Function


	End Class
End Namespace
