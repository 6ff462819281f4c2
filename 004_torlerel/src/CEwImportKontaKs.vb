''' <summary>
''' Imports the rows of tbKonta into the destination as CKonto objects. Before any account is read,
''' BeforeImport runs the bank-account importer and then the dictionary importer, using the same
''' databases and id map, so FillDbObject can translate those references to destination ids. Parent
''' links are resolved through the same map, which AfterAddItem fills as each account is saved. A
''' parent is therefore found only if its row came earlier in the query order.
''' </summary>
Public Class CEwImportKontaKs
    Inherits CBaseEwImport
    '
    Sub New(ByVal lObjDstDb As CDb, ByVal lObjSrcDb As CDb, ByVal lObjOldNewItems As COldNewItemsCollection)
        MyBase.New(lObjDstDb, lObjSrcDb, lObjOldNewItems)
        '
        mvarTyp = eTyp.PlanKont
    End Sub
    '
    Protected Overrides Function BeforeImport() As CRet
        Dim lRet As New CRet
        '
        If lRet.BResult = True Then
            ' If the bank-account import fails, the dictionary import is skipped, and Import never
            ' reads the accounts.
            Dim lObjImportRachunkiBankowe As New CEwImportRachunkiBankowe(mvarDstDb, mvarSrcDb, mvarOldNewItems)
            lRet = lObjImportRachunkiBankowe.Import
        End If
        '
        If lRet.BResult = True Then
            Dim lObjImportSlowniki As New CEwImportSlowniki(mvarDstDb, mvarSrcDb, mvarOldNewItems)
            lRet = lObjImportSlowniki.Import
        End If
        '
        Return lRet
    End Function
    '
    Protected Overrides Function FillDbObject(ByVal lObjItem As CBaseDbObject, ByVal lObjSrcRow As DataRow) As CRet
        Dim lRet As New CRet
        '
        Try
            Dim lObjSlownik As CSlownik
            ' When IdSlownika is present, the source id is translated through the "CSlownik"
            ' entries of the map, and the dictionary is loaded from the destination under the new
            ' id. When it is NULL, the account gets no dictionary.
            If IsDBNull(lObjSrcRow.Item("IdSlownika")) = False Then
                lObjSlownik = New CSlownik(mvarDstDb)
                lObjSlownik.Fill(CType(mvarOldNewItems.GetItemByOldId("CSlownik", CType(lObjSrcRow.Item("IdSlownika"), Integer)), COldNewItem).NewId)
            Else
                lObjSlownik = Nothing
            End If
            'wypelnienie pozycji slownika
            CType(lObjItem, CKonto).Akt = CType(lObjSrcRow.Item("Akt"), Integer)
            CType(lObjItem, CKonto).Bilansowe = CType(lObjSrcRow.Item("Bilansowe"), Boolean)
            CType(lObjItem, CKonto).Nazwa = CType(lObjSrcRow.Item("Nazwa"), String)
            CType(lObjItem, CKonto).Nr = CType(lObjSrcRow.Item("Nr"), Integer)
            CType(lObjItem, CKonto).NrKontaMaOdsetek = CType(lObjSrcRow.Item("NrKontaMaOdsetek"), String)
            CType(lObjItem, CKonto).Opis = CType(lObjSrcRow.Item("Opis"), String)
            ' The bank account was imported in BeforeImport; its source Id is translated to the new one.
            If IsDBNull(lObjSrcRow.Item("IdRachunkuBankowego")) = False Then
                CType(lObjItem, CKonto).RachunekBankowy = New CRachunekBankowy(mvarDstDb)
                CType(lObjItem, CKonto).RachunekBankowy.Fill(mvarOldNewItems.GetItemByOldId("CRachunekBankowy", CType(lObjSrcRow.Item("IdRachunkuBankowego"), Integer)).NewId)
            Else
                CType(lObjItem, CKonto).RachunekBankowy = Nothing
            End If
            ' The interest type is not copied: every imported account gets Nothing here.
            CType(lObjItem, CKonto).RodzajOdsetek = Nothing
            CType(lObjItem, CKonto).Rozrachunkowe = CType(lObjSrcRow.Item("Rozrachunkowe"), Boolean)
            CType(lObjItem, CKonto).Slownik = lObjSlownik
        Catch ex As Exception
            ' Any exception becomes a failed CRet carrying the exception message, so Import stops
            ' at this row.
            lRet = New CRet(False, ex.Message)
        End Try
        '
        Return lRet
    End Function
    '
    Protected Overrides Function GetNewDbObject() As CBaseDbObject
        Return New CKonto(mvarDstDb)
    End Function
    '
    Protected Overrides Function SrcSqlCommand() As CSqlCommand
        Dim lObjCmd As New CSqlCommand
        lObjCmd.Command = "SELECT *"
        lObjCmd.From = "FROM tbKonta"
        ' This ordering decides which rows are saved first, and so which parents BeforeAddItem can
        ' already find in the map.
        lObjCmd.OrderBy = "ORDER BY NrKontaValue"
        SrcSqlCommand = lObjCmd
    End Function
    '
    Protected Overrides Function BeforeAddItem(ByVal lObjItem As CBaseDbObject, ByVal lObjSrcRow As DataRow) As CRet
        Dim lRet As New CRet
        '
        Dim lObjOldNewItemParent As New COldNewItem
        ' Rows with a NULL IdParent leave Parent as it is on the new object.
        If IsDBNull(lObjSrcRow.Item("IdParent")) = False Then
            lObjOldNewItemParent = mvarOldNewItems.GetItemByOldId("CKonto", CType(lObjSrcRow.Item("IdParent"), Integer))
            'ustawienie specjalnego rodzica
            CType(lObjItem, CKonto).Parent = New CKonto(mvarDstDb)
            ' The parent is a new CKonto loaded from the destination under the translated id. It
            ' is not the object that was imported earlier.
            CType(CType(lObjItem, CKonto).Parent, CKonto).FillIdKontaIdPozycjiSlownika(lObjOldNewItemParent.NewId, 0)
        End If
        '
        BeforeAddItem = lRet
    End Function
    '
    Protected Overrides Function AfterAddItem(ByVal lObjItem As CBaseDbObject, ByVal lObjSrcRow As DataRow) As CRet
        ' Runs after Save, so lObjItem.Id is read once the account has been saved. This map entry
        ' is what lets later child rows find this account as their parent.
        Dim lRet As New CRet
        'dodanie starego do nowego
        mvarOldNewItems.AddItem("CKonto", CType(lObjSrcRow.Item("Id"), Integer), lObjItem.Id)
        '
        AfterAddItem = lRet
    End Function
    '
End Class
