''' <summary>
''' Builds a four-row in-memory data set for printing transfer forms, without any database query.
''' GetDataSet defines tbMainTable, and the chosen Pozycja decides which of the four rows (Id 1 to
''' 4) are filled and which are blank. FillDataRowPrzelew fills one row from the held print
''' settings, taking the dictionary item as receiver and the application's Ewidencja as sender.
''' </summary>
Public Class CReportPrzelew
  Inherits CBaseReport

  ''' <summary>
  ''' Print settings supplied by the caller; both GetDataSet and FillDataRowPrzelew read them.
  ''' </summary>
  Private mvarPrintPrzelew As CPrintPrzelew

  Friend Sub New(ByVal lObjPrintPrzelew As CPrintPrzelew)
    MyBase.New("Przelew")
    mvarPrintPrzelew = lObjPrintPrzelew
  End Sub

  ''' <summary>
  ''' Adds no query tables or formula fields; all report data comes from GetDataSet.
  ''' </summary>
  Protected Overrides Sub PrepareReportTables()

  End Sub

  Public Overrides Function GetDataSet() As System.Data.DataSet
    Dim lObjDS As New System.Data.DataSet
    lObjDS.DataSetName = "DS" & Me.ReportName
    lObjDS.Namespace = "http://tempuri.org/" & Me.XsdFileName
    Dim lTableMain As New System.Data.DataTable("tbMainTable")
    lTableMain.Columns.Add("Id", GetType(System.Int32))
    lTableMain.Columns.Add("NazwaOdb01", GetType(System.String))
    lTableMain.Columns.Add("NazwaOdb02", GetType(System.String))
    lTableMain.Columns.Add("NrRachunkuOdb", GetType(System.String))
    lTableMain.Columns.Add("Kwota", GetType(System.Decimal))
    lTableMain.Columns.Add("NrRachunkuZlec", GetType(System.String))
    lTableMain.Columns.Add("NazwaZlec01", GetType(System.String))
    lTableMain.Columns.Add("NazwaZlec02", GetType(System.String))
    lTableMain.Columns.Add("Tytulem01", GetType(System.String))
    lTableMain.Columns.Add("Tytulem02", GetType(System.String))
    lTableMain.Columns.Add("Data", GetType(System.DateTime))
    lTableMain.Columns.Add("PrintDate", GetType(System.Int32))

    ' Every case adds exactly four rows with Ids 1 to 4, and the Boolean marks a row blank.
    ' Pozycja12 fills rows 1 and 2, Pozycja34 fills rows 3 and 4, and Pozycja1 to Pozycja4 fill
    ' only the row of that number. A value that matches no case leaves the table empty.
    Select Case mvarPrintPrzelew.Pozycja
      Case CPrintPrzelew.ePozycja.Pozycja12
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, False, 1))
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, False, 2))
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, True, 3))
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, True, 4))
      Case CPrintPrzelew.ePozycja.Pozycja34
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, True, 1))
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, True, 2))
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, False, 3))
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, False, 4))
      Case CPrintPrzelew.ePozycja.Pozycja1
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, False, 1))
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, True, 2))
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, True, 3))
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, True, 4))
      Case CPrintPrzelew.ePozycja.Pozycja2
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, True, 1))
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, False, 2))
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, True, 3))
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, True, 4))
      Case CPrintPrzelew.ePozycja.Pozycja3
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, True, 1))
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, True, 2))
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, False, 3))
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, True, 4))
      Case CPrintPrzelew.ePozycja.Pozycja4
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, True, 1))
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, True, 2))
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, True, 3))
        lTableMain.Rows.Add(FillDataRowPrzelew(lTableMain, False, 4))
    End Select

    lObjDS.Tables.Add(lTableMain)
    Return lObjDS
  End Function

  ''' <summary>
  ''' Returns a new row of the table without adding it; the caller adds it. Long texts are split at
  ''' 50 characters into two columns: a 70-character receiver string puts 50 characters in
  ''' NazwaOdb01 and 20 in NazwaOdb02. The second column takes the whole remainder, with no limit.
  ''' </summary>
  Private Function FillDataRowPrzelew(ByVal lObjDataTable As System.Data.DataTable, ByVal lBEmpty As Boolean, ByVal lId As Integer) As System.Data.DataRow
    Dim lStrTmp As String = ""
    Dim lStrTmp2 As String = ""
    Dim lObjDr As System.Data.DataRow
    Dim lCharLen As Integer = 50

    lObjDr = lObjDataTable.NewRow

    ' Receiver and sender texts are built as upper-case "name, street, post office" strings before
    ' the blank check, so both sources are read even for blank rows.
    lStrTmp2 = UCase(Trim(mvarPrintPrzelew.PozycjaSlownika.Nazwa) & ", " & _
                     Trim(mvarPrintPrzelew.PozycjaSlownika.Ulica) & ", " & _
                     Trim(mvarPrintPrzelew.PozycjaSlownika.Poczta))
    lStrTmp = UCase(Trim(ObjApp.Ewidencja.Nazwa) & ", " & _
                     Trim(ObjApp.Ewidencja.Ulica) & ", " & _
                     Trim(ObjApp.Ewidencja.Poczta))

    lObjDr("Id") = lId
    If Not lBEmpty Then

      If Len(lStrTmp2) > lCharLen Then
        lObjDr("NazwaOdb01") = Mid(lStrTmp2, 1, lCharLen)
        lObjDr("NazwaOdb02") = Mid(lStrTmp2, lCharLen + 1)
      Else
        lObjDr("NazwaOdb01") = lStrTmp2
        lObjDr("NazwaOdb02") = ""
      End If

      lObjDr("NrRachunkuOdb") = mvarPrintPrzelew.PozycjaSlownika.NrKontaBankowego
      lObjDr("Kwota") = mvarPrintPrzelew.Kwota
      lObjDr("NrRachunkuZlec") = mvarPrintPrzelew.RachunekBankowy.NrRachunku

      If Len(lStrTmp) > lCharLen Then
        lObjDr("NazwaZlec01") = Mid(lStrTmp, 1, lCharLen)
        lObjDr("NazwaZlec02") = Mid(lStrTmp, lCharLen + 1)
      Else
        lObjDr("NazwaZlec01") = lStrTmp
        lObjDr("NazwaZlec02") = ""
      End If

      ' The title is split first and each part upper-cased afterwards, so the 50-character cut is
      ' made on the original text.
      If Len(mvarPrintPrzelew.Tytulem) > lCharLen Then
        lObjDr("Tytulem01") = UCase(Mid(mvarPrintPrzelew.Tytulem, 1, lCharLen))
        lObjDr("Tytulem02") = UCase(Mid(mvarPrintPrzelew.Tytulem, lCharLen + 1))
      Else
        lObjDr("Tytulem01") = UCase(mvarPrintPrzelew.Tytulem)
        lObjDr("Tytulem02") = ""
      End If

      ' Keeps only the date part, dropping any time of day.
      lObjDr("Data") = mvarPrintPrzelew.Data.Date
      ' Stores the YesNo value chosen from the Boolean PrintDate in the Int32 column.
      lObjDr("PrintDate") = IIf(mvarPrintPrzelew.PrintDate, CApp.YesNo.Yes, CApp.YesNo.No)

    Else
      lObjDr("NazwaOdb01") = ""
      lObjDr("NazwaOdb02") = ""
      lObjDr("NrRachunkuOdb") = ""
      lObjDr("Kwota") = 0
      lObjDr("NrRachunkuZlec") = ""
      lObjDr("NazwaZlec01") = ""
      lObjDr("NazwaZlec02") = ""
      lObjDr("Tytulem01") = ""
      lObjDr("Tytulem02") = ""
      lObjDr("PrintDate") = CApp.YesNo.No
    End If

    Return lObjDr
  End Function

  Protected Overrides ReadOnly Property Tytul() As String
    Get
      Return "Blankiet przelewu"
    End Get
  End Property

  Public Overrides Function IsDataSetReport() As Boolean
    Return True
  End Function

End Class
