' Copies every row of tbRachunkiBankowe, in Id order, into new CRachunekBankowy objects in the
' destination database through the CBaseEwImport overrides. FillDbObject copies the columns one to
' one, and AfterAddItem stores each source Id with its new destination Id under
' "CRachunekBankowy". CEwImportPozycjeSlownika uses those entries to translate
' IdRachunkuBankowegoZ, so this import has to complete before dictionary entries are imported.
Imports System.Data
Imports System.Linq

Public Class CEwImportRachunkiBankowe
  Inherits CBaseEwImport

  Public Sub New(ByVal lObjDstDb As CDb, ByVal lObjSrcDb As CDb, ByVal lObjOldNewItems As COldNewItemsCollection)
    MyBase.New(lObjDstDb, lObjSrcDb, lObjOldNewItems)
    mvarTyp = eTyp.RachunkiBankowe
  End Sub
  Protected Overrides Function FillDbObject(ByVal lObjItem As CBaseDbObject, ByVal lObjSrcRow As DataRow) As CRet
    Dim lRet As New CRet

    Try
      With DirectCast(lObjItem, CRachunekBankowy)
        .FormatPlikuWb = lObjSrcRow("FormatPlikuWb")
        .Nazwa = lObjSrcRow("Nazwa")
        .NazwaBanku = lObjSrcRow("NazwaBanku")
        .NrKontaBank = lObjSrcRow("NrKontaBank")
        .NrKontaRozr = lObjSrcRow("NrKontaRozr")
        .NrRachunku = lObjSrcRow("NrRachunku")
        .NrRachunkuGl = lObjSrcRow("NrRachunkuGl")
        .Opis = lObjSrcRow("Opis")
        .RachunkiWirt = lObjSrcRow("RachunkiWirt")
        .Sort = lObjSrcRow("Sort")
      End With
    Catch ex As Exception
      lRet = New CRet(False, ex.Message)
    End Try

    Return lRet
  End Function

  Protected Overrides Function GetNewDbObject() As CBaseDbObject
    Return New CRachunekBankowy(mvarDstDb)
  End Function

  Protected Overrides Function SrcSqlCommand() As CSqlCommand
    Dim lCmd = New CSqlCommand()
    lCmd.Command = "SELECT *"
    lCmd.From = "FROM tbRachunkiBankowe"
    lCmd.OrderBy = "ORDER BY Id"

    Return lCmd
  End Function
  Protected Overrides Function AfterAddItem(ByVal lObjItem As CBaseDbObject, ByVal lObjSrcRow As DataRow) As CRet
    Dim lRet As New CRet

    mvarOldNewItems.AddItem("CRachunekBankowy", lObjSrcRow("Id"), lObjItem.Id)


    Return lRet
  End Function

End Class
