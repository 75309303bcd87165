Imports System
Imports System.Collections.Generic

Imports System.Runtime.Serialization
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports System.IO
Imports System.Xml


Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace HelperClasses

''' <summary>EntityCollection with objects of type Entity</summary>
	<Serializable(), XmlSchemaProvider("GetEntityCollectionSchema")>Public Class EntityCollection
		Inherits EntityCollectionNonGeneric

		''' <summary>CTor. Will create a collection without an EntityFactory</summary>
		Public Sub New()
		End Sub

		''' <summary>CTor. Will create a collection which will fit on a 'Entity' EntityFactory</summary>
		''' <param name="entityFactoryToUse">EntityFactory which generates needed types during serialization.</param>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory2)
			MyBase.New(entityFactoryToUse)
		End Sub

		''' <summary>Private CTor for deserialization</summary>
		Private Sub New(serializationInfo As SerializationInfo, context As StreamingContext)
			' Private, yet the serializer reaches it by reflection; removing it breaks
			' deserialization of the collection.
			MyBase.New(serializationInfo, context)
		End Sub

		''' <summary>Gets the schema of an EntityCollection.</summary>
		''' <param name="schemaSet">The schema set to look in for an existing schema definition, or to add it to</param>
		''' <returns>An XmlQualifiedName object with the name and the namespace of the schema of this collection</returns>
		''' <remarks>Implementation is required for XML Webservice support.</remarks>
		Public Shared Function GetEntityCollectionSchema(ByVal schemaSet As XmlSchemaSet) As XmlQualifiedName
			' This method is named by the XmlSchemaProvider attribute on the class, so a rename
			' must change both. The namespace must be the same in the schema text and in the
			' returned name, or the type reference won't match the schema.
			Dim schemaSerialNo As String = "http://GarbeBex/xml/serialization"
			Dim toReturn As XmlSchema = XmlSchema.Read( new StringReader(
					string.Format("<xs:schema id='EntityCollectionSchema' targetNamespace='{0}' elementFormDefault='qualified' xmlns='{0}' xmlns:mstns='{0}' xmlns:xs='http://www.w3.org/2001/XMLSchema'><xs:complexType name='EntityCollection'></xs:complexType></xs:schema>", schemaSerialNo) ), Nothing)

			' The resolver is set before Add so the schema set can resolve any references while
			' the schema is added.
			schemaSet.XmlResolver = new XmlUrlResolver() 
			schemaSet.Add(toReturn)
			' The name must match the complexType 'EntityCollection' declared in the schema above.
			return new XmlQualifiedName("EntityCollection", schemaSerialNo)
		End Function
	End Class


''' <summary>EntityCollection class which is used to store Entity elements in.</summary>
	<Serializable()>Public Class EntityCollection(Of TEntity As {EntityBase2, IEntity2} )
		Inherits EntityCollectionBase2(Of TEntity)

		''' <summary>CTor. Will create a collection which will hold elements of the type 'TEntity'. It will use no EntityFactory.</summary>
		Public Sub New()
			' The cast picks the factory overload; a bare Nothing would also match the IList
			' overload and would not compile.
			MyBase.New(CType(Nothing, IEntityFactory2))
		End Sub

		''' <summary>CTor. Will create a collection which will hold  elements of the type 'TEntity'. It will use the passed factory for element creation.</summary>
		''' <param name="entityFactoryToUse">EntityFactory which generates needed types during serialization.</param>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory2)
			MyBase.New(entityFactoryToUse)
		End Sub

		''' <summary>CTor. Will create a collection which will hold elements of the type 'TEntity'. The contents of the passed IList collection are transfered into this object.</summary>
		''' <param name="initialContents">The initial IList filled with elements to transfer into this collection.</param>
		''' <remarks>It will copy the contents of the list into this collection, so after this call, the collection and the initialContents list are two distinct instances.</remarks>
		Public Sub New(ByVal initialContents As IList(Of TEntity))
			MyBase.New(initialContents)
		End Sub

		''' <summary>CTor for deserialization</summary>
		Public Sub New(info As SerializationInfo,  context As StreamingContext)
			MyBase.New(info, context)
		End Sub

		''' <summary>Returns the EntityView of the typed Entity type T, which contains the default view of this collection
		''' </summary>
		Protected Overrides Function GetDefaultView() As EntityView2(Of TEntity)
			' Returns a new view on each call, bound to this collection.
			Return New EntityView2(Of TEntity)(Me)
		End Function

	End Class
End Namespace
