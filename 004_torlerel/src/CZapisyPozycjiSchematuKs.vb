''' <summary>
''' Loads the entries of one CPozycjaSchematuKsST from tbZapisyPozycjiSchematowKsST, matched by the
''' IdPozycjiSchematuKsST column. The base collection calls one GetDbObjectItem overload per stored
''' id or per XML element, and each overload builds a CZapisPozycjiSchematuKsST bound to the given
''' parent and then fills it.
''' </summary>
Public Class CZapisyPozycjiSchematuKs  : Inherits CBaseDbCollection

    Friend Sub New(lObjParent As CPozycjaSchematuKsST)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdPozycjiSchematuKsST"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbZapisyPozycjiSchematowKsST"
    End Function
    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjPozycja = New CZapisPozycjiSchematuKsST(lObjParent)
        lObjPozycja.Fill(lIntId)
        Return lObjPozycja
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As System.Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjPozycja = New CZapisPozycjiSchematuKsST(lObjParent)
        lObjPozycja.FillObjectFromXml(lObjXmlElement)
        Return lObjPozycja
    End Function
End Class
