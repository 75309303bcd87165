Imports System
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.HelperClasses
Imports EManager.FactoryClasses


Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: Contactreminder. </summary>
	Public Class ContactreminderRelations
	
		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the ContactreminderEntity as a list of IEntityRelation objects.</summary>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' Builds a new list on each call, so callers may add or remove items without affecting
			' later calls. Items come in the order of the properties below.
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.ContactEntityUsingContactid)
			toReturn.Add(Me.ReminderEntityUsingReminderid)

			return toReturn
		End Function

#Region "Class Property Declarations"

		''' <summary>Returns a new IEntityRelation object, between ContactreminderEntity and ContactEntity over the m:1 relation they have, using the relation between the fields: Contactreminder.Contactid - Contact.Id</summary>
		Public Overridable ReadOnly Property ContactEntityUsingContactid() as IEntityRelation
			get
				Dim toReturn as IEntityRelation = New EntityRelation(RelationType.ManyToOne, "Contact", False)
				' Primary-key field first, foreign-key field second: Contact.Id, then this
				' entity's Contactid. The order stays the same whichever side the relation starts
				' from.
				toReturn.AddEntityFieldPair(ContactFields.Id, ContactreminderFields.Contactid)
		
				toReturn.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ContactEntity", False)
				' True marks the entity this class describes and False the other side. The 1:n
				' view of a link swaps both flags.
				toReturn.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ContactreminderEntity", True)
				return toReturn
			End Get
		End Property
	
		''' <summary>Returns a new IEntityRelation object, between ContactreminderEntity and ReminderEntity over the m:1 relation they have, using the relation between the fields: Contactreminder.Reminderid - Reminder.Id</summary>
		Public Overridable ReadOnly Property ReminderEntityUsingReminderid() as IEntityRelation
			get
				Dim toReturn as IEntityRelation = New EntityRelation(RelationType.ManyToOne, "Reminder", False)
				' ReminderRelations.ContactreminderEntityUsingReminderid pairs the same two fields
				' in the same order from the Reminder side. Change both together.
				toReturn.AddEntityFieldPair(ReminderFields.Id, ContactreminderFields.Reminderid)
		
				toReturn.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ReminderEntity", False)
				toReturn.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ContactreminderEntity", True)
				return toReturn
			End Get
		End Property
	
#End Region
	
		''' <summary>Gets the set type SuperTypeRelation instance requested if super type relation exists for the requested subTypeEntityName and type. If not, Nothing is returned.</summary>
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			return Nothing
		End Function

		''' <summary>Gets the supertype relation instance requested, if present. If not, Nothing is returned.</summary>
		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function
	
	End Class
	
End Namespace
