''' <summary>
''' Reads a semicolon-separated SGB operation history into CImportWbFileRow entries after stripping
''' every double quote. Empty lines are ignored, while any other line with fewer than 15 fields
''' throws and ends the whole import as a failed CRet. Each line supplies its own document date,
''' main account, payer account, operation type, amount, description and payer, and mvarData keeps
''' the date of the last line read. Entries with a positive amount go into mvarFileRows, and the
''' rest are reported in InfoList as warnings.
''' </summary>
Public Class CImportWbFileSGBHistoriaOperacji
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

        Dim lStrNrKlienta As String = ""

        Dim lIntNrKlienta As Integer = 0
        Dim lIntNrKlientaStart As Integer = 0
        Dim lIntNrKlientaEnd As Integer = 0

        Dim lObjRachunkiWirtualne As New CBaseRachunekWirtualny

        Dim lBnOkres As Integer = 0
        Try
            mvarFileRows = New Collection

            For lIntI = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)
                lStrLine = lFileRows(lIntI)
                lFileRows(lIntI) = lStrLine.Replace("""", "")
            Next

            For lIntI = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)

                lStrLine = lFileRows(lIntI)

                ' Empty lines are skipped. Any other line with fewer than 15 fields aborts the
                ' whole file.
                If lStrLine <> "" Then

                    lStrColl = Split(lStrLine, ";")

                    If lStrColl.GetLength(0) < 15 Then
                        Throw New Exception("Błędna ilość pól w wierszu! Oczekiwano 15.")
                    End If


                    ' The last 10 characters of field 0 must form a date that CDate accepts;
                    ' otherwise the exception ends the import.
                    mvarData = CDate(Right(lStrColl(0), 10))

                    If lStrColl.GetLength(0) >= 14 Then

                        lFileRow = New CImportWbFileRow
                        lFileRow.DataDokumentu = CDate(Right(lStrColl(0), 10))
                        ' Account numbers keep only their last 26 characters, so longer values
                        ' lose their leading characters.
                        lFileRow.NrRachunkuGlownego = Right(lStrColl(13), 26)
                        lFileRow.NrRachunkuWplacajacego = Right(lStrColl(14), 26)
                        ' Only the exact value C marks a deposit. Every other value, including an
                        ' empty one, is treated as a withdrawal.
                        Select Case lStrColl(3)
                            Case "C"
                                lFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wplata
                            Case Else
                                lFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wyplata
                        End Select
                        ' The dot in field 2 is replaced with a comma before PVToDecimal, so 12.50
                        ' becomes 12,50. Unlike the other importers, the result is not divided by
                        ' 100.
                        lFileRow.Kwota = PVToDecimal(lStrColl(2).Replace(".", ","), 2)
                        lFileRow.Opis = Trim(lStrColl(9))
                        ' Fields 9 to 12 are joined with no separator, so ab and cd give abcd. The
                        ' result is then trimmed and cut to 150 characters.
                        lFileRow.Opis += Trim(lStrColl(10))
                        lFileRow.Opis += Trim(lStrColl(11))
                        lFileRow.Opis += Trim(lStrColl(12))

                        lFileRow.Opis = Left(Trim(lFileRow.Opis), 150)
                        lFileRow.Wplacajacy = Trim(lStrColl(5))
                        ' Payer fields 5 to 8 are joined the same way but are not shortened.
                        lFileRow.Wplacajacy += Trim(lStrColl(6))
                        lFileRow.Wplacajacy += Trim(lStrColl(7))
                        lFileRow.Wplacajacy += Trim(lStrColl(8))

                        lRetIsValidRow = IsValidFileRow(lFileRow)
                        If lRetIsValidRow.BResult Then
                            mvarFileRows.Add(lFileRow)
                        Else
                            ' The row number is 1-based (lIntI + 1).
                            InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & lIntI + 1 & "; Kwota=" & lFileRow.Kwota & "; Nr rach. głównego=" & lFileRow.NrRachunkuGlownego & "; Opis=" & lFileRow.Opis))
                        End If
                    End If
                End If
            Next

        Catch lObjException As Exception
            ' When a later line throws, rows already added to mvarFileRows and the last mvarData
            ' stay in place.
            lRet = New CRet(False, lObjException.Message)
        End Try

        Return lRet

    End Function
    Private Function GetNrRachunku(ByVal lStrID As String, ByVal lStrNrRachunkuGlownego As String) As String
        Dim lStrNrRachunkuWirtualnego As String = ""

        Try
            If lStrID <> "" Then
                lStrNrRachunkuWirtualnego = Convert.ToString(ObjApp.Db.ExecuteScalar("SELECT tbRachunkiBankowePozycjiSlownika.NrRachunku FROM  tbRachunkiBankowePozycjiSlownika INNER JOIN tbRachunkiBankowe ON tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego = tbRachunkiBankowe.Id WHERE (RIGHT(tbRachunkiBankowePozycjiSlownika.NrRachunku, " & Len(lStrID) & ") = '" & Replace(lStrID, "'", "''") & "') AND (LEN(tbRachunkiBankowePozycjiSlownika.NrRachunku) = 26) AND (tbRachunkiBankowe.NrRachunkuGl = '" & Replace(lStrNrRachunkuGlownego, "'", "''") & "')"))
            End If
        Catch lObjException As Exception
        End Try

        Return lStrNrRachunkuWirtualnego

    End Function
    ''' <summary>
    ''' Only the amount is checked. The operation type plays no part, so withdrawals with a positive
    ''' amount are kept too, and Identyfikator, which this class never sets, is not tested.
    ''' </summary>
    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet

        Dim lBIsValidRow As Boolean = True

        If lObjFileRow.Kwota <= 0 Then
            lBIsValidRow = False
        End If

        Return New CRet(lBIsValidRow)


    End Function

End Class
