''' <summary>
''' Holds the sub-accounts of an account: tbKonta rows whose IdParent points at the owner, built as
''' CKonto objects. The owner may be any CBaseDbObject, and InnerName gives the base collection the
''' name SubKonta.
''' </summary>
Public Class CSubKonta
    Inherits CBaseDbCollection
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdParent"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbKonta"
    End Function
    Protected Overrides Function InnerName() As String
        Return "SubKonta"
    End Function
    ''' <summary>
    ''' Loads through FillIdKontaIdPozycjiSlownika with the row Id and 0, instead of the generic
    ''' Fill the other collections here use.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CKonto(lObjParent)
        DirectCast(GetDbObjectItem, CKonto).FillIdKontaIdPozycjiSlownika(lIntId, 0)
    End Function
    ''' <summary>
    ''' Starts from CKonto(0, 0, parent), then lets the XML element set its fields.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjSubKonto As CKonto = New CKonto(0, 0, lObjParent)
        lObjSubKonto.FillObjectFromXml(lObjXmlElement)
        Return lObjSubKonto
    End Function
End Class
