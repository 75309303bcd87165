Imports System
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.HelperClasses
Imports EManager.FactoryClasses


Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: Projects. </summary>
	Public Class ProjectsRelations
	
		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the ProjectsEntity as a list of IEntityRelation objects.</summary>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' Holds only the link to Projectoutsource. A new list is made on each call.
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.ProjectoutsourceEntityUsingProjectid)

			return toReturn
		End Function

#Region "Class Property Declarations"

		''' <summary>Returns a new IEntityRelation object, between ProjectsEntity and ProjectoutsourceEntity over the 1:n relation they have, using the relation between the fields: Projects.Id - Projectoutsource.Projectid</summary>
		Public Overridable ReadOnly Property ProjectoutsourceEntityUsingProjectid() as IEntityRelation
			get
				' One project can have many Projectoutsource rows, each pointing back through
				' Projectid.
				Dim toReturn as IEntityRelation = New EntityRelation(RelationType.OneToMany, "Projectoutsource", True)
				' This mirrors ProjectoutsourceRelations.ProjectsEntityUsingProjectid. Any change
				' to the join fields must be made in both.
				toReturn.AddEntityFieldPair(ProjectsFields.Id, ProjectoutsourceFields.Projectid)
		
				' True is on the key side here, since Projects is the entity this class describes.
				toReturn.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ProjectsEntity", True)
				toReturn.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ProjectoutsourceEntity", False)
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
