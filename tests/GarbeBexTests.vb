Imports GarbeBex.EntityClasses
Imports Xunit
Imports M = GarbeBex.EntityClasses.ModuleEntity.ModuleTypes

''' <summary>GarbeBex's module-name rules (no server needed).</summary>
Public Class GarbeBexTests
	''' <summary>
	''' Each row pairs a module type with its name and display name, and the name is not always
	''' built from the display name: TigerBuyingWebsite's name is "ActivationMBuyingWebsite".
	''' </summary>
	<Theory>
	<InlineData(M.PrivaRo, "ActivationMPrivaRo", "PrivaRo")>
	<InlineData(M.PrivaRoPro, "ActivationMPrivaRoPro", "PrivaRoPro")>
	<InlineData(M.TigerBuyingWebsite, "ActivationMBuyingWebsite", "TigerBuyingWebsite")>
	<InlineData(M.TigerRetailWebsite, "ActivationMRetailWebsite", "TigerRetailWebsite")>
	<InlineData(M.TigerWholesalingWebsite, "ActivationMWholesalingWebsite", "TigerWholesalingWebsite")>
	<InlineData(M.TigerMonthlyPackage, "ActivationMMonthlyPackage", "TigerMonthlyPackage")>
	<InlineData(M.TigerWholesaler, "ActivationMTigerWholesaler", "TigerWholesaler")>
	<InlineData(M.TigerSubTo, "ActivationMTigerSubTo", "TigerSubTo")>
	<InlineData(M.TigerForeclosures, "ActivationMTigerForeclosures", "TigerForeclosures")>
	<InlineData(M.TigerEContent, "ActivationMEContent", "TigerEContent")>
	Public Sub ModuleNameDisplayNameAndTypeAgree(type As M, name As String, displayName As String)
		Assert.Equal(name, ModuleEntity.GetModuleName(type))
		Assert.Equal(displayName, ModuleEntity.GetModuleDisplayName(type))
		' The name must map back to the same type, so the lookup is checked in both directions.
		Assert.Equal(type, ModuleEntity.GetModuleType(name))
	End Sub

	<Fact>
	Public Sub UnknownModuleValuesFallBack()
		' The two lookups fall back differently for an unlisted value such as 99: the name is an
		' empty string, but the display name is Nothing.
		Assert.Equal("", ModuleEntity.GetModuleName(CType(99, M)))
		Assert.Null(ModuleEntity.GetModuleDisplayName(CType(99, M)))
		' An unknown name gives PrivaRo rather than an error.
		Assert.Equal(M.PrivaRo, ModuleEntity.GetModuleType("ActivationMUnknown"))
	End Sub
End Class
