''' <summary>
''' Lists energy certificates, each with its premises, premises type, building and estate, in
''' estate, building and premises order. The filter changes the query only when its Is flag is set.
''' Otherwise every certificate that passes the joins is returned. Title is fixed and criteria come
''' from the filter text.
''' </summary>
Public Class CReportSwiadectwaEnLst
    Inherits CBaseReport

#Region "Protected variables"

    Protected mvarFiltr As CFiltrSwiadectwaEnergetyczne

#End Region
#Region "Public methods"

    Public Sub New(lObjFiltr As CFiltrSwiadectwaEnergetyczne)
        MyBase.New("SwiadectwaEnLst")

        mvarFiltr = lObjFiltr
    End Sub

#End Region

#Region "Protected methods"

    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As CSqlCommand

        lObjSqlCommand = New CSqlCommand
        lObjTable = New CReportTable("tbMainTable")

        ' Wazne is N when DataWaznosci is earlier than the server's current time, and T otherwise.
        ' A NULL DataWaznosci fails the comparison and therefore also yields T.
        lObjSqlCommand.Command = "SELECT SE.Id, O.Id AS IdOsiedla, O.Sort AS SortOsiedla, O.Nazwa AS NazwaOsiedla, B.Id AS IdBudynku, B.Sort AS SortBudynku, B.Nazwa AS NazwaBudynku, " &
                                 "B.Ulica AS UlicaBudynku, L.Id AS IdLokalu, L.Sort AS SortLokalu, TL.Nazwa AS NazwaTypuLokalu, L.NrLokalu ,SE.NumerSwiadectwa, Se.DataWystawienia," &
                                 "SE.DataWaznosci, CASE WHEN SE.DataWaznosci < GetDate() THEN 'N' ELSE 'T' END AS Wazne, SE.WRZEU, SE.WRZEK, SE.WRZNEP, SE.JWECO2, SE.UOZE"
        ' All joins are INNER, so a certificate is listed only if its premises, type, building,
        ' estate and property rows all exist. tbNieruchomosci adds no columns here.
        lObjSqlCommand.From = "FROM tbSwiadectwaEnergetyczne SE " &
                               "INNER JOIN tbLokale L ON SE.IdLokalu = L.Id " &
                               "INNER JOIN tbTypyLokali TL ON L.IdTypuLokalu = TL.Id " &
                               "INNER JOIN tbBudynki B ON L.IdBudynku = B.Id " &
                               "INNER JOIN tbOsiedla O ON B.IdOsiedla = O.Id " &
                               "INNER JOIN tbNieruchomosci N ON B.IdNieruchomosci = N.Id"
        ' The Id after each Sort keeps rows with equal Sort values grouped by estate, building and
        ' premises.
        lObjSqlCommand.OrderBy = "ORDER BY O.Sort, O.Id, B.Sort, B.Id, L.Sort, L.Id"

        ' When the flag is off, the query runs without any filter conditions.
        If mvarFiltr.[Is] Then
            mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
        End If

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)
    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Świadectwa energetyczne"
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            ' Read regardless of the Is flag, so mvarFiltr must not be Nothing.
            Return mvarFiltr.ToText
        End Get
    End Property

#End Region

#Region "Public methods"

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

#End Region
End Class
