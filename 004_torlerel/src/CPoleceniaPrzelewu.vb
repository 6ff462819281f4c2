''' <summary>
''' Keeps the transfer orders of one CPaczkaPolecenPrzelewu as a database collection, with rows in
''' tbPoleceniaPrzelewu linked to the package through IdPaczki. Items are built either from a row id
''' or from an XML element and are sorted by Data, then NazwaZlec, then NrRachunkuZlec.
''' </summary>
Public Class CPoleceniaPrzelewu
    Inherits CBaseDbCollection

    'Poniezej przedefiniowywanie metod wirtualnych
    Friend Sub New(ByVal lObjParent As CPaczkaPolecenPrzelewu)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdPaczki"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbPoleceniaPrzelewu"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjPP As CPoleceniePrzelewu

        ' Each order is created with the collection's parent passed in before its data is loaded.
        lObjPP = New CPoleceniePrzelewu(lObjParent)
        lObjPP.Fill(lIntId)
        GetDbObjectItem = lObjPP
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjPP As CPoleceniePrzelewu

        lObjPP = New CPoleceniePrzelewu(lObjParent)
        lObjPP.FillObjectFromXml(lObjXmlElement)
        GetDbObjectItem = lObjPP
    End Function


    Protected Overrides Function OrderBy() As String
        OrderBy = "ORDER BY Data, NazwaZlec, NrRachunkuZlec"
    End Function

End Class
