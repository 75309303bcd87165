Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.Xml.Serialization

Namespace EntityClasses
	Public Class TemplateEntity
		Inherits DocumentEntity

		''--- CUSTOMCODE BEGIN [Constructors] ---

		Public Sub New()
			MyBase.New()
			' Marks the document as a template. Only this constructor sets it.
			Me.Discrimator = 3
		End Sub


		''--- CUSTOMCODE END [Constructors] ---


	End Class ' Cls

End Namespace 'NS
