Imports System
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.HelperClasses
Imports EManager.FactoryClasses


Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: Fileattach. </summary>
	Public Class FileattachRelations
	
		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the FileattachEntity as a list of IEntityRelation objects.</summary>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' Fileattach has only its link to Contact. A new list is made on each call.
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.ContactEntityUsingContactid)

			return toReturn
		End Function

#Region "Class Property Declarations"

		''' <summary>Returns a new IEntityRelation object, between FileattachEntity and ContactEntity over the m:1 relation they have, using the relation between the fields: Fileattach.Contactid - Contact.Id</summary>
		Public Overridable ReadOnly Property ContactEntityUsingContactid() as IEntityRelation
			get
				' Each call creates a fresh relation object, so changes one caller makes do not
				' reach another.
				Dim toReturn as IEntityRelation = New EntityRelation(RelationType.ManyToOne, "Contact", False)
				' Contact.Id goes in the primary-key slot and Fileattach.Contactid in the
				' foreign-key slot.
				toReturn.AddEntityFieldPair(ContactFields.Id, FileattachFields.Contactid)
		
				toReturn.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ContactEntity", False)
				' True is for the entity this class describes, False for Contact.
				toReturn.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("FileattachEntity", True)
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
