''' <summary>
''' Prints the items of one dictionary, or a single item when one is given, together with their bank
''' accounts. PrepareReportTables defines tbPozycjeSlownikow and tbRachunkiBankowe, both narrowed by
''' dictionary, by the INet flag and by the optional item. GetDataSet takes the data set from the
''' base class and appends table tbHasla with Id and INetPwd, selected under the same three
''' conditions so its rows match the item rows by Id.
''' </summary>
Public Class CBaseReportPozycjeSlownika
    Inherits CBaseReport

    Private mvarSlownik As CSlownik
    Private mvarPozycjaSlownika As CPozycjaSlownika
    Private mvarINet As CApp.YesNo = CApp.YesNo.No

    ''' <summary>
    ''' Passing no item (Nothing) selects the whole dictionary, and lINet set to Yes limits every
    ''' table to items whose INet is Yes.
    ''' </summary>
    Friend Sub New(ByVal lStrReportName As String, ByVal lObjSlownik As CSlownik, ByVal lINet As CApp.YesNo, Optional ByVal lObjPozycjaSlownika As CPozycjaSlownika = Nothing)
        MyBase.New(lStrReportName)
        mvarSlownik = lObjSlownik
        mvarPozycjaSlownika = lObjPozycjaSlownika
        mvarINet = lINet
    End Sub

    Public Overrides Function GetDataSet() As DataSet
        Dim lObjDataSet As DataSet
        Dim lTbl As New DataTable
        Dim lObjCr As New CSimpleCr

        lObjDataSet = MyBase.GetDataSet

        ' The four queries cover each combination of the item and INet conditions, mirroring the
        ' WhereItems added in PrepareReportTables.
        If Not IsNothing(mvarPozycjaSlownika) Then
            If mvarINet = CApp.YesNo.Yes Then
                lTbl = ObjApp.Db.GetDataTableBySql("SELECT Id, INetPwd FROM tbPozycjeSlownikow WHERE INet = " & CApp.YesNo.Yes & " AND IdSlownika = " & mvarSlownik.Id & " AND Id = " & mvarPozycjaSlownika.Id & " ORDER BY Id")
            Else
                lTbl = ObjApp.Db.GetDataTableBySql("SELECT Id, INetPwd FROM tbPozycjeSlownikow WHERE IdSlownika = " & mvarSlownik.Id & " AND Id = " & mvarPozycjaSlownika.Id & " ORDER BY Id")
            End If
        Else
            If mvarINet = CApp.YesNo.Yes Then
                lTbl = ObjApp.Db.GetDataTableBySql("SELECT Id, INetPwd FROM tbPozycjeSlownikow WHERE INet = " & CApp.YesNo.Yes & " AND IdSlownika = " & mvarSlownik.Id & " ORDER BY Id")
            Else
                lTbl = ObjApp.Db.GetDataTableBySql("SELECT Id, INetPwd FROM tbPozycjeSlownikow WHERE IdSlownika = " & mvarSlownik.Id & " ORDER BY Id")
            End If
        End If
        ' The report addresses tables by name, so the query result is renamed before it joins the
        ' data set.
        lTbl.TableName = "tbHasla"
        lObjDataSet.Tables.Add(lTbl)

        GetDataSet = lObjDataSet
    End Function

    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCmd As New CSqlCommand

        lObjTable = New CReportTable("tbPozycjeSlownikow")
        lObjSqlCmd = New CSqlCommand
        ' INetUserName is returned with a prefix made of the license owner's INetKod followed by
        ' the Ewidencja's INetKod, joined to the column in SQL.
        lObjSqlCmd.Command = "SELECT Id, Nazwa, Opis, IdSlownika, NrWSlowniku, NrKontaValue, NrKonta, Miejscowosc, Ulica, Poczta, Vat, NrKontaBankowego, NazwaBanku, Nip, Akt, Telefon, Fax, Email, INet, '" & ObjApp.LicenseOwner.INetKod & ObjApp.Ewidencja.INetKod & "' + INetUserName AS INetUserName "
        lObjSqlCmd.From = "FROM tbPozycjeSlownikow "
        lObjSqlCmd.OrderBy = "ORDER BY Nazwa"
        lObjSqlCmd.WhereItems.Add("IdSlownika = " & mvarSlownik.Id)
        If mvarINet = CApp.YesNo.Yes Then
            lObjSqlCmd.WhereItems.Add("INet = " & CApp.YesNo.Yes)
        End If
        If Not IsNothing(mvarPozycjaSlownika) Then
            lObjSqlCmd.WhereItems.Add("Id = " & mvarPozycjaSlownika.Id)
        End If
        lObjTable.SqlCommand = lObjSqlCmd
        Tables.Add(lObjTable)

        lObjTable = New CReportTable("tbRachunkiBankowe")
        lObjSqlCmd = New CSqlCommand
        lObjSqlCmd.Command = "SELECT tbRachunkiBankowePozycjiSlownika.IdPozycjiSlownika, tbRachunkiBankowe.Nazwa, tbRachunkiBankowe.NazwaBanku, tbRachunkiBankowePozycjiSlownika.NrRachunku"
        ' The join to tbPozycjeSlownikow lets the bank accounts be narrowed by the same
        ' dictionary, INet and item conditions as the items.
        lObjSqlCmd.From = "FROM  tbRachunkiBankowePozycjiSlownika INNER JOIN tbRachunkiBankowe ON tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego = tbRachunkiBankowe.Id INNER JOIN tbPozycjeSlownikow ON tbRachunkiBankowePozycjiSlownika.IdPozycjiSlownika = tbPozycjeSlownikow.Id"
        lObjSqlCmd.OrderBy = "ORDER BY tbRachunkiBankowePozycjiSlownika.IdPozycjiSlownika"
        lObjSqlCmd.WhereItems.Add("tbPozycjeSlownikow.IdSlownika = " & mvarSlownik.Id)
        If mvarINet = CApp.YesNo.Yes Then
            lObjSqlCmd.WhereItems.Add("tbPozycjeSlownikow.INet = " & CApp.YesNo.Yes)
        End If
        If Not IsNothing(mvarPozycjaSlownika) Then
            lObjSqlCmd.WhereItems.Add("tbPozycjeSlownikow.Id = " & mvarPozycjaSlownika.Id)
        End If
        lObjTable.SqlCommand = lObjSqlCmd
        Tables.Add(lObjTable)

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)

        ' Www carries the license owner's login address. Unlike the other reports, no criteria
        ' fields are added here.
        FormulaFields.Add(New CReportFormulaField("Www", ObjApp.LicenseOwner.INetUserLoginUrl))
    End Sub
    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return mvarSlownik.Nazwa
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
