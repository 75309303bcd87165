Imports System
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace EntityClasses
	''' <summary>
	''' Partial Entity base class which enables you to add logic without touching your generated code
	''' </summary>
	<Serializable()> _
	Public MustInherit Class CommonEntityBase
		Inherits SD.LLBLGen.Pro.ORMSupportClasses.EntityBase
		#Region "Class Member Declarations"
		#End Region

		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Private CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' Hands serialization data to the LLBLGen base, so derived entities restore their
			' fields before running their own fixups.
			MyBase.New(info, context)
		End Sub
		#Region "Custom Entity code"

		#End Region
		#Region "Included Code"

		#End Region
	End Class
End Namespace
