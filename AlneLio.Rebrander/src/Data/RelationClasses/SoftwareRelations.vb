Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports AlneLio.Rebrander.Data.FactoryClasses
Imports AlneLio.Rebrander.Data.HelperClasses

Namespace Data.RelationClasses
	''' <summary>Relations of the Software entity.</summary>
	Public Class SoftwareRelations
		''' <summary>One software row to the banner rows whose Softwarename is its key.</summary>
		Public Overridable ReadOnly Property BannerEntityUsingSoftwarename() As IEntityRelation
			Get
				' A new relation is built on every read of this property, so each prefetch path
				' gets its own instance.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany)
				' Software is the primary key side, so a prefetch gives each software the banners
				' whose Softwarename equals its key.
				relation.StartEntityIsPkSide = True
				' The primary key field comes first and the foreign key field second, as the field
				' infos flag them.
				relation.AddEntityFieldPair(EntityFieldsFactory.Create("SoftwareEntity", "Softwarename"), EntityFieldsFactory.Create("BannerEntity", "Softwarename"))
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("SoftwareEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("BannerEntity", False)
				Return relation
			End Get
		End Property
	End Class
End Namespace
