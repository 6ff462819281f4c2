Option Strict On
Option Explicit On
Imports System.Xml
Namespace SFKrs_1_0
''' <summary>
''' Notes of one statement, linked through IdSprawozdania.
''' </summary>
Public Class CSFKrsDodatkoweInformacje
	Inherits CBaseDbCollection

#Region "Constructors"
	''' <summary>
	''' The parent must be a CSFKrsSprawozdanie, because XmlAppendElements casts Parent to that type
	''' to read TypInfoDod and the namespace URI.
	''' </summary>
	Friend Sub New(lObjParent As CSFKrsSprawozdanie)
		MyBase.New(lObjParent)
	End Sub
#End Region
	Protected Overrides ReadOnly Property ParentFieldName() As String
		Get
			' Column in the notes table holding the owning statement's id, which ties each note
			' row to its statement.
			Return "IdSprawozdania"
		End Get
	End Property
	Protected Overrides Function TableName() As String
		Return "tbSFKrsDodatkoweInformacje"
	End Function
	''' <summary>
	''' Builds one note from its database id: the note is created under the given parent and then
	''' loaded by Fill.
	''' </summary>
	Protected Overrides Function GetDbObjectItem(lIntId As Int32, lObjParent As CBaseDbObject) As CBaseDbObject
		Dim lObjPoz As CBaseDbObject
		lObjPoz = New CSFKrsDodatkowaInformacja(lObjParent)
		lObjPoz.Fill(lIntId)
		Return lObjPoz
	End Function
	''' <summary>
	''' Builds one note from an XML element instead of the database, with the same parent wiring.
	''' </summary>
	Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
		Dim lObjDoc As New CSFKrsDodatkowaInformacja(lObjParent)
		lObjDoc.FillObjectFromXml(lObjXmlElement)
		Return lObjDoc
	End Function
	Public Overridable Sub XmlAppendElements(ByRef lObjXmlDocument As XmlDocument, ByRef lObjXmlParentElement As XmlElement)
		Dim lDodInf As CSFKrsDodatkowaInformacja
		Dim lElInformacje As XmlElement = Nothing
		For Each lDodInf In Me
			' The wrapper depends on TypInfoDod. Inna and Mala use
			' DodatkoweInformacjeIObjasnienia; Mikro uses InformacjeUzupelniajaceDoBilansu. Each
			' note gets its own wrapper, so three notes produce three wrapper elements.
			Select Case CType(Parent, CSFKrsSprawozdanie).TypInfoDod
				Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
					' The element is created with the tns prefix, in the namespace URI supplied by
					' the owning statement.
					lElInformacje = lObjXmlDocument.CreateElement("tns:DodatkoweInformacjeIObjasnienia", CType(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURITns)
				Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala
					lElInformacje = lObjXmlDocument.CreateElement("tns:DodatkoweInformacjeIObjasnienia", CType(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURITns)
				Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
					lElInformacje = lObjXmlDocument.CreateElement("tns:InformacjeUzupelniajaceDoBilansu", CType(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURITns)
			End Select
			' The note writes its content into the wrapper first, and only then is the wrapper
			' attached under the parent element.
			lDodInf.XmlAppendElement(lObjXmlDocument, lElInformacje)
			lObjXmlParentElement.AppendChild(lElInformacje)
		Next
	End Sub
End Class
End Namespace
