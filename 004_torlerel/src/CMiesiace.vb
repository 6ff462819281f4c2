' Holds the twelve months in memory instead of loading them from a table, which is why TableName
' is empty; the constructor fills them once.
Imports System.Xml

Public Class CMiesiace
  Inherits CBaseDbCollection

  Friend Sub New()
    MyBase.New()
    PrepareDefaultValues()
  End Sub

  Protected Overrides Function TableName() As String
    TableName = ""
  End Function

  Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
    GetDbObjectItem = New CMiesiac(lIntId, lObjParent)
  End Function

  Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
    Dim lObjMiesiac As New CMiesiac
    lObjMiesiac.FillObjectFromXml(lObjXmlElement)
    GetDbObjectItem = lObjMiesiac
  End Function

  Private Sub PrepareDefaultValues()
    Dim lObjMiesiac As CMiesiac
    Dim lDateFirst As Date
    Dim lIntMiesiac As Integer

    ' Fills only an empty collection, so months already present are not added twice.
    If Count = 0 Then
      For lIntMiesiac = 1 To 12
        lObjMiesiac = New CMiesiac
        ' The fixed year only supplies a valid date; "MMMM" then gives the month's full name in
        ' the current culture, so month 3 yields that culture's name for March, with Id 3.
        lDateFirst = CDate("2005-" & Format(lIntMiesiac, "00") & "-01")
        lObjMiesiac.Id = lIntMiesiac
        lObjMiesiac.Nazwa = Format(lDateFirst, "MMMM")
        Add(lObjMiesiac)
      Next lIntMiesiac
    End If
  End Sub
End Class
