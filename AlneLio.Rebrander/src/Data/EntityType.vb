Namespace Data
	''' <summary>Enum which specifies all available entity types of the brand database.</summary>
	Public Enum EntityType As Integer
		SoftwareEntity = 0
		BannerEntity = 1
		AppinfoEntity = 2
	End Enum

	''' <summary>Field index elements of Software, in the order of the field infos.</summary>
	Public Enum SoftwareFieldIndex As Integer
		Softwarename = 0
		Softwareskin = 1
		Iconname = 2
		Logoimage = 3
		Splashimage = 4
		Activation = 5
		Optinhtml = 6
		Mainwebsite = 7
		''' <summary>Number of fields in this entity.</summary>
		AmountOfFields = 8
	End Enum

	''' <summary>Field index elements of Banner.</summary>
	Public Enum BannerFieldIndex As Integer
		Bannerid = 0
		Softwarename = 1
		Bannerimage = 2
		Bannerurl = 3
		AmountOfFields = 4
	End Enum

	''' <summary>Field index elements of Appinfo.</summary>
	Public Enum AppinfoFieldIndex As Integer
		Apppropertyname = 0
		Propertyvalue = 1
		AmountOfFields = 2
	End Enum
End Namespace
