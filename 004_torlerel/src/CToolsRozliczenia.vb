' Copies active meters from the previous year's database into the current one when the current
' database has no matching meter. It opens a second connection with the given logon info and reads
' every active meter assigned to premises with a non-zero UniId. For each meter it looks in lDb
' for a meter with the same premises UniId, meter number and type symbol. Missing meters are
' created under the current premises found by UniId, with the meter type found by Symbol; the
' number saved is added to lIloscMiernikow and the last CRet is returned.
Option Explicit On

Imports vb = Microsoft.VisualBasic
Public Class CToolsRozliczenia

    ''' <summary>
    ''' lIloscMiernikow is only incremented, never reset, so the caller's starting value is included
    ''' in the result.
    ''' </summary>
    Public Shared Function ImportMiernikiFromLastYear(ByVal lLastYearLogOnInfo As CLogOnInfo, ByVal lDb As CDb, ByRef lIloscMiernikow As Integer) As CRet
        Dim lRet As New CRet
        Dim lDbLastYear As New CDb


        Try
            ' If this connection fails, its CRet is returned and nothing is imported.
            lRet = lDbLastYear.OpenSqlConnection(lLastYearLogOnInfo)
            If lRet.BResult = True Then
                Dim lDataTableMierniki As DataTable = Nothing
                Dim lSqlCommand As CSqlCommand
                lSqlCommand = New CSqlCommand
                lSqlCommand.Command = "SELECT L.Id AS IdLokalu, L.UniId AS UniIdLokalu, M.Id AS IdMiernika, " & _
                                      "TM.Id AS IdTypuMiernika, TM.Symbol AS SymbolTypuMiernika, TM.Nazwa AS NazwaTypuMiernika, " & _
                                      "M.NrMiernika, ML.Wskaznik, ML.WspWyrownawczy, ML.Aktywny, M.DataDo"
                lSqlCommand.From = "FROM tbMierniki M INNER JOIN " & _
                                    "tbTypyMiernikow TM ON TM.Id = M.IdTypuMiernika INNER JOIN " & _
                                    "tbMiernikiLokali ML ON M.Id = ML.IdMiernika INNER JOIN " & _
                                    "tbLokale L ON L.Id = ML.IdLokalu"
                ' UniId is the key that links premises across the two databases, so premises with
                ' UniId 0 cannot be matched and are left out; only assignments with Aktywny = 1
                ' are read.
                lSqlCommand.WhereItems.Add("L.UniId <> 0 AND ML.Aktywny = 1")

                lDataTableMierniki = lDbLastYear.GetDataTable(lSqlCommand)

                Dim lDataTableLastYearMiernik As DataTable = Nothing
                For Each lRow As DataRow In lDataTableMierniki.Rows
                    ' A fresh table and command for each meter keep rows and parameters from the
                    ' previous lookup from carrying over.
                    lDataTableLastYearMiernik = New DataTable
                    lSqlCommand = New CSqlCommand
                    lSqlCommand.Command = "SELECT L.Id AS IdLokalu, L.UniId AS UniIdLokalu, " & _
                                        "TM.Symbol AS SymbolTypuMiernika, TM.Nazwa AS NazwaTypuMiernika, " & _
                                        "M.NrMiernika"
                    lSqlCommand.From = "FROM tbMierniki M INNER JOIN " & _
                                      "tbTypyMiernikow TM ON TM.Id = M.IdTypuMiernika INNER JOIN " & _
                                      "tbMiernikiLokali ML ON M.Id = ML.IdMiernika INNER JOIN " & _
                                      "tbLokale L ON L.Id = ML.IdLokalu"
                    ' This lookup runs against lDb, the current database; a meter counts as
                    ' already present only when all three values match.
                    lSqlCommand.WhereItems.Add("L.UniId = @UniIdLokalu AND M.NrMiernika = @NrMiernika AND TM.Symbol = @SymbolTypuMiernika")
                    lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@UniIdLokalu", lRow("UniIdLokalu")))
                    lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrMiernika", lRow("NrMiernika")))
                    lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@SymbolTypuMiernika", lRow("SymbolTypuMiernika")))
                    lRet = lDb.FillDataTable(lSqlCommand, lDataTableLastYearMiernik)
                    If lRet.BResult = True Then
                        If lDataTableLastYearMiernik.Rows.Count = 0 Then
                            ' Brak odpowiednika miernika z roku poprzedniego 
                            ' -> importuj miernik do bieżącego roku
                            Dim lObjLokal As New CLokal(lDb)
                            ' Premises not found in the current database are skipped and the loop
                            ' continues, with lRet still holding the lookup's success.
                            If lObjLokal.FillByUniId(lRow("UniIdLokalu")).BResult = True Then
                                Dim lObjTypMiernika As New CTypMiernika(lDb)
                                lRet = lObjTypMiernika.FillByField("Symbol", lRow("SymbolTypuMiernika"))
                                ' A missing meter type stops the whole import with an error naming
                                ' the type's symbol and name.
                                If lRet.BResult = False Then
                                    lRet = New CRet(False, "Brak typu miernika: " & lRow("SymbolTypuMiernika") & " " & lRow("NazwaTypuMiernika") & "!")
                                    Exit For
                                Else
                                    Dim lObjMiernikLokalu As New CMiernikLokalu(lDb)

                                    lObjMiernikLokalu.Parent = lObjLokal

                                    ' LastYearId keeps the previous year's meter Id; the
                                    ' assignment is always created as active, and DataDo, Wskaznik
                                    ' and WspWyrownawczy are copied unchanged.
                                    lObjMiernikLokalu.Miernik.LastYearId = lRow("IdMiernika")
                                    lObjMiernikLokalu.Miernik.TypMiernika = lObjTypMiernika
                                    lObjMiernikLokalu.Miernik.NrMiernika = lRow("NrMiernika")
                                    lObjMiernikLokalu.Aktywny = CApp.YesNo.Yes
                                    lObjMiernikLokalu.Miernik.DataDo = lRow("DataDo")
                                    lObjMiernikLokalu.Wskaznik = lRow("Wskaznik")
                                    lObjMiernikLokalu.WspWyrownawczy = lRow("WspWyrownawczy")

                                    lRet = lObjMiernikLokalu.Save()
                                    ' A failed save stops the loop and its CRet is returned;
                                    ' meters saved earlier stay saved, because this method undoes
                                    ' nothing.
                                    If lRet.BResult = True Then
                                        lIloscMiernikow += 1
                                    Else
                                        Exit For
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' A failed lookup also stops the loop, and that error is returned.
                        Exit For
                    End If
                Next

            End If
        Catch ex As Exception
            ' Any exception becomes a failed CRet carrying its message; the count still includes
            ' the meters saved before the exception.
            lRet = New CRet(False, ex.Message)

        End Try
        ' Placed after Try/Catch, so the previous-year connection is closed after success, failure
        ' and caught exceptions alike.
        If lDbLastYear.Connected Then
            lDbLastYear.CloseSqlConnection()
        End If
        lDbLastYear = Nothing
        Return lRet
    End Function
    
End Class
