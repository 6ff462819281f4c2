''' <summary>
''' Base for records that carry a name and a description on top of what CBaseDbObject stores.
''' Every override below calls the base first, then adds Nazwa and Opis.
''' </summary>
Public MustInherit Class CBaseDbObjectItem
    Inherits CBaseDbObject

    Private mvarNazwa As String = ""
    Private mvarOpis As String = ""

    Friend Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub
    ''' <summary>
    ''' An id of zero or less leaves a blank object with empty Nazwa and Opis instead of loading
    ''' it from the database.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Public Overridable Property Nazwa() As String
        Get
            Return mvarNazwa
        End Get
        Set(ByVal Value As String)
            mvarNazwa = Value
        End Set
    End Property
    Public Property Opis() As String
        Get
            Return mvarOpis
        End Get
        Set(ByVal Value As String)
            mvarOpis = Value
        End Set
    End Property
    ''' <summary>
    ''' Column types are taken from the current values. Both are String as long as the fields
    ''' hold a string, as they do from their initialisers.
    ''' </summary>
    Public Overrides Sub FillVirtualDataTableColumns(ByVal lObjDataTableColumns As System.Data.DataColumnCollection)
        MyBase.FillVirtualDataTableColumns(lObjDataTableColumns)
        lObjDataTableColumns.Add("Nazwa", Me.Nazwa.GetType)
        lObjDataTableColumns.Add("Opis", mvarOpis.GetType)
    End Sub
    Public Overrides Sub FillVirtualDataRow(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillVirtualDataRow(lObjRow)
        lObjRow("Nazwa") = mvarNazwa
        lObjRow("Opis") = mvarOpis
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' CStr on a DBNull value throws, so both columns must be non-null in the row.
        mvarNazwa = CStr(lObjRow("Nazwa"))
        mvarOpis = CStr(lObjRow("Opis"))
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            ' Only insert and update get the two parameters. Other command types add nothing
            ' at this level.
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Nazwa", mvarNazwa))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Opis", mvarOpis))
        End Select
    End Sub
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("Nazwa")
        lTbFields.Add("Opis")
    End Sub
    Public Overrides Sub FillObjectFromXml(ByVal lObjXmlElement As System.Xml.XmlElement)
        MyBase.FillObjectFromXml(lObjXmlElement)
        mvarNazwa = GetXmlValue(lObjXmlElement, "Nazwa")
        mvarOpis = GetXmlValue(lObjXmlElement, "Opis")
    End Sub
    Protected Overrides Sub SetXmlNode(ByVal lObjXmlDoc As System.Xml.XmlDocument, ByRef lObjXmlElement As System.Xml.XmlElement)
        MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Nazwa", mvarNazwa))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Opis", mvarOpis))
    End Sub
    ''' <summary>
    ''' The record's display text is its name, read through the overridable Nazwa.
    ''' </summary>
    Public Overrides Function ToText() As String
        Return Nazwa
    End Function
End Class
