Imports System
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.HelperClasses
Imports EManager.FactoryClasses


Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: Note. </summary>
	Public Class NoteRelations
	
		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the NoteEntity as a list of IEntityRelation objects.</summary>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' A new list on each call, holding only the link to Contact.
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.ContactEntityUsingContactid)

			return toReturn
		End Function

#Region "Class Property Declarations"

		''' <summary>Returns a new IEntityRelation object, between NoteEntity and ContactEntity over the m:1 relation they have, using the relation between the fields: Note.Contactid - Contact.Id</summary>
		Public Overridable ReadOnly Property ContactEntityUsingContactid() as IEntityRelation
			get
				' Many notes may point to one contact through Note.Contactid.
				Dim toReturn as IEntityRelation = New EntityRelation(RelationType.ManyToOne, "Contact", False)
				' Contact.Id comes first as the primary-key side and Note.Contactid second.
				toReturn.AddEntityFieldPair(ContactFields.Id, NoteFields.Contactid)
		
				toReturn.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ContactEntity", False)
				' True marks Note as the entity this class describes. Contact gets False.
				toReturn.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("NoteEntity", True)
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
