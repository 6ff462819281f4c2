''' <summary>
''' Prints one e-mail shipment as three tables: the message itself, its recipients, and its
''' attachments. Each table is built with its own command and filtered on the shipment's Id, so the
''' report layout can link them through IdPrzesylki. The title is fixed, and no criteria field is
''' added.
''' </summary>
Public Class CReportPrzesylkaEmail
    Inherits CBaseReport

#Region "Private vars"

    Private mvarPrzesylkaEmail As CPrzesylkaEmail

#End Region

#Region "Public methods"

    Public Sub New(ByVal lObjPrzesylkaEmail As CPrzesylkaEmail)
        MyBase.New("PrzesylkaEmail")

        mvarPrzesylkaEmail = lObjPrzesylkaEmail
    End Sub

#End Region

#Region "Protected methods"

    ''' <summary>
    ''' A new CSqlCommand is created for each table; reusing one would carry the earlier WHERE items
    ''' into the next query.
    ''' </summary>
    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As CSqlCommand

        lObjTable = New CReportTable("tbPrzesylkiEmail")
        lObjSqlCommand = New CSqlCommand
        lObjSqlCommand.Command = "SELECT PE.Id, PE.Temat, PE.Tresc, PE.Zalacznik, PE.Wyslano, PE.DataWyslania, PE.NadawcaEmail, PE.NadawcaNazwa"
        lObjSqlCommand.From = "FROM tbPrzesylkiEmail PE"
        ' The Id is concatenated into the SQL text, and the same Id keys all three tables.
        lObjSqlCommand.WhereItems.Add("PE.Id = " & mvarPrzesylkaEmail.Id)

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)

        lObjTable = New CReportTable("tbAdresaciPrzesylekEmail")
        lObjSqlCommand = New CSqlCommand
        lObjSqlCommand.Command = "SELECT APE.Id, APE.IdPrzesylki, APE.Typ, APE.Nazwa, APE.Email"
        lObjSqlCommand.From = "FROM tbAdresaciPrzesylekEmail APE"
        lObjSqlCommand.WhereItems.Add("APE.IdPrzesylki = " & mvarPrzesylkaEmail.Id)

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)

        lObjTable = New CReportTable("tbZalacznikiPrzesylekEmail")
        lObjSqlCommand = New CSqlCommand
        lObjSqlCommand.Command = "SELECT ZPE.Id,  ZPE.IdPrzesylki, ZPE.FileName"
        lObjSqlCommand.From = "FROM tbZalacznikiPrzesylekEmail ZPE"
        lObjSqlCommand.WhereItems.Add("ZPE.IdPrzesylki = " & mvarPrzesylkaEmail.Id)

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)

        ' Only header/footer and title fields are added; this report does not override Kryteria
        ' and does not request its field.
        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Przesyłka e-mail"
        End Get
    End Property

#End Region

#Region "Public methods"

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

#End Region
End Class
