Imports System
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.HelperClasses
Imports EManager.FactoryClasses


Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: Reminder. </summary>
	Public Class ReminderRelations
	
		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the ReminderEntity as a list of IEntityRelation objects.</summary>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' Holds only the link to Contactreminder. A new list is made on each call.
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.ContactreminderEntityUsingReminderid)

			return toReturn
		End Function

#Region "Class Property Declarations"

		''' <summary>Returns a new IEntityRelation object, between ReminderEntity and ContactreminderEntity over the 1:n relation they have, using the relation between the fields: Reminder.Id - Contactreminder.Reminderid</summary>
		Public Overridable ReadOnly Property ContactreminderEntityUsingReminderid() as IEntityRelation
			get
				' One reminder can be tied to many Contactreminder rows, each pointing back
				' through Reminderid.
				Dim toReturn as IEntityRelation = New EntityRelation(RelationType.OneToMany, "Contactreminder", True)
				' This mirrors ContactreminderRelations.ReminderEntityUsingReminderid, with the
				' same fields in the same order. Change both together.
				toReturn.AddEntityFieldPair(ReminderFields.Id, ContactreminderFields.Reminderid)
		
				' True is on the key side, since Reminder is the entity this class describes.
				toReturn.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ReminderEntity", True)
				toReturn.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ContactreminderEntity", False)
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
