' Copies every row of tbSekcjeSprFinPoza into new CSekcjaSprFinPoza objects in the destination
' through the CBaseEwImport overrides. Each source Id is recorded against its new Id under
' "CSekcjaSprFinPoza" in the shared mapping collection.
Imports System.Data
Imports System.Linq

Public Class CEwImportSekcjeSprFinPoza
  Inherits CBaseEwImport

  Public Sub New(ByVal lObjDstDb As CDb, ByVal lObjSrcDb As CDb, ByVal lObjOldNewItems As COldNewItemsCollection)
    MyBase.New(lObjDstDb, lObjSrcDb, lObjOldNewItems)
    mvarTyp = eTyp.SekcjeSprFinPoza
  End Sub
  Protected Overrides Function FillDbObject(ByVal lObjItem As CBaseDbObject, ByVal lObjSrcRow As DataRow) As CRet
    Dim lRet As New CRet

    Try
      With DirectCast(lObjItem, CSekcjaSprFinPoza)
        .Nazwa = lObjSrcRow("Nazwa")
        .Opis = lObjSrcRow("Opis")
        .Sort = lObjSrcRow("Sort")
        .Suma = lObjSrcRow("Suma")

        .Opis = lObjSrcRow("Opis")
        .TekstWynikDod = lObjSrcRow("TekstWynikDod")
        .TekstWynikUj = lObjSrcRow("TekstWynikUj")


      End With
    Catch ex As Exception
      ' Exceptions while copying become a failed CRet holding the message.
      lRet = New CRet(False, ex.Message)
    End Try

    Return lRet
  End Function

  Protected Overrides Function GetNewDbObject() As CBaseDbObject
    Return New CSekcjaSprFinPoza(mvarDstDb)
  End Function

  Protected Overrides Function SrcSqlCommand() As CSqlCommand
    Dim lCmd = New CSqlCommand()
    lCmd.Command = "SELECT *"
    lCmd.From = "FROM tbSekcjeSprFinPoza"
    ' Rows come sorted by Sort with Id breaking ties, so sections sharing a Sort value are
    ' processed in Id order.
    lCmd.OrderBy = "ORDER BY Sort, Id"

    Return lCmd
  End Function
  Protected Overrides Function AfterAddItem(ByVal lObjItem As CBaseDbObject, ByVal lObjSrcRow As DataRow) As CRet
    Dim lRet As New CRet

    mvarOldNewItems.AddItem("CSekcjaSprFinPoza", lObjSrcRow("Id"), lObjItem.Id)

    Return lRet
  End Function

End Class
