''' <summary>
''' Reads a comma-separated Pekao Collect statement into CImportWbFileRow entries. The first row is
''' a header that supplies the main account number and the statement date; the date is stored in
''' mvarData and copied to every entry. The body rows lie between the header and the last row. Each
''' 19-field body row has its identifier resolved by GetNrRachunku to a virtual account under that
''' main account. IsValidFileRow then decides whether the entry goes into mvarFileRows or only into
''' InfoList as a warning, and any exception ends the import as a failed CRet carrying its message.
''' </summary>
Public NotInheritable Class CImportWbFilePekaoCollect
    Inherits CImportWbFile

    Public Sub New(ByVal lObjImportWb As CImportWb)
        MyBase.New(lObjImportWb)
    End Sub

    Protected Overrides Function CreateZapisy(ByVal lFileRows() As String) As CRet

        Dim lRet As New CRet

        Dim lStrLine As String = ""
        Dim lStrColl() As String = Nothing

        Dim lFileRow As CImportWbFileRow = Nothing
        Dim lRetIsValidRow As CRet

        Dim lIntI As Integer

        Dim lObjRachunkiWirtualne As New CBaseRachunekWirtualny

        Dim lIntNrKlienta As Integer = 0
        Dim lStrNrRachunkuGlownego As String = ""
        Try
            mvarFileRows = New Collection

            ' At least two rows are needed. An empty array has an upper bound of -1 and also fails
            ' here.
            If lFileRows.GetUpperBound(0) < 1 Then
                Throw New Exception("Błędny format pliku!")
            End If

            lStrColl = Split(lFileRows(0), ",")
            lStrNrRachunkuGlownego = Right(lStrColl(1), 26)

            ' Field 3 of the header is read as yyyyMMdd and rebuilt as yyyy-MM-dd for CDate. A
            ' value that CDate cannot parse ends the import.
            Dim lDData As Date = CDate(Mid(lStrColl(3), 1, 4) & "-" & Mid(lStrColl(3), 5, 2) & "-" & Mid(lStrColl(3), 7, 2))
            mvarData = lDData

            ' Index 0 (the header) and the last row are excluded, so a file with exactly two rows
            ' returns success with no entries.
            For lIntI = lFileRows.GetLowerBound(0) + 1 To lFileRows.GetUpperBound(0) - 1
                lStrLine = lFileRows(lIntI)
                lStrColl = Split(lStrLine, ",")
                ' Rows with any other field count are skipped without a warning. Split ignores
                ' quoting, so a comma inside a value also changes the count.
                If lStrColl.GetLength(0) = 19 Then
                    lFileRow = New CImportWbFileRow
                    lFileRow.DataDokumentu = lDData
                    lFileRow.NrRachunkuGlownego = lStrNrRachunkuGlownego

                    lFileRow.Identyfikator = GetNrRachunku(Trim(lStrColl(12)), lFileRow.NrRachunkuGlownego)
                    ' Whatever PVToDecimal returns is divided by 100; for example, 12345 becomes
                    ' 123.45.
                    lFileRow.Kwota = PVToDecimal(lStrColl(3), 2) / 100
                    lFileRow.NrRachunkuWplacajacego = Right(lStrColl(2), 26)
                    lFileRow.Opis = Trim(lStrColl(14))
                    ' Fields 15 to 17 are appended only when non-blank, so "A", "" and "C" in
                    ' fields 14 to 16 give "A,C".
                    If Trim(lStrColl(15)) <> "" Then lFileRow.Opis += "," & Trim(lStrColl(15))
                    If Trim(lStrColl(16)) <> "" Then lFileRow.Opis += "," & Trim(lStrColl(16))
                    If Trim(lStrColl(17)) <> "" Then lFileRow.Opis += "," & Trim(lStrColl(17))

                    lFileRow.Wplacajacy = Trim(lStrColl(6))
                    If Trim(lStrColl(7)) <> "" Then lFileRow.Wplacajacy += "," & Trim(lStrColl(7))
                    If Trim(lStrColl(8)) <> "" Then lFileRow.Wplacajacy += "," & Trim(lStrColl(8))

                    lRetIsValidRow = IsValidFileRow(lFileRow)
                    If lRetIsValidRow.BResult Then
                        mvarFileRows.Add(lFileRow)
                    Else
                        ' The row number is 1-based (lIntI + 1), and raw field 15 is included
                        ' beside the amount and description.
                        InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & lIntI + 1 & "; " & Trim(lStrColl(15)) & "; Kwota=" & lFileRow.Kwota & "; Nr rach. głównego=" & lFileRow.NrRachunkuGlownego & "; Opis=" & lFileRow.Opis))
                    End If
                End If
            Next

        Catch lObjException As Exception
            lRet = New CRet(False, lObjException.Message)
        End Try

        Return lRet

    End Function
    ''' <summary>
    ''' Finds a 26-character virtual account under the given main account whose ending equals
    ''' lStrID. Returns an empty string when lStrID is empty, nothing matches or the query fails,
    ''' because the error is swallowed. Quotes are doubled before being put into the SQL text.
    ''' </summary>
    Private Function GetNrRachunku(ByVal lStrID As String, ByVal lStrNrRachunkuGlownego As String) As String
        Dim lStrNrRachunkuWirtualnego As String = ""

        If lStrID = "" Then Return lStrNrRachunkuWirtualnego

        Try
            lStrNrRachunkuWirtualnego = Convert.ToString(ObjApp.Db.ExecuteScalar("SELECT tbRachunkiBankowePozycjiSlownika.NrRachunku FROM  tbRachunkiBankowePozycjiSlownika INNER JOIN tbRachunkiBankowe ON tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego = tbRachunkiBankowe.Id WHERE (RIGHT(tbRachunkiBankowePozycjiSlownika.NrRachunku, " & Len(lStrID) & ") = '" & Replace(lStrID, "'", "''") & "') AND (LEN(tbRachunkiBankowePozycjiSlownika.NrRachunku) = 26) AND (tbRachunkiBankowe.NrRachunkuGl = '" & Replace(lStrNrRachunkuGlownego, "'", "''") & "')"))
        Catch lObjException As Exception
        End Try

        Return lStrNrRachunkuWirtualnego

    End Function
    ''' <summary>
    ''' An entry is kept only when it has a positive amount and a 26-character identifier, so rows
    ''' whose account lookup returned an empty string are rejected.
    ''' </summary>
    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet

        Dim lBIsValidRow As Boolean = True

        If lObjFileRow.Kwota <= 0 Then
            lBIsValidRow = False
        End If

        If Len(lObjFileRow.Identyfikator) <> 26 Then
            lBIsValidRow = False
        End If

        Return New CRet(lBIsValidRow)


    End Function


End Class
