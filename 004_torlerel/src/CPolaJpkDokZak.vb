''' <summary>
''' Holds one VAT document's purchase-side tax-file markings (JPK_V7 ZakupWiersz): the purchase
''' document type (MK, VAT_RR, WEW, or empty) and the IMP flag. The twin of CPolaJpkDokSprz; each
''' marking is listed in SetSqlFields, FillObjectFromDb and SetSqlParams.
''' </summary>
Public NotInheritable Class CPolaJpkDokZak
    Inherits CObject

    Public DokumentZakupu As String = ""
    Public IMP As CApp.YesNo = CApp.YesNo.No

    Sub SetSqlFields(ByRef lTbFields As Collections.Specialized.StringCollection)
        lTbFields.Add("JPK_DokumentZakupu")
        lTbFields.Add("JPK_IMP")
    End Sub

    Public Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        DokumentZakupu = CType(lObjRow("JPK_DokumentZakupu"), String)
        IMP = CType(lObjRow("JPK_IMP"), CApp.YesNo)
    End Sub

    Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_DokumentZakupu", DokumentZakupu))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_IMP", IMP))
    End Sub
End Class
