Imports System
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.HelperClasses
Imports EManager.FactoryClasses


Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: Projectoutsource. </summary>
	Public Class ProjectoutsourceRelations
	
		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the ProjectoutsourceEntity as a list of IEntityRelation objects.</summary>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' The child Calllog link comes first, then the two parent links to Contact and
			' Projects.
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.CalllogEntityUsingProjectoutsourceid)
			toReturn.Add(Me.ContactEntityUsingOutsourceid)
			toReturn.Add(Me.ProjectsEntityUsingProjectid)

			return toReturn
		End Function

#Region "Class Property Declarations"

		''' <summary>Returns a new IEntityRelation object, between ProjectoutsourceEntity and CalllogEntity over the 1:n relation they have, using the relation between the fields: Projectoutsource.Id - Calllog.Projectoutsourceid</summary>
		Public Overridable ReadOnly Property CalllogEntityUsingProjectoutsourceid() as IEntityRelation
			get
				' Projectoutsource is the parent here. Each Calllog row points back to it through
				' Projectoutsourceid.
				Dim toReturn as IEntityRelation = New EntityRelation(RelationType.OneToMany, "Calllog", True)
				toReturn.AddEntityFieldPair(ProjectoutsourceFields.Id, CalllogFields.Projectoutsourceid)
		
				' True sits on the primary-key side here because Projectoutsource is the entity
				' this class describes and holds the key.
				toReturn.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ProjectoutsourceEntity", True)
				toReturn.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("CalllogEntity", False)
				return toReturn
			End Get
		End Property
	
		''' <summary>Returns a new IEntityRelation object, between ProjectoutsourceEntity and ContactEntity over the m:1 relation they have, using the relation between the fields: Projectoutsource.Outsourceid - Contact.Id</summary>
		Public Overridable ReadOnly Property ContactEntityUsingOutsourceid() as IEntityRelation
			get
				' The partner is a Contact reached through Outsourceid, not through a field named
				' Contactid. The relation is still named Contact.
				Dim toReturn as IEntityRelation = New EntityRelation(RelationType.ManyToOne, "Contact", False)
				toReturn.AddEntityFieldPair(ContactFields.Id, ProjectoutsourceFields.Outsourceid)
		
				toReturn.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ContactEntity", False)
				toReturn.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ProjectoutsourceEntity", True)
				return toReturn
			End Get
		End Property
	
		''' <summary>Returns a new IEntityRelation object, between ProjectoutsourceEntity and ProjectsEntity over the m:1 relation they have, using the relation between the fields: Projectoutsource.Projectid - Projects.Id</summary>
		Public Overridable ReadOnly Property ProjectsEntityUsingProjectid() as IEntityRelation
			get
				' Entity and field names keep the plural Projects as they stand.
				Dim toReturn as IEntityRelation = New EntityRelation(RelationType.ManyToOne, "Projects", False)
				' ProjectsRelations.ProjectoutsourceEntityUsingProjectid pairs the same fields in
				' the same order from the Projects side.
				toReturn.AddEntityFieldPair(ProjectsFields.Id, ProjectoutsourceFields.Projectid)
		
				toReturn.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ProjectsEntity", False)
				toReturn.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ProjectoutsourceEntity", True)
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
