Imports Xunit

' Users' security roles, operation results and the program's collections: the core classes every job
' leans on. Objects of the database classes take their CDb from MdlMain.ObjApp, so the class sits in
' the shared "App" collection.
<Collection("App")>
Public Class CoreTests

    Public Sub New()
        If IsNothing(MdlMain.ObjApp) Then MdlMain.ObjApp = New CApp
    End Sub

    ' A role granted as frmUserSecurityRoles.BtAddRole_Click grants it, on a user not yet saved (Id 0),
    ' whose role list therefore reads nothing from the database.
    Private Shared Sub Grant(lObjUser As CUser, lRoleValue As CSecurityRoles.eRoleValue, lView As CApp.YesNo, lAdd As CApp.YesNo, lAllUsers As CApp.YesNo)
        Dim lObjRole As New CUserSecurityRole
        lObjRole.SecurityRole = New CSecurityRole(lRoleValue, lRoleValue.ToString, "")
        lObjRole.AllowView = lView
        lObjRole.AllowAdd = lAdd
        lObjRole.AllUsers = lAllUsers
        lObjUser.SecurityRoles.Add(lObjRole)
    End Sub

    <Fact>
    Public Sub RoleGrantsOnlyItsFlagsAndScope()
        Dim lObjUser As New CUser
        Grant(lObjUser, CSecurityRoles.eRoleValue.DokumentyKsiegowe, CApp.YesNo.Yes, CApp.YesNo.No, CApp.YesNo.No)

        Assert.True(lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe))
        Assert.True(lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.AllowView))
        Assert.False(lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.AllowAdd))
        Assert.False(lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.AllowAll))
        ' Own records only: the AllUsers scope is refused, the OnlyThisUser scope allowed.
        Assert.False(lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.AllUsers))
        Assert.True(lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.OnlyThisUser))
        ' A role the user lacks, and the administrator's role, are not granted by another role.
        Assert.Null(lObjUser.GetUserSecurityRole(CSecurityRoles.eRoleValue.Slowniki))
        Assert.False(lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Slowniki))
        Assert.False(lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Admin))
    End Sub

    <Fact>
    Public Sub AdminRoleAllowsEverything()
        Dim lObjUser As New CUser
        Grant(lObjUser, CSecurityRoles.eRoleValue.Slowniki, CApp.YesNo.No, CApp.YesNo.No, CApp.YesNo.No)
        Grant(lObjUser, CSecurityRoles.eRoleValue.Admin, CApp.YesNo.No, CApp.YesNo.No, CApp.YesNo.No)

        ' The admin role stands for every role, also one the user holds with lesser rights.
        Assert.Equal(CSecurityRoles.eRoleValue.Admin, lObjUser.GetUserSecurityRole(CSecurityRoles.eRoleValue.Slowniki).SecurityRole.RoleValue)
        Assert.True(lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Slowniki, CUserSecurityRole.eRoleType.AllowDelete, CUserSecurityRole.eRoleApply.AllUsers))
        Assert.True(lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.AllowAll))
        Assert.True(lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Admin))
    End Sub

    <Fact>
    Public Sub RetMessagesByPosition()
        Dim lRet As New CRet(False, "Błąd zapisu")
        ' Message 0 is the description, read the same by every name the callers use.
        Assert.Equal("Błąd zapisu", lRet(0))
        Assert.Equal("Błąd zapisu", lRet.GetMsg(0))
        Assert.Equal("Błąd zapisu", lRet.ArrStrMsg(0))
        Assert.Equal("Błąd zapisu", lRet.GetValue(0))
        Assert.Equal("Błąd zapisu", lRet.StrResLst(0))
        Assert.Equal("Błąd zapisu", lRet.Data(0))
        ' Set as CTxtImportFileAlreTraKsiegi01 and CBaseWbAuto set it.
        lRet.SetValueInfoPart(0, lRet(0) & " Wiersz: 3")
        Assert.Equal("Błąd zapisu Wiersz: 3", lRet.Description)
        lRet(0) = "Inny"
        Assert.Equal("Inny", lRet.Description)
        ' Info items follow from 1; Description(n) appends the first n of them.
        lRet.AddInfoItem(CInfoListItem.eInfoType.Info, "A")
        lRet.AddInfoItem(CInfoListItem.eInfoType.Info, "B")
        Assert.Equal("B", lRet(2))
        Assert.Equal("Inny Informacje dodatkowe: A", lRet.Description(1))
    End Sub

    <Fact>
    Public Sub RetInfoItemBladMarksFailure()
        Dim lRet As New CRet
        Assert.True(lRet.BResult)
        lRet.AddInfoItem(CInfoListItem.eInfoType.Info, "Wykonano.")
        Assert.True(lRet.BResult)
        lRet.AddInfoItemBlad("Błąd raportu.")
        Assert.False(lRet.BResult)
        Assert.Equal("Wykonano.Błąd raportu.", lRet.InfoItemsAsString(5))
        Assert.Equal("Wykonano.", lRet.InfoItemsAsString(1))
    End Sub

    ' CUniList.GetRetValues adds every value under the one field name; frmZmianaSkladnika pairs the
    ' returned lists by position from 0.
    <Fact>
    Public Sub CollectionKeepsRepeatedNamesByPosition()
        Dim lTable As New DataTable
        lTable.Columns.Add("Id", GetType(Integer))
        lTable.Columns.Add("Nazwa", GetType(String))
        Dim lObjUniList As New CUniList
        lObjUniList.RetDataRows = New CCollection
        lObjUniList.RetDataRows.Add(lTable.Rows.Add(7, "Woda"))
        lObjUniList.RetDataRows.Add(lTable.Rows.Add(9, "Gaz"))

        Dim lIds As CCollection = lObjUniList.GetRetValues("Id")
        Dim lNazwy As CCollection = lObjUniList.GetRetValues("Nazwa")
        Assert.Equal(2, lIds.Count)
        Assert.Equal("7", lIds(0))
        Assert.Equal("Gaz", lNazwy(1))
    End Sub

    ' As frmBaseReport keeps reports (CApp.CollCrpReports) and FrmGlosyAllLista counts votes.
    <Fact>
    Public Sub NameValueCollectionByNameAndPosition()
        Dim lColl As New CCollNameValueObject
        Assert.Null(lColl("CReportA"))
        lColl.Add("CReportA", 1)
        lColl.Add("CReportB", 2)
        Assert.True(lColl.Contains("CReportB"))
        Assert.False(lColl.Contains("CReportC"))
        lColl("CReportA") = 5
        Assert.Equal(5, lColl("CReportA"))
        Assert.Equal(5, lColl(0))
        Assert.Equal(2, lColl(1))
    End Sub

    ' Attachments opened for viewing (frmPrzesylkaEmail, frmGlosowanie and others) go to temp files
    ' named by CTempFile; two opened in the same second keep their own contents.
    <Fact>
    Public Sub TempFilesMadeTogetherKeepTheirOwnBytes()
        Dim lFirst As New CTempFile(New Byte() {1, 2, 3}, ".bin")
        Dim lSecond As New CTempFile(New Byte() {9}, ".bin")
        Try
            Assert.Equal(New Byte() {1, 2, 3}, lFirst.Bytes)
            Assert.Equal(New Byte() {9}, lSecond.Bytes)
        Finally
            IO.File.Delete(lFirst.TempPathAndFileName)
            IO.File.Delete(lSecond.TempPathAndFileName)
        End Try
    End Sub

    ' A query on CSqlConnection (the connection of the SQL Server folder browser, CServerFolder) whose
    ' server is not reached comes back as Nothing, not as an empty table that reads as "no rows".
    <Fact>
    Public Sub SqlConnectionQueryErrorIsNotAnEmptyTable()
        Dim lDb As New CSqlConnection(New CLogOnInfo)
        lDb.Cnn.ConnectionString = "data source=127.0.0.1,1;initial catalog=master;user id=sa;password=x;Connect Timeout=1"
        Assert.Null(lDb.GetDataTableBySql("SELECT name FROM sys.databases"))
    End Sub

End Class
