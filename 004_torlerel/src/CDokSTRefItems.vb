' Collection of CDokSTRefItem entries stored in tbDokSTRefItems, defined by overrides that give
' the table name and two item factories: one builds an entry from an integer id, the other from an
' XML element.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Public Class CDokSTRefItems
	Inherits CBaseRefItems

	Friend Sub New(ByVal lObjParent As CBaseDokument)
		MyBase.New(lObjParent)
	End Sub
	
	Protected Overrides Function TableName() As String
		TableName = "tbDokSTRefItems"
	End Function
	
	''' <summary>
	''' The new item receives lObjParent as its parent, not this collection.
	''' </summary>
	Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
		Dim lObjItem As CBaseDbObject
		lObjItem = New CDokSTRefItem(lObjParent)
		lObjItem.Fill(lIntId)
		GetDbObjectItem = lObjItem
	End Function
	
	Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
		Dim lObjItem As CDokSTRefItem
		lObjItem = New CDokSTRefItem(lObjParent)
		lObjItem.FillObjectFromXml(lObjXmlElement)
		GetDbObjectItem = lObjItem
	End Function
	
End Class
