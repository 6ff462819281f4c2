''' <summary>
''' Holds one document's type string and a fixed set of yes/no flags, and moves them between a
''' database row, an SQL command and by-name updates. SetSqlFields supplies the column names,
''' FillObjectFromDb reads the same columns back from a DataRow, SetSqlParams binds each field as
''' "@" plus its column name, and SetCheckedValue sets a single flag from its field name without the
''' "JPK_" prefix. The four member lists are kept in step, with every column named "JPK_" followed
''' by the field name. A new instance has every flag set to No and an empty document type, so
''' storing it unchanged writes those defaults.
''' </summary>
Public NotInheritable Class CPolaJpkDokSprz
    Inherits CObject
    ''' <summary>
    ''' The only text field. SetCheckedValue cannot change it, so it is set directly or loaded from
    ''' the row.
    ''' </summary>
    Public TypDokumentu As String = ""
    ''' <summary>
    ''' Every flag below starts as No. A flag the caller never sets is therefore stored and sent as
    ''' No rather than left unset.
    ''' </summary>
    Public GTU_01 As CApp.YesNo = CApp.YesNo.No
    Public GTU_02 As CApp.YesNo = CApp.YesNo.No
    Public GTU_03 As CApp.YesNo = CApp.YesNo.No
    Public GTU_04 As CApp.YesNo = CApp.YesNo.No
    Public GTU_05 As CApp.YesNo = CApp.YesNo.No
    Public GTU_06 As CApp.YesNo = CApp.YesNo.No
    Public GTU_07 As CApp.YesNo = CApp.YesNo.No
    Public GTU_08 As CApp.YesNo = CApp.YesNo.No
    Public GTU_09 As CApp.YesNo = CApp.YesNo.No
    Public GTU_10 As CApp.YesNo = CApp.YesNo.No
    Public GTU_11 As CApp.YesNo = CApp.YesNo.No
    Public GTU_12 As CApp.YesNo = CApp.YesNo.No
    Public GTU_13 As CApp.YesNo = CApp.YesNo.No
    Public SW As CApp.YesNo = CApp.YesNo.No
    Public EE As CApp.YesNo = CApp.YesNo.No
    Public TP As CApp.YesNo = CApp.YesNo.No
    Public TT_WNT As CApp.YesNo = CApp.YesNo.No
    Public TT_D As CApp.YesNo = CApp.YesNo.No
    Public MR_T As CApp.YesNo = CApp.YesNo.No
    Public MR_UZ As CApp.YesNo = CApp.YesNo.No
    Public I_42 As CApp.YesNo = CApp.YesNo.No
    Public I_63 As CApp.YesNo = CApp.YesNo.No
    Public B_SPV As CApp.YesNo = CApp.YesNo.No
    Public B_SPV_DOSTAWA As CApp.YesNo = CApp.YesNo.No
    Public B_MPV_PROWIZJA As CApp.YesNo = CApp.YesNo.No
    Public KorektaPodstawyOpodt As CApp.YesNo = CApp.YesNo.No
    Public WSTO_EE As CApp.YesNo = CApp.YesNo.No
    Public IED As CApp.YesNo = CApp.YesNo.No

    ''' <summary>
    ''' Appends 29 column names, the document type followed by 28 flags, to the caller's collection
    ''' without clearing it. Calling it twice on the same collection adds every name a second time.
    ''' </summary>
    Sub SetSqlFields(ByRef lTbFields As Collections.Specialized.StringCollection)
        ' Zaleca się zachowanie kolejności identycznej z kolejnością elementów w strukturze pliku JPK.
        lTbFields.Add("JPK_TypDokumentu")
        lTbFields.Add("JPK_GTU_01")
        lTbFields.Add("JPK_GTU_02")
        lTbFields.Add("JPK_GTU_03")
        lTbFields.Add("JPK_GTU_04")
        lTbFields.Add("JPK_GTU_05")
        lTbFields.Add("JPK_GTU_06")
        lTbFields.Add("JPK_GTU_07")
        lTbFields.Add("JPK_GTU_08")
        lTbFields.Add("JPK_GTU_09")
        lTbFields.Add("JPK_GTU_10")
        lTbFields.Add("JPK_GTU_11")
        lTbFields.Add("JPK_GTU_12")
        lTbFields.Add("JPK_GTU_13")
        lTbFields.Add("JPK_SW")
        lTbFields.Add("JPK_EE")
        lTbFields.Add("JPK_TP")
        lTbFields.Add("JPK_TT_WNT")
        lTbFields.Add("JPK_TT_D")
        lTbFields.Add("JPK_MR_T")
        lTbFields.Add("JPK_MR_UZ")
        lTbFields.Add("JPK_I_42")
        lTbFields.Add("JPK_I_63")
        lTbFields.Add("JPK_B_SPV")
        lTbFields.Add("JPK_B_SPV_DOSTAWA")
        lTbFields.Add("JPK_B_MPV_PROWIZJA")
        lTbFields.Add("JPK_KorektaPodstawyOpodt")
        lTbFields.Add("JPK_WSTO_EE")
        ' A new flag needs a matching entry here, in FillObjectFromDb, in SetSqlParams and in
        ' SetCheckedValue, or the column lists and parameters will no longer line up.
        lTbFields.Add("JPK_IED")
    End Sub

    ''' <summary>
    ''' Expects the row to contain every column listed by SetSqlFields. A missing column makes the
    ''' DataRow indexer throw, and a DBNull value in any column fails the CType conversion, so NULLs
    ''' in these columns are not tolerated.
    ''' </summary>
    Public Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        ' Reads the text column as it is stored. An empty string in the database stays empty here.
        TypDokumentu = CType(lObjRow("JPK_TypDokumentu"), String)
        ' The stored number is converted to the YesNo enum without checking it. A value that
        ' matches no defined member is kept as that raw number.
        GTU_01 = CType(lObjRow("JPK_GTU_01"), CApp.YesNo)
        GTU_02 = CType(lObjRow("JPK_GTU_02"), CApp.YesNo)
        GTU_03 = CType(lObjRow("JPK_GTU_03"), CApp.YesNo)
        GTU_04 = CType(lObjRow("JPK_GTU_04"), CApp.YesNo)
        GTU_05 = CType(lObjRow("JPK_GTU_05"), CApp.YesNo)
        GTU_06 = CType(lObjRow("JPK_GTU_06"), CApp.YesNo)
        GTU_07 = CType(lObjRow("JPK_GTU_07"), CApp.YesNo)
        GTU_08 = CType(lObjRow("JPK_GTU_08"), CApp.YesNo)
        GTU_09 = CType(lObjRow("JPK_GTU_09"), CApp.YesNo)
        GTU_10 = CType(lObjRow("JPK_GTU_10"), CApp.YesNo)
        GTU_11 = CType(lObjRow("JPK_GTU_11"), CApp.YesNo)
        GTU_12 = CType(lObjRow("JPK_GTU_12"), CApp.YesNo)
        GTU_13 = CType(lObjRow("JPK_GTU_13"), CApp.YesNo)
        SW = CType(lObjRow("JPK_SW"), CApp.YesNo)
        EE = CType(lObjRow("JPK_EE"), CApp.YesNo)
        TP = CType(lObjRow("JPK_TP"), CApp.YesNo)
        TT_WNT = CType(lObjRow("JPK_TT_WNT"), CApp.YesNo)
        TT_D = CType(lObjRow("JPK_TT_D"), CApp.YesNo)
        MR_T = CType(lObjRow("JPK_MR_T"), CApp.YesNo)
        MR_UZ = CType(lObjRow("JPK_MR_UZ"), CApp.YesNo)
        I_42 = CType(lObjRow("JPK_I_42"), CApp.YesNo)
        I_63 = CType(lObjRow("JPK_I_63"), CApp.YesNo)
        B_SPV = CType(lObjRow("JPK_B_SPV"), CApp.YesNo)
        B_SPV_DOSTAWA = CType(lObjRow("JPK_B_SPV_DOSTAWA"), CApp.YesNo)
        B_MPV_PROWIZJA = CType(lObjRow("JPK_B_MPV_PROWIZJA"), CApp.YesNo)
        KorektaPodstawyOpodt = CType(lObjRow("JPK_KorektaPodstawyOpodt"), CApp.YesNo)
        WSTO_EE = CType(lObjRow("JPK_WSTO_EE"), CApp.YesNo)
        IED = CType(lObjRow("JPK_IED"), CApp.YesNo)
    End Sub

    ''' <summary>
    ''' Adds one parameter per field, in the same order as SetSqlFields, whatever command type is
    ''' passed. Parameters are appended, so the command's parameter list should not already hold
    ''' these names.
    ''' </summary>
    Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        ' An empty TypDokumentu is sent as an empty string, not as a database NULL.
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_TypDokumentu", TypDokumentu))
        ' The flag is passed as its enum value, so the parameter carries the enum's underlying
        ' number, which is the same form FillObjectFromDb converts back.
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_GTU_01", GTU_01))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_GTU_02", GTU_02))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_GTU_03", GTU_03))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_GTU_04", GTU_04))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_GTU_05", GTU_05))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_GTU_06", GTU_06))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_GTU_07", GTU_07))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_GTU_08", GTU_08))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_GTU_09", GTU_09))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_GTU_10", GTU_10))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_GTU_11", GTU_11))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_GTU_12", GTU_12))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_GTU_13", GTU_13))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_SW", SW))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_EE", EE))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_TP", TP))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_TT_WNT", TT_WNT))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_TT_D", TT_D))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_MR_T", MR_T))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_MR_UZ", MR_UZ))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_I_42", I_42))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_I_63", I_63))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_B_SPV", B_SPV))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_B_SPV_DOSTAWA", B_SPV_DOSTAWA))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_B_MPV_PROWIZJA", B_MPV_PROWIZJA))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_KorektaPodstawyOpodt", KorektaPodstawyOpodt))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_WSTO_EE", WSTO_EE))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JPK_IED", IED))
    End Sub

    ''' <summary>
    ''' Sets the one flag whose field name equals lStrFieldName, comparing with "=" under the file's
    ''' Option Compare setting. For example, ("GTU_05", Yes) changes only GTU_05, while "JPK_GTU_05"
    ''' or an unknown name changes nothing and raises no error.
    ''' </summary>
    Sub SetCheckedValue(ByVal lStrFieldName As String, ByVal lChecked As CApp.YesNo)
        ' Every check below runs in turn with no early exit. Because the names are distinct, at
        ' most one field is assigned per call.
        If lStrFieldName = "GTU_01" Then GTU_01 = lChecked
        If lStrFieldName = "GTU_02" Then GTU_02 = lChecked
        If lStrFieldName = "GTU_03" Then GTU_03 = lChecked
        If lStrFieldName = "GTU_04" Then GTU_04 = lChecked
        If lStrFieldName = "GTU_05" Then GTU_05 = lChecked
        If lStrFieldName = "GTU_06" Then GTU_06 = lChecked
        If lStrFieldName = "GTU_07" Then GTU_07 = lChecked
        If lStrFieldName = "GTU_08" Then GTU_08 = lChecked
        If lStrFieldName = "GTU_09" Then GTU_09 = lChecked
        If lStrFieldName = "GTU_10" Then GTU_10 = lChecked
        If lStrFieldName = "GTU_11" Then GTU_11 = lChecked
        If lStrFieldName = "GTU_12" Then GTU_12 = lChecked
        If lStrFieldName = "GTU_13" Then GTU_13 = lChecked
        If lStrFieldName = "SW" Then SW = lChecked
        If lStrFieldName = "EE" Then EE = lChecked
        If lStrFieldName = "TP" Then TP = lChecked
        If lStrFieldName = "TT_WNT" Then TT_WNT = lChecked
        If lStrFieldName = "TT_D" Then TT_D = lChecked
        If lStrFieldName = "MR_T" Then MR_T = lChecked
        If lStrFieldName = "MR_UZ" Then MR_UZ = lChecked
        If lStrFieldName = "I_42" Then I_42 = lChecked
        If lStrFieldName = "I_63" Then I_63 = lChecked
        If lStrFieldName = "B_SPV" Then B_SPV = lChecked
        If lStrFieldName = "B_SPV_DOSTAWA" Then B_SPV_DOSTAWA = lChecked
        If lStrFieldName = "B_MPV_PROWIZJA" Then B_MPV_PROWIZJA = lChecked
        If lStrFieldName = "KorektaPodstawyOpodt" Then KorektaPodstawyOpodt = lChecked
        If lStrFieldName = "WSTO_EE" Then WSTO_EE = lChecked
        ' The last name handled. TypDokumentu has no entry, so passing "TypDokumentu" leaves every
        ' field unchanged.
        If lStrFieldName = "IED" Then IED = lChecked
    End Sub
End Class
