''' <summary>
''' Gathers twelve sub-filters over fixed-asset columns (alias ST) and group columns (alias PGST)
''' for asset lists. A caller toggles each sub-filter's Is flag and its value through the public
''' fields. UpdateSqlCommand then lets each active sub-filter add its condition to the CSqlCommand,
''' ToText lists the active ones, and Is reports whether any is on. Unlike the document filter, the
''' constructor sets no Is flag, so each sub-filter keeps the initial state defined by its own
''' class.
''' </summary>
Public Class CFiltrSrodkiTrwale
    Inherits CBaseFiltr
    Public Nazwa As CFiltrStringLike
    Public SymbolKST As CFiltrStringLeft
    Public RodzajST As CFiltrListItem
    Public GrupaST As CFiltrDbObject
    Public PodgrupaST As CFiltrDbObject
    Public SposobNabyciaST As CFiltrDbObject
    Public MetodaAmortyzacjiST As CFiltrDbObject
    Public Czestotliwosc As CFiltrListItem
    Public DataNabycia As CFiltrDataOdDo
    Public Dostawca As CFiltrDbObject
    Public Likwidacja As CFiltrYesNo
    Public Owner As CFiltrOwner
    Public Sub New(ByVal lData As Date, ByVal lObjOkres As COkres, ByVal lDb As CDb)
        ' Both ends of the acquisition-date range start at the given date.
        DataNabycia = New CFiltrDataOdDo("ST.DataNabycia", lData, lData)
        ' The acquisition-method and depreciation-method filters are given lookup objects built
        ' without the database, unlike the supplier, group and subgroup filters, which receive
        ' lDb.
        SposobNabyciaST = New CFiltrDbObject("ST.IdSposobuNabycia", New CSposobNabyciaST, "Sposób nabycia", "")
        SymbolKST = New CFiltrStringLeft("ST.SymbolKST")
        ' RodzajST and Czestotliwosc each start with a CListItem built with 1 as the initial
        ' selection.
        RodzajST = New CFiltrListItem("ST.Rodzaj", New CListItem(1), "Rodzaj")
        Dostawca = New CFiltrDbObject("ST.IdDostawcy", New CPozycjaSlownika(lDb), "Dostawca / wytwórca", "")
        MetodaAmortyzacjiST = New CFiltrDbObject("ST.IdMetodyAmortyzacji", New CMetodaAmortyzacjiST, "Metoda amortyzacji", "")
        Czestotliwosc = New CFiltrListItem("ST.Czestotliwosc", New CListItem(1), "Częstotliwość")
        Likwidacja = New CFiltrYesNo("ST.Likwidacja")
        ' GrupaST and PodgrupaST filter on the PGST alias, so the query must join that table.
        ' GrupaST matches on the group id stored in the PGST row, not on a column of the asset
        ' itself.
        GrupaST = New CFiltrDbObject("PGST.IdGrupyST", New CGrupaST(lDb), "Grupa ST", "")
        PodgrupaST = New CFiltrDbObject("PGST.Id", New CPodgrupaST(lDb), "Podgrupa ST", "")
        Nazwa = New CFiltrStringLike("ST.Nazwa")
        Owner = New CFiltrOwner("ST.OwnerId")
    End Sub
    ''' <summary>
    ''' Conditions are appended in field order, and a sub-filter whose Is flag is False adds
    ''' nothing.
    ''' </summary>
    Public Overrides Sub UpdateSqlCommand(lObjSqlCommand As CSqlCommand)
        If DataNabycia.Is Then DataNabycia.UpdateSqlCommand(lObjSqlCommand)
        If SposobNabyciaST.Is Then SposobNabyciaST.UpdateSqlCommand(lObjSqlCommand)
        If SymbolKST.Is Then SymbolKST.UpdateSqlCommand(lObjSqlCommand)
        If RodzajST.Is Then RodzajST.UpdateSqlCommand(lObjSqlCommand)
        If Dostawca.Is Then Dostawca.UpdateSqlCommand(lObjSqlCommand)
        If MetodaAmortyzacjiST.Is Then MetodaAmortyzacjiST.UpdateSqlCommand(lObjSqlCommand)
        If Czestotliwosc.Is Then Czestotliwosc.UpdateSqlCommand(lObjSqlCommand)
        If Likwidacja.Is Then Likwidacja.UpdateSqlCommand(lObjSqlCommand)
        If GrupaST.Is Then GrupaST.UpdateSqlCommand(lObjSqlCommand)
        If PodgrupaST.Is Then PodgrupaST.UpdateSqlCommand(lObjSqlCommand)
        If Nazwa.Is Then Nazwa.UpdateSqlCommand(lObjSqlCommand)
        If Owner.Is Then Owner.UpdateSqlCommand(lObjSqlCommand)
    End Sub
    Public Overrides Function ToText() As String
        Dim lStr As String
        lStr = ""
        ' The date, symbol, liquidation and name lines get a literal label here, while the lookup
        ' filters rely on the caption passed in their constructor. Every line ends with vbLf
        ' followed by vbCr.
        If DataNabycia.Is Then lStr = lStr & "Data nabycia: " & DataNabycia.ToText() & vbLf & vbCr
        If SposobNabyciaST.Is Then lStr = lStr & SposobNabyciaST.ToText() & vbLf & vbCr
        If SymbolKST.Is Then lStr = lStr & "Symbol KST: " & SymbolKST.ToText() & vbLf & vbCr
        If RodzajST.Is Then lStr = lStr & RodzajST.ToText() & vbLf & vbCr
        If Dostawca.Is Then lStr = lStr & Dostawca.ToText() & vbLf & vbCr
        If MetodaAmortyzacjiST.Is Then lStr = lStr & MetodaAmortyzacjiST.ToText() & vbLf & vbCr
        If Czestotliwosc.Is Then lStr = lStr & Czestotliwosc.ToText() & vbLf & vbCr
        If Likwidacja.Is Then lStr = lStr & "Likwidacja: " & Likwidacja.ToText() & vbLf & vbCr
        If GrupaST.Is Then lStr = lStr & GrupaST.ToText() & vbLf & vbCr
        If PodgrupaST.Is Then lStr = lStr & PodgrupaST.ToText() & vbLf & vbCr
        If Nazwa.Is Then lStr = lStr & "Nazwa: " & Nazwa.ToText() & vbLf & vbCr
        If Owner.Is Then lStr = lStr & Owner.ToText() & vbLf & vbCr
        ToText = lStr
    End Function

    ''' <summary>
    ''' Get ignores the base value and returns True while any of the twelve sub-filters is active.
    ''' Set writes only to the base and does not change the sub-filters.
    ''' </summary>
    Public Overrides Property [Is] As Boolean
        Get
            Dim lBoolIs As Boolean
            lBoolIs = False
            If DataNabycia.Is Then lBoolIs = True
            If SposobNabyciaST.Is Then lBoolIs = True
            If SymbolKST.Is Then lBoolIs = True
            If RodzajST.Is Then lBoolIs = True
            If Dostawca.Is Then lBoolIs = True
            If MetodaAmortyzacjiST.Is Then lBoolIs = True
            If Czestotliwosc.Is Then lBoolIs = True
            If Likwidacja.Is Then lBoolIs = True
            If GrupaST.Is Then lBoolIs = True
            If PodgrupaST.Is Then lBoolIs = True
            If Nazwa.Is Then lBoolIs = True
            If Owner.Is Then lBoolIs = True
            Return lBoolIs
        End Get
        Set(value As Boolean)
            MyBase.Is = value
        End Set
    End Property
End Class
