''' <summary>
''' Holds one dated rate period (DataOd to DataDo, percentage Stopa) under a parent CRodzajOdsetek,
''' stored in tbStopyOdsetek and also readable from and writable to XML. Parent supplies
''' IdRodzajuOdsetek for both SQL and XML, so it must be set before saving or writing XML. When
''' loading, a missing parent is created from the row or element id. GetPozycjaOdsetek and
''' KwotaOdsetek clip a requested date range to the period, count days inclusively and pro-rate
''' Stopa over a 365-day year.
''' </summary>
Public Class CStopaOdsetek
    Inherits CBaseDbObject

    ''' <summary>
    ''' Defaults to the current moment including time of day; PrepareDataOd returns only the date
    ''' part.
    ''' </summary>
    Public DataOd As Date = Now
    ''' <summary>
    ''' CApp.MaxDate leaves a new period open-ended until DataDo is set.
    ''' </summary>
    Public DataDo As Date = CApp.MaxDate()
    Public Stopa As Decimal = 0

    Friend Sub New()
    End Sub

    Public Sub New(lObjDb As CDb)
        MyClass.New()
        Me.Db = lObjDb
    End Sub

    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub

    Friend Sub New(lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbStopyOdsetek"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdRodzajuOdsetek")
        lTbFields.Add("DataOd")
        lTbFields.Add("DataDo")
        lTbFields.Add("Stopa")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' A parent passed to a constructor is kept; otherwise one is created and loaded from
        ' IdRodzajuOdsetek using this object's Db.
        If IsNothing(Me.Parent) Then
            Me.Parent = New CRodzajOdsetek(Me.Db)
            Me.Parent.Fill(lObjRow("IdRodzajuOdsetek"))
        End If
        Me.DataOd = lObjRow("DataOd")
        Me.DataDo = lObjRow("DataDo")
        Me.Stopa = lObjRow("Stopa")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                ' Reads Parent.Id without a null check, so Parent must be assigned before insert
                ' or update.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRodzajuOdsetek", Me.Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataOd", Me.DataOd))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataDo", Me.DataDo))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Stopa", Me.Stopa))
        End Select
    End Sub

    Public Overrides Sub FillObjectFromXml(lObjXmlElement As Xml.XmlElement)
        MyBase.FillObjectFromXml(lObjXmlElement)
        If IsNothing(Me.Parent) Then Me.Parent = New CRodzajOdsetek(CLng(lObjXmlElement("IdRodzajuOdsetek").InnerText))
        Me.DataOd = CType(lObjXmlElement("DataOd").InnerText, Date)
        Me.DataDo = CType(lObjXmlElement("DataDo").InnerText, Date)
        Me.Stopa = lObjXmlElement("Stopa").InnerText
    End Sub

    Protected Overrides Sub SetXmlNode(lObjXmlDoc As Xml.XmlDocument, ByRef lObjXmlElement As Xml.XmlElement)
        MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)

        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdRodzajuOdsetek", Me.Parent.Id))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "DataOd", Me.DataOd))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "DataDo", Me.DataDo))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Stopa", Me.Stopa))
    End Sub

    Public Function KwotaOdsetek(lDataOd As Date, lDataDo As Date, lDecKwota As Decimal) As Decimal
        Dim lKwotaOdsetek As Decimal = 0
        lKwotaOdsetek = KwotaOdsetek(IloscDni(lDataOd, lDataDo), lDecKwota)
        Return lKwotaOdsetek
    End Function

    ''' <summary>
    ''' Clips both ends to the period and counts inclusively: 1 Jan to 10 Jan gives 10 days. With a
    ''' period starting 5 Jan the same request gives 6 days, and a reversed range gives 0.
    ''' </summary>
    Private Function IloscDni(lDataOd As Date, lDataDo As Date) As Integer
        Dim lInt As Integer = 0
        lDataOd = PrepareDataOd(lDataOd)
        lDataDo = PrepareDataDo(lDataDo)
        lInt = DateDiff(DateInterval.Day, lDataOd, lDataDo)
        If lInt >= 0 Then Return lInt + 1
        Return 0
    End Function

    Private Function PrepareDataOd(lDataOd As Date) As Date
        If lDataOd < Me.DataOd Then Return Me.DataOd.Date
        Return lDataOd.Date
    End Function

    Private Function PrepareDataDo(lDataDo As Date) As Date
        If lDataDo > Me.DataDo Then Return Me.DataDo.Date
        Return lDataDo.Date
    End Function

    Private Function KwotaOdsetek(lIloscDni As Integer, lDecKwota As Decimal) As Decimal
        ' No rounding and a fixed 365 days in every year: 1000 over 10 days at Stopa 8 gives
        ' 1000*10*8/100/365 = 800/365 ≈ 2.1918.
        Return ((lDecKwota * lIloscDni * Me.Stopa) / 100) / (365)
    End Function

    Public Function GetPozycjaOdsetek(lDataOd As Date, lDataDo As Date, lDecKwota As Decimal) As CPozycjaOdsetek
        ' Rejects a reversed request or one starting after the period ends. A request ending
        ' before the period starts still passes: 1–3 Jan against a period from 10 Jan clips to 10
        ' Jan–3 Jan, giving 0 days and amount 0.
        If lDataDo.Date >= lDataOd.Date And lDataOd.Date <= Me.DataDo.Date Then
            lDataOd = PrepareDataOd(lDataOd)
            lDataDo = PrepareDataDo(lDataDo)
            ' IloscDni clips again, which changes nothing because the dates are already inside the
            ' period.
            Dim lInt As Integer = IloscDni(lDataOd, lDataDo)
            lDecKwota = KwotaOdsetek(lInt, lDecKwota)
            Return New CPozycjaOdsetek(lDataOd, lDataDo, lInt, Me.Stopa, lDecKwota)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Result of GetPozycjaOdsetek: the clipped dates, the day count, the rate used and the
    ''' computed amount.
    ''' </summary>
    Public Class CPozycjaOdsetek
        Public DataOd As Date
        Public DataDo As Date
        Public Dni As Integer = 0
        Public Stawka As Decimal = 0
        Public Kwota As Decimal = 0

        Public Sub New(lDataOd As Date, lDataDo As Date, lDni As Integer, lStawka As Decimal, lKwota As Decimal)
            Me.DataOd = lDataOd
            Me.DataDo = lDataDo
            Me.Dni = lDni
            Me.Stawka = lStawka
            Me.Kwota = lKwota
        End Sub
    End Class

End Class
