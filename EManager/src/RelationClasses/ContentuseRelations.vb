Imports System
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.HelperClasses
Imports EManager.FactoryClasses


Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: Contentuse. </summary>
	Public Class ContentuseRelations
	
		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the ContentuseEntity as a list of IEntityRelation objects.</summary>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' Holds only the link to Documentuse. The list is new on each call.
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.DocumentuseEntityUsingDocumentright)

			return toReturn
		End Function

#Region "Class Property Declarations"

		''' <summary>Returns a new IEntityRelation object, between ContentuseEntity and DocumentuseEntity over the 1:n relation they have, using the relation between the fields: Contentuse.Righttype - Documentuse.Documentright</summary>
		Public Overridable ReadOnly Property DocumentuseEntityUsingDocumentright() as IEntityRelation
			get
				' The join uses Righttype, not an Id field. Every Documentuse whose Documentright
				' equals a Contentuse's Righttype belongs to that Contentuse.
				Dim toReturn as IEntityRelation = New EntityRelation(RelationType.OneToMany, "Documentuse", True)
				' Righttype sits in the primary-key slot.
				' DocumentuseRelations.ContentuseEntityUsingDocumentright pairs the same fields in
				' the same order.
				toReturn.AddEntityFieldPair(ContentuseFields.Righttype, DocumentuseFields.Documentright)
		
				toReturn.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ContentuseEntity", True)
				toReturn.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("DocumentuseEntity", False)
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
