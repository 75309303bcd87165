Imports System
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.HelperClasses
Imports EManager.FactoryClasses


Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: Documentuse. </summary>
	Public Class DocumentuseRelations
	
		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the DocumentuseEntity as a list of IEntityRelation objects.</summary>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' Both relations lead from Documentuse to its parent rows. The list is new on each
			' call.
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.ContentuseEntityUsingDocumentright)
			toReturn.Add(Me.DocumentEntityUsingContentid)

			return toReturn
		End Function

#Region "Class Property Declarations"

		''' <summary>Returns a new IEntityRelation object, between DocumentuseEntity and ContentuseEntity over the m:1 relation they have, using the relation between the fields: Documentuse.Documentright - Contentuse.Righttype</summary>
		Public Overridable ReadOnly Property ContentuseEntityUsingDocumentright() as IEntityRelation
			get
				' The join uses Contentuse.Righttype rather than an Id. Several Documentuse rows
				' that share one Documentright all map to the same Contentuse.
				Dim toReturn as IEntityRelation = New EntityRelation(RelationType.ManyToOne, "Contentuse", False)
				' The primary-key side comes first, as in ContentuseRelations. The field order
				' does not swap when the direction does.
				toReturn.AddEntityFieldPair(ContentuseFields.Righttype, DocumentuseFields.Documentright)
		
				toReturn.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ContentuseEntity", False)
				toReturn.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("DocumentuseEntity", True)
				return toReturn
			End Get
		End Property
	
		''' <summary>Returns a new IEntityRelation object, between DocumentuseEntity and DocumentEntity over the m:1 relation they have, using the relation between the fields: Documentuse.Contentid - Document.Id</summary>
		Public Overridable ReadOnly Property DocumentEntityUsingContentid() as IEntityRelation
			get
				Dim toReturn as IEntityRelation = New EntityRelation(RelationType.ManyToOne, "Document", False)
				' Contentid holds a Document Id. Document.Id still goes first even though this is
				' the m:1 side.
				toReturn.AddEntityFieldPair(DocumentFields.Id, DocumentuseFields.Contentid)
		
				toReturn.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("DocumentEntity", False)
				' True flags Documentuse as the entity this class describes. DocumentRelations
				' passes the opposite flags for the same link.
				toReturn.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("DocumentuseEntity", True)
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
