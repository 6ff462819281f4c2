' Copies user accounts, security roles and user-to-role links from a source database into the
' destination database, and opens a source connection for the opening-balance imports. Each Import
' function walks a DataTable row by row, builds a new object bound to the destination CDb, saves
' it, and records the source Id against the newly saved Id in a COldNewItemsCollection. The first
' failed Save stops that loop. Users and roles need their mappings recorded before
' ImportUsersSecurityRoles runs, because it resolves both of its foreign keys through those
' mappings. Each Akt function opens its own source connection for one call and closes it
' afterwards if it is still open.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient

Partial Public Class CImportFromLastYear

    ''' <summary>
    ''' Progress callback shape: a percentage and a status text.
    ''' </summary>
    Public Delegate Sub StatusEventHandler(lPercent As Short, lStrStatusText As String)



    ''' <summary>
    ''' Recreates user-role links: each row's UserId is translated through the user mapping in
    ''' lObjOldNewItems, and the role id is translated through lObjOldNewAllItems. Returns the CRet
    ''' of the last Save, so a failed save ends the loop and its result reaches the caller.
    ''' </summary>
    Private Function ImportUsersSecurityRoles(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet

        Dim lObjUserSecurityRole As CUserSecurityRole = Nothing
        Dim lObjDataRow As DataRow = Nothing
        Dim lObjOldNewItem As COldNewItem = Nothing

        For Each lObjDataRow In lObjDataTable.Rows

            lObjOldNewItem = lObjOldNewItems.GetItem("CUser", lObjDataRow("UserId"), COldNewItemsCollection.IdType.OldId)

            ' Nothing here means the source user has no mapping, so the link row is skipped
            ' silently rather than failing the import.
            If Not IsNothing(lObjOldNewItem) Then

                lObjUserSecurityRole = Nothing
                lObjUserSecurityRole = New CUserSecurityRole(lObjDstDb)
                ' Parent is filled by the user's new Id, so the saved link points at the
                ' destination user row, not the source one.
                lObjUserSecurityRole.Parent = New CUser(lObjDstDb)
                lObjUserSecurityRole.Parent.Fill(lObjOldNewItem.NewId)

                lObjOldNewItem = lObjOldNewAllItems.GetItemByOldId("CSecurityRole", lObjDataRow("SecurityRoleId"))

                lObjUserSecurityRole.SecurityRole = New CSecurityRole(lObjDstDb)
                lObjUserSecurityRole.SecurityRole.Fill(lObjOldNewItem.NewId)

                lObjUserSecurityRole.AllowView = lObjDataRow("AllowView")
                lObjUserSecurityRole.AllowAdd = lObjDataRow("AllowAdd")
                lObjUserSecurityRole.AllowUpdate = lObjDataRow("AllowUpdate")
                lObjUserSecurityRole.AllowDelete = lObjDataRow("AllowDelete")
                lObjUserSecurityRole.AllUsers = lObjDataRow("AllUsers")

                lRet = lObjUserSecurityRole.Save()

                If lRet.BResult = True Then

                    ' Records the link's own mapping, e.g. source link 7 saved as 31 is stored
                    ' under key CUserSecurityRole_7.
                    Call lObjOldNewItems.AddItem("CUserSecurityRole", lObjDataRow("Id"), lObjUserSecurityRole.Id)

                Else
                    Exit For
                End If
            End If
        Next

        Return lRet

    End Function


    ''' <summary>
    ''' Creates one destination user per source row and maps old to new Id under the name CUser;
    ''' ImportUsersSecurityRoles depends on this mapping.
    ''' </summary>
    Private Function ImportUsers(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet
        Dim lObjUser As CUser
        Dim lObjDataRow As DataRow
        Dim lObjSimpleCr As New CSimpleCr

        For Each lObjDataRow In lObjDataTable.Rows

            lObjUser = Nothing
            lObjUser = New CUser(lObjDstDb)

            ' A DBNull password becomes an empty string; otherwise the stored value is decrypted
            ' with CSimpleCr before it is assigned.
            If IsDBNull(lObjDataRow("Haslo")) Then
                lObjUser.Haslo = ""
            Else


                lObjUser.Haslo = lObjSimpleCr.DeCrypt(lObjDataRow("Haslo"))
            End If

            lObjUser.Nazwa = lObjDataRow("Nazwa")
            lObjUser.Nazwisko = lObjDataRow("Nazwisko")
            lObjUser.Imie = lObjDataRow("Imie")
            lObjUser.Opis = lObjDataRow("Opis")

            lObjUser.Stanowisko = lObjDataRow("Stanowisko")

            lObjUser.SmtpAuthentication = lObjDataRow("SmtpAuthentication")
            lObjUser.SmtpAutoStopka = lObjDataRow("SmtpAutoStopka")
            lObjUser.SmtpBCCEmail = lObjDataRow("SmtpBCCEmail")
            lObjUser.SmtpHost = lObjDataRow("SmtpHost")
            lObjUser.SmtpPassword = lObjDataRow("SmtpPassword")
            lObjUser.SmtpPort = lObjDataRow("SmtpPort")
            lObjUser.SmtpUserEmail = lObjDataRow("SmtpUserEmail")
            lObjUser.SmtpUserName = lObjDataRow("SmtpUserName")
            lObjUser.SmtpSsl = lObjDataRow("SmtpSsl")
            ' Apart from Haslo, SmtpStopka is the only column here checked for DBNull; the rest
            ' are assigned straight from the row.
            If IsDBNull(lObjDataRow("SmtpStopka")) = False Then
                lObjUser.SmtpStopka = lObjDataRow("SmtpStopka")
            Else
                lObjUser.SmtpStopka = ""
            End If


            lObjUser.KsefLoginType = lObjDataRow("KsefLoginType")
            lObjUser.KsefToken = lObjDataRow("KsefToken")
            lObjUser.KsefRefreshToken = lObjDataRow("KsefRefreshToken")
            lObjUser.KsefRefreshTokenValidUntil = lObjDataRow("KsefRefreshTokenValidUntil")
            lObjUser.XadesPersonalCertName = lObjDataRow("XadesPersonalCertName")

            lRet = lObjUser.Save()

            If lRet.BResult = True Then

                Call lObjOldNewItems.AddItem("CUser", lObjDataRow("Id"), lObjUser.Id)

            Else
                ' Stops at the first failed save; users saved before it stay in the destination
                ' with their mappings recorded.
                Exit For
            End If

        Next

        Return lRet

    End Function


    ''' <summary>
    ''' Copies only RoleValue, Nazwa and Opis, so each role gets a fresh Id from the destination
    ''' Save, mapped under CSecurityRole.
    ''' </summary>
    Private Function ImportSecurityRoles(ByVal lObjDstDb As CDb, ByVal lObjDataTable As DataTable, ByVal lObjOldNewItems As COldNewItemsCollection) As CRet
        Dim lRet As New CRet
        Dim lObjSecurityRole As CSecurityRole
        Dim lObjDataRow As DataRow

        For Each lObjDataRow In lObjDataTable.Rows

            lObjSecurityRole = Nothing
            lObjSecurityRole = New CSecurityRole(lObjDstDb)

            lObjSecurityRole.RoleValue = lObjDataRow("RoleValue")
            lObjSecurityRole.Nazwa = lObjDataRow("Nazwa")
            lObjSecurityRole.Opis = lObjDataRow("Opis")

            lRet = lObjSecurityRole.Save()

            If lRet.BResult = True Then
                Call lObjOldNewItems.AddItem("CSecurityRole", lObjDataRow("Id"), lObjSecurityRole.Id)
            Else
                Exit For
            End If

        Next

        Return lRet

    End Function


    ''' <summary>
    ''' Opens the source database described by lObjSrcLogOnInfo and hands both databases to
    ''' ImportBoMiernikow; any exception becomes a failed CRet carrying its message.
    ''' </summary>
    Friend Function AktBoMiernikow(ByVal lObjDstDb As CDb, ByVal lObjSrcLogOnInfo As CLogOnInfo) As CRet
        Dim lRet As New CRet
        Dim lObjSrcDb As New CDb

        Try
            lRet = lObjSrcDb.OpenSqlConnection(lObjSrcLogOnInfo)
            If lRet.BResult = True Then
                lRet = ImportBoMiernikow(lObjDstDb, lObjSrcDb)
            End If
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        End Try

        ' Placed after the Try so the connection is released after success and after an exception
        ' alike.
        If lObjSrcDb.Connected Then
            lObjSrcDb.CloseSqlConnection()
        End If
        lObjSrcDb = Nothing

        Return lRet

    End Function


    ''' <summary>
    ''' Same pattern, passing the problems collection, both flags and the optional account number
    ''' through to ImportBoEwKs.
    ''' </summary>
    Friend Function AktBoKontKs(ByVal lObjDstDb As CDb, ByVal lObjSrcLogOnInfo As CLogOnInfo, ByVal lObjProblems As Collection, ByVal lRozrachunkowe As Boolean, ByVal lBDokumentami As Boolean, Optional ByVal lStrNrKontaValue As String = "") As CRet
        Dim lRet As New CRet
        Dim lObjSrcDb As New CDb

        Try
            lRet = lObjSrcDb.OpenSqlConnection(lObjSrcLogOnInfo)
            If lRet.BResult = True Then
                lRet = ImportBoEwKs(lObjDstDb, lObjSrcDb, lObjProblems, lRozrachunkowe, lBDokumentami, lStrNrKontaValue)
            End If
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        End Try

        If lObjSrcDb.Connected Then
            lObjSrcDb.CloseSqlConnection()
        End If
        lObjSrcDb = Nothing

        Return lRet

    End Function


    ''' <summary>
    ''' Same pattern for ImportBoEwPoza, without the document flag or account number.
    ''' </summary>
    Friend Function AktBoKontPoza(ByVal lObjDstDb As CDb, ByVal lObjSrcLogOnInfo As CLogOnInfo, ByVal lObjProblems As Collection, ByVal lRozrachunkowe As Boolean) As CRet
        Dim lRet As New CRet
        Dim lObjSrcDb As New CDb

        Try
            lRet = lObjSrcDb.OpenSqlConnection(lObjSrcLogOnInfo)
            If lRet.BResult = True Then
                lRet = ImportBoEwPoza(lObjDstDb, lObjSrcDb, lObjProblems, lRozrachunkowe)
            End If
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        End Try

        If lObjSrcDb.Connected Then
            lObjSrcDb.CloseSqlConnection()
        End If
        lObjSrcDb = Nothing

        Return lRet

    End Function

End Class
