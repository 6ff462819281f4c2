''' <summary>
''' Imports a header row with the main account and date, then detail rows whose identifier is looked
''' up in the database.
''' </summary>
Public Class CImportWbFileBph01
    Inherits torlerel.CImportWbFile

    Public Sub New(ByVal lObjImportWb As CImportWb)
        MyBase.New(lObjImportWb)
    End Sub
    Protected Overrides Function CreateZapisy(ByVal lFileRows() As String) As CRet

        Dim lRet As New CRet

        ' Logical line
        Dim lStr As String = ""
        ' Items in logical line
        Dim lArrayDataOfLineItems() As String
        ' Pojedyncza pozycja dowodu
        Dim lObjImportWbFileDow As CImportWbFileRow
        ' Pozycja dowodu przekazana do obiektu REC
        Dim lObjFileRowsInfo As CRet
        Dim i As Integer
        Dim lStrNrRachunkuGlownego As String = ""
        Dim lStrDataKsiazki As String = ""
        Dim lStrNrSwift As String = ""

        Try
            mvarFileRows = New Collection

            For i = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)

                ' A line shorter than two characters ends the reading; later lines are ignored.
                lStr = lFileRows(i)
                ' Jeżeli koniec wyciagu to
                If Len(lStr) < 2 Then
                    Exit For
                End If
                lStr = lStr.Replace("""", "")

                ' The first row must have at least 5 fields; the last 26 characters of field 3
                ' give the main account and field 2, read as YYYYMMDD, the date. A bad date aborts
                ' the import.
                lArrayDataOfLineItems = Split(lStr, ",")

                ' Jeżeli wiersz pierwszy to
                If i = 0 Then
                    ' Sprawdzamy ilość pól, waliduacja pola z numerem rachunku głównego
                    If lArrayDataOfLineItems.GetLength(0) < 5 Then
                        Throw New Exception("Błędny pierwszy wiersz wyciągu!")
                    Else
                        ' Przepisanie numeru rachunku
                        lStrNrRachunkuGlownego = Right(Trim(lArrayDataOfLineItems(2)), 26)
                        ' Przepisanie daty księgi
                        Try
                            mvarData = CDate(Mid(lArrayDataOfLineItems(1), 1, 4) & "-" & Mid(lArrayDataOfLineItems(1), 5, 2) & "-" & Mid(lArrayDataOfLineItems(1), 7, 2))
                        Catch ex As Exception
                            Throw New Exception("Błędna data wyciągu!")
                        End Try
                    End If
                Else
                    ' The last array element is never imported.
                    If i = lFileRows.GetUpperBound(0) Then
                        Exit For
                    End If

                    ' Detail rows need exactly 12 fields and a numeric amount in field 6, in
                    ' hundredths; other rows are skipped silently.
                    If lArrayDataOfLineItems.GetLength(0) = 12 Then
                        ' walidacja kolum 6 czy w wierszu numerycznie jest kwota
                        If IsNumeric(lArrayDataOfLineItems(5)) Then
                            lObjImportWbFileDow = New CImportWbFileRow

                            lObjImportWbFileDow.NrRachunkuGlownego = lStrNrRachunkuGlownego

                            ' Wplacajacy tylko 26 cyfr nr rachunku
                            lObjImportWbFileDow.NrRachunkuWplacajacego = Right(Trim(lArrayDataOfLineItems(4)), 26)


                            lObjImportWbFileDow.DataDokumentu = mvarData

                            ' Field 4 is completed to a full account number from the dictionary
                            ' accounts.
                            lObjImportWbFileDow.Identyfikator = GetNrRachunku(Trim(lArrayDataOfLineItems(3)), lObjImportWbFileDow.NrRachunkuGlownego)
                            lObjImportWbFileDow.Kwota = PVToDecimal(lArrayDataOfLineItems(5), 2) / 100

                            lObjImportWbFileDow.Opis = Left(Trim(lArrayDataOfLineItems(8)) & ";" & Trim(lArrayDataOfLineItems(9)), 150)

                            lObjImportWbFileDow.Wplacajacy = Trim(lArrayDataOfLineItems(9))

                            lObjFileRowsInfo = IsValidFileRow(lObjImportWbFileDow)

                            If lObjFileRowsInfo.BResult Then
                                mvarFileRows.Add(lObjImportWbFileDow)
                            End If
                        End If

                    End If
                End If
            Next
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        End Try
        Return lRet
    End Function
    ''' <summary>
    ''' Returns the 26-character dictionary account number ending in lStrID under a bank account
    ''' with the given main number, e.g. ID "4567" matches one ending in "4567". Returns an empty
    ''' string when lStrID is empty, nothing is found or the query fails.
    ''' </summary>
    Private Function GetNrRachunku(ByVal lStrID As String, lStrNrRachunkuGlownego As String) As String
        Dim lstrTmp As String = ""
        If lStrID = "" Then Return lstrTmp
        Try
            lstrTmp = Convert.ToString(ObjApp.Db.ExecuteScalar("SELECT tbRachunkiBankowePozycjiSlownika.NrRachunku FROM  tbRachunkiBankowePozycjiSlownika INNER JOIN tbRachunkiBankowe ON tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego = tbRachunkiBankowe.Id WHERE (RIGHT(tbRachunkiBankowePozycjiSlownika.NrRachunku, " & Len(lStrID) & ") = '" & Replace(lStrID, "'", "''") & "') AND (LEN(tbRachunkiBankowePozycjiSlownika.NrRachunku) = 26) AND (tbRachunkiBankowe.NrRachunkuGl = '" & Replace(lStrNrRachunkuGlownego, "'", "''") & "')"))
        Catch ex As Exception

        End Try
        Return lstrTmp
    End Function

    ''' <summary>
    ''' Only the amount is checked, so a row whose identifier lookup found nothing is still kept.
    ''' </summary>
    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet
        Dim lRetVal As Boolean = True
        ' Jezeli kwota jest mniejsza od zera to plik nie kwalifikuje
        ' sie do importu
        If lObjFileRow.Kwota <= 0 Then lRetVal = False
        Return New CRet(lRetVal)
    End Function
End Class
