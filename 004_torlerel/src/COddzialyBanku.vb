''' <summary>
''' Keeps the branches of one bank as a database-backed collection. The overrides tell the base
''' collection which table to read and which column links each row to the parent CBank. They also
''' set the sort order and how to build each COddzialBanku, either from a row id or from an XML
''' element. ItemByIdentyfikator does a linear search of the loaded items and returns Nothing when
''' none matches.
''' </summary>
Public Class COddzialyBanku
    Inherits CBaseDbCollection

    'Poniezej przedefiniowywanie metod wirtualnych             
    Friend Sub New(ByVal lObjParent As CBank)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdBanku"
        End Get
    End Property


    Protected Overrides Function TableName() As String
        Return "tbOddzialyBankow"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjOddzialBanku As COddzialBanku

        lObjOddzialBanku = New COddzialBanku(lObjParent)
        lObjOddzialBanku.Fill(lIntId)
        GetDbObjectItem = lObjOddzialBanku
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjOddzialBanku As COddzialBanku

        lObjOddzialBanku = New COddzialBanku(lObjParent)
        lObjOddzialBanku.FillObjectFromXml(lObjXmlElement)
        GetDbObjectItem = lObjOddzialBanku
    End Function

    Protected Overrides Function OrderBy() As String
        OrderBy = "ORDER BY Identyfikator"
    End Function

    'Poniezej add-ony - niestandardowe metody i properties
    Public ReadOnly Property ItemByIdentyfikator(ByVal lStrIdentyfikator As String) As COddzialBanku
        Get
            Dim lObjOddzialBanku As COddzialBanku

            For Each lObjOddzialBanku In Me
                ' The VB = operator follows the project's Option Compare setting, and if
                ' identifiers repeat, the first branch in Identyfikator order is returned.
                If lObjOddzialBanku.Identyfikator = lStrIdentyfikator Then
                    Return lObjOddzialBanku
                End If
            Next

            Return Nothing
        End Get
    End Property


End Class
