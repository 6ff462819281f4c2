''' <summary>
''' Stores one cash report row in tbRaportyKasowe through the CBaseDbObject framework. SetSqlFields
''' and SetSqlParams map fields to columns, FillObjectFromDb loads them back, and BeforeUpdate runs
''' per save type. An insert takes the next running number for the cash box, an update recomputes
''' the closing balance from the previous report and the summed Kp and Kw documents, and a closed
''' report cannot be deleted. PrepareNewRaport seeds a new unsaved report from a cash box and a
''' period, chaining its dates and opening balance to the box's last report. The document number is
''' built on read from the cash box symbol, period year and running number.
''' </summary>
Public Class CRaportKasowy
    Inherits CBaseDbObject

    Public Enum eStatus
        Otwarty
        Zamkniety
    End Enum

    Private mvarKasa As New CKasa
    Private mvarNrKolejny As Integer = 0
    Private mvarOkres As New COkres
    Private mvarNrDokumentu As String = ""
    Private mvarDataOd As Date = Now.Date
    Private mvarDataDo As Date = Now.Date
    Private mvarWrP As Decimal = 0
    Private mvarWrK As Decimal = 0
    Private mvarStatus As eStatus = eStatus.Otwarty

    ''' <summary>
    ''' Created here with Me as owner, then re-created in the CDb constructor and in
    ''' FillObjectFromDb. The Dokumenty getter loads it on first access.
    ''' </summary>
    Private mvarDokumenty As New CDokumentyKasowe(Me)

    '''''''''''''''''''''''''''''''''''''''''''''''
    'właściwości
    Friend Property Kasa As CKasa
        Get
            Return Me.mvarKasa
        End Get
        Set(ByVal value As CKasa)
            mvarKasa = value
        End Set
    End Property

    Friend Property Okres As COkres
        Get
            Return Me.mvarOkres
        End Get
        Set(ByVal value As COkres)
            mvarOkres = value
        End Set
    End Property

    ''' <summary>
    ''' Has no setter. It is set only from a database row or by BeforeUpdate on insert.
    ''' </summary>
    Friend ReadOnly Property NrKolejny As Integer
        Get
            Return Me.mvarNrKolejny
        End Get
    End Property

    Friend Property DataOd As Date
        Get
            ' Both the getter and the setter drop the time of day, so comparisons with the
            ' period's MinDate and MaxDate work on whole days. The getter truncates even values
            ' that FillObjectFromDb wrote directly.
            Return Me.mvarDataOd.Date
        End Get
        Set(ByVal value As Date)
            mvarDataOd = value.Date
        End Set
    End Property

    Friend Property DataDo As Date
        Get
            Return Me.mvarDataDo.Date
        End Get
        Set(ByVal value As Date)
            mvarDataDo = value.Date
        End Set
    End Property

    Friend Property WrP As Decimal
        Get
            Return Me.mvarWrP
        End Get
        Set(ByVal value As Decimal)
            mvarWrP = value
        End Set
    End Property

    Friend Property WrK As Decimal
        Get
            Return Me.mvarWrK
        End Get
        Set(ByVal value As Decimal)
            mvarWrK = value
        End Set
    End Property

    Friend Property Status As eStatus
        Get
            Return Me.mvarStatus
        End Get
        Set(ByVal value As eStatus)
            mvarStatus = value
        End Set
    End Property

    Friend ReadOnly Property Dokumenty As CDokumentyKasowe
        Get
            ' The first read loads the documents from the database. Later reads reuse the filled
            ' list until FillObjectFromDb replaces it.
            If Me.mvarDokumenty.Filled = False Then
                Me.mvarDokumenty.FillCollection(False)
            End If
            Return Me.mvarDokumenty
        End Get
    End Property

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
        Me.mvarDokumenty = New CDokumentyKasowe(Me)
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub

    Friend Sub New(lInt32Id As Int32)
        Me.New()
        ' An Id of zero or less skips loading and leaves a blank report with default values.
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''

    Protected Overrides Function TableName() As String
        Return "tbRaportyKasowe"
    End Function

    Public Overrides Function FriendName() As String
        Return "Raport kasowy"
    End Function

    Public Overrides Sub RollbackId()
        MyBase.RollbackId()
        ' Reading Dokumenty fills the list if needed, so the child documents roll back their ids
        ' together with the report.
        Me.Dokumenty.RollbackId()
    End Sub

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdKasy")
        lTbFields.Add("IdOkresu")
        lTbFields.Add("NrKolejny")
        lTbFields.Add("NrDokumentu")
        lTbFields.Add("DataOd")
        lTbFields.Add("DataDo")
        lTbFields.Add("WrP")
        lTbFields.Add("WrK")
        lTbFields.Add("Status")
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        Me.mvarKasa = New CKasa(Me.Db)
        ' The referenced cash box and period are loaded through this report's Db. CInt on a null
        ' IdKasy or IdOkresu column would throw here.
        Me.mvarKasa.Fill(CInt(lObjRow.Item("IdKasy")))

        Me.mvarOkres = New COkres(Me.Db)
        Me.mvarOkres.Fill(CInt(lObjRow.Item("IdOkresu")))

        Me.mvarNrKolejny = CInt(lObjRow.Item("NrKolejny"))
        Me.mvarNrDokumentu = CStr(lObjRow.Item("NrDokumentu"))
        Me.mvarDataOd = CDate(lObjRow.Item("DataOd"))
        Me.mvarDataDo = CDate(lObjRow.Item("DataDo"))
        Me.mvarWrP = CDec(lObjRow.Item("WrP"))
        Me.mvarWrK = CDec(lObjRow.Item("WrK"))
        ' The Status column holds the enum's integer value: 0 for Otwarty and 1 for Zamkniety.
        Me.mvarStatus = CInt(lObjRow.Item("Status"))
        ' A fresh, unfilled list, so the next Dokumenty read loads the documents for the Id that
        ' was just loaded.
        Me.mvarDokumenty = New CDokumentyKasowe(Me)
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKasy", Me.mvarKasa.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdOkresu", Me.mvarOkres.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKolejny", Me.mvarNrKolejny))
                ' Writes the number computed from the current Kasa, Okres and NrKolejny, not the
                ' value read into mvarNrDokumentu.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrDokumentu", Me.NrDokumentu))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataOd", Me.mvarDataOd))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataDo", Me.mvarDataDo))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrP", Me.mvarWrP))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrK", Me.mvarWrK))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Status", Me.mvarStatus))
        End Select
    End Sub

    Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
        Dim lRet As CRet = MyBase.BeforeUpdate(e)
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
                'jeżeli jest nowy raport to ustaw nr raportu, ponieważ jest to rosnący numer po kasie
                If lRet.BResult Then
                    ' Assigned only when the base checks pass. Kasa must already be set, because
                    ' its Id filters the lookup in GetNewNrKolejny.
                    mvarNrKolejny = Me.GetNewNrKolejny
                End If
            Case SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult Then
                    ' Each successful update recomputes WrP and WrK from the database, so any
                    ' values a caller assigned to them are overwritten. An insert does not go
                    ' through this step.
                    Me.RefreshWrPK()
                End If
            Case SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult Then
                    ' Only a closed report is refused. An open report may be deleted once the base
                    ' checks pass.
                    If Me.Status = eStatus.Zamkniety Then
                        lRet = New CRet(False, "Nie można usunąć zamkniętego raportu!")
                    End If
                End If
        End Select
        Return lRet
    End Function

    Protected Overrides Function AfterUpdate(e As SqlCommandType) As CRet
        Dim lRet As CRet = MyBase.AfterUpdate(e)
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
            Case SqlCommandType.SqlCommandTypeUpdate
        End Select
        Return lRet
    End Function

    '''''''''''''''''''''''''''''''''''''''''''''''''''''

    Protected Function GetNewNrKolejny() As Integer
        ' Kasa.Id is added as a number to the WHERE filter passed to GetNewMaxId, so running
        ' numbers are counted per cash box and not per period.
        Return Me.GetNewMaxId("NrKolejny", "WHERE IdKasy = " & Me.Kasa.Id)
    End Function

    Public Overrides Function ToText() As String
        Return Me.NrDokumentu
    End Function

    Friend Function PrepareNewRaport(ByVal lObjKasa As CKasa, ByVal lObjOkres As COkres) As CRet
        Dim lRet As New CRet
        ' A closed period returns at once, and none of this report's fields are touched.
        If lObjOkres.Status = COkres.StatusOkresu.Zamkniety Then
            Return New CRet(False, "Okres księgowy " & lObjOkres.Nazwa & " jest zamknięty!")
        Else
            Dim lObjLastRaport As CRaportKasowy = lObjKasa.GetLastRaport
            'jeżeli mamy poprzedni raport (za innych okres) to raport na nowy okres można otworzyć tylko jeżeli jest to kolejny miesiąc
            'jeżeli mamy juź raport za kolejne okresy to znaczy że obecny okres jest już zamknięty i nie można utworzyć raportu za okres zamknięty
            If Not IsNothing(lObjLastRaport) Then
                ' Only a last report in a strictly later period blocks here. A last report in the
                ' same period passes on to the open-report check.
                If lObjLastRaport.Okres.RokMiesiac > lObjOkres.RokMiesiac Then
                    Return New CRet(False, "Istnieje już raport kasowy w jednym z następnych okresów księgowych!")
                End If
            End If
            'utworzenie raportu jest możliwe jeżeli nie ma danej kasy lub istniejący (nowszy) raport jest zamknięty
            If Not IsNothing(lObjKasa.GetOtwartyRaport) Then
                Return New CRet(False, "Aby otworzyć nowy raport kasowy musisz zamknąć poprzedni!")
            End If
            If Not IsNothing(lObjLastRaport) Then
                ' The period is reloaded by its Id as a separate instance. The branch with no
                ' previous report keeps the caller's object instead.
                Me.Okres = New COkres(lObjOkres.Id)
                If lObjLastRaport.Okres.RokMiesiac = lObjOkres.RokMiesiac Then
                    ' Example with a 31-day period: if the last report ended on day 15, the new
                    ' one starts on day 16. If it ended on day 31, the new one starts on day 31
                    ' again, so the start never spills past the period's end.
                    If lObjLastRaport.DataDo.Date = lObjOkres.MaxDate.Date Then
                        Me.DataOd = lObjLastRaport.DataDo.Date
                    Else
                        Me.DataOd = DateAdd(DateInterval.Day, 1, lObjLastRaport.DataDo.Date)
                    End If
                Else
                    ' A later period always starts on its own first day, whatever gap separates it
                    ' from the last report's end.
                    Me.DataOd = lObjOkres.MinDate.Date
                End If
                ' The opening balance carries over from the previous closing balance, and the
                ' closing balance starts equal to it until documents change it through
                ' RefreshWrPK.
                Me.WrP = lObjLastRaport.WrK
                Me.WrK = Me.WrP
            Else
                Me.Okres = lObjOkres
                Me.DataOd = lObjOkres.MinDate.Date
                Me.WrP = 0
                Me.WrK = 0
            End If
            ' The cash box is reloaded from its Id. In both branches DataDo is set to the last day
            ' of the requested period.
            Me.Kasa = New CKasa(lObjKasa.Id)
            Me.DataDo = lObjOkres.MaxDate.Date
            Return lRet
        End If

    End Function

    Friend Function GetLastDataKpw() As Date
        ' Queries through MdlMain.ObjApp.Db rather than this object's Db.
        Dim lObjMax As Object = MdlMain.ObjApp.Db.ExecuteScalar("SELECT MAX(DataDokumentu) FROM tbDokumentyKasowe" & _
                                                                 " WHERE IdRaportuKasowego = " & Me.Id)
        Dim lDate As Date
        ' When the scalar is Nothing, the report's start day is returned. Otherwise the latest
        ' document date is reduced to a whole day.
        If IsNothing(lObjMax) Then
            lDate = Me.DataOd.Date
        Else
            lDate = CDate(lObjMax).Date
        End If
        Return lDate
    End Function

    Friend Sub RefreshWrPK()
        Dim lObjTbWpr As DataTable
        Dim lObjRaportKasowy As CRaportKasowy
        Dim lMwrPrzychody As Decimal = 0
        Dim lMwrRozchody As Decimal = 0
        ' The first report of a cash box keeps its own WrP. A later report takes WrK from the
        ' nearest lower-numbered report of the same box, found by sorting NrKolejny in descending
        ' order and reading the first row.
        If Me.NrKolejny > 1 Then
            lObjTbWpr = MdlMain.ObjApp.Db.GetDataTableBySql("SELECT Id FROM " & Me.TableName() & _
            " WHERE IdKasy = " & Me.Kasa.Id & " AND NrKolejny < " & Me.NrKolejny & _
            " ORDER BY NrKolejny DESC")
            If lObjTbWpr.Rows.Count > 0 Then
                ' Loaded with the Int32 constructor and no parent, so its stored WrK is used as it
                ' is, without being recomputed.
                lObjRaportKasowy = New CRaportKasowy(CInt(lObjTbWpr.Rows(0).Item("Id")))
                Me.WrP = lObjRaportKasowy.WrK
            End If
        End If
        ' Example: WrP 100, Kp sum 250 and Kw sum 80 give WrK 100 + 250 - 80 = 270.
        Me.WrK = Me.WrP + Me.GetWrPrzychody - Me.GetWrRozchody()
    End Sub

    Friend Function GetWrPrzychody() As Decimal
        Dim lObjMax As Object
        Dim lMwr As Decimal = 0
        ' Sums Kwota over this report's documents whose type has the Kp kind, joining through the
        ' document type table to reach IdTypuKpw.
        lObjMax = MdlMain.ObjApp.Db.ExecuteScalar("SELECT SUM(tbDokumentyKasowe.Kwota) FROM tbDokumentyKasowe" & _
         " INNER JOIN tbTypyDokumentowKasowych ON tbDokumentyKasowe.IdTypuDokumentuKasowego = tbTypyDokumentowKasowych.Id" & _
         " WHERE tbDokumentyKasowe.IdRaportuKasowego = " & Me.Id & " AND tbTypyDokumentowKasowych.IdTypuKpw = " & CTypDokumentuKasowego.eTypKpw.Kp)
        If Not IsNothing(lObjMax) Then
            lMwr = CDec(lObjMax)
        End If
        ' Math.Abs makes the total non-negative whatever sign the amounts were stored with, so
        ' RefreshWrPK always adds Kp.
        Return Math.Abs(lMwr)
    End Function

    Friend Function GetWrRozchody() As Decimal
        Dim lObjMax As Object
        Dim lMwr As Decimal = 0
        ' Same query as GetWrPrzychody, filtered on the Kw kind instead.
        lObjMax = MdlMain.ObjApp.Db.ExecuteScalar("SELECT SUM(tbDokumentyKasowe.Kwota) FROM tbDokumentyKasowe" & _
         " INNER JOIN tbTypyDokumentowKasowych ON tbDokumentyKasowe.IdTypuDokumentuKasowego = tbTypyDokumentowKasowych.Id" & _
         " WHERE tbDokumentyKasowe.IdRaportuKasowego = " & Me.Id & " AND tbTypyDokumentowKasowych.IdTypuKpw = " & CTypDokumentuKasowego.eTypKpw.Kw)
        If Not IsNothing(lObjMax) Then
            lMwr = CDec(lObjMax)
        End If
        ' The absolute value lets RefreshWrPK always subtract Kw, whatever sign was stored.
        Return Math.Abs(lMwr)
    End Function

    Friend Function GetAllowKsiegi() As CRet
        Dim lRet As New CRet
        ' Booking is refused if any earlier report of the same cash box has an unbooked document.
        ' Earlier means a lower Id, not a lower NrKolejny, and the message names the lowest such
        ' report because the rows are sorted by Id.
        Dim lDstb As DataTable = MdlMain.ObjApp.Db.GetDataTableBySql("SELECT tbRaportyKasowe.NrDokumentu FROM tbRaportyKasowe" & _
            " INNER JOIN tbDokumentyKasowe ON tbRaportyKasowe.Id = tbDokumentyKasowe.IdRaportuKasowego" & _
            " WHERE tbRaportyKasowe.IdKasy = " & Me.Kasa.Id & " AND tbDokumentyKasowe.Ksiegi = " & CApp.YesNo.No & " AND tbRaportyKasowe.Id < " & Me.Id & _
            " ORDER BY tbRaportyKasowe.Id")
        If lDstb.Rows.Count > 0 Then
            lRet = New CRet(False, "Nie można zaksięgować raportu ponieważ wcześniejszy raport (" & lDstb.Rows(0).Item(0) & ") nie jest zaksięgowany!")
        End If
        Return lRet
    End Function

    '''''''''''''''''''''''''''''''''''''''''''''''''''''

    Friend ReadOnly Property NrDokumentu As String
        Get
            ' Example: cash box symbol K1 with running number 5 gives K1/<Rok>/5. The number is
            ' not zero-padded.
            Return Me.Kasa.Symbol & "/" & Me.Okres.Rok & "/" & Me.NrKolejny
        End Get
    End Property

    Friend ReadOnly Property Ksiegi As CApp.YesNo
        Get
            Dim lIlosc As Integer = 0
            ' Runs a query on every read. The report counts as booked as soon as one of its
            ' documents is booked, and a report with no documents reads as No.
            lIlosc = MdlMain.ObjApp.Db.ExecuteScalar("SELECT COUNT(*) AS Ilosc FROM tbDokumentyKasowe WHERE IdRaportuKasowego = " & Me.Id & " AND (Ksiegi = " & CApp.YesNo.Yes & ")")
            If lIlosc > 0 Then
                Return CApp.YesNo.Yes
            Else
                Return CApp.YesNo.No
            End If
        End Get
    End Property
End Class
