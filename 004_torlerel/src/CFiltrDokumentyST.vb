''' <summary>
''' Gathers seven sub-filters over document columns (alias DST) and fixed-asset columns (alias ST)
''' into one filter object. The query code passes a CSqlCommand to UpdateSqlCommand, and each active
''' sub-filter adds its own condition to it. ToText builds a summary of the active sub-filters, one
''' line each, and Is reports whether any of them is switched on. The constructor turns on the
''' accounting-period and status filters by default and turns off the document-date filter.
''' </summary>
Public Class CFiltrDokumentyST
    Inherits CBaseFiltr
    Public OkresKsiegowy As CFiltrOkresRokMiesiacOdDo
    Public DataDokumentu As CFiltrDataOdDo
    Public RodzajDokumentu As CFiltrDbObject
    Public StatusDokumentu As CFiltrStatusDokumentu
    Public Owner As CFiltrOwner
    Public Dostawca As CFiltrDbObject
    Public SrodekTrwaly As CFiltrDbObject
    Public Sub New(ByVal lData As Date, ByVal lObjOkres As COkres, ByVal lDb As CDb)
        ' Both ends of the period range start at the same given period, so by default the range
        ' covers a single period.
        OkresKsiegowy = New CFiltrOkresRokMiesiacOdDo("DST.RokMiesiac", lObjOkres, lObjOkres)
        DataDokumentu = New CFiltrDataOdDo("DST.DataDokumentu", lData)
        RodzajDokumentu = New CFiltrDbObject("DST.IdRodzajuDokumentuST", New CRodzajDokumentuST(lDb), "Rodzaj dokumentu", "")
        ' The status filter starts active and restricts documents to the Bufor status until a
        ' caller changes it.
        StatusDokumentu = New CFiltrStatusDokumentu("DST.Ksiegi")
        StatusDokumentu.Is = True
        StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor
        Owner = New CFiltrOwner("DST.OwnerId")
        ' Dostawca and SrodekTrwaly refer to the ST alias, so any query that receives this filter
        ' must join the fixed-asset table under that alias.
        Dostawca = New CFiltrDbObject("ST.IdDostawcy", New CPozycjaSlownika(lDb), "Dostawca / wytwórca", "")
        SrodekTrwaly = New CFiltrDbObject("ST.Id", New CSrodekTrwaly(lDb), "Środek trwały", "")
        OkresKsiegowy.Is = True
        DataDokumentu.Is = False
    End Sub
    ''' <summary>
    ''' Conditions are added in field order, and inactive sub-filters add nothing.
    ''' </summary>
    Public Overrides Sub UpdateSqlCommand(lObjSqlCommand As CSqlCommand)
        If OkresKsiegowy.Is Then OkresKsiegowy.UpdateSqlCommand(lObjSqlCommand)
        If DataDokumentu.Is Then DataDokumentu.UpdateSqlCommand(lObjSqlCommand)
        If RodzajDokumentu.Is Then RodzajDokumentu.UpdateSqlCommand(lObjSqlCommand)
        If StatusDokumentu.Is Then StatusDokumentu.UpdateSqlCommand(lObjSqlCommand)
        If Owner.Is Then Owner.UpdateSqlCommand(lObjSqlCommand)
        If Dostawca.Is Then Dostawca.UpdateSqlCommand(lObjSqlCommand)
        If SrodekTrwaly.Is Then SrodekTrwaly.UpdateSqlCommand(lObjSqlCommand)
    End Sub
    Public Overrides Function ToText() As String
        Dim lStr As String
        lStr = ""
        If OkresKsiegowy.Is Then lStr = lStr & OkresKsiegowy.ToText() & vbLf & vbCr
        If DataDokumentu.Is Then lStr = lStr & DataDokumentu.ToText() & vbLf & vbCr
        If RodzajDokumentu.Is Then lStr = lStr & RodzajDokumentu.ToText() & vbLf & vbCr
        If StatusDokumentu.Is Then lStr = lStr & StatusDokumentu.ToText() & vbLf & vbCr
        If Owner.Is Then lStr = lStr & Owner.ToText() & vbLf & vbCr
        If Dostawca.Is Then lStr = lStr & Dostawca.ToText() & vbLf & vbCr
        ' For the asset filter the selected item's Nazwa is shown instead of the sub-filter's own
        ' ToText, so Item must hold a CSrodekTrwaly whenever this filter is active.
        If SrodekTrwaly.Is Then lStr = lStr & CType(SrodekTrwaly.Item, CSrodekTrwaly).Nazwa & vbLf & vbCr
        ToText = lStr
    End Function

    ''' <summary>
    ''' Get ignores the base value and is True while any sub-filter is active. Set writes only to
    ''' the base, so setting False does not switch the sub-filters off.
    ''' </summary>
    Public Overrides Property [Is] As Boolean
        Get
            Dim lBoolIs As Boolean
            lBoolIs = False
            If StatusDokumentu.Is Then lBoolIs = True
            If OkresKsiegowy.Is Then lBoolIs = True
            If DataDokumentu.Is Then lBoolIs = True
            If RodzajDokumentu.Is Then lBoolIs = True
            If Owner.Is Then lBoolIs = True
            If Dostawca.Is Then lBoolIs = True
            If SrodekTrwaly.Is Then lBoolIs = True
            Return lBoolIs
        End Get
        Set(value As Boolean)
            MyBase.Is = value
        End Set
    End Property
End Class
