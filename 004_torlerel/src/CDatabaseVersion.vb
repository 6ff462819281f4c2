' Brings the database schema up to successive program versions: each Chk_ method adds the tables,
' columns, relations or column widths for one version, and some also fill data into columns they
' have just added. Most methods pass one CRet through their steps, run each step only while
' BResult is still True, and return the last result, so a failure skips the remaining guarded
' steps. All schema work goes through the CSqlDatabaseTools instance given to the constructor.
' Steps check for existing tables and columns first, so a method can run again on an upgraded
' database. Later methods rely on tables from earlier ones, so Chk_v18_0_15 has to run before
' Chk_v18_0_16, and that before Chk_v18_0_18.
Partial Public Class CDatabaseVersion


  ''' <summary>
  ''' Helper that every method uses for existence checks, schema changes and SQL execution; it is
  ''' set once by the constructor.
  ''' </summary>
  Private lDbTools As CSqlDatabaseTools

  Friend Sub New(ByVal lObjSqlDbTools As CSqlDatabaseTools)
    lDbTools = lObjSqlDbTools
  End Sub

#Region "18.0.19.0"
  Friend Function Chk_v18_0_18() As CRet
    Dim lObjRet As New CRet


    If lObjRet.BResult = True Then
      Dim lTable As String = "tbZapisyWzorcowDokKsef"
      ' The column is created and filled only when it is missing, so running the method again
      ' never resets values changed since.
      If lDbTools.ExistColumn(lTable, "TypFiltra") = False Then

        lObjRet = lDbTools.CreateColumn(lTable, "TypFiltra", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)

        If lObjRet.BResult = True Then
          Dim lCmd As New CSqlCommand
          ' Rows with a non-empty Filtr get TypFiltra 1, while rows with an empty Filtr keep the
          ' default 0. Filtr is added by Chk_v18_0_16, which must already have run.
          lCmd.Command = "UPDATE tbZapisyWzorcowDokKsef SET TypFiltra = 1"
          lCmd.WhereItems.Add("Filtr <> ''")

          Dim lAffectedRecordCount As Integer = 0
          lDbTools.ExecuteNonQuerySqlCommand(lCmd, lAffectedRecordCount)
        End If
      End If
    End If

    Return lObjRet
  End Function

#End Region

