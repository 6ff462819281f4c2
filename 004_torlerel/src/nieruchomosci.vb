''' <summary>
''' Four database-backed record types plus a plain pair type; each record type supplies its table
''' name, column list, command parameters and row mapping through overrides of its base class.
''' CNieruchomosc reaches its CBudynek items through a lazily filled CBudynkiNieruchomosci and sums
''' CLokal values, advance rent-document lines and hours from tbUsterki across them, the last two
''' bounded by a COkres. CObrotyKontaKs links a COkres and a CKonto, and stores copies of their
''' RokMiesiac and NrKontaValue so that it can be looked up by either key pair. COkres encodes year
''' and month as a RokMiesiac number, which orders periods and yields the date bounds, Nazwa and
''' quarter. Zamknij closes a period only when it is the earliest open one and every document kind
''' it checks has been posted.
''' </summary>
Public Class CNieruchomosc
    Inherits CBaseDbItemSort

    Private mvarBudynki As CBudynkiNieruchomosci

    ''' <summary>
    ''' Binds a fresh building collection to this instance so that Budynki never sees Nothing; the
    ''' collection is filled only on first access.
    ''' </summary>
    Friend Sub New()
        mvarBudynki = New CBudynkiNieruchomosci(Me)
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        MyBase.Db = lObjDb
        mvarBudynki = New CBudynkiNieruchomosci(Me)
    End Sub

    ''' <summary>
    ''' An Id of zero or less leaves an empty, unsaved object.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    ''' <summary>
    ''' Parent is set before Fill, so the load already sees it.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        MyBase.Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbNieruchomosci"
    End Function

    Public Overrides Function FriendName() As String
        Return "Nieruchomość"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("UniId")
    End Sub

    ''' <summary>
    ''' UniId is sent only on insert and update, after the base parameters.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@UniId", (Me.UniId)))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        Me.UniId = lObjRow("UniId")
        ' Replaces the collection so that a reload for a different Id does not keep buildings
        ' loaded for the previous record.
        mvarBudynki = New CBudynkiNieruchomosci(Me)
    End Sub

    ''' <summary>
    ''' On insert, UniId gets a value from GetNewMaxId over the UniId column. Rows tagged
    ''' IMPORT_FROM_LAST_YEAR skip this and keep the UniId already set on them.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRetVal As New CRet
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
                If lRetVal.BResult And Me.Tag <> "IMPORT_FROM_LAST_YEAR" Then
                    Me.UniId = GetNewMaxId("UniId", "")
                End If
        End Select
        BeforeUpdate = lRetVal
    End Function

    Public Overrides ReadOnly Property UniObjectType() As CBaseDbObject.eUniObjectType
        Get
            UniObjectType = CBaseDbObject.eUniObjectType.Nieruchomosc
        End Get
    End Property

    ''' <summary>
    ''' The getter fills the collection on first read only, so later reads reuse the same items
    ''' until FillObjectFromDb replaces it. The setter re-parents the assigned collection to this
    ''' object.
    ''' </summary>
    Friend Property Budynki() As CBudynkiNieruchomosci
        Get
            If Not mvarBudynki.Filled Then mvarBudynki.FillCollection(False)
            Budynki = mvarBudynki
        End Get
        Set(ByVal lObjBudynki As CBudynkiNieruchomosci)
            mvarBudynki = lObjBudynki
            mvarBudynki.Parent = Me
        End Set
    End Property

    ''' <summary>
    ''' WrKluczaKosztowBudynku sums one value per building. Every other key walks each CLokal of
    ''' each building. IloscLokali adds 1 per unit, so two buildings with 3 and 4 units give 7. A
    ''' key not listed adds nothing and yields 0.
    ''' </summary>
    Friend Overloads Function GetWartosc(ByVal lKlucz As CWzorzecKosztow.eKlucz) As Decimal
        Dim lRetVal As Decimal = 0
        Dim lObjBudynek As CBudynek
        Dim lObjLokal As CLokal
        Select Case lKlucz
            Case CWzorzecKosztow.eKlucz.WrKluczaKosztowBudynku
                For Each lObjBudynek In Me.Budynki
                    lRetVal += lObjBudynek.WrKluczaKosztow
                Next
            Case Else
                For Each lObjBudynek In Me.Budynki
                    For Each lObjLokal In lObjBudynek.Lokale
                        Select Case lKlucz
                            Case CWzorzecKosztow.eKlucz.Powierzchnia
                                lRetVal += lObjLokal.Powierzchnia
                            Case CWzorzecKosztow.eKlucz.PowierzchniaDod
                                lRetVal += lObjLokal.PowierzchniaDod
                            Case CWzorzecKosztow.eKlucz.PowierzchniaDod2
                                lRetVal += lObjLokal.PowierzchniaDod2
                            Case CWzorzecKosztow.eKlucz.UdzialWNieruchomosci
                                lRetVal += lObjLokal.Udzial
                            Case CWzorzecKosztow.eKlucz.IloscOsob
                                lRetVal += lObjLokal.IloscOsob
                            Case CWzorzecKosztow.eKlucz.IloscLokali
                                lRetVal += 1
                        End Select
                    Next
                Next
        End Select
        GetWartosc = lRetVal
    End Function

    ''' <summary>
    ''' Sums WrNetto of rent-document lines for the given period and CSkladnik. Only document types
    ''' flagged Zaliczka are counted, and only for units whose building belongs to this property.
    ''' The joins chain line to document to CLokal to CBudynek.
    ''' </summary>
    Friend Overloads Function GetWartosc(ByVal lObjOkres As COkres, ByVal lObjSkladnik As CSkladnik) As Decimal
        Dim lRetVal As Decimal = 0
        Dim lSqlDt As DataTable
        Dim lSqlRow As DataRow
        Dim lSqlCmd As New CSqlCommand
        lSqlCmd.Command = "SELECT SUM(tbPozycjeDokumentowCzynszowych.WrNetto) AS WrNetto "
        lSqlCmd.From = "FROM tbDokumentyCzynszowe INNER JOIN tbPozycjeDokumentowCzynszowych ON tbDokumentyCzynszowe.Id = tbPozycjeDokumentowCzynszowych.IdDokumentuCzynszowego INNER JOIN tbTypyDokumentowCzynszowych ON tbDokumentyCzynszowe.IdTypuDokumentu = tbTypyDokumentowCzynszowych.Id INNER JOIN tbLokale ON tbDokumentyCzynszowe.IdLokalu = tbLokale.Id INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id"
        lSqlCmd.WhereItems.Add("tbDokumentyCzynszowe.IdOkresu = " & lObjOkres.Id)
        lSqlCmd.WhereItems.Add("tbPozycjeDokumentowCzynszowych.IdSkladnika = " & lObjSkladnik.Id)
        lSqlCmd.WhereItems.Add("tbTypyDokumentowCzynszowych.Zaliczka = " & CApp.YesNo.Yes)
        lSqlCmd.WhereItems.Add("tbBudynki.IdNieruchomosci = " & Me.Id)
        lSqlDt = Me.Db.GetDataTable(lSqlCmd)
        ' SUM over no matching rows returns one NULL row, which stays 0 here.
        If lSqlDt.Rows.Count > 0 Then
            lSqlRow = lSqlDt.Rows(0)
            If Not IsDBNull(lSqlRow("WrNetto")) Then lRetVal += lSqlRow("WrNetto")
        End If
        GetWartosc = lRetVal
    End Function

    ''' <summary>
    ''' Hours of defects removed within the period, counting only performers from a
    ''' PracownicyTechn-type dictionary. Both date bounds are inclusive, and a month-0 period covers
    ''' January.
    ''' </summary>
    Friend Overloads Function GetIloscGodzinKonserwatorowUsterki(ByVal lObjOkres As COkres) As Decimal
        Dim lRetVal As Decimal = 0
        Dim lSqlDt As DataTable
        Dim lSqlRow As DataRow
        Dim lSqlCmd As New CSqlCommand
        lSqlCmd.Command = "SELECT SUM(tbUsterki.IloscGodzin) AS IloscGodzin"
        lSqlCmd.From = "FROM  tbUsterki INNER JOIN tbPozycjeSlownikow ON tbUsterki.IdWykonawcy = tbPozycjeSlownikow.Id INNER JOIN tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id INNER JOIN tbBudynki ON tbUsterki.IdBudynku = tbBudynki.Id"
        ' Only performers listed in a PracownicyTechn dictionary count, because the performer Id
        ' is joined to dictionary items and their dictionary type.
        lSqlCmd.WhereItems.Add("tbSlowniki.Typ = " & CInt(CSlownik.eTypSlownika.PracownicyTechn))
        lSqlCmd.WhereItems.Add("tbUsterki.DataUsun >= @DataOd")
        lSqlCmd.WhereItems.Add("tbUsterki.DataUsun <= @DataDo")
        lSqlCmd.WhereItems.Add("tbBudynki.IdNieruchomosci = " & Me.Id)
        ' MinDate and MaxDate give midnight of the first day and the last second of the month, so
        ' removals at any time within the month are included.
        lSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", lObjOkres.MinDate()))
        lSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", lObjOkres.MaxDate()))
        lSqlDt = Me.Db.GetDataTable(lSqlCmd)
        If lSqlDt.Rows.Count > 0 Then
            lSqlRow = lSqlDt.Rows(0)
            ' Assigns rather than adds, because the aggregate returns a single row.
            If Not IsDBNull(lSqlRow("IloscGodzin")) Then lRetVal = lSqlRow("IloscGodzin")
        End If
        GetIloscGodzinKonserwatorowUsterki = lRetVal
    End Function

    ''' <summary>
    ''' Each building in Budynki order appends to the caller's list. The date is cut to midnight
    ''' first, so a time of day never affects the matching.
    ''' </summary>
    Public Function GetEmailRecipients(ByVal lData As Date, ByRef lEmailRecipients As List(Of CEmailRecipient)) As CRet
        Dim lRetVal As New CRet
        Dim lObjBuildings As CBudynek
        For Each lObjBuildings In Me.Budynki
            lObjBuildings.GetEmailRecipients(lData.Date, lEmailRecipients)
        Next
        Return lRetVal
    End Function

