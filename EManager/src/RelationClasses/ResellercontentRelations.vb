Imports System
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.HelperClasses
Imports EManager.FactoryClasses


Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: Resellercontent. </summary>
	Public Class ResellercontentRelations
		Inherits DocumentRelations
	
		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the ResellercontentEntity as a list of IEntityRelation objects.</summary>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			' The base method reads Me.DocumentuseEntityUsingContentid, which resolves to the
			' override below. So the list holds the Resellercontent.Id pairing rather than
			' Document.Id.
			Dim toReturn As List(Of IEntityRelation) = MyBase.GetAllRelations()
			Return toReturn
		End Function

#Region "Class Property Declarations"

		''' <summary>Returns a new IEntityRelation object, between ResellercontentEntity and DocumentuseEntity over the 1:n relation they have, using the relation between the fields: Resellercontent.Id - Documentuse.Contentid</summary>
		Public Overrides ReadOnly Property DocumentuseEntityUsingContentid() as IEntityRelation
			get
				' Pairs Resellercontent.Id with Documentuse.Contentid, whereas the base version
				' uses Document.Id.
				Dim toReturn as IEntityRelation = New EntityRelation(RelationType.OneToMany, "Documentuse", True)
				toReturn.AddEntityFieldPair(ResellercontentFields.Id, DocumentuseFields.Contentid)
		
				toReturn.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ResellercontentEntity", True)
				toReturn.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("DocumentuseEntity", False)
				return toReturn
			End Get
		End Property
	
		''' <summary>
		''' This is the reverse view of DocumentRelations.RelationToSubTypeResellercontentEntity:
		''' the same field pair, with the flag False instead of True.
		''' </summary>
		Friend ReadOnly Property RelationToSuperTypeDocumentEntity() As IEntityRelation
			get
				Dim toReturn as IEntityRelation = new EntityRelation(RelationType.OneToOne, False)
				toReturn.AddEntityFieldPair(DocumentFields.Id, ResellercontentFields.Contentid)
				return toReturn
			End Get
		End Property
	
#End Region
	
		''' <summary>Gets the set type SuperTypeRelation instance requested if super type relation exists for the requested subTypeEntityName and type. If not, Nothing is returned.</summary>
		Public Overrides Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			' Overridden so a Resellercontent does not hand back the base class's Resellercontent
			' subtype relation. It has no subtypes of its own.
			Return Nothing
		End Function

		''' <summary>Gets the supertype relation instance requested, if present. If not, Nothing is returned.</summary>
		Public Overrides Function GetSuperTypeRelation() As IEntityRelation
			' The only factory here that reports a supertype.
			return Me.RelationToSuperTypeDocumentEntity
		End Function
	
	
	End Class
	
End Namespace