#Region "18.0.15.0"
  Friend Function Chk_v18_0_16() As CRet
    Dim lObjRet As New CRet

    Dim lTable As String

    If lObjRet.BResult = True Then
      lTable = "tbWzorceDokKsef"
      If lObjRet.BResult = True Then
        lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "Typ", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)
      End If
    End If

    ' The tables form a chain of relations: Pozycje to Wzorce, Zapisy to Pozycje, and Kwoty to
    ' Zapisy. Each relation needs its target table to exist, so the tables are built in this
    ' order.
    If lObjRet.BResult = True Then
      lTable = "tbPozycjeWzorcowDokKsef"
      If lDbTools.ExistTable(lTable) = False Then
        ' The key column and its relation are added only when the table is newly created; an
        ' existing table is expected to have them already.
        lObjRet = lDbTools.CreatePVTableDbItemSort(lTable)
        If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "IdWzorca", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        If lObjRet.BResult Then lObjRet = lDbTools.CreateRelation(lTable, "IdWzorca", "tbWzorceDokKsef", "Id", "")
      End If
    End If

    If lObjRet.BResult Then
      lTable = "tbZapisyWzorcowDokKsef"
      If lDbTools.ExistTable(lTable) = False Then
        lObjRet = lDbTools.CreatePVTableDbItemSort(lTable)
        If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "IdPozycjiWzorca", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        If lObjRet.BResult Then lObjRet = lDbTools.CreateRelation(lTable, "IdPozycjiWzorca", "tbPozycjeWzorcowDokKsef", "Id", "")
      End If

      ' These calls sit outside the creation block, so a table that already exists still gets any
      ' of these columns it lacks.
      If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "NrKonta", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "Filtr", CSqlDatabaseTools.eFieldType.varchar, 150, 0, False, "''")
      If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "Strona", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 1)
    End If

    If lObjRet.BResult Then
      lTable = "tbKwotyZapisowWzorcowDokKsef"
      If lDbTools.ExistTable(lTable) = False Then
        ' This table is built with CreatePVTableDbObject, unlike the two tables above, which use
        ' CreatePVTableDbItemSort.
        lObjRet = lDbTools.CreatePVTableDbObject(lTable)
        If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "IdZapisuWzorca", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "")
        If lObjRet.BResult Then lObjRet = lDbTools.CreateRelation(lTable, "IdZapisuWzorca", "tbZapisyWzorcowDokKsef", "Id", "")
      End If

      If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "TypKwoty", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 3)
      If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "Mnoznik1", CSqlDatabaseTools.eFieldType.decimal, 12, 10, False, "1")
      If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "Mnoznik2", CSqlDatabaseTools.eFieldType.decimal, 12, 10, False, "1")
    End If

    Return lObjRet
  End Function

  Friend Function Chk_v18_0_15() As CRet
    Dim lObjRet As New CRet

    Dim lTable As String

    If lObjRet.BResult = True Then
      lTable = "tbTypyDokumentowCzynszowych"
      If lObjRet.BResult = True Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "KsiegiOkres", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 1)
    End If


    If lObjRet.BResult = True Then
      lTable = "tbWzorceDokKsef"

      ' Creating the table only when it is absent lets the column steps below also fill in a table
      ' that exists from an earlier partial run.
      If lDbTools.ExistTable(lTable) = False Then
        If lObjRet.BResult = True Then lObjRet = lDbTools.CreatePVTableDbItemSort(lTable)
      End If

      If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "Nip", CSqlDatabaseTools.eFieldType.varchar, 20, 0, False, "''")
      If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "NrKonta2XX", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
      If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "NrKonta4XX", CSqlDatabaseTools.eFieldType.varchar, 50, 0, False, "''")
    End If

    If lObjRet.BResult Then
      lTable = "tbDokumentyKsef"

      ' Only the column is added, with the flag set to True and an empty default, unlike the
      ' template columns; no relation to tbWzorceDokKsef is created for it.
      If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "IdWzorcaDokKsef", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
    End If

    Return lObjRet
  End Function

  Friend Function Chk_v18_0_14() As CRet
    Dim lObjRet As New CRet

    If lObjRet.BResult = True Then
      Dim lTable As String = "tbRozliczenia"

      If lObjRet.BResult = True Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "OkresFa", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)
      ' Sales and rent documents read and write OkresFa too, so both tables get it here as well.
      If lObjRet.BResult = True Then lObjRet = lDbTools.CreateColumnIfNotExist("tbDokumentySprzedazy", "OkresFa", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)
      If lObjRet.BResult = True Then lObjRet = lDbTools.CreateColumnIfNotExist("tbDokumentyCzynszowe", "OkresFa", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)
  
      ' This block is guarded by its own existence check rather than by BResult, so the backfill
      ' runs only on the pass that creates the column.
      If lDbTools.ExistColumn(lTable, "DataZdarzenia") = False Then
        lObjRet = lDbTools.CreateColumn(lTable, "DataZdarzenia", CSqlDatabaseTools.eFieldType.datetime, 0, 0, False, "getdate()")
        If lObjRet.BResult = True Then
          Dim lSqlCmd As String
          ' The getdate() default would stamp every existing row with the upgrade time, so
          ' existing rows are given their DataRozliczenia value instead.
          lSqlCmd = "UPDATE " & lTable & " SET DataZdarzenia = DataRozliczenia"
          lObjRet = lDbTools.ExecuteSqlCommand(lSqlCmd)
        End If
      End If

    End If

    Return lObjRet
  End Function
#End Region


#Region "18.0.12.0"
  ''' <summary>
  ''' When Chk_v18_0_10 has already created ZwolnieniePrzepis at 250 characters, the widening finds
  ''' nothing to do.
  ''' </summary>
  Friend Function Chk_v18_0_12_Ksef_ZwolnieniePrzepis() As CRet
    ' The result of the widening is returned, so a failed widening stops the upgrade.
    Return SprawdzPoleGlobalConfigZwolnieniePrzepis()
  End Function
#End Region