End Class

Public Class CObrotyKontaKs
    Inherits CBaseDbObject

    ''' <summary>
    ''' Both links start as empty objects rather than Nothing, so SetSqlParams can read their Id
    ''' before any assignment.
    ''' </summary>
    Private mvarOkres As New COkres
    Private mvarKonto As New CKonto
    ''' <summary>
    ''' Debit (Wn) and credit (Ma) amounts; the property setters round them to two decimals.
    ''' </summary>
    Private mvarKwotaWn As Decimal = 0
    Private mvarKwotaMa As Decimal = 0

    Friend Sub New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        MyBase.Db = lObjDb
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    ''' <summary>
    ''' Looks up the row by the account and period Id pair. If either Id is zero or negative, no
    ''' lookup runs and the object stays empty.
    ''' </summary>
    Friend Sub New(ByVal lIntIdOkresu As Integer, ByVal lIntIdKonta As Integer)
        Me.New()
        Dim lFieldNames(1) As String
        Dim lFieldValues(1) As Object
        If lIntIdKonta > 0 And lIntIdOkresu > 0 Then
            lFieldNames(0) = "IdKonta"
            lFieldNames(1) = "IdOkresu"
            lFieldValues(0) = lIntIdKonta
            lFieldValues(1) = lIntIdOkresu
            Me.FillByFields(lFieldNames, lFieldValues)
        End If
    End Sub

    ''' <summary>
    ''' Alternative key of RokMiesiac and a trimmed account number. A blank or whitespace-only
    ''' number skips the lookup.
    ''' </summary>
    Friend Sub New(ByVal lIntRokMiesiac As Integer, ByVal lStrNrKontaValue As String)
        Me.New()
        Dim lFieldNames(1) As String
        Dim lFieldValues(1) As Object
        If lIntRokMiesiac > 0 And Trim(lStrNrKontaValue) <> "" Then
            lFieldNames(0) = "RokMiesiac"
            lFieldNames(1) = "NrKontaValue"
            lFieldValues(0) = lIntRokMiesiac
            lFieldValues(1) = Trim(lStrNrKontaValue)
            Me.FillByFields(lFieldNames, lFieldValues)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbObrotyKontKs"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdOkresu")
        lTbFields.Add("RokMiesiac")
        lTbFields.Add("IdKonta")
        lTbFields.Add("NrKontaValue")
        lTbFields.Add("KwotaWn")
        lTbFields.Add("KwotaMa")
    End Sub

    ''' <summary>
    ''' Loads the period and account again from their stored Ids through this object's Db. The
    ''' amounts are assigned to the fields directly, so the two-decimal rounding of the setters is
    ''' not applied on load.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarOkres = New COkres(Db)
        mvarOkres.Fill(lObjRow("IdOkresu"))
        mvarKonto = New CKonto(Db)
        mvarKonto.FillIdKontaIdPozycjiSlownika(lObjRow("IdKonta"), 0)
        mvarKwotaWn = lObjRow("KwotaWn")
        mvarKwotaMa = lObjRow("KwotaMa")
    End Sub

    ''' <summary>
    ''' RokMiesiac and NrKontaValue are taken from the linked objects at save time. The duplicated
    ''' key columns therefore follow whatever COkres and CKonto are assigned.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdOkresu", (mvarOkres.Id)))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RokMiesiac", (mvarOkres.RokMiesiac)))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdKonta", (mvarKonto.Id)))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKontaValue", (mvarKonto.NrKontaValue)))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KwotaWn", (mvarKwotaWn)))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KwotaMa", (mvarKwotaMa)))
        End Select
    End Sub

    Friend Property Okres() As COkres
        Get
            Okres = mvarOkres
        End Get
        Set(ByVal lObjValue As COkres)
            mvarOkres = lObjValue
        End Set
    End Property

    Friend Property Konto() As CKonto
        Get
            Konto = mvarKonto
        End Get
        Set(ByVal lObjValue As CKonto)
            mvarKonto = lObjValue
        End Set
    End Property

    Friend Property KwotaWn() As Decimal
        Get
            KwotaWn = mvarKwotaWn
        End Get
        Set(ByVal lDecValue As Decimal)
            ' Rounds through a "0.00" string: 1.006 becomes "1.01" and is stored as 1.01. ToString
            ' and CDec both use the current culture, so the decimal separator matches.
            mvarKwotaWn = CDec(lDecValue.ToString("0.00"))
        End Set
    End Property

    Friend Property KwotaMa() As Decimal
        Get
            KwotaMa = mvarKwotaMa
        End Get
        Set(ByVal lDecValue As Decimal)
            mvarKwotaMa = CDec(lDecValue.ToString("0.00"))
        End Set
    End Property

