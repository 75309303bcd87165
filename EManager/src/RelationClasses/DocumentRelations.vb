Imports System
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.HelperClasses
Imports EManager.FactoryClasses


Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: Document. </summary>
	Public Class DocumentRelations : Implements IRelationFactory
	
		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the DocumentEntity as a list of IEntityRelation objects.</summary>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation) Implements IRelationFactory.GetAllRelations
			' Holds only the Documentuse link. The subtype link to Resellercontent is reached
			' through GetSubTypeRelation, not through this list.
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.DocumentuseEntityUsingContentid)

			return toReturn
		End Function

#Region "Class Property Declarations"

		''' <summary>Returns a new IEntityRelation object, between DocumentEntity and DocumentuseEntity over the 1:n relation they have, using the relation between the fields: Document.Id - Documentuse.Contentid</summary>
		Public Overridable ReadOnly Property DocumentuseEntityUsingContentid() as IEntityRelation
			get
				' ResellercontentRelations overrides this, so calls through a
				' ResellercontentRelations instance get the Resellercontent.Id pairing instead.
				Dim toReturn as IEntityRelation = New EntityRelation(RelationType.OneToMany, "Documentuse", True)
				toReturn.AddEntityFieldPair(DocumentFields.Id, DocumentuseFields.Contentid)
		
				toReturn.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("DocumentEntity", True)
				toReturn.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("DocumentuseEntity", False)
				return toReturn
			End Get
		End Property
	
		''' <summary>
		''' Links this supertype to its Resellercontent subtype: a Resellercontent row's Contentid
		''' holds its Document row's Id. True here and False in
		''' ResellercontentRelations.RelationToSuperTypeDocumentEntity mark the two ends of one
		''' link.
		''' </summary>
		Friend ReadOnly Property RelationToSubTypeResellercontentEntity() As IEntityRelation
			get
				Dim toReturn as IEntityRelation = new EntityRelation(RelationType.OneToOne, True)
				toReturn.AddEntityFieldPair(DocumentFields.Id, ResellercontentFields.Contentid)
				return toReturn
			End Get
		End Property
	
#End Region
	
		''' <summary>Gets the set type SuperTypeRelation instance requested if super type relation exists for the requested subTypeEntityName and type. If not, Nothing is returned.</summary>
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation Implements IRelationFactory.GetSubTypeRelation
			' Only the name ResellercontentEntity yields a relation. Any other name gives Nothing.
			Select Case subTypeEntityName
				Case "ResellercontentEntity"
					Return Me.RelationToSubTypeResellercontentEntity
				Case Else
					Return Nothing
			End Select
		End Function

		''' <summary>Gets the supertype relation instance requested, if present. If not, Nothing is returned.</summary>
		Public Overridable Function GetSuperTypeRelation() As IEntityRelation Implements IRelationFactory.GetSuperTypeRelation
			Return Nothing
		End Function
	
	
	End Class
	
End Namespace
