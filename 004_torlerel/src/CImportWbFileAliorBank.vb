''' <summary>
''' Parses pipe-delimited statement lines into CImportWbFileRow records for CImportWb, overriding
''' the base row-creation and row-validation hooks. CreateZapisy rebuilds mvarFileRows, sets
''' mvarData from each parsed line and keeps only rows that IsValidFileRow accepts. Any exception
''' stops the scan and returns a failed CRet with its message, leaving the rows added so far in
''' mvarFileRows.
''' </summary>
Public Class CImportWbFileAliorBank
    Inherits CImportWbFile

    Public Sub New(ByVal lObjImportWb As CImportWb)
        MyBase.New(lObjImportWb)
    End Sub

    Protected Overrides Function CreateZapisy(lFileRows() As String) As CRet

        Dim lObjRet As New CRet
        Dim lStr As String = ""
        Dim lArrStr() As String
        Dim lObjImportWbFileRow As CImportWbFileRow
        Dim lObjRet2 As CRet
        Dim lIntCnt As Integer

        Dim lStrTypPrzelewu As String = ""
        Dim lStrWplacajacy As String = ""
        Dim lStrIdentyfikator2 As String = ""

        Try

            mvarFileRows = New Collection

            For lIntCnt = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)

                lStr = lFileRows(lIntCnt)

                ' A line of two characters or fewer is taken as the end of data, so no later line
                ' is read.
                If Len(lStr) <= 2 Then Exit For

                lStr = lStr.Replace(Chr(34), "")
                lArrStr = Split(lStr, "|")

                ' Only lines that split into exactly eight fields with a numeric fourth field are
                ' parsed; other lines are skipped without any message.
                If lArrStr.GetLength(0) = 8 Then
                    If IsNumeric(lArrStr(3)) Then
                        Try
                            ' Field 0 is read as yyyymmdd. Each later line overwrites mvarData,
                            ' and a date that cannot be parsed throws out of the whole loop.
                            mvarData = CDate(Mid(lArrStr(0), 1, 4) + "-" + Mid(lArrStr(0), 5, 2) + "-" + Mid(lArrStr(0), 7, 2))
                        Catch ex As Exception
                            Throw New Exception("Błędna data wyciągu!")
                        End Try

                        lObjImportWbFileRow = New CImportWbFileRow
                        lObjImportWbFileRow.DataDokumentu = CDate(Mid(lArrStr(0), 1, 4) + "-" + Mid(lArrStr(0), 5, 2) + "-" + Mid(lArrStr(0), 7, 2))
                        lObjImportWbFileRow.Identyfikator = Trim(lArrStr(1))
                        ' Field 3 holds hundredths, so "12345" becomes 123.45.
                        lObjImportWbFileRow.Kwota = CInt(lArrStr(3)) / 100
                        lObjImportWbFileRow.Opis = Trim(lArrStr(6)).Replace("ţ", " ")
                        lObjImportWbFileRow.Wplacajacy = Trim(lArrStr(5)).Replace("ţ", " ")

                        lObjRet2 = IsValidFileRow(lObjImportWbFileRow)

                        If lObjRet2.BResult Then
                            mvarFileRows.Add(lObjImportWbFileRow)
                        End If

                    End If
                End If

            Next

        Catch ex As Exception
            lObjRet = New CRet(False, ex.Message)
        End Try

        Return lObjRet

    End Function

    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet

        Dim lBRet As Boolean = True

        ' A row is kept only with a positive amount and an identifier of exactly 26 characters.
        If lObjFileRow.Kwota <= 0 Then lBRet = False
        If Len(lObjFileRow.Identyfikator) <> 26 Then lBRet = False

        Return New CRet(lBRet)

    End Function

End Class
