''' <summary>
''' Builds the WHERE conditions and the readable summary for the KSeF document list from four parts:
''' context, acquisition date range, internal status and whether DOKKS.KsefNumber is filled. Each
''' constructor decides which parts are switched on through their Is flags, and the parameterless
''' one switches none on itself. UpdateSqlCommand and ToText then visit only the active parts, in
''' the order context, date, status, KsefNumber. The Is getter reports whether any part is active.
''' </summary>
Public Class CFiltrDokumentyKsef
    Inherits CBaseFiltr
    Public Kontekst As CFiltrListItem
    Public DataDokumentu As CFiltrDataOdDo 
    Public StatusWew As CFiltrListItem
    ''' <summary>
    ''' Yes adds the NOT NULL condition on DOKKS.KsefNumber and No adds the IS NULL one. The field
    ''' initializer runs in every constructor, but only the lKsiegi overload turns this part on.
    ''' </summary>
    Public KsiegiYesNo As New CFiltrYesNoWhere(CApp.YesNo.Yes, " NOT DOKKS.KsefNumber IS NULL ", " DOKKS.KsefNumber IS NULL ")

    Public Sub New()
        MyBase.New
        Kontekst = New CFiltrListItem("DK.Kontekst", New CListItem(1), "Kontekst")
        ' Both bounds start at the current moment, and this constructor activates none of the
        ' parts.
        DataDokumentu = New CFiltrDataOdDo("DK.AcquisitionDate", Now, Now)
        StatusWew = New CFiltrListItem("DK.StatusWew", New CListItem(0), "Brak decyzji")
    End Sub
    Public Sub New(lDataOd As Date, lDataDo As Date, optional lKontekst As CDokumentKsef.EKontekst = CDokumentKsef.EKontekst.Nabywca)
        MyBase.New
        ' The chosen context is active from the start, so this overload always filters by context
        ' and by the date range, while status stays inactive.
        Kontekst = New CFiltrListItem("DK.Kontekst", New CListItem(lKontekst), "Kontekst")
        Kontekst.Is = true
        DataDokumentu = New CFiltrDataOdDo("DK.AcquisitionDate", mdlPvFunctions.PVMinDate(lDataOd), mdlPvFunctions.PVMaxDate(lDataDo))
        DataDokumentu.Is = true
        StatusWew = New CFiltrListItem("DK.StatusWew", New CListItem(0), "Brak decyzji")
    End Sub
    ''' <summary>
    ''' Adds the KsefNumber yes/no condition to the context and date parts, and leaves status
    ''' inactive.
    ''' </summary>
    Public Sub New(lKsiegi As CApp.YesNo, lDataOd As Date, lDataDo As Date, optional lKontekst As CDokumentKsef.EKontekst = CDokumentKsef.EKontekst.Nabywca)
        MyBase.New
        Kontekst = New CFiltrListItem("DK.Kontekst", New CListItem(lKontekst), "Kontekst")
        Kontekst.Is = true
        DataDokumentu = New CFiltrDataOdDo("DK.AcquisitionDate", mdlPvFunctions.PVMinDate(lDataOd), mdlPvFunctions.PVMaxDate(lDataDo))
        DataDokumentu.Is = true
        StatusWew = New CFiltrListItem("DK.StatusWew", New CListItem(0), "Brak decyzji")
        KsiegiYesNo.Is = True
        KsiegiYesNo.YesNo = lKsiegi
    End Sub
    ''' <summary>
    ''' The given status becomes the selected value and is activated, but its label stays "Brak
    ''' decyzji" whatever value is passed.
    ''' </summary>
    Public Sub New(lStatus As CDokumentKsef.EStatusWew, lDataOd As Date, lDataDo As Date, optional lKontekst As CDokumentKsef.EKontekst = CDokumentKsef.EKontekst.Nabywca)
        MyBase.New
        Kontekst = New CFiltrListItem("DK.Kontekst", New CListItem(lKontekst), "Kontekst")
        Kontekst.Is = true
        DataDokumentu = New CFiltrDataOdDo("DK.AcquisitionDate", mdlPvFunctions.PVMinDate(lDataOd), mdlPvFunctions.PVMaxDate(lDataDo))
        DataDokumentu.Is = true
        StatusWew = New CFiltrListItem("DK.StatusWew", New CListItem(lStatus), "Brak decyzji")
        StatusWew.Is = True
    End Sub

    Public Overrides Sub UpdateSqlCommand(lObjSqlCommand As CSqlCommand)
        If Kontekst.Is Then Kontekst.UpdateSqlCommand(lObjSqlCommand)
        If DataDokumentu.Is Then DataDokumentu.UpdateSqlCommand(lObjSqlCommand)
        If StatusWew.Is Then StatusWew.UpdateSqlCommand(lObjSqlCommand)
        If KsiegiYesNo.Is Then KsiegiYesNo.UpdateSqlCommand(lObjSqlCommand)
    End Sub
    Public Overrides Function ToText() As String
        Dim lText As String = ""
        ' Each active part is followed by LF then CR, so the result ends with that pair unless it
        ' is empty, which happens when no part is active.
        If Kontekst.Is Then lText = lText & Kontekst.ToText() & vbLf & vbCr
        If DataDokumentu.Is Then lText = lText & DataDokumentu.ToText() & vbLf & vbCr
        If StatusWew.Is Then lText = lText & StatusWew.ToText() & vbLf & vbCr
        ' This part has no ToText of its own, so its caption is built here as Tak for Yes and Nie
        ' for any other value.
        If KsiegiYesNo.Is Then lText = lText & "Dokument księgowy: " & IIf(KsiegiYesNo.YesNo = CApp.YesNo.Yes, "Tak", "Nie") & vbLf & vbCr
        Return lText
    End Function
    ''' <summary>
    ''' Returns true when context, date, status or KsefNumber condition is active. The setter writes only to the base, so
    ''' it does not change this result.
    ''' </summary>
    Public Overrides Property [Is]() As Boolean
        Get
            Dim lRet As Boolean = False
            If Kontekst.Is Then lRet = True
            If DataDokumentu.Is Then lRet = True
            If StatusWew.Is Then lRet = True
            If KsiegiYesNo.Is Then lRet = True
            Return lRet        
        End Get
        Set(value As Boolean)
            MyBase.Is = value
        End Set
    End Property
End Class
