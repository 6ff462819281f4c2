' Copies every row of tbSlowniki, in Id order, into new CSlownik objects in the destination and
' imports each dictionary's entries right after that dictionary is added. AfterAddItem records old
' and new ids under "CSlownik". It then runs a CEwImportPozycjeSlownika limited to that source
' dictionary, with the new CSlownik as the entries' parent.
Imports System.Data
Imports System.Linq

Public Class CEwImportSlowniki
  Inherits CBaseEwImport

  Public Sub New(ByVal lObjDstDb As CDb, ByVal lObjSrcDb As CDb, ByVal lObjOldNewItems As COldNewItemsCollection)
    MyBase.New(lObjDstDb, lObjSrcDb, lObjOldNewItems)
    mvarTyp = eTyp.Slowniki
  End Sub
  Protected Overrides Function FillDbObject(ByVal lObjItem As CBaseDbObject, ByVal lObjSrcRow As DataRow) As CRet
    Dim lRet As New CRet

    Try
      With DirectCast(lObjItem, CSlownik)
        .Nazwa = lObjSrcRow("Nazwa")
        .Opis = lObjSrcRow("Opis")
        .Typ = lObjSrcRow("Typ")
      End With
    Catch ex As Exception
      lRet = New CRet(False, ex.Message)
    End Try

    Return lRet
  End Function

  Protected Overrides Function GetNewDbObject() As CBaseDbObject
    Return New CSlownik(mvarDstDb)
  End Function

  Protected Overrides Function SrcSqlCommand() As CSqlCommand
    Dim lCmd = New CSqlCommand()
    lCmd.Command = "SELECT *"
    lCmd.From = "FROM tbSlowniki"
    lCmd.OrderBy = "ORDER BY Id"

    Return lCmd
  End Function
  Protected Overrides Function AfterAddItem(ByVal lObjItem As CBaseDbObject, ByVal lObjSrcRow As DataRow) As CRet
    Dim lRet As New CRet

    mvarOldNewItems.AddItem("CSlownik", lObjSrcRow("Id"), lObjItem.Id)

    Dim lEwIportPozycjeSlownika = New CEwImportPozycjeSlownika(mvarDstDb, mvarSrcDb, mvarOldNewItems, lObjSrcRow("Id"), lObjItem)
    ' The entries import's CRet is returned, so a failure in one dictionary's entries is reported
    ' as this item's failure.
    lRet = lEwIportPozycjeSlownika.Import

    Return lRet
  End Function
End Class
