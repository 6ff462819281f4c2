''' <summary>
''' Creates charge documents for every apartment with NaliczajOplaty set, narrowed by an AND
''' condition on the Osiedle, Budynek, Nieruchomosc, TypLokalu or Lokal Id for each matching B flag
''' that is true. RunAction walks the matching apartments in sort order and each of their active
''' document types, or only TypDokumentu when BTypDokumentu is set. For each it calls
''' AddDokumentyCzynszoweDlaPlatnikowLokaluWOkresie when BNaliczProporcjonalnie is true, or
''' AddDokumentCzynszowy otherwise, passing TerminPlatnosci only with BInnyTerminPlatnosci and
''' EmptyDate otherwise. OnProgress reports a percentage before each apartment. Cancel, or answering
''' No at the failure prompt, ends the run with a failed CRet.
''' </summary>
Public Class CNaliczanieOplat

#Region "Properties"
  Private bCancel As Boolean = False
  Friend Osiedle As New COsiedle
  Friend Budynek As New CBudynek
  Friend Nieruchomosc As New CNieruchomosc
  Friend TypLokalu As New CTypLokalu
  Friend TypDokumentu As New CTypDokumentuCzynszowego
  Friend Lokal As New CLokal
  Friend Okres As New COkres
  Friend DataDokumentu As Date = Now
  Friend DataZdarzenia As Date = Now
  Friend TerminPlatnosci As Date = Now
  Friend DataDotyczyOkrOd As Date = Now
  Friend DataDotyczyOkrDo As Date = Now
  Friend BInnyTerminPlatnosci As Boolean = False
  Friend Tresc As String = ""
  Friend Zestawy As New CDbItemsCollection
  Friend Tekst As New CTekst
  Friend BOsiedle As Boolean = False
  Friend BBudynek As Boolean = False
  Friend BNieruchomosc As Boolean = False
  Friend BTypLokalu As Boolean = False
  Friend BTypDokumentu As Boolean = False
  Friend BLokal As Boolean = False
  Friend BZestawy As Boolean = False
  Friend BShowDokumenty As Boolean = False
  Friend BNaliczProporcjonalnie As Boolean = False
  Public OkresFa As YesNo = YesNo.No