End Class

Public Class COkres
    Inherits CBaseDbObjectItem

    Private mvarRok As Short = 0
    Private mvarMiesiac As Short = 0
    ''' <summary>
    ''' A new period starts open; Zamknij is the code here that sets Zamkniety.
    ''' </summary>
    Private mvarStatus As StatusOkresu = StatusOkresu.Otwarty

    Public Enum StatusOkresu As Integer
        Otwarty = 0
        Zamkniety = 1
    End Enum

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        MyBase.Db = lObjDb
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        MyBase.Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    ''' <summary>
    ''' RokMiesiac is the year and month encoding described at the RokMiesiac property.
    ''' </summary>
    Public Function FillRokMiesiac(ByVal lRokMiesiac As Integer) As CRet
        Return Me.FillByField("RokMiesiac", lRokMiesiac)
    End Function

    Protected Overrides Function TableName() As String
        TableName = "tbOkresy"
    End Function

    Public Overrides Function FriendName() As String
        Return "Okres księgowy"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("Rok")
        lTbFields.Add("Miesiac")
        lTbFields.Add("RokMiesiac")
        lTbFields.Add("Status")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Rok", mvarRok))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Miesiac", mvarMiesiac))
                ' Stored RokMiesiac is recomputed from Rok and Miesiac on every save, matching the
                ' RokMiesiac property, so the column cannot drift from the two fields.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RokMiesiac", CLng(Format(mvarRok, "0000") & Format(mvarMiesiac, "00"))))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Status", mvarStatus))
        End Select
    End Sub

    ''' <summary>
    ''' Fields are assigned directly, so SetNazwa does not run during a load.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarRok = lObjRow("Rok")
        mvarMiesiac = lObjRow("Miesiac")
        mvarStatus = lObjRow("Status")
    End Sub

    ''' <summary>
    ''' Only the open period with the lowest RokMiesiac may be closed. Each document check runs only
    ''' while the previous one succeeded, so the first kind with unposted documents stops the chain
    ''' and its message is returned. Status changes and Save runs only when every check passes.
    ''' </summary>
    Friend Function Zamknij() As CRet
        Dim lRetVal As New CRet
        If Me.Status = StatusOkresu.Zamkniety Then
            Return New CRet(False, "Wybrany okres jest już zamknięty!")
        Else
            Dim lObjPierwszyOkres As COkres = GetPierwszyOkres(StatusOkresu.Otwarty)
            If Not IsNothing(lObjPierwszyOkres) Then
                If lObjPierwszyOkres.RokMiesiac = Me.RokMiesiac Then
                    If lRetVal.BResult Then
                    End If
                    If lRetVal.BResult Then
                        lRetVal = lObjPierwszyOkres.ZaksiegowaneDokumenty(New CDokumentCzynszowy)
                    End If
                    If lRetVal.BResult Then
                        lRetVal = lObjPierwszyOkres.ZaksiegowaneDokumenty(New CDokumentPozaksiegowy)
                    End If
                    If lRetVal.BResult Then
                        lRetVal = lObjPierwszyOkres.ZaksiegowaneDokumenty(New CDokumentKsiegowy)
                    End If
                    If lRetVal.BResult Then
                        lRetVal = lObjPierwszyOkres.ZaksiegowaneDokumenty(New CDokumentKasowy)
                    End If
                    ' The warehouse and sales document checks run only when the first two
                    ' characters of Application.ProductVersion read as 13 or more.
                    If lRetVal.BResult And CInt(Left(Application.ProductVersion, 2)) >= "13" Then
                        lRetVal = lObjPierwszyOkres.ZaksiegowaneDokumentyMag()
                    End If
                    If lRetVal.BResult And CInt(Left(Application.ProductVersion, 2)) >= "13" Then
                        lRetVal = lObjPierwszyOkres.ZaksiegowaneDokumenty(New CDokumentSprzedazy)
                    End If
                    If lRetVal.BResult Then
                        lObjPierwszyOkres.Status = StatusOkresu.Zamkniety
                        lRetVal = lObjPierwszyOkres.Save
                    End If
                Else
                    lRetVal = New CRet(False, "Musisz zamknąć wcześniejsze okresy!")
                End If
            Else
                lRetVal = New CRet(False, "Wszystkie okresy są już zamknięte!")
            End If
        End If
        Return lRetVal
    End Function

    ''' <summary>
    ''' Counts rows of the document's own table in this period whose Ksiegi flag is No; any such row
    ''' fails with the document type's FriendName.
    ''' </summary>
    Private Function ZaksiegowaneDokumenty(ByVal lObjDokument As CBaseDokument) As CRet
        Dim lRetVal As New CRet
        Dim lIntCount As Integer = 0
        lIntCount = Db.ExecuteScalar("SELECT COUNT(*) AS Ilosc FROM " & lObjDokument.GetDataTableName() & " WHERE IdOkresu = " & Me.Id & " AND (Ksiegi = " & CApp.YesNo.No & ")")
        If lIntCount > 0 Then
            lRetVal = New CRet(False, "Istnieją nie zaksięgowane dokumenty typu: " & lObjDokument.FriendName)
        End If
        Return lRetVal
    End Function

    Private Function ZaksiegowaneDokumentyMag() As CRet
        Dim lRetVal As New CRet
        Dim lIntCount As Integer = 0
        ' Warehouse documents with WrNetto of zero or less are ignored, so they never block
        ' closing.
        lIntCount = Db.ExecuteScalar("SELECT COUNT(*) AS Ilosc FROM tbDokumentyMagazynowe WHERE WrNetto > 0 AND IdOkresu = " & Me.Id & " AND (Ksiegi = " & CApp.YesNo.No & ")")
        If lIntCount > 0 Then
            lRetVal = New CRet(False, "Istnieją nie zaksięgowane dokumenty magazynowe")
        End If
        Return lRetVal
    End Function

    ''' <summary>
    ''' Returns the period with the given status and the lowest RokMiesiac, which is the earliest
    ''' because RokMiesiac sorts chronologically. It is Nothing when no positive Id comes back.
    ''' </summary>
    Private Function GetPierwszyOkres(ByVal lStatus As StatusOkresu) As COkres
        Dim lObjOkres As COkres = Nothing
        Dim lIntId As Integer = 0
        lIntId = Db.ExecuteScalar("SELECT TOP 1 Id FROM " & Me.TableName() & " WHERE (Status = " & lStatus & ") ORDER BY RokMiesiac")
        If Not IsNothing(lIntId) AndAlso lIntId > 0 Then
            lObjOkres = New COkres(lIntId)
        End If
        GetPierwszyOkres = lObjOkres
    End Function

    ''' <summary>
    ''' Month 0 marks the opening-balance period and gives a name ending in "/BO". Other months are
    ''' zero-padded, so month 7 gives "/07".
    ''' </summary>
    Private Sub SetNazwa()
        Select Case mvarMiesiac
            Case 0
                Me.Nazwa = mvarRok & "/BO"
            Case Else
                Me.Nazwa = mvarRok & "/" & Format(mvarMiesiac, "00")
        End Select
    End Sub

    ''' <summary>
    ''' Month 0 is treated as month 1 for the lower bound.
    ''' </summary>
    Friend Function MinDate() As Date
        MinDate = New Date(Me.Rok, IIf(Me.Miesiac > 0, Me.Miesiac, 1), 1, 0, 0, 0)
    End Function

    ''' <summary>
    ''' Adds one month to the first day and steps back one second. For Miesiac 2 this gives 23:59:59
    ''' on the last day of February, so leap years need no special case.
    ''' </summary>
    Friend Function MaxDate() As Date
        Dim lRetVal As Date = New Date(Me.Rok, IIf(Me.Miesiac > 0, Me.Miesiac, 1), 1, 0, 0, 0)
        lRetVal = lRetVal.AddMonths(1)
        lRetVal = lRetVal.AddSeconds(-1)
        MaxDate = lRetVal
    End Function

    Friend Property Rok() As Short
        Get
            Rok = mvarRok
        End Get
        Set(ByVal lIntValue As Short)
            mvarRok = lIntValue
            SetNazwa()
        End Set
    End Property

    Friend Property Miesiac() As Short
        Get
            Miesiac = mvarMiesiac
        End Get
        Set(ByVal lIntValue As Short)
            mvarMiesiac = lIntValue
            SetNazwa()
        End Set
    End Property

    ''' <summary>
    ''' Month 0 and any value outside 1 to 12 leave the default, so the result is 0.
    ''' </summary>
    Public ReadOnly Property Kwartal() As Short
        Get
            Dim lRetVal As Short
            Select Case Me.Miesiac
                Case 1, 2, 3
                    lRetVal = 1
                Case 4, 5, 6
                    lRetVal = 2
                Case 7, 8, 9
                    lRetVal = 3
                Case 10, 11, 12
                    lRetVal = 4
            End Select
            Kwartal = lRetVal
        End Get
    End Property

    ''' <summary>
    ''' Year padded to four digits followed by month padded to two. Year YYYY with month 3 gives
    ''' YYYY03, and month 0 gives YYYY00, so numeric order equals time order and the opening-balance
    ''' period sorts before January.
    ''' </summary>
    Friend ReadOnly Property RokMiesiac() As Integer
        Get
            RokMiesiac = CLng(Format(mvarRok, "0000") & Format(mvarMiesiac, "00"))
        End Get
    End Property

    ''' <summary>
    ''' Builds RokMiesiac with month 00 for the same year and looks it up afresh on every read,
    ''' returning a new COkres each time.
    ''' </summary>
    Friend ReadOnly Property OkresBo() As COkres
        Get
            Dim lObjOkres As New COkres
            lObjOkres.FillByField("RokMiesiac", (CInt(Format(mvarRok, "0000") & "00")))
            OkresBo = lObjOkres
        End Get
    End Property

    Friend Property Status() As StatusOkresu
        Get
            Return mvarStatus
        End Get
        Set(ByVal lValue As StatusOkresu)
            mvarStatus = lValue
        End Set
    End Property

    Friend ReadOnly Property StatusAsText() As String
        Get
            Return "(" & IIf(Me.Status = StatusOkresu.Otwarty, "Otwarty", "Zamknięty") & ")"
        End Get
    End Property

End Class

Public Class COkresOdDo
    ''' <summary>
    ''' Both ends start as empty COkres objects, so reading either end before it is assigned never
    ''' returns Nothing.
    ''' </summary>
    Private mvarOkresOd As New COkres
    Private mvarOkresDo As New COkres

    Friend Property OkresOd() As COkres
        Get
            OkresOd = mvarOkresOd
        End Get
        Set(ByVal lObjValue As COkres)
            mvarOkresOd = lObjValue
        End Set
    End Property

    Friend Property OkresDo() As COkres
        Get
            OkresDo = mvarOkresDo
        End Get
        Set(ByVal lObjValue As COkres)
            mvarOkresDo = lObjValue
        End Set
    End Property
End Class
