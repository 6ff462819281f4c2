''' <summary>
''' Collects the filters for rent documents and turns the active ones into WHERE conditions on a
''' CSqlCommand and into a readable summary. Each public field is a sub-filter bound to a column
''' under an alias (DC, BUD, LOK, OKR, PLAT, WL, TDC), so the query that receives the command must
''' define those aliases. The constructor creates every sub-filter and switches some of them on.
''' Callers toggle the rest through each field's Is flag before calling UpdateSqlCommand or ToText.
''' Both methods walk the sub-filters in the same fixed order and skip inactive ones.
''' </summary>
Public Class CFiltrDokumentyCzynszowe
    Inherits CBaseFiltr

    Public OkresKsiegowy As CFiltrOkresRokMiesiacOdDo
    Public DataDokumentu As CFiltrDataOdDo
    Public Typ As CFiltrTypDokumentuCzynszowego
    Public StatusDokumentu As CFiltrStatusDokumentu
    Public Owner As CFiltrOwner
    ''' <summary>
    ''' Each CFiltrDbObject field pairs a column with a new instance of the matching object type, a
    ''' caption and a second identifier. The constructor does not switch any of them on.
    ''' </summary>
    Public Osiedle As CFiltrDbObject
    Public Budynek As CFiltrDbObject
    Public Lokal As CFiltrDbObject
    Public Nieruchomosc As CFiltrDbObject
    Public TypLokalu As CFiltrDbObject
    Public Platnik As CFiltrDbObject
    Public Wlasciciel As CFiltrDbObject
    Public EmailSendOplatyPlatnik As CFiltrYesNo
    Public EmailSendOplatyWlasciciel As CFiltrYesNo
    Public Ksef As CFiltrYesNo

    ''' <summary>
    ''' lData seeds the document-date filter, and lObjOkres is used as both the start and the end of
    ''' the accounting period, so a fresh filter covers exactly one period.
    ''' </summary>
    Sub New(lData As Date, lObjOkres As COkres)
        Me.OkresKsiegowy = New CFiltrOkresRokMiesiacOdDo("OKR.RokMiesiac", lObjOkres, lObjOkres)
        Me.DataDokumentu = New CFiltrDataOdDo("DC.DataDokumentu", lData)
        Me.Typ = New CFiltrTypDokumentuCzynszowego("DC.IdTypuDokumentu")
        Me.StatusDokumentu = New CFiltrStatusDokumentu("DC.Ksiegi")
        Me.Owner = New CFiltrOwner("DC.OwnerId")
        Me.Osiedle = New CFiltrDbObject("BUD.IdOsiedla", New COsiedle, "Osiedle", "BUD_IdOsiedla")
        Me.Budynek = New CFiltrDbObject("LOK.IdBudynku", New CBudynek, "Budynek", "LOK_IdBudynku")
        Me.Lokal = New CFiltrDbObject("DC.IdLokalu", New CLokal, "Lokal", "DC_IdLokalu")
        Me.Nieruchomosc = New CFiltrDbObject("BUD.IdNieruchomosci", New CNieruchomosc, "Nieruchomość", "BUD_IdNieruchomosci")
        Me.TypLokalu = New CFiltrDbObject("LOK.IdTypuLokalu", New CTypLokalu, "Rodzaj lokalu", "LOK_IdTypuLokalu")
        Me.Platnik = New CFiltrDbObject("DC.IdPlatnika", New CPozycjaSlownika, "Płatnik", "DC_IdPlatnika")
        Me.Wlasciciel = New CFiltrDbObject("DC.IdWlasciciela", New CPozycjaSlownika, "Właściciel", "DC_IdWlasciciela")
        Me.EmailSendOplatyPlatnik = New CFiltrYesNo("PLAT.EmailSendOplaty")
        Me.EmailSendOplatyWlasciciel = New CFiltrYesNo("WL.EmailSendOplaty")
        Me.Ksef = New CFiltrYesNo("TDC.Ksef")

        ' After construction only the status filter (set to Bufor) and the period filter are
        ' active. The date filter is created but explicitly off. The remaining sub-filters keep
        ' whatever Is state their own constructors give them.
        Me.StatusDokumentu.Is = True
        Me.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor
        Me.OkresKsiegowy.Is = True
        Me.DataDokumentu.Is = False
    End Sub


    ''' <summary>
    ''' Adds one condition group per active sub-filter by delegating to that sub-filter's
    ''' UpdateSqlCommand. The order of these calls fixes the order in which conditions and
    ''' parameters are added to the command.
    ''' </summary>
    Public Overrides Sub UpdateSqlCommand(lObjSqlCommand As CSqlCommand)

        If Me.OkresKsiegowy.Is Then
            Me.OkresKsiegowy.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.DataDokumentu.Is Then
            Me.DataDokumentu.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.Typ.Is Then
            Me.Typ.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.StatusDokumentu.Is Then
            Me.StatusDokumentu.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.Owner.Is Then
            Me.Owner.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.Osiedle.Is Then
            Me.Osiedle.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.Budynek.Is Then
            Me.Budynek.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.Lokal.Is Then
            Me.Lokal.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.Nieruchomosc.Is Then
            Me.Nieruchomosc.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.TypLokalu.Is Then
            Me.TypLokalu.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.Platnik.Is Then
            Me.Platnik.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.Wlasciciel.Is Then
            Me.Wlasciciel.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.EmailSendOplatyPlatnik.Is Then
            Me.EmailSendOplatyPlatnik.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.EmailSendOplatyWlasciciel.Is Then
            Me.EmailSendOplatyWlasciciel.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.Ksef.Is Then
            Me.Ksef.UpdateSqlCommand(lObjSqlCommand)
        End If

    End Sub

    ''' <summary>
    ''' Builds a multi-line summary with one line per active sub-filter, each ending in vbLf
    ''' followed by vbCr. When nothing is active the result is an empty string.
    ''' </summary>
    Public Overrides Function ToText() As String

        Dim lStrT = ""

        If Me.OkresKsiegowy.Is Then lStrT &= Me.OkresKsiegowy.ToText() & vbLf & vbCr
        If Me.DataDokumentu.Is Then lStrT &= Me.DataDokumentu.ToText() & vbLf & vbCr
        If Me.Typ.Is Then lStrT &= Me.Typ.ToText() & vbLf & vbCr
        If Me.StatusDokumentu.Is Then lStrT &= Me.StatusDokumentu.ToText() & vbLf & vbCr
        If Me.Owner.Is Then lStrT &= Me.Owner.ToText() & vbLf & vbCr
        If Me.Osiedle.Is Then lStrT &= Me.Osiedle.ToText() & vbLf & vbCr
        If Me.Budynek.Is Then lStrT &= Me.Budynek.ToText() & vbLf & vbCr
        If Me.Lokal.Is Then lStrT &= Me.Lokal.ToText() & vbLf & vbCr
        If Me.Nieruchomosc.Is Then lStrT &= Me.Nieruchomosc.ToText() & vbLf & vbCr
        If Me.TypLokalu.Is Then lStrT &= Me.TypLokalu.ToText() & vbLf & vbCr
        If Me.Platnik.Is Then lStrT &= Me.Platnik.ToText() & vbLf & vbCr
        If Me.Wlasciciel.Is Then lStrT &= Me.Wlasciciel.ToText() & vbLf & vbCr

        ' The e-mail flags get their own captions instead of the sub-filter's ToText. Yes reports
        ' e-mail recipients and No reports print recipients. Any other value adds no line, even
        ' though the filter is active.
        If Me.EmailSendOplatyPlatnik.Is Then
            Select Case Me.EmailSendOplatyPlatnik.Value
                Case CApp.YesNo.Yes
                    lStrT &= "Płatnicy: odbiorcy e-mail" & vbLf & vbCr
                Case CApp.YesNo.No
                    lStrT &= "Płatnicy: odbiorcy wydruków" & vbLf & vbCr
            End Select
        End If
        If Me.EmailSendOplatyWlasciciel.Is Then
            Select Case Me.EmailSendOplatyWlasciciel.Value
                Case CApp.YesNo.Yes
                    lStrT &= "Właściciele: odbiorcy e-mail" & vbLf & vbCr
                Case CApp.YesNo.No
                    lStrT &= "Właściciele: odbiorcy wydruków" & vbLf & vbCr
            End Select
        End If
        If Me.Ksef.Is Then
            lStrT &= Me.Ksef.ToText() & vbLf & vbCr
        End If

        Return lStrT
    End Function

    ''' <summary>
    ''' The value is derived, not stored: it is true as soon as any sub-filter is active, so with
    ''' the constructor defaults it reads true. The setter writes only the base flag, which this
    ''' getter does not read.
    ''' </summary>
    Public Overrides Property [Is]() As Boolean
        Get
            Dim lIs As Boolean = False
            If Me.StatusDokumentu.Is Then lIs = True
            If Me.OkresKsiegowy.Is Then lIs = True
            If Me.DataDokumentu.Is Then lIs = True
            If Me.Typ.Is Then lIs = True
            If Me.Owner.Is Then lIs = True
            If Me.Osiedle.Is Then lIs = True
            If Me.Budynek.Is Then lIs = True
            If Me.Lokal.Is Then lIs = True
            If Me.Nieruchomosc.Is Then lIs = True
            If Me.TypLokalu.Is Then lIs = True
            If Me.Platnik.Is Then lIs = True
            If Me.Wlasciciel.Is Then lIs = True
            If Me.EmailSendOplatyPlatnik.Is Then lIs = True
            If Me.EmailSendOplatyWlasciciel.Is Then lIs = True
            If Me.Ksef.Is Then lIs = True
            Return lIs
        End Get
        Set(value As Boolean)
            MyBase.Is = value
        End Set
    End Property

End Class
