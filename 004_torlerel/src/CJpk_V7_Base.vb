' Abstract XML element base whose subclasses build a document from declaration and register child
' elements, list their info items and fill a register for a range of periods. Shared helpers total
' a named numeric field over sale-row or purchase-row children. Other helpers search an element
' tree for a field holding a given string or integer value. Warning messages gather in a
' collection owned by each instance.
Imports torlerel.PVXML
Imports System.Collections.ObjectModel
Public MustInherit Class CJpk_V7_Base
  Inherits CBaseXmlElement

  ''' <summary>
  ''' The constructor assigns a new collection again, so each instance starts with an empty set of
  ''' warnings.
  ''' </summary>
  Public CollWarningMessages As New Collection

  Public MustOverride Function GetCollInfoListItems() As Collection

  Public MustOverride Function FillEwidencja(ByRef lObjEwidencja As CBaseXmlElement, ByVal lObjOkresOd As COkres, ByVal lObjOkresDo As COkres) As CRet

  Public Sub New(ByVal lStrName As String, ByVal lStrNamespace As String)
    MyBase.New(lStrName, lStrNamespace)
    CollWarningMessages = New Collection

  End Sub

  ''' <summary>
  ''' Appends the element to this element's own children and returns that same object, so the caller
  ''' can keep filling it.
  ''' </summary>
  Public Function AddDeklaracja(ByVal lObjXmlElement As CBaseXmlElement) As CBaseXmlElement
    Elements.Add(lObjXmlElement)
    Return lObjXmlElement
  End Function

  ''' <summary>
  ''' Works exactly like AddDeklaracja apart from its name.
  ''' </summary>
  Public Function AddEwidencja(ByVal lObjXmlElement As CBaseXmlElement) As CBaseXmlElement
    Elements.Add(lObjXmlElement)
    Return lObjXmlElement
  End Function

  ''' <summary>
  ''' Only direct children named SprzedazWiersz are counted, and deeper levels are not searched.
  ''' Rows without the field are skipped. Each value present goes through CDec, so a non-numeric
  ''' value throws. For example, rows holding 100.50 and 23.10 give 123.60.
  ''' </summary>
  Protected Function SumWierszeSprzedaz(ByVal lObjEwidencja As CBaseXmlElement, ByVal lStrFieldName As String) As Decimal
    Dim lDecRet As Decimal = 0
    Dim lChildElement As CBaseXmlElement = Nothing
    For Each lChildElement In lObjEwidencja.Elements
      If lChildElement.Name = "SprzedazWiersz" Then
        If Not IsNothing(lChildElement(lStrFieldName)) Then
          lDecRet += CDec(lChildElement(lStrFieldName).Value)
        End If
      End If
    Next
    Return lDecRet
  End Function

  ''' <summary>
  ''' Works like SumWierszeSprzedaz, but counts ZakupWiersz children instead.
  ''' </summary>
  Protected Function SumWierszeZakup(ByVal lObjEwidencja As CBaseXmlElement, ByVal lStrFieldName As String) As Decimal
    Dim lDecRet As Decimal = 0
    Dim lChildElement As CBaseXmlElement = Nothing
    For Each lChildElement In lObjEwidencja.Elements
      If lChildElement.Name = "ZakupWiersz" Then
        If Not IsNothing(lChildElement(lStrFieldName)) Then
          lDecRet += CDec(lChildElement(lStrFieldName).Value)
        End If
      End If
    Next
    Return lDecRet
  End Function

  ''' <summary>
  ''' Depth-first search. If the element's name matches, only its value is compared and its children
  ''' are not visited. Otherwise each child is searched in turn, and the search stops at the first
  ''' Yes. A matching element must be a CXmlElementString, or the cast throws.
  ''' </summary>
  Protected Function ExistFieldNameAndValueString(ByVal lObjElement As CBaseXmlElement, ByVal lStrFieldName As String, ByVal lStrValue As String) As CApp.YesNo
    Dim lYnRet As CApp.YesNo = CApp.YesNo.No
    Dim lChildElement As CBaseXmlElement = Nothing
    If lObjElement.Name = lStrFieldName Then
      If CType(lObjElement, CXmlElementString).Value = lStrValue Then
        Return CApp.YesNo.Yes
      End If
    Else
      For Each lChildElement In lObjElement.Elements
        lYnRet = ExistFieldNameAndValueString(lChildElement, lStrFieldName, lStrValue)
        If lYnRet = CApp.YesNo.Yes Then Exit For
      Next
    End If
    Return lYnRet
  End Function

  ''' <summary>
  ''' Runs the same search as ExistFieldNameAndValueString, except that a matching element must be a
  ''' CXmlElementInt.
  ''' </summary>
  Protected Function ExistFieldNameAndValueInt(ByVal lObjElement As CBaseXmlElement, ByVal lStrFieldName As String, ByVal lIntValue As Integer) As CApp.YesNo
    Dim lYnRet As CApp.YesNo = CApp.YesNo.No
    Dim lChildElement As CBaseXmlElement = Nothing
    If lObjElement.Name = lStrFieldName Then
      If CType(lObjElement, CXmlElementInt).Value = lIntValue Then
        Return CApp.YesNo.Yes
      End If
    Else
      For Each lChildElement In lObjElement.Elements
        lYnRet = ExistFieldNameAndValueInt(lChildElement, lStrFieldName, lIntValue)
        If lYnRet = CApp.YesNo.Yes Then Exit For
      Next
    End If
    Return lYnRet
  End Function

End Class
