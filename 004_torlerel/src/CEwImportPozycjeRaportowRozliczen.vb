' Copies rows of tbPozycjeRaportowRozliczen from the source database into new
' CPozycjaRaportuRozliczenia objects in the destination, through the CBaseEwImport overrides.
' SrcSqlCommand selects every source row in Id order, GetNewDbObject creates an empty object,
' FillDbObject copies the columns into it, and AfterAddItem records the source Id against the new
' Id under "CPozycjaRaportuRozliczenia" in the shared COldNewItemsCollection. The parent report is
' resolved through "CRaportRozliczenia" entries in that same collection, and
' CEwImportRaportyRozliczen starts this import from its AfterImport.
Imports System.Data
Imports System.Linq

Public Class CEwImportPozycjeRaportowRozliczen
  Inherits CBaseEwImport

  Public Sub New(ByVal lObjDstDb As CDb, ByVal lObjSrcDb As CDb, ByVal lObjOldNewItems As COldNewItemsCollection)
    MyBase.New(lObjDstDb, lObjSrcDb, lObjOldNewItems)
    mvarTyp = eTyp.PozycjeRaportowRozliczen
  End Sub
  Protected Overrides Function FillDbObject(ByVal lObjItem As CBaseDbObject, ByVal lObjSrcRow As DataRow) As CRet
    Dim lRet As New CRet

    Try
      With DirectCast(lObjItem, CPozycjaRaportuRozliczenia)
        Dim lObjRaportRozliczenia As CRaportRozliczenia
        ' A null IdRaportuRozliczenia leaves the position without a parent; otherwise the source
        ' report id is translated to its destination id and that report is loaded.
        If Not IsDBNull(lObjSrcRow("IdRaportuRozliczenia")) Then
          lObjRaportRozliczenia = New CRaportRozliczenia(mvarDstDb)
          lObjRaportRozliczenia.Fill(mvarOldNewItems.GetItemByOldId("CRaportRozliczenia", lObjSrcRow("IdRaportuRozliczenia")).NewId)
        Else
          lObjRaportRozliczenia = Nothing
        End If

        .Parent = lObjRaportRozliczenia

        .Konto = New CKonto("", lObjSrcRow("NrKontaValue"))
        .Nazwa = lObjSrcRow("Nazwa")
        .Opis = lObjSrcRow("Opis")
        .OpisKwotyDodatniej = lObjSrcRow("OpisKwotyDodatniej")
        .OpisKwotyUjemnej = lObjSrcRow("OpisKwotyUjemnej")
        .Sort = lObjSrcRow("Sort")
        .TypKwoty = lObjSrcRow("TypKwoty")
        .TypOkresu = lObjSrcRow("TypOkresu")
        .WrBezwzgledna = lObjSrcRow("WrBezwzgledna")
      End With
    Catch ex As Exception
      ' Any exception from reading columns or resolving the parent is returned as a failed CRet
      ' carrying the message instead of being thrown.
      lRet = New CRet(False, ex.Message)
    End Try

    Return lRet
  End Function

  Protected Overrides Function GetNewDbObject() As CBaseDbObject
    Return New CPozycjaRaportuRozliczenia(mvarDstDb)
  End Function

  Protected Overrides Function SrcSqlCommand() As CSqlCommand
    Dim lCmd = New CSqlCommand()
    lCmd.Command = "SELECT *"
    lCmd.From = "FROM tbPozycjeRaportowRozliczen"
    lCmd.OrderBy = "ORDER BY Id"

    Return lCmd
  End Function
  Protected Overrides Function AfterAddItem(ByVal lObjItem As CBaseDbObject, ByVal lObjSrcRow As DataRow) As CRet
    Dim lRet As New CRet

    mvarOldNewItems.AddItem("CPozycjaRaportuRozliczenia", lObjSrcRow("Id"), lObjItem.Id)

    Return lRet
  End Function


End Class