#Region "18.0.10.0"
  Friend Function Chk_v18_0_10_Ksef_Zwolnienie() As CRet
    Dim lObjRet As New CRet

    'dodawanie zwolnienia do GlobalConfig
    If lObjRet.BResult = True Then
      Dim lTable As String = "tbGlobalConfig"

      ' Both columns get defaults, 0 and an empty string, so existing configuration rows hold
      ' valid values without a separate update.
      If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "Zwolnienie", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)
      If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "ZwolnieniePrzepis", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
    End If

    If lObjRet.BResult = True Then
      Dim lTable As String = "tbDokumentySprzedazy"

      If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "IdRachunkuBankowego", CSqlDatabaseTools.eFieldType.int, 0, 0, True, "")
      If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "NazwaBanku", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
    End If


    If lObjRet.BResult = True Then
      Dim lTable As String = "tbPozycjeSlownikow"

      If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "Podmiot3Rola", CSqlDatabaseTools.eFieldType.smallint, 0, 0, False, 0)
      ' Unlike Podmiot3Rola, this column is created with the flag set to True and a default of 1.
      If lObjRet.BResult Then lObjRet = lDbTools.CreateColumnIfNotExist(lTable, "Podmiot3RodzajIden", CSqlDatabaseTools.eFieldType.smallint, 0, 0, True, 1)
    End If


    Return lObjRet
  End Function


  ''' <summary>
  ''' Widens tbGlobalConfig.ZwolnieniePrzepis to 250 characters by dropping and recreating it,
  ''' keeping its data in a temporary column meanwhile. Nothing happens if the column is missing,
  ''' its length cannot be read, or it is already 250 or longer. For example, a length of 100 goes
  ''' through the copy, while 250 is left alone.
  ''' </summary>
  Friend Function SprawdzPoleGlobalConfigZwolnieniePrzepis() As CRet
    Dim lObjRet As New CRet

    Dim lTable As String = "tbGlobalConfig"


    If lObjRet.BResult Then

      If lDbTools.ExistColumn(lTable, "ZwolnieniePrzepis") = True Then

        'sprawdz max wielkosc pola
        Dim lValueLen As Object = lDbTools.ColumnProperty(lTable, "ZwolnieniePrzepis", "LENGTH")
        If IsNothing(lValueLen) = False Then
          If CLng(lValueLen) < 250 Then

            ' A ZwolnieniePrzepisTmp column left from an interrupted run makes the whole widening
            ' skip, so its contents are never overwritten.
            If lDbTools.ExistColumn(lTable, "ZwolnieniePrzepis") = True And lDbTools.ExistColumn(lTable, "ZwolnieniePrzepisTmp") = False Then
              lObjRet = lDbTools.CreateColumn(lTable, "ZwolnieniePrzepisTmp", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
              If lObjRet.BResult Then
                ' The values are saved before the drop, and because they fit the old length they
                ' also fit both 250-character columns.
                lObjRet = lDbTools.ExecuteSqlCommand("UPDATE " & lTable & " SET ZwolnieniePrzepisTmp = ZwolnieniePrzepis")
                If lObjRet.BResult Then
                  ' SQL Server does not drop a column while a default constraint is bound to it,
                  ' so the default named after the column is dropped first.
                  lObjRet = lDbTools.DropConstraint(lTable, "DF_tbGlobalConfig_ZwolnieniePrzepis")
                  lObjRet = lDbTools.DropColumn(lTable, "ZwolnieniePrzepis")
                  If lObjRet.BResult Then
                    lObjRet = lDbTools.CreateColumn(lTable, "ZwolnieniePrzepis", CSqlDatabaseTools.eFieldType.varchar, 250, 0, False, "''")
                    If lObjRet.BResult Then
                      lObjRet = lDbTools.ExecuteSqlCommand("UPDATE " & lTable & " SET ZwolnieniePrzepis = ZwolnieniePrzepisTmp")
                      If lObjRet.BResult Then
                        ' The temporary column also received a default from CreateColumn, and that
                        ' default, named with the Tmp suffix, has to be dropped before the column
                        ' itself.
                        lObjRet = lDbTools.DropConstraint(lTable, "DF_tbGlobalConfig_ZwolnieniePrzepisTmp")
                        lObjRet = lDbTools.DropColumn(lTable, "ZwolnieniePrzepisTmp")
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

    Return lObjRet
  End Function
#End Region


End Class
