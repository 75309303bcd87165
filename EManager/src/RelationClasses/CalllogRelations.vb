Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.HelperClasses

Namespace RelationClasses
	''' <summary>Used for the (internal) construction of relations, can be used to construct custom made relations.</summary>
	Public Class CalllogRelations
		''' <summary>Returns all IEntityRelation objects which are defined for the entity's of this class, a so called 'self service' version of GetAllRelations() of RelationFactories, only for internal use for the purposes of the generated code.</summary>
		''' <returns>A List of IEntityRelation objects which contain the relations to the subtypes of this type</returns>
		Public Overridable Function GetAllRelations() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			Dim toReturn As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)  = New System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)()
			' The only relation of Calllog is the one to Projectoutsource.
			toReturn.Add(ProjectoutsourceEntityUsingProjectoutsourceid)
			Return toReturn
		End Function

		#Region "Class Property Declarations"
		''' <summary>Returns a new IEntityRelation object, between CalllogEntity and ProjectoutsourceEntity over the 1:1 relation they have, using the relation between the fields: 
		''' Projectoutsource.Id - Calllog.Projectoutsourceid</summary>
		Public Overridable ReadOnly Property ProjectoutsourceEntityUsingProjectoutsourceid() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' This is one-to-one with "Projectoutsource" as the mapped name. Each read builds
				' a new relation object, so changes a caller makes do not reach other callers.
				Dim relation As  SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToOne, "Projectoutsource", False)
				' The PK field is listed first and the FK field second: Projectoutsource.Id
				' matches Calllog.Projectoutsourceid.
				relation.AddEntityFieldPair(Of EntityField)(ProjectoutsourceFields.Id, CalllogFields.Projectoutsourceid)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ProjectoutsourceEntity", False)
				' Calllog, the entity of this class, is the one flagged True. Contact is flagged
				' the same way in ContactRelations.
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("CalllogEntity", True)
				Return relation
			End Get
		End Property
				
		#End Region

		''' <summary>Retrieves the subtype relation with entity name specified.</summary>
		''' <param name="subTypeEntityName">Name of the subtype relationObject to return</param>
		''' <returns>The subtype relation specified</returns>
		''' <remarks>This method is deliberately fixed for custom use. It's exempted from generation.</remarks>
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			' Always returns Nothing, because Calllog has no subtypes.
			Return Nothing
		End Function

		''' <summary>Retrieves the super type relation with entity name specified. Only for internal use, called by the entity instances.</summary>
		''' <returns>the super type relation if defined, Nothing otherwise</returns>
		''' <remarks>This method is deliberately fixed for custom use. It's exempted from generation.</remarks>
		Public Overridable Function GetSuperTypeRelation() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Return Nothing
		End Function


	End Class
End Namespace
