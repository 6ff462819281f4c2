' Schema upgrade steps for the secretariat, contract, cash-document, goods, settlement, user and
' warehouse tables, written as Friend functions of the partial CDatabaseVersion class. Each
' function starts from a new CRet, checks the live schema through the shared lDbTools member
' before changing it, and returns the CRet so a caller can decide whether to go on. The existence
' checks let a step run again on a database that already has the change, in which case it does
' nothing. Inside a function, tables come before any relation or view that refers to them, and a
' step whose result leaves BResult false stops the steps after it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports ksiegac
Imports PVSops
Imports PVWebserviceClient.PVFisc
Imports torlerel.CCustomActionOnUnregisteredDbVersion
Imports System.Data.OleDb
Imports System.Linq
Imports CrystalDecisions.ReportSource
Partial Public Class CDatabaseVersion

    ''' <summary>
    ''' Builds the case (Sprawy) and contract (Umowy) structures: two register tables, the records
    ''' numbered within a register, their file rows, and one view over each record table. Each table
    ''' is created only when missing, so a rerun skips whole tables rather than adding columns to
    ''' one that already exists.
    ''' </summary>
    Friend Function Chk_v14_000DbVersionSekretariat() As CRet
        Dim lRet As New CRet
        Dim lTableName As String = ""
        lTableName = "tbRejestrySpraw"
        If lRet.BResult Then
            If Not lDbTools.ExistTable(lTableName) Then
                ' Register tables use CreatePVTableDbItemSort while record and document tables use
                ' CreatePVTableDbItem; the columns added in this method do not include Id, which
                ' the relations below refer to.
                lRet = lDbTools.CreatePVTableDbItemSort(lTableName)
                If lRet.BResult Then
                    ' Each CreateColumn, CreateIndex or CreateRelation result replaces lRet, so
                    ' only the last call of a block sets the BResult that the next block checks.
                    lRet = lDbTools.CreateColumn(lTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "Typ", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "Symbol", CSqlDatabaseTools.eFieldType.varchar, 5, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "KatalogPlikow", CSqlDatabaseTools.eFieldType.varchar, 300, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "AutoNumer", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")

                    ' UniId and Symbol get unique indexes, so two registers can't share a symbol;
                    ' Typ is indexed without uniqueness.
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_UniId", "UniId", True)
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_Typ", "Typ", False)
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_Symbol", "Symbol", True)
                End If
            End If
        End If


        '############# SPRAWY ########################################################

        lTableName = "tbSprawy"
        ' The tbSprawy check and the nested tbDokumentySpraw check both sit under this one BResult
        ' test, so neither runs unless the register step left BResult true.
        If lRet.BResult Then
            If Not lDbTools.ExistTable(lTableName) Then
                lRet = lDbTools.CreatePVTableDbItem(lTableName)
                If lRet.BResult Then
                    lRet = lDbTools.CreateColumn(lTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "IdRejestruSpraw", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "RokMiesiac", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "") '010302 oznacza  03.2002
                    lRet = lDbTools.CreateColumn(lTableName, "Status", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")

                    lRet = lDbTools.CreateColumn(lTableName, "Data", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "DataDokumentu", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "DataReakcji", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "DataZamkniecia", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")

                    lRet = lDbTools.CreateColumn(lTableName, "Nr", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    ' The last argument is the default expression; the text columns here get the
                    ' SQL literal '' as their default.
                    lRet = lDbTools.CreateColumn(lTableName, "NrSprawy", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")

                    lRet = lDbTools.CreateColumn(lTableName, "IdKontrahenta", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")


                    lRet = lDbTools.CreateColumn(lTableName, "Tresc", CSqlDatabaseTools.eFieldType.varchar, 255, 0, False, "''")
                    lRet = lDbTools.CreateColumn(lTableName, "TrescZamkniecia", CSqlDatabaseTools.eFieldType.varchar, 255, 0, False, "''")
                    lRet = lDbTools.CreateColumn(lTableName, "TrescDekretacji", CSqlDatabaseTools.eFieldType.varchar, 255, 0, False, "''")

                    ' These two are the only tbSprawy columns created with the sixth argument
                    ' True; V_SPRAWY below joins IdZleceniobiorcy with a LEFT OUTER JOIN so such
                    ' cases still appear.
                    lRet = lDbTools.CreateColumn(lTableName, "IdZleceniodawcy", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                    lRet = lDbTools.CreateColumn(lTableName, "IdZleceniobiorcy", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")

                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_UniId", "UniId", True)
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_RokMiesiac", "RokMiesiac", False)
                    ' The composite unique index allows each Nr once per register and RokMiesiac:
                    ' register 3 can hold Nr 7 only once for a given RokMiesiac, while another
                    ' RokMiesiac may reuse Nr 7.
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdRejestruSpraw_RokMiesiac_Nr", "IdRejestruSpraw, RokMiesiac, Nr", True)

                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdRejestruSpraw", "IdRejestruSpraw", False)
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_Data", "Data", False)
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_DataDokumentu", "DataDokumentu", False)
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_DataReakcji", "DataReakcji", False)
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_DataZakonczenia", "DataZamkniecia", False)
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdKontrahenta", "IdKontrahenta", False)
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdZleceniodawcy", "IdZleceniodawcy", False)
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdZleceniobiorcy", "IdZleceniobiorcy", False)

                    ' Relations come after the indexes and need tbRejestrySpraw, created above,
                    ' and tbPozycjeSlownikow, which this method does not create and expects to be
                    ' present.
                    lRet = lDbTools.CreateRelation(lTableName, "IdRejestruSpraw", "tbRejestrySpraw", "Id", "")
                    lRet = lDbTools.CreateRelation(lTableName, "IdKontrahenta", "tbPozycjeSlownikow", "Id", "")

                End If
            End If

            ' tbDokumentySpraw is checked only inside the tbSprawy branch, after tbSprawy has been
            ' handled, because its relation points at tbSprawy.Id.
            lTableName = "tbDokumentySpraw"
            If lRet.BResult Then
                If Not lDbTools.ExistTable(lTableName) Then
                    lRet = lDbTools.CreatePVTableDbItem(lTableName)
                    If lRet.BResult Then
                        lRet = lDbTools.CreateColumn(lTableName, "IdSprawy", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                        lRet = lDbTools.CreateColumn(lTableName, "NazwaPliku", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "")
                        lRet = lDbTools.CreateColumn(lTableName, "IdUser", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
                        lRet = lDbTools.CreateColumn(lTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

                        lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdSprawy", "IdSprawy", False)

                        lRet = lDbTools.CreateRelation(lTableName, "IdSprawy", "tbSprawy", "Id", "")

                        lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_UniId", "UniId", True)
                    End If
                End If
            End If
        End If


        '############# UMOWY ########################################################

        lTableName = "tbRejestryUmow"
        If lRet.BResult Then
            If Not lDbTools.ExistTable(lTableName) Then
                ' Same layout as tbRejestrySpraw, except that Kontekst takes the place of Typ.
                lRet = lDbTools.CreatePVTableDbItemSort(lTableName)
                If lRet.BResult Then
                    lRet = lDbTools.CreateColumn(lTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "Symbol", CSqlDatabaseTools.eFieldType.varchar, 5, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "KatalogPlikow", CSqlDatabaseTools.eFieldType.varchar, 300, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "Kontekst", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "AutoNumer", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, "")


                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_UniId", "UniId", True)
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_Kontekst", "Kontekst", False)
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_Symbol", "Symbol", True)
                End If
            End If
        End If

        ' Runs only when the tbRejestryUmow block left BResult true; the relation below needs that
        ' register table.
        lTableName = "tbUmowy"
        If lRet.BResult Then
            If Not lDbTools.ExistTable(lTableName) Then
                lRet = lDbTools.CreatePVTableDbItem(lTableName)
                If lRet.BResult Then
                    lRet = lDbTools.CreateColumn(lTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "IdRejestruUmow", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "Rok", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

                    lRet = lDbTools.CreateColumn(lTableName, "Data", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "DataUmowy", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "")

                    lRet = lDbTools.CreateColumn(lTableName, "Nr", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                    lRet = lDbTools.CreateColumn(lTableName, "NrUmowy", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")


                    lRet = lDbTools.CreateColumn(lTableName, "IdKontrahenta", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

                    lRet = lDbTools.CreateColumn(lTableName, "Tresc", CSqlDatabaseTools.eFieldType.varchar, 255, 0, False, "''")

                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_UniId", "UniId", True)
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_Rok", "Rok", False)
                    ' As for cases, Nr is unique within one register and Rok: register 2 may hold
                    ' Nr 1 in two different years but not twice in the same year.
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdRejestruUmow_Rok_Nr", "IdRejestruUmow, Rok, Nr", True)
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdRejestruUmow", "IdRejestruUmow", False)
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_Data", "Data", False)
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_DataUmowy", "DataUmowy", False)
                    lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdKontrahenta", "IdKontrahenta", False)

                    lRet = lDbTools.CreateRelation(lTableName, "IdRejestruUmow", "tbRejestryUmow", "Id", "")
                    lRet = lDbTools.CreateRelation(lTableName, "IdKontrahenta", "tbPozycjeSlownikow", "Id", "")

                End If
            End If

            ' Nested in the tbUmowy branch, like tbDokumentySpraw, so tbUmowy is handled before
            ' the relation to tbUmowy.Id is made.
            lTableName = "tbDokumentyUmow"
            If lRet.BResult Then
                If Not lDbTools.ExistTable(lTableName) Then
                    lRet = lDbTools.CreatePVTableDbItem(lTableName)
                    If lRet.BResult Then
                        lRet = lDbTools.CreateColumn(lTableName, "IdUmowy", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
                        lRet = lDbTools.CreateColumn(lTableName, "NazwaPliku", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "")
                        lRet = lDbTools.CreateColumn(lTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")

                        lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_IdUmowy", "IdUmowy", False)

                        lRet = lDbTools.CreateIndex(lTableName, "IX_" & lTableName & "_UniId", "UniId", True)

                        lRet = lDbTools.CreateRelation(lTableName, "IdUmowy", "tbUmowy", "Id", "")
                    End If
                End If
            End If
        End If

        ' Views are built last, once the tables they read are in place.
        If lRet.BResult Then
            lTableName = "V_UMOWY"
            If Not lDbTools.ExistTable(lTableName) Then
                ' Both joins are INNER, so a contract without a matching register or contractor
                ' row does not appear in V_UMOWY; OwnerId and Nazwa are read from tbUmowy though
                ' they are not among the columns added above.
                Dim lSelectCommand As New CSqlCommand("SELECT tbUmowy.Id,tbUmowy.OwnerId, tbUmowy.IdRejestruUmow, tbUmowy.Nr, tbUmowy.Data, tbUmowy.DataUmowy, tbUmowy.NrUmowy, tbUmowy.Nazwa, tbUmowy.Tresc, tbPozycjeSlownikow.Nazwa AS NazwaKontrahenta",
                                                      "FROM  tbUmowy INNER JOIN tbRejestryUmow ON tbUmowy.IdRejestruUmow = tbRejestryUmow.Id INNER JOIN tbPozycjeSlownikow ON tbUmowy.IdKontrahenta = tbPozycjeSlownikow.Id", ""
                                                     )

                lRet = lDbTools.CreateViewIfNotExist(lTableName, lSelectCommand)
            End If
        End If

        If lRet.BResult Then
            lTableName = "V_SPRAWY"
            If Not lDbTools.ExistTable(lTableName) Then
                ' Cases join the register and contractor with INNER JOIN but users with LEFT OUTER
                ' JOIN, so a case with no matching user is listed with NazwaZleceniobiorcy null.
                Dim lSelectCommand As New CSqlCommand("SELECT tbSprawy.Id,tbSprawy.OwnerId, tbSprawy.IdRejestruSpraw, tbSprawy.Nr, tbSprawy.Data, tbSprawy.DataDokumentu, tbSprawy.NrSprawy, tbSprawy.Nazwa, tbSprawy.Tresc, tbPozycjeSlownikow.Nazwa AS NazwaKontrahenta, tbUsers.NazwiskoIImie AS NazwaZleceniobiorcy",
                                                      "FROM  tbSprawy INNER JOIN tbRejestrySpraw ON tbSprawy.IdRejestruSpraw = tbRejestrySpraw.Id INNER JOIN tbPozycjeSlownikow ON tbSprawy.IdKontrahenta = tbPozycjeSlownikow.Id LEFT OUTER JOIN tbUsers ON tbSprawy.IdZleceniobiorcy = tbUsers.Id", ""
                                                     )

                lRet = lDbTools.CreateViewIfNotExist(lTableName, lSelectCommand)
            End If
        End If

        ' The returned CRet is whatever the last executed step produced, or the initial one if
        ' nothing needed changing.
        Return lRet

    End Function

    ''' <summary>
    ''' Adds the IdTekstu column to tbRaportyKs when it is absent, with the sixth argument True;
    ''' existing rows and columns are left as they are.
    ''' </summary>
    Friend Function Chk_v13_007DbVersionRaportyKsTekst() As CRet
        Dim lRet As New CRet
        Dim lTableName As String = ""

        '#Region "tbRaportyKs"
        lTableName = "tbRaportyKs"
        If lRet.BResult Then
            If Not lDbTools.ExistColumn(lTableName, "IdTekstu") Then
                lRet = lDbTools.CreateColumn(lTableName, "IdTekstu", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
            End If
        End If

        Return lRet
    End Function
    ''' <summary>
    ''' Adds NrKontaMaNetto to tbTowary as varchar(50) with '' as its default, only when the column
    ''' is missing.
    ''' </summary>
    Friend Function Chk_v13_006DbVersionTowaryNrKontaMaNetto() As CRet
        Dim lRet As New CRet
        Dim lTableName As String = ""

        '#Region "tbTowary"
        lTableName = "tbTowary"
        If lRet.BResult Then
            If Not lDbTools.ExistColumn(lTableName, "NrKontaMaNetto") Then
                lRet = lDbTools.CreateColumn(lTableName, "NrKontaMaNetto", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")

                If lRet.BResult Then
                End If
            End If
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Adds the int column StalaCena to tbSkladnikiRozliczen with default 0 when it is missing.
    ''' </summary>
    Friend Function Chk_v13_005DbVersionRozliczeniaStalaCena() As CRet
        Dim lRet As New CRet
        Dim lTableName As String = ""

        '#Region "tbSkladnikiRozliczen"
        lTableName = "tbSkladnikiRozliczen"
        If lRet.BResult Then
            If Not lDbTools.ExistColumn(lTableName, "StalaCena") Then
                lRet = lDbTools.CreateColumn(lTableName, "StalaCena", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")

                If lRet.BResult Then
                End If
            End If
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Widens tbPozycjeDokumentowKasowych.Tresc to varchar(150) when its current length is below
    ''' 150, keeping the text by copying it through a temporary column: add TrescTmp, copy, drop
    ''' Tresc and its default, recreate Tresc, copy back, drop TrescTmp.
    ''' </summary>
    Friend Function Chk_v13_004DbVersiontbPozycjeDokumentowKasowychTresc() As CRet
        Dim lRet As New CRet
        Dim lTableName As String = ""

        ' Object because ColumnProperty's result is tested for Nothing before the CLng conversion;
        ' when it is Nothing the column is left alone.
        Dim lLength As Object = Nothing

        '#Region "tbPozycjeDokumentowKasowych"
        lTableName = "tbPozycjeDokumentowKasowych"
        If lRet.BResult Then
            If lDbTools.ExistColumn(lTableName, "Tresc") Then
                lLength = lDbTools.ColumnProperty(lTableName, "Tresc", "LENGTH")
                If Not IsNothing(lLength) Then
                    ' A length of 100 triggers the rebuild, while 150 or 255 leaves the column as
                    ' it is, so a second run does nothing.
                    If CLng(lLength) < 150 Then
                        ' Skipping when TrescTmp already exists keeps a rebuild from starting on
                        ' top of a temporary column that is still present.
                        If lDbTools.ExistColumn(lTableName, "Tresc") And Not lDbTools.ExistColumn(lTableName, "TrescTmp") Then
                            lRet = lDbTools.CreateColumn(lTableName, "TrescTmp", CSqlDatabaseTools.eFieldType.varchar, 150, 0, False, "''")
                            If lRet.BResult Then
                                ' Copying into the 150-wide column can't truncate, since the old
                                ' column is shorter.
                                lRet = lDbTools.ExecuteSqlCommand("UPDATE " & lTableName & " SET TrescTmp = Tresc")
                                If lRet.BResult Then
                                    ' The default constraint goes first because SQL Server will
                                    ' not drop a column that still has a default bound to it; this
                                    ' result is replaced by DropColumn's, which alone decides
                                    ' whether the rebuild goes on.
                                    lRet = lDbTools.DropConstraint(lTableName, "DF_tbPozycjeDokumentowKasowych_Tresc")
                                    lRet = lDbTools.DropColumn(lTableName, "Tresc")
                                    If lRet.BResult Then
                                        ' Tresc is recreated at 150 with an empty-string default;
                                        ' at this point the text lives only in TrescTmp.
                                        lRet = lDbTools.CreateColumn(lTableName, "Tresc", CSqlDatabaseTools.eFieldType.varchar, 150, 0, False, "''")
                                        If lRet.BResult Then
                                            ' Each row's Tresc is filled from that same row's
                                            ' TrescTmp.
                                            lRet = lDbTools.ExecuteSqlCommand("UPDATE " & lTableName & " SET Tresc = TrescTmp")
                                            If lRet.BResult Then
                                                ' The temporary column's default constraint is
                                                ' removed before the column itself, for the same
                                                ' reason as with Tresc.
                                                lRet = lDbTools.DropConstraint(lTableName, "DF_tbPozycjeDokumentowKasowych_TrescTmp")
                                                lRet = lDbTools.DropColumn(lTableName, "TrescTmp")


                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Adds the int column SmtpSsl to tbUsers with default 0 when it is missing.
    ''' </summary>
    Friend Function Chk_v13_003DbVersionSsl() As CRet
        Dim lRet As New CRet
        Dim lTableName As String = ""

        '#Region "tbUsers"
        lTableName = "tbUsers"
        If lRet.BResult Then
            If Not lDbTools.ExistColumn(lTableName, "SmtpSsl") Then
                lRet = lDbTools.CreateColumn(lTableName, "SmtpSsl", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")

                If lRet.BResult Then
                End If
            End If
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Removes IdDokumentuSprzedazy from tbDokumentyMagazynowe when it is present; without the
    ''' column it returns the initial CRet unchanged.
    ''' </summary>
    Friend Function Chk_v13_002DbVersionSprzedazMagazyn() As CRet
        Dim lRet As New CRet
        Dim lTableName As String = ""

        '#Region "tbDokumentyMagazynowe"
        lTableName = "tbDokumentyMagazynowe"
        If lRet.BResult Then
            If lDbTools.ExistColumn(lTableName, "IdDokumentuSprzedazy") Then
                lRet = lDbTools.DropColumn(lTableName, "IdDokumentuSprzedazy")

                If lRet.BResult Then
                End If
            End If
        End If

        Return lRet
    End Function

End Class
