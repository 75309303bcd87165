Namespace RelationClasses
	''' <summary>Used for the (internal) construction of relations, can be used to construct custom made relations.</summary>
	Public Class CategoryRelations
		''' <summary>Returns all IEntityRelation objects which are defined for the entity's of this class, a so called 'self service' version of GetAllRelations() of RelationFactories, only for internal use for the purposes of the generated code.</summary>
		''' <returns>A List of IEntityRelation objects which contain the relations to the subtypes of this type</returns>
		Public Overridable Function GetAllRelations() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			' Category has no relations, so this always returns an empty list.
			Dim toReturn As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)  = New System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)()
			Return toReturn
		End Function

		
		''' <summary>Retrieves the subtype relation with entity name specified.</summary>
		''' <param name="subTypeEntityName">Name of the subtype relationObject to return</param>
		''' <returns>The subtype relation specified</returns>
		''' <remarks>This method is deliberately fixed for custom use. It's exempted from generation.</remarks>
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			' Always returns Nothing, because Category has no subtypes.
			Return Nothing
		End Function

		''' <summary>Retrieves the super type relation with entity name specified. Only for internal use, called by the entity instances.</summary>
		''' <returns>the super type relation if defined, Nothing otherwise</returns>
		''' <remarks>This method is deliberately fixed for custom use. It's exempted from generation.</remarks>
		Public Overridable Function GetSuperTypeRelation() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			' Always returns Nothing, because Category has no supertype.
			Return Nothing
		End Function


	End Class
End Namespace
