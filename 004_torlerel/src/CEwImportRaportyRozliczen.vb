' Copies every row of tbRaportyRozliczen, in Id order, into new CRaportRozliczenia objects in the
' destination and then imports their positions. AfterAddItem records each source Id against the
' new Id under "CRaportRozliczenia". AfterImport runs CEwImportPozycjeRaportowRozliczen with the
' same databases and mapping collection, so each position can find its parent report's new id.
Imports System.Data
Imports System.Linq

Public Class CEwImportRaportyRozliczen
  Inherits CBaseEwImport

  Public Sub New(ByVal lObjDstDb As CDb, ByVal lObjSrcDb As CDb, ByVal lObjOldNewItems As COldNewItemsCollection)
    MyBase.New(lObjDstDb, lObjSrcDb, lObjOldNewItems)
    mvarTyp = eTyp.RaportyRozliczen
  End Sub
  Protected Overrides Function FillDbObject(ByVal lObjItem As CBaseDbObject, ByVal lObjSrcRow As DataRow) As CRet
    Dim lRet As New CRet

    Try
      With DirectCast(lObjItem, CRaportRozliczenia)
        .Nazwa = lObjSrcRow("Nazwa")
        .Opis = lObjSrcRow("Opis")
        .Sort = lObjSrcRow("Sort")
        .Suma = lObjSrcRow("Suma")
      End With
    Catch ex As Exception
      lRet = New CRet(False, ex.Message)
    End Try

    Return lRet
  End Function

  Protected Overrides Function GetNewDbObject() As CBaseDbObject
    Return New CRaportRozliczenia(mvarDstDb)
  End Function

  Protected Overrides Function SrcSqlCommand() As CSqlCommand
    Dim lCmd = New CSqlCommand()
    lCmd.Command = "SELECT *"
    lCmd.From = "FROM tbRaportyRozliczen"
    lCmd.OrderBy = "ORDER BY Id"

    Return lCmd
  End Function
  Protected Overrides Function AfterAddItem(ByVal lObjItem As CBaseDbObject, ByVal lObjSrcRow As DataRow) As CRet
    Dim lRet As New CRet

    mvarOldNewItems.AddItem("CRaportRozliczenia", lObjSrcRow("Id"), lObjItem.Id)

    Return lRet
  End Function

  ''' <summary>
  ''' The result of the positions import replaces the empty CRet, so a failure there is reported as
  ''' this import's failure.
  ''' </summary>
  Protected Overrides Function AfterImport() As CRet
    Dim lRet As New CRet

    Dim lEwImportPozycjeRaportowRozliczen = New CEwImportPozycjeRaportowRozliczen(mvarDstDb, mvarSrcDb, mvarOldNewItems)
    lRet = lEwImportPozycjeRaportowRozliczen.Import

    Return lRet
  End Function
End Class
