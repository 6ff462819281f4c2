''' <summary>
''' Holds the VAT lines of a VAT document, loaded from tbPozycjeDokumentowVat through the
''' IdDokumentuVat column. Two factories build each CPozycjaDokumentuVat under the given parent,
''' from a row Id or from an XML element. One lookup finds a line by tax type.
''' </summary>
Public Class CPozycjeDokumentuVat
    Inherits CBaseDbCollection
    Friend Sub New(ByVal lObjParent As CDokumentVat)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdDokumentuVat"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentowVat"
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CPozycjaDokumentuVat(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjPozycja As CPozycjaDokumentuVat = New CPozycjaDokumentuVat(lObjParent)
        lObjPozycja.FillObjectFromXml(lObjXmlElement)
        Return lObjPozycja
    End Function
    ''' <summary>
    ''' Scans in list order and returns the first line whose TypVat.TypPod equals lTypPod, so later
    ''' lines of the same tax type are never reached; Nothing comes back when no line matches.
    ''' </summary>
    Public Function GetPozycjaTypPodatkowy(ByVal lTypPod As CTypVat.eTypPod) As CPozycjaDokumentuVat
        Dim PozycjaDokumentuVat As CPozycjaDokumentuVat = Nothing
        For Each PozycjaDokumentuVat In Me
            If PozycjaDokumentuVat.TypVat.TypPod = lTypPod Then Return PozycjaDokumentuVat
        Next
        Return Nothing
    End Function
End Class
