' Represents a VAT document stored in tbDokumentyVat, optionally attached to a parent accounting
' document (CDokumentKsiegowy) or off-book document (CDokumentPozaksiegowy), together with its VAT
' register, dictionary entry, JPK sale and purchase field groups, MPP flag and KSeF marker.
' Loading runs through FillObjectFromDb, which rebuilds the parent, register, dictionary entry and
' JPK groups from a DataRow. Saving runs through SetSqlFields and SetSqlParams, whose column names
' and @-parameters must stay paired. Line items are loaded lazily through Pozycje, saved after an
' insert or update, and cleared before a delete. Net, VAT and gross totals are not kept in fields:
' every total property and both Sumy functions recompute them by walking the line items.
Imports System.ServiceModel.Configuration
Imports PvXsdTools

Public Class CDokumentVat
  Inherits CBaseDokument

  ''' <summary>
  ''' The numeric values are written unchanged to the ZnacznikKsef column. FillCboZnacznikKsef also
  ''' uses them as combo indexes, so they must stay 0..4 in the same order as the items added there.
  ''' </summary>
  Enum EZnacznikKsef
    Brak = 0
    NrKsef = 1
    Off = 2
    Bfk = 3
    Di = 4
  End Enum

  ''' <summary>
  ''' Both JPK groups are written and read on every save and load, whether the document is a sale or
  ''' a purchase.
  ''' </summary>
  Public PolaJpkDokSprz As New CPolaJpkDokSprz
  Public PolaJpkDokZak As New CPolaJpkDokZak

  Public MPP As CApp.YesNo = CApp.YesNo.No

  Private mvarRejestrVat As New CRejestrVat
  Private mvarPozycjaSlownika As New CPozycjaSlownika
  Public PozycjaSlownikaNrKonta As String = ""
  ''' <summary>
  ''' A new document starts with no KSeF marker and an empty KSeF number until the user or a load
  ''' sets them.
  ''' </summary>
  Public ZnacznikKsef As EZnacznikKsef = EZnacznikKsef.Brak
  Public KsefNumber As String = ""

  ''' <summary>
  ''' The collection is created with this document as parent but is not filled here; filling is
  ''' deferred to the Pozycje getter.
  ''' </summary>
  Private mvarPozycje As New CPozycjeDokumentuVat(Me)

  ''' <summary>
  ''' Every other constructor chains through this one, so RefItems always exists before the rest of
  ''' construction runs.
  ''' </summary>
  Friend Sub New()
    RefItems = New CDokVatRefItems(Me)
  End Sub
  ''' <summary>
  ''' RefItems and the items collection are rebuilt after Db is assigned, replacing the instances
  ''' that field initialisers created before Db was set.
  ''' </summary>
  Public Sub New(lObjDb As CDb)
    Me.New()
    Db = lObjDb
    RefItems = New CDokVatRefItems(Me)
    mvarPozycje = New CPozycjeDokumentuVat(Me)
  End Sub
  Friend Sub New(lObjParent As CBaseDokument)
    Me.New()
    Parent = lObjParent
  End Sub

  ''' <summary>
  ''' An Id of 0 or below skips Fill and leaves an empty, unsaved document.
  ''' </summary>
  Friend Sub New(lInt32Id As Int32)
    Me.New()
    If lInt32Id > 0 Then
      Me.Fill(lInt32Id)
    End If
  End Sub
  Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDokument)
    Me.New()
    ' Parent is set before Fill, so FillObjectFromDb keeps this parent instead of loading one from
    ' the row's foreign keys.
    Parent = lObjParent
    If lInt32Id > 0 Then
      Me.Fill(lInt32Id)
    End If
  End Sub
  Protected Overrides Function TableName() As String
    Return "tbDokumentyVat"
  End Function
  Public Overrides Function FriendName() As String
    Return "Dokument vat"
  End Function
  Public Overrides Function IdRefType() As CGlobalRefItem.ERefType
    Return CGlobalRefItem.ERefType.DokumentVat
  End Function
  ''' <summary>
  ''' The next NrKolejny is requested only among rows with the same period and VAT register, so
  ''' numbering is scoped to each period and register pair. Okres and the register must therefore be
  ''' set before a number is drawn.
  ''' </summary>
  Protected Overrides Function GetNewNrKolejny() As Int32
    Return GetNewMaxId("NrKolejny", "WHERE IdOkresu = " & Okres.Id & " AND IdRejestruVat = " & mvarRejestrVat.Id)
  End Function
  ''' <summary>
  ''' Document numbers are not generated automatically; GetAutoNrDokumentu below returns an empty
  ''' string to match.
  ''' </summary>
  Protected Overrides Function IsAutoNumer() As Boolean
    Return False
  End Function
  Protected Overrides Function GetAutoNrDokumentu() As String
    Return ""
  End Function
  ''' <summary>
  ''' Each column added here is matched by an @-parameter of the same name in SetSqlParams. The JPK
  ''' groups add their own columns, so the two methods must change together.
  ''' </summary>
  Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
    MyBase.SetSqlFields(lTbFields)
    lTbFields.Add("IdDokumentuKsiegowego")
    lTbFields.Add("IdDokumentuPozaksiegowego")

    lTbFields.Add("IdRejestruVat")
    lTbFields.Add("IdPozycjiSlownika")
    lTbFields.Add("PozycjaSlownikaNrKonta")

    lTbFields.Add("WrNetto")
    lTbFields.Add("WrVat")
    lTbFields.Add("WrBrutto")

    PolaJpkDokSprz.SetSqlFields(lTbFields)
    PolaJpkDokZak.SetSqlFields(lTbFields)
    lTbFields.Add("JPK_MPP")
    lTbFields.Add("ZnacznikKsef")
    lTbFields.Add("KsefNumber")
  End Sub

  Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
    MyBase.FillObjectFromDb(lObjRow)

    ' The parent type is chosen by which foreign key is filled, and the accounting document wins
    ' if both are. An existing Parent is kept rather than reloaded, and the parent is loaded with
    ' the same Db as this document.
    If Not IsDBNull(lObjRow("IdDokumentuKsiegowego")) Then
      If IsNothing(Parent) Then
        Parent = New CDokumentKsiegowy(Db)
        Parent.Fill(lObjRow("IdDokumentuKsiegowego"))
      End If
    ElseIf Not IsDBNull(lObjRow("IdDokumentuPozaksiegowego")) Then
      If IsNothing(Parent) Then
        Parent = New CDokumentPozaksiegowy(Db)
        Parent.Fill(lObjRow("IdDokumentuPozaksiegowego"))
      End If
    Else
      ' A row with neither foreign key detaches any previously assigned parent.
      Parent = Nothing
    End If

    ' The register and dictionary entry are replaced by fresh objects on every fill, so earlier
    ' references held elsewhere no longer track this document.
    mvarRejestrVat = New CRejestrVat(Db)
    mvarRejestrVat.Fill(lObjRow("IdRejestruVat"))
    mvarPozycjaSlownika = New CPozycjaSlownika(Db)
    mvarPozycjaSlownika.Fill(lObjRow("IdPozycjiSlownika"))
    PozycjaSlownikaNrKonta = lObjRow("PozycjaSlownikaNrKonta")

    ' New JPK group instances keep values from an earlier load from surviving when this object is
    ' refilled.
    PolaJpkDokSprz = New CPolaJpkDokSprz
    PolaJpkDokSprz.FillObjectFromDb(lObjRow)
    PolaJpkDokZak = New CPolaJpkDokZak
    PolaJpkDokZak.FillObjectFromDb(lObjRow)

    MPP = lObjRow("JPK_MPP")
    ' The stored integer is converted straight to the enum, so a column value outside 0..4 still
    ' loads but has no named member.
    ZnacznikKsef = lObjRow("ZnacznikKsef")
    KsefNumber = lObjRow("KsefNumber")

    ' A fresh, unfilled collection makes the next Pozycje access reload the items for the row just
    ' read.
    mvarPozycje = New CPozycjeDokumentuVat(Me)
  End Sub

  Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
    MyBase.SetSqlParams(lObjCmd, lCommandType)
    ' Parameters are added only for insert and update; other command types get only what the base
    ' class adds.
    Select Case lCommandType
      Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, _
          CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
        ' Both parent foreign keys are written together, with the unused one set to DBNull, so a
        ' document moved from one kind of parent to the other does not keep a stale link.
        If Not IsNothing(Parent) Then
          Select Case DirectCast(Parent, CBaseDokument).IdRefType
            Case CGlobalRefItem.ERefType.DokumentKsiegowy
              lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdDokumentuKsiegowego", DirectCast(Parent, CBaseDokument).Id))
              lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdDokumentuPozaksiegowego", DBNull.Value))
            Case CGlobalRefItem.ERefType.DokumentPozaksiegowy
              lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdDokumentuKsiegowego", DBNull.Value))
              lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdDokumentuPozaksiegowego", DirectCast(Parent, CBaseDokument).Id))
          End Select
        Else
          lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdDokumentuPozaksiegowego", DBNull.Value))
          lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdDokumentuKsiegowego", DBNull.Value))
        End If
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRejestruVat", mvarRejestrVat.Id))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdPozycjiSlownika", mvarPozycjaSlownika.Id))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@PozycjaSlownikaNrKonta", PozycjaSlownikaNrKonta))

        ' These totals are recomputed from the line items at save time, which loads the items if
        ' they have not been loaded yet.
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrNetto", WrNetto))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrVat", WrVat))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrBrutto", WrBrutto))

        PolaJpkDokSprz.SetSqlParams(lObjCmd, lCommandType)
        PolaJpkDokZak.SetSqlParams(lObjCmd, lCommandType)

        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_MPP", MPP))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ZnacznikKsef", ZnacznikKsef))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KsefNumber", KsefNumber))
    End Select
  End Sub

  ''' <summary>
  ''' Delete runs only if the base check succeeds. The items are then cleared and saved, so their
  ''' rows are removed as part of the step before the document's own delete. The item save result
  ''' becomes the return value.
  ''' </summary>
  Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
    Dim lRet As CRet

    lRet = MyBase.BeforeUpdate(e)
    Select Case e
      Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
        If lRet.BResult Then
          Pozycje.Clear()
          lRet = Pozycje.Save
        End If
    End Select
    Return lRet
  End Function
  ''' <summary>
  ''' After an insert, the document's Id is available, so items are re-parented to it and saved. The
  ''' same happens after an update. The save is skipped when the collection has no items and no
  ''' pending deletions.
  ''' </summary>
  Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
    Dim lRet As CRet

    lRet = MyBase.AfterUpdate(e)

    Select Case e
      Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
        If lRet.BResult Then
          If Pozycje.Count > 0 Or Pozycje.DeletedItems.Count > 0 Then
            Pozycje.Parent = Me
            lRet = Pozycje.Save
          End If
        End If
      Case CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
        If lRet.BResult Then
          If Pozycje.Count > 0 Or Pozycje.DeletedItems.Count > 0 Then
            Pozycje.Parent = Me
            lRet = Pozycje.Save
          End If
        End If
    End Select

    Return lRet
  End Function

  ''' <summary>
  ''' No validation is done at this level; the method returns a new CRet without checking anything.
  ''' </summary>
  Public Overrides Function Validate(lValidateType As CBaseDbObject.eValidateType) As CRet
    Dim lRet As New CRet
    Return lRet
  End Function
  ''' <summary>
  ''' The requested action is not examined. Any line item in a closed period blocks the action, the
  ''' loop stops at the first one found, and items without a period are ignored.
  ''' </summary>
  Public Overrides Function IsAllow(lSecAction As CBaseDbObject.SecAction) As CRet
    Dim lRet As New CRet
    Dim lPozycja As CPozycjaDokumentuVat
    For Each lPozycja In Me.Pozycje
      If Not IsNothing(lPozycja.Okres) Then
        If lPozycja.Okres.Status = COkres.StatusOkresu.Zamkniety Then
          lRet = New CRet(False, "Dokument posiada zapisy w zamkniętym okresie!")
          Exit For
        End If
      End If
    Next
    Return lRet
  End Function

  Public Overrides Function ToText() As String
    Return NrDokumentu
  End Function

  Friend Property RejestrVat As CRejestrVat
    Get
      Return mvarRejestrVat
    End Get
    Set(value As CRejestrVat)
      mvarRejestrVat = value
    End Set
  End Property
  Friend Property PozycjaSlownika As CPozycjaSlownika
    Get
      Return mvarPozycjaSlownika
    End Get
    Set(value As CPozycjaSlownika)
      mvarPozycjaSlownika = value
    End Set
  End Property
  ''' <summary>
  ''' The first read fills the collection through FillCollection(False); later reads return the same
  ''' instance until FillObjectFromDb or the setter replaces it.
  ''' </summary>
  Friend Property Pozycje As CPozycjeDokumentuVat
    Get
      If Not mvarPozycje.Filled Then
        mvarPozycje.FillCollection(False)
      End If
      Pozycje = mvarPozycje
    End Get
    Set(value As CPozycjeDokumentuVat)
      ' Re-parenting on assignment keeps the items' Parent pointing to this document when a
      ' collection built elsewhere is attached.
      mvarPozycje = value
      mvarPozycje.Parent = Me
    End Set
  End Property
  ''' <summary>
  ''' When a parent document exists, its status overrides this document's own status.
  ''' </summary>
  Friend Overrides ReadOnly Property Status As CBaseDokument.eStatusType
    Get
      If IsNothing(Parent) Then
        Return MyBase.Status
      Else
        Return DirectCast(Parent, CBaseDokument).Status
      End If
    End Get
  End Property
  ''' <summary>
  ''' An empty item list gives 0. For example, items of 100 and 23.50 give 123.50.
  ''' </summary>
  Friend ReadOnly Property WrNetto() As Decimal
    Get
      WrNetto = 0
      For Each Pozycja As CPozycjaDokumentuVat In Me.Pozycje
        WrNetto = WrNetto + Pozycja.WrNetto
      Next
    End Get
  End Property
  Friend ReadOnly Property WrVat() As Decimal
    Get
      WrVat = 0
      For Each Pozycja As CPozycjaDokumentuVat In Me.Pozycje
        WrVat = WrVat + Pozycja.WrVat
      Next
    End Get
  End Property
  Friend ReadOnly Property WrBrutto() As Decimal
    Get
      WrBrutto = 0
      For Each Pozycja As CPozycjaDokumentuVat In Me.Pozycje
        WrBrutto = WrBrutto + Pozycja.WrBrutto
      Next
    End Get
  End Property
  Friend ReadOnly Property WrNettoDoOdliczenia() As Decimal
    Get
      WrNettoDoOdliczenia = 0
      For Each Pozycja As CPozycjaDokumentuVat In Me.Pozycje
        WrNettoDoOdliczenia = WrNettoDoOdliczenia + Pozycja.WrNettoDoOdliczenia
      Next
    End Get
  End Property
  Friend ReadOnly Property WrVatDoOdliczenia() As Decimal
    Get
      WrVatDoOdliczenia = 0
      For Each Pozycja As CPozycjaDokumentuVat In Me.Pozycje
        WrVatDoOdliczenia = WrVatDoOdliczenia + Pozycja.WrVatDoOdliczenia
      Next
    End Get
  End Property

  ''' <summary>
  ''' Sums net values of items with the given tax type whose period falls between the two periods,
  ''' with both ends included, compared by RokMiesiac. For example, items of 100 (matching type, in
  ''' range), 50 (matching type, out of range) and 30 (other type) give 100. Every item needs a
  ''' non-null TypVat and Okres.
  ''' </summary>
  Friend ReadOnly Property WrNettoTypVat(ByVal lTypVat As CTypVat.eTypPod, lOkresOd As COkres, lOkresDo As COkres) As Decimal
    Get
      WrNettoTypVat = 0
      For Each lPozycjaDokumentu As CPozycjaDokumentuVat In Me.Pozycje
        If lPozycjaDokumentu.TypVat.TypPod = lTypVat And lPozycjaDokumentu.Okres.RokMiesiac >= lOkresOd.RokMiesiac And lPozycjaDokumentu.Okres.RokMiesiac <= lOkresDo.RokMiesiac Then
          WrNettoTypVat = WrNettoTypVat + lPozycjaDokumentu.WrNetto
        End If
      Next
    End Get
  End Property
  ''' <summary>
  ''' The filter is the same as in WrNettoTypVat, plus the item's rate must have the given PTU type.
  ''' </summary>
  Friend ReadOnly Property WrNettoTypVatTypPtu(ByVal lTypVat As CTypVat.eTypPod, lTypPtu As CStawkaVat.eTypPtu, lOkresOd As COkres, lOkresDo As COkres) As Decimal
    Get
      WrNettoTypVatTypPtu = 0
      For Each lPozycjaDokumentu As CPozycjaDokumentuVat In Me.Pozycje
        If lPozycjaDokumentu.TypVat.TypPod = lTypVat And lPozycjaDokumentu.StawkaVat.TypPtu = lTypPtu And lPozycjaDokumentu.Okres.RokMiesiac >= lOkresOd.RokMiesiac And lPozycjaDokumentu.Okres.RokMiesiac <= lOkresDo.RokMiesiac Then
          WrNettoTypVatTypPtu = WrNettoTypVatTypPtu + lPozycjaDokumentu.WrNetto
        End If
      Next
    End Get
  End Property
  ''' <summary>
  ''' Unlike the neighbouring sums, this one has no period filter and counts items from all periods.
  ''' </summary>
  Friend ReadOnly Property WrNettoStawka(lDecStawka As Decimal, lTypPtu As CStawkaVat.eTypPtu) As Decimal
    Get
      WrNettoStawka = 0
      For Each lPozycjaDokumentu As CPozycjaDokumentuVat In Me.Pozycje
        If lPozycjaDokumentu.StawkaVat.TypPtu = lTypPtu And lPozycjaDokumentu.StawkaVat.Stawka = lDecStawka Then
          WrNettoStawka = WrNettoStawka + lPozycjaDokumentu.WrNetto
        End If
      Next
    End Get
  End Property
  ''' <summary>
  ''' An item counts only if rate value, PTU type, tax type and the inclusive period range all
  ''' match.
  ''' </summary>
  Friend ReadOnly Property WrNettoStawkaTypPtuTypVat(ByVal lDecStawka As Decimal, lTypPtu As CStawkaVat.eTypPtu, ByVal lTypVat As CTypVat.eTypPod, lOkresOd As COkres, lOkresDo As COkres) As Decimal
    Get
      WrNettoStawkaTypPtuTypVat = 0
      For Each lPozycjaDokumentu As CPozycjaDokumentuVat In Me.Pozycje
        If lPozycjaDokumentu.StawkaVat.TypPtu = lTypPtu And lPozycjaDokumentu.StawkaVat.Stawka = lDecStawka _
          And lPozycjaDokumentu.TypVat.TypPod = lTypVat And lPozycjaDokumentu.Okres.RokMiesiac >= lOkresOd.RokMiesiac And lPozycjaDokumentu.Okres.RokMiesiac <= lOkresDo.RokMiesiac Then
          WrNettoStawkaTypPtuTypVat = WrNettoStawkaTypPtuTypVat + lPozycjaDokumentu.WrNetto
        End If
      Next
    End Get
  End Property
  Friend ReadOnly Property WrVatStawkaTypPtuTypVat(ByVal lDecStawka As Decimal, lTypPtu As CStawkaVat.eTypPtu, ByVal lTypVat As CTypVat.eTypPod, lOkresOd As COkres, lOkresDo As COkres) As Decimal
    Get
      WrVatStawkaTypPtuTypVat = 0
      For Each lPozycjaDokumentu As CPozycjaDokumentuVat In Me.Pozycje
        If lPozycjaDokumentu.StawkaVat.TypPtu = lTypPtu And lPozycjaDokumentu.StawkaVat.Stawka = lDecStawka _
          And lPozycjaDokumentu.TypVat.TypPod = lTypVat And lPozycjaDokumentu.Okres.RokMiesiac >= lOkresOd.RokMiesiac And lPozycjaDokumentu.Okres.RokMiesiac <= lOkresDo.RokMiesiac Then
          WrVatStawkaTypPtuTypVat = WrVatStawkaTypPtuTypVat + lPozycjaDokumentu.WrVat
        End If
      Next
    End Get
  End Property

  ''' <summary>
  ''' Sums VAT amounts, not net, for the tax type within the inclusive period range.
  ''' </summary>
  Friend ReadOnly Property WrVatTypVat(ByVal lTypVat As CTypVat.eTypPod, lOkresOd As COkres, lOkresDo As COkres) As Decimal
    Get
      WrVatTypVat = 0
      For Each lPozycjaDokumentu As CPozycjaDokumentuVat In Me.Pozycje
        If lPozycjaDokumentu.TypVat.TypPod = lTypVat And lPozycjaDokumentu.TypVat.TypPod = lTypVat And lPozycjaDokumentu.Okres.RokMiesiac >= lOkresOd.RokMiesiac And lPozycjaDokumentu.Okres.RokMiesiac <= lOkresDo.RokMiesiac Then
          WrVatTypVat = WrVatTypVat + lPozycjaDokumentu.WrVat
        End If
      Next
    End Get
  End Property

  ''' <summary>
  ''' Sums the deductible VAT for matching rate, PTU type and tax type, with no period restriction.
  ''' </summary>
  Friend ReadOnly Property WrVatDoOdlStawkaTypPtuTypVat(ByVal lDecStawka As Decimal, lTypPtu As CStawkaVat.eTypPtu, ByVal lTypVat As CTypVat.eTypPod) As Decimal
    Get
      WrVatDoOdlStawkaTypPtuTypVat = 0
      For Each lPozycjaDokumentu As CPozycjaDokumentuVat In Me.Pozycje
        If lPozycjaDokumentu.StawkaVat.TypPtu = lTypPtu And lPozycjaDokumentu.StawkaVat.Stawka = lDecStawka And lPozycjaDokumentu.TypVat.TypPod = lTypVat Then
          WrVatDoOdlStawkaTypPtuTypVat = WrVatDoOdlStawkaTypPtuTypVat + lPozycjaDokumentu.WrVatDoOdliczenia
        End If
      Next
    End Get
  End Property

  ''' <summary>
  ''' Sums deductible VAT by tax type within the inclusive period range.
  ''' </summary>
  Friend ReadOnly Property WrVatDoOdlTypVat(ByVal lTypVat As CTypVat.eTypPod, lOkresOd As COkres, lOkresDo As COkres) As Decimal
    Get
      WrVatDoOdlTypVat = 0
      For Each lPozycjaDokumentu As CPozycjaDokumentuVat In Me.Pozycje
        If lPozycjaDokumentu.TypVat.TypPod = lTypVat And lPozycjaDokumentu.Okres.RokMiesiac >= lOkresOd.RokMiesiac And lPozycjaDokumentu.Okres.RokMiesiac <= lOkresDo.RokMiesiac Then
          WrVatDoOdlTypVat = WrVatDoOdlTypVat + lPozycjaDokumentu.WrVatDoOdliczenia
        End If
      Next
    End Get
  End Property
  ''' <summary>
  ''' Sums the deductible net amount by tax type within the inclusive period range.
  ''' </summary>
  Friend ReadOnly Property WrNettoDoOdlTypVat(ByVal lTypVat As CTypVat.eTypPod, lOkresOd As COkres, lOkresDo As COkres) As Decimal
    Get
      WrNettoDoOdlTypVat = 0
      For Each lPozycjaDokumentu As CPozycjaDokumentuVat In Me.Pozycje
        If lPozycjaDokumentu.TypVat.TypPod = lTypVat And lPozycjaDokumentu.Okres.RokMiesiac >= lOkresOd.RokMiesiac And lPozycjaDokumentu.Okres.RokMiesiac <= lOkresDo.RokMiesiac Then
          WrNettoDoOdlTypVat = WrNettoDoOdlTypVat + lPozycjaDokumentu.WrNettoDoOdliczenia
        End If
      Next
    End Get
  End Property
  ''' <summary>
  ''' Builds one unsaved summary item for each VAT type in ObjApp.TypyVat, in that list's order,
  ''' inside a collection with no parent. Items are matched by TypVat.Id, and types with no items
  ''' get zero totals. For example, items of 100 and 40 net with type A produce A.WrNetto = 140.
  ''' Items whose type is missing from the list are left out.
  ''' </summary>
  Friend Function SumyWgTypowVat() As CPozycjeDokumentuVat
    Dim lColTypyVat As New CPozycjeDokumentuVat(Nothing)
    Dim lPozycjaTypuVat As CPozycjaDokumentuVat
    Dim lObjTypVat As CTypVat
    For Each lObjTypVat In MdlMain.ObjApp.TypyVat
      lPozycjaTypuVat = New CPozycjaDokumentuVat
      lPozycjaTypuVat.TypVat = lObjTypVat
      lColTypyVat.Add(lPozycjaTypuVat)
    Next
    ' Each summary item scans every document item, so the cost is the number of VAT types times
    ' the number of items.
    For Each lPozycjaTypuVat In lColTypyVat
      Dim WrNetto As Decimal = 0
      Dim WrVat As Decimal = 0
      Dim WrBrutto As Decimal = 0
      Dim WrNettoDoOdliczenia As Decimal = 0
      Dim WrVatDoOdliczenia As Decimal = 0
      For Each lPozycja As CPozycjaDokumentuVat In Me.Pozycje
        If lPozycjaTypuVat.TypVat.Id = lPozycja.TypVat.Id Then
          WrNetto = WrNetto + lPozycja.WrNetto
          WrVat = WrVat + lPozycja.WrVat
          WrBrutto = WrBrutto + lPozycja.WrBrutto
          WrNettoDoOdliczenia = WrNettoDoOdliczenia + lPozycja.WrNettoDoOdliczenia
          WrVatDoOdliczenia = WrVatDoOdliczenia + lPozycja.WrVatDoOdliczenia
        End If
      Next
      lPozycjaTypuVat.WrNetto = WrNetto
      lPozycjaTypuVat.WrVat = WrVat
      lPozycjaTypuVat.WrBrutto = WrBrutto
      lPozycjaTypuVat.WrNettoDoOdliczenia = WrNettoDoOdliczenia
      lPozycjaTypuVat.WrVatDoOdliczenia = WrVatDoOdliczenia
    Next
    SumyWgTypowVat = lColTypyVat
  End Function
  ''' <summary>
  ''' Works like SumyWgTypowVat, but groups by StawkaVat.Id over ObjApp.StawkiVat, so rates with no
  ''' items get zero totals.
  ''' </summary>
  Friend Function SumyWgStawekVat() As CPozycjeDokumentuVat
    Dim lColStawki As New CPozycjeDokumentuVat(Nothing)
    Dim lPozycjaStawki As CPozycjaDokumentuVat
    Dim lObjStawkaVat As CStawkaVat
    For Each lObjStawkaVat In MdlMain.ObjApp.StawkiVat
      lPozycjaStawki = New CPozycjaDokumentuVat
      lPozycjaStawki.StawkaVat = lObjStawkaVat
      lColStawki.Add(lPozycjaStawki)
    Next
    For Each lPozycjaStawki In lColStawki
      Dim WrNetto As Decimal = 0
      Dim WrVat As Decimal = 0
      Dim WrBrutto As Decimal = 0
      Dim WrNettoDoOdliczenia As Decimal = 0
      Dim WrVatDoOdliczenia As Decimal = 0
      For Each lPozycja As CPozycjaDokumentuVat In Me.Pozycje
        If lPozycjaStawki.StawkaVat.Id = lPozycja.StawkaVat.Id Then
          WrNetto = WrNetto + lPozycja.WrNetto
          WrVat = WrVat + lPozycja.WrVat
          WrBrutto = WrBrutto + lPozycja.WrBrutto
          WrNettoDoOdliczenia = WrNettoDoOdliczenia + lPozycja.WrNettoDoOdliczenia
          WrVatDoOdliczenia = WrVatDoOdliczenia + lPozycja.WrVatDoOdliczenia
        End If
      Next
      lPozycjaStawki.WrNetto = WrNetto
      lPozycjaStawki.WrVat = WrVat
      lPozycjaStawki.WrBrutto = WrBrutto
      lPozycjaStawki.WrNettoDoOdliczenia = WrNettoDoOdliczenia
      lPozycjaStawki.WrVatDoOdliczenia = WrVatDoOdliczenia
    Next
    SumyWgStawekVat = lColStawki
  End Function

  ''' <summary>
  ''' The list is rebuilt from scratch on every call, so any existing selection is lost. The
  ''' selected item's Id is used directly as an index, which works because each enum value equals
  ''' its insertion position. For example, Id 3 selects "BFK". An Id outside 0..4 leaves nothing
  ''' selected.
  ''' </summary>
  Shared Sub FillCboZnacznikKsef(ByVal lCbo As ComboBox, Optional ByVal lSelectedItem As CListItem = Nothing)
    lCbo.Items.Clear()
    lCbo.Items.Add(New CListItem(EZnacznikKsef.Brak, "Brak"))
    lCbo.Items.Add(New CListItem(EZnacznikKsef.NrKsef, "Nr Ksef"))
    lCbo.Items.Add(New CListItem(EZnacznikKsef.Off, "OFF"))
    lCbo.Items.Add(New CListItem(EZnacznikKsef.Bfk, "BFK"))
    lCbo.Items.Add(New CListItem(EZnacznikKsef.Di, "DI"))

    If Not IsNothing(lSelectedItem) Then
      If lSelectedItem.Id >= 0 And lSelectedItem.Id <= lCbo.Items.Count - 1 Then
        lCbo.SelectedIndex = lSelectedItem.Id
      End If
    End If
  End Sub
  ''' <summary>
  ''' Returns the long description for a marker; Brak, and any value not listed, returns "Brak".
  ''' </summary>
  Shared Function ZnacznikKsefOpis(lZnacznikKsef As CDokumentVat.EZnacznikKsef) As String
    Select Case lZnacznikKsef
      Case CDokumentVat.EZnacznikKsef.NrKsef
        Return "NrKsef: Numer identyfikujący fakturę w Krajowym Systemie e-Faktur"
      Case CDokumentVat.EZnacznikKsef.Off
        Return "OFF: Faktura, o której mowa w art. 106nf ust. 1 ustawy, która na dzień złożenia ewidencji nie posiada numeru identyfikującego tę fakturę w Krajowym Systemie e-Faktur"
      Case CDokumentVat.EZnacznikKsef.Bfk
        Return "BFK: Faktura elektroniczna lub faktura w postaci papierowej"
      Case CDokumentVat.EZnacznikKsef.Di
        Return "DI: Dowód inny niż faktura"
      Case Else
        Return "Brak"
    End Select
  End Function
End Class