#End Region

  Friend Event OnProgress(lIntPercent As Integer)

  Public Sub New(lObjOkres As COkres, lData As Date)
    Okres = lObjOkres
    DataDokumentu = lData
    TerminPlatnosci = lData
    DataDotyczyOkrOd = Okres.MinDate
    DataDotyczyOkrDo = Okres.MaxDate
  End Sub

  Friend Sub Cancel()
    bCancel = True
  End Sub

  Friend Function RunAction(lObjDb As CDb) As CRet
    Dim lObjRet As New CRet
    Dim lIntLiczbaLokali As Integer = 0
    Dim lIntLp As Integer = 0
    Dim lIntProgress As Integer = 0
    Dim lObjDtLokale As DataTable
    Dim lObjDrLokal As DataRow
    Dim lObjLokal As CLokal
    Dim lStrWarunki As String = ""
    Dim lStrSql As String = "SELECT tbLokale.Id FROM tbLokale INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id INNER JOIN tbOsiedla ON tbBudynki.IdOsiedla = tbOsiedla.Id"
    Dim lBResult As Boolean = False
    Dim lObjZestawy As CDbItemsCollection = Nothing
    Dim lObjTyp As CTypDokumentuCzynszowego = Nothing

    bCancel = False
    If BOsiedle Then
      lStrWarunki &= IIf(lStrWarunki <> "", " AND ", "") & " tbBudynki.IdOsiedla = " & Osiedle.Id
    End If
    If BBudynek Then
      lStrWarunki &= IIf(lStrWarunki <> "", " AND ", "") & " tbLokale.IdBudynku = " & Budynek.Id
    End If
    If BNieruchomosc Then
      lStrWarunki &= IIf(lStrWarunki <> "", " AND ", "") & " tbBudynki.IdNieruchomosci = " & Nieruchomosc.Id
    End If
    If BTypLokalu Then
      lStrWarunki &= IIf(lStrWarunki <> "", " AND ", "") & " tbLokale.IdTypuLokalu = " & TypLokalu.Id
    End If
    If BLokal Then
      lStrWarunki &= IIf(lStrWarunki <> "", " AND ", "") & " tbLokale.Id = " & Lokal.Id
    End If
    lStrWarunki &= IIf(lStrWarunki <> "", " AND ", "") & " tbLokale.NaliczajOplaty = " & YesNo.Yes
    If lStrWarunki <> "" Then lStrWarunki = " WHERE " & lStrWarunki
    lObjDtLokale = lObjDb.GetDataTableBySql(lStrSql & " " & lStrWarunki & " ORDER BY tbOsiedla.Sort, tbBudynki.Sort, tbLokale.Sort, tbLokale.NrLokalu")
    If Not IsNothing(lObjDtLokale) Then
      lIntLiczbaLokali = lObjDtLokale.Rows.Count
      lIntLp = 1
      If lIntLiczbaLokali > 0 Then
        For Each lObjDrLokal In lObjDtLokale.Rows
          If bCancel Then
            lObjRet = New CRet(False, "Operacja przerwana przez użytkownika.")
            Exit For
          End If
          lIntProgress = CInt((lIntLp / lIntLiczbaLokali) * 100)
          RaiseEvent OnProgress(lIntProgress)
          lObjLokal = Nothing
          lObjLokal = New CLokal(lObjDb)
          lObjLokal.Fill(lObjDrLokal("Id"))
          lObjZestawy = Nothing
          lObjZestawy = lObjLokal.GetAktywneTypyDokumentowSkladnikow
          For Each lObjTyp In lObjZestawy
            If Not BTypDokumentu OrElse (TypDokumentu.Id = lObjTyp.Id) Then
              If BNaliczProporcjonalnie Then
                If BInnyTerminPlatnosci Then
                  lObjRet = lObjLokal.AddDokumentyCzynszoweDlaPlatnikowLokaluWOkresie(Okres, OkresFa, DataDokumentu, DataZdarzenia, Tresc, Tekst, DataDotyczyOkrOd, DataDotyczyOkrDo, Zestawy, TerminPlatnosci, lObjTyp)
                Else
                  lObjRet = lObjLokal.AddDokumentyCzynszoweDlaPlatnikowLokaluWOkresie(Okres, OkresFa, DataDokumentu, DataZdarzenia, Tresc, Tekst, DataDotyczyOkrOd, DataDotyczyOkrDo, Zestawy, EmptyDate, lObjTyp)
                End If
              Else
                If BInnyTerminPlatnosci Then
                  lObjRet = lObjLokal.AddDokumentCzynszowy(Okres, OkresFa, DataDokumentu, DataZdarzenia, Tresc, Tekst, DataDotyczyOkrOd, DataDotyczyOkrDo, Zestawy, TerminPlatnosci, lObjTyp)
                Else
                  lObjRet = lObjLokal.AddDokumentCzynszowy(Okres, OkresFa, DataDokumentu, DataZdarzenia, Tresc, Tekst, DataDotyczyOkrOd, DataDotyczyOkrDo, Zestawy, EmptyDate, lObjTyp)
                End If
              End If
              If Not lObjRet.BResult Then
                Dim lStr As String = ""
                lStr = "Generowanie dokumentu dla lokalu " & lObjLokal.ToText & " nie powiodło się." & vbNewLine
                lStr &= "Możliwy powód: (" & lObjRet(0) & ")" & vbNewLine
                lStr &= "Kontynuować generowanie dokumentów ?" & vbNewLine
                If MsgBox(lStr, vbCritical + vbYesNo + vbDefaultButton2, "Generowanie dokumentów czynszowych") = vbNo Then
                  bCancel = True
                  lObjRet = New CRet(False, lObjRet(0))
                  Exit For
                End If
              End If
            End If
          Next
          lIntLp += 1
        Next
        If lObjRet.BResult Then lObjRet(0) = "Operacja generowania dokumentów naliczeń zakończona powodzeniem."
      Else
        lObjRet = New CRet(True, "Brak lokali dla zadanych kryteriów.")
      End If
    Else
      lObjRet = New CRet(True, "Brak lokali.")
    End If
    Return lObjRet
  End Function
End Class
