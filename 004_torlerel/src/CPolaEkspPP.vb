' Collects the CPoleEkspPP items that belong to one CFormatEkspPP, loading them from tbPolaEkspPP
' by the IdFormatuEkspPP column in Sort order. The base collection builds each item through one of
' the two GetDbObjectItem overrides: one loads it from a database id, the other fills it from an
' XML element. SetAutoSort writes each item's Index into its Sort.
Imports System.Xml

Public Class CPolaEkspPP
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CFormatEkspPP)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            ParentFieldName = "IdFormatuEkspPP"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        TableName = "tbPolaEkspPP"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CPoleEkspPP(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CPoleEkspPP(lObjParent)
        GetDbObjectItem.FillObjectFromXml(lObjXmlElement)
    End Function

    Protected Overrides Function OrderBy() As String
        OrderBy = "ORDER BY Sort"
    End Function

    ''' <summary>
    ''' Copies each item's Index into its Sort, so a list reordered in memory keeps that order when
    ''' it is next loaded by the ORDER BY Sort query.
    ''' </summary>
    Public Sub SetAutoSort()
        Dim lObjPole As CPoleEkspPP
        For Each lObjPole In Me
            lObjPole.Sort = lObjPole.Index
        Next
    End Sub
End Class
