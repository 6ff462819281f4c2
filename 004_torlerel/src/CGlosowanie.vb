''' <summary>
''' Represents one record of tbGlosowania with its ballots held in a lazily filled CGlosy
''' collection, and maps its fields to SQL parameters and back from a DataRow. Saving cascades to
''' the ballots: a delete empties and saves them first, and an insert or update saves them after the
''' main row is written. WyliczStatusPodjecia works out whether and when the Za ballots reached a
''' majority, and AddGlos merges ballots per dictionary entry. The Elvonix methods pack the record
''' and its ballots into a DataSet for a remote pvinetksiegi call, and they copy changed ballots
''' back from a returned DataSet.
''' </summary>
Public Class CGlosowanie
    Inherits CBaseDbObjectItem

    Public Enum ERodzaj
        Glosowanie
        Ankieta
    End Enum

    Public Enum ESposob
        Udzial
        Wlasciciel_Glos
    End Enum

    'lista załączników:
    Public Enum EZalFileType
        None = 0            'brak załącznika
        Pdf = 1             'Portable Document Format
    End Enum

    ''' <summary>
    ''' Data, DataOd and DataDo start as today's date with no time part.
    ''' </summary>
    Public Data As Date = Now.Date

    Public DataOd As Date = Now.Date
    Public DataDo As Date = Now.Date
    Public Rodzaj As ERodzaj = ERodzaj.Glosowanie
    Public Sposob As ESposob = ESposob.Udzial
    Public Tresc As String = ""
    Public Elvonix As CApp.YesNo = CApp.YesNo.No

    ''' <summary>
    ''' Only the last four characters of this name matter. ZalFileType is derived from them, so the
    ''' extension decides what type is stored and sent.
    ''' </summary>
    Public ZalFileName As String = ""

    '8.3.0.8
    Public mvarZalFileType As EZalFileType = EZalFileType.None

    ''' <summary>
    ''' Attachment bytes. Nothing means no attachment: IsZalacznik then reports False, and the
    ''' column is written as SQL NULL.
    ''' </summary>
    Public ZalBinaryData() As Byte

    ''' <summary>
    ''' The initializer gives every constructor a ballot collection, including the parameterless
    ''' one. The CDb constructor and FillObjectFromDb replace it with a new instance, which Glosy
    ''' fills on first read when it is not yet Filled.
    ''' </summary>
    Private mvarGlosy As New CGlosy(Me)


    Friend Sub New()

    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()

        Db = lObjDb

        ' The collection is rebuilt only after Db has been assigned.
        mvarGlosy = New CGlosy(Me)
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()

        ' An id of zero or below leaves a blank object and does not query the table.
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbGlosowania"
    End Function

    Public Overrides Function FriendName() As String
        Return "Głosowanie"
    End Function

    ''' <summary>
    ''' Each name added here has a matching '@' parameter in SetSqlParams, ten in all. When adding a
    ''' column, add it in both places.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        Call MyBase.SetSqlFields(lTbFields)
        With lTbFields
            .Add("Data")
            .Add("DataOd")
            .Add("DataDo")
            .Add("Rodzaj")
            .Add("Sposob")
            .Add("Tresc")
            .Add("Elvonix")
            .Add("ZalFileName")
            ' ZalFileType is written from the computed property and is never read back in
            ' FillObjectFromDb. After a load it follows ZalFileName again.
            .Add("ZalFileType")
            .Add("ZalBinaryData")
        End With
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        Call MyBase.FillObjectFromDb(lObjRow)
        With Me
            ' These columns are assigned directly, so each must be non-NULL. A DBNull cannot be
            ' converted to Date, String or the enums.
            Data = lObjRow("Data")
            DataOd = lObjRow("DataOd")
            DataDo = lObjRow("DataDo")
            Rodzaj = lObjRow("Rodzaj")
            Sposob = lObjRow("Sposob")
            Tresc = lObjRow("Tresc")
            Elvonix = lObjRow("Elvonix")
            ZalFileName = lObjRow("ZalFileName")
            ' The attachment is the only column checked for DBNull; a NULL there becomes Nothing.
            If IsDBNull(lObjRow("ZalBinaryData")) Then
                ZalBinaryData = Nothing
            Else
                ZalBinaryData = lObjRow("ZalBinaryData")
            End If

            ' Any ballots loaded earlier are dropped, and Glosy reloads them for this record on
            ' next access.
            mvarGlosy = New CGlosy(Me)
        End With
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        Call MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            ' Parameters are added only for insert and update; other command types get only what
            ' the base adds.
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                With Me
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Data", Data))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataOd", DataOd))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataDo", DataDo))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Rodzaj", Rodzaj))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Sposob", Sposob))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Tresc", Tresc))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Elvonix", Elvonix))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ZalFileName", ZalFileName))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ZalFileType", ZalFileType))        '8.3.0.8
                    ' Without an attachment the parameter is still added, as SqlBinary.Null, so
                    ' the command always has the same parameter set.
                    If Not IsNothing(ZalBinaryData) Then
                        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ZalBinaryData", ZalBinaryData))
                    Else
                        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ZalBinaryData", SqlTypes.SqlBinary.Null))
                    End If
                End With
        End Select
    End Sub

    ''' <summary>
    ''' On delete, empties the ballot collection and saves it, then hands the result of that save
    ''' back to the caller.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
        Dim lObjRet As New CRet

        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                If lObjRet.BResult Then
                    Glosy.Clear()
                    lObjRet = Glosy.Save
                End If
            Case Else
        End Select

        BeforeUpdate = lObjRet
    End Function

    ''' <summary>
    ''' After an insert or update, the ballots are saved only when there is work to do: current
    ''' items, or items queued in DeletedItems. Parent is set to this object again before the save.
    ''' </summary>
    Protected Overrides Function AfterUpdate(e As SqlCommandType) As CRet
        Dim lObjRet As New CRet

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If lObjRet.BResult Then
                    If Glosy.Count > 0 Or Glosy.DeletedItems.Count > 0 Then
                        Glosy.Parent = Me
                        lObjRet = Glosy.Save
                    End If
                End If
            Case Else
        End Select

        AfterUpdate = lObjRet
    End Function

    ''' <summary>
    ''' Derived from the file name. For example, "Wyniki.pdf" gives ".PDF" after Right and UCase,
    ''' and so Pdf, while "plik.docx" gives "DOCX" and so None. A name shorter than four characters
    ''' is compared whole.
    ''' </summary>
    Friend ReadOnly Property ZalFileType As EZalFileType
        Get
            Select Case UCase(Right(ZalFileName, 4))
                Case ".PDF"
                    ZalFileType = EZalFileType.Pdf
                Case Else
                    ZalFileType = EZalFileType.None
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Result of WyliczStatusPodjecia: a status plus the date it applies to.
    ''' </summary>
    Public Class CStatusPodjecia
        Public Enum EStatus
            Brak = 0
            Podjeta = 1
        End Enum

        Public Sub New(ByVal lStatus As EStatus)
            Status = lStatus
        End Sub

        Public Sub New(ByVal lStatus As EStatus, ByVal lData As Date)
            Status = lStatus
            Data = lData
        End Sub

        Public Status As EStatus = CStatusPodjecia.EStatus.Brak
        Public Data As Date
    End Class

    ''' <summary>
    ''' Each ballot weighs its Udzial, or 1 in Wlasciciel_Glos mode. If the Za weight is strictly
    ''' over 50% of the total, the Za ballots are replayed in CGlosDataGodzinaComparer order, and
    ''' the ballot that pushes the running sum past 50% gives the Podjeta date. Example: Za 0.2 at
    ''' 10:00, Za 0.25 at 11:00 and another ballot of 0.4 make a total of 0.85 with 0.45 Za, which
    ''' is 52.9%. The replay reaches 23.5% and then 52.9%, so the date is 11:00. Otherwise the
    ''' result is Brak with the current time.
    ''' </summary>
    Public Function WyliczStatusPodjecia() As CStatusPodjecia
        'zwraca ostatnią datę z głosów za pozwalającą uzyskać większość
        '(wykorzystywać tę funkcję do podejmowania uchwał na podstawie głosowania - funkcja sprawdza, czy jest większość głosów i kiedy została osiągnięta)
        WyliczStatusPodjecia = New CStatusPodjecia(CStatusPodjecia.EStatus.Brak, Now)

        ' Every ballot counts toward this total whatever its Glos value, so unmarked ballots make
        ' a majority harder to reach.
        Dim dblSumaKtoryGlosowal As Decimal = 0
        Dim dblSumaLiczaKtoryGlosujeZa_AleTerazNieKoniecznieType As Decimal = 0
        Dim lObjGlosyZa As New List(Of CGlos)
        For Each ObjGlos As CGlos In Glosy
            Select Case Sposob
                Case ESposob.Udzial
                    dblSumaKtoryGlosowal += ObjGlos.Udzial
                    If ObjGlos.Glos = CGlos.eGlos.Za Then
                        dblSumaLiczaKtoryGlosujeZa_AleTerazNieKoniecznieType += ObjGlos.Udzial
                        Call lObjGlosyZa.Add(ObjGlos)
                    End If
                Case ESposob.Wlasciciel_Glos
                    dblSumaKtoryGlosowal += 1
                    If ObjGlos.Glos = CGlos.eGlos.Za Then
                        dblSumaLiczaKtoryGlosujeZa_AleTerazNieKoniecznieType += 1
                        Call lObjGlosyZa.Add(ObjGlos)
                    End If
            End Select
        Next

        ' A zero total (no ballots, or every Udzial zero in Udzial mode) skips the division and
        ' leaves Brak.
        If dblSumaKtoryGlosowal > 0 Then
            ' The test is strictly greater than 50, so exactly half is not a majority.
            If dblSumaLiczaKtoryGlosujeZa_AleTerazNieKoniecznieType / dblSumaKtoryGlosowal * 100 > 50 Then
                Call lObjGlosyZa.Sort(New CGlosDataGodzinaComparer)
                ' The running sum restarts so that, as ballots are added in time order, it is
                ' compared against the same total.
                dblSumaLiczaKtoryGlosujeZa_AleTerazNieKoniecznieType = 0
                For Each ObjGlos As CGlos In lObjGlosyZa
                    Select Case Sposob
                        Case ESposob.Udzial
                            If ObjGlos.Glos = CGlos.eGlos.Za Then
                                dblSumaLiczaKtoryGlosujeZa_AleTerazNieKoniecznieType += ObjGlos.Udzial
                            End If
                        Case ESposob.Wlasciciel_Glos
                            If ObjGlos.Glos = CGlos.eGlos.Za Then
                                dblSumaLiczaKtoryGlosujeZa_AleTerazNieKoniecznieType += 1
                            End If
                    End Select

                    ' The replayed sum ends at the same Za total that passed the first test, so
                    ' when that test passed, this one succeeds by the last Za ballot at the
                    ' latest.
                    If dblSumaLiczaKtoryGlosujeZa_AleTerazNieKoniecznieType / dblSumaKtoryGlosowal * 100 > 50 Then
                        WyliczStatusPodjecia = New CStatusPodjecia(CStatusPodjecia.EStatus.Podjeta, ObjGlos.DataGodzina)
                        Exit Function
                    End If

                Next
            End If
        End If


    End Function

    ''' <summary>
    ''' The order of the items matches the enum values 0 and 1, so SelectedIndex equals the enum
    ''' value. Keep both in step when adding a kind.
    ''' </summary>
    Friend Sub FillCboRodzaj(ByVal lObjCbo As ComboBox, ByVal lSelected As ERodzaj)
        lObjCbo.Items.Clear()

        lObjCbo.Items.Add(New CListItem(0, "Głosowanie"))
        lObjCbo.Items.Add(New CListItem(1, "Ankieta"))

        Select Case lSelected
            Case ERodzaj.Glosowanie : lObjCbo.SelectedIndex = 0
            Case ERodzaj.Ankieta : lObjCbo.SelectedIndex = 1
        End Select
    End Sub

    ''' <summary>
    ''' Same rule: item position 0 is Udzial and position 1 is Wlasciciel_Glos, matching the enum
    ''' values.
    ''' </summary>
    Friend Sub FillCboSposob(ByVal lObjCbo As ComboBox, ByVal lSelected As ESposob)
        lObjCbo.Items.Clear()

        lObjCbo.Items.Add(New CListItem(0, "Udziały"))
        lObjCbo.Items.Add(New CListItem(1, "1 właściciel = 1 głos"))

        Select Case lSelected
            Case ESposob.Udzial : lObjCbo.SelectedIndex = 0
            Case ESposob.Wlasciciel_Glos : lObjCbo.SelectedIndex = 1
        End Select

    End Sub

    ''' <summary>
    ''' Position 0 is None and position 1 is Pdf, matching the enum's explicit values.
    ''' </summary>
    Friend Sub FillCboZalFileType(ByVal lObjCbo As System.Windows.Forms.ComboBox, ByVal lSelected As EZalFileType)
        lObjCbo.Items.Clear()

        lObjCbo.Items.Add(New CListItem(0, "Brak"))
        lObjCbo.Items.Add(New CListItem(1, "PDF"))

        Select Case lSelected
            Case EZalFileType.None
                lObjCbo.SelectedIndex = 0
            Case EZalFileType.Pdf
                lObjCbo.SelectedIndex = 1
        End Select
    End Sub

    ''' <summary>
    ''' Only a name ending in .pdf, in any letter case, passes. Anything else gets a failed CRet
    ''' carrying the message for the user.
    ''' </summary>
    Public Function AllowZalFileType(ByVal lStrFilename As String) As CRet
        AllowZalFileType = New CRet
        Select Case UCase(Right(lStrFilename, 4))
            Case ".PDF"
            Case Else
                AllowZalFileType = New CRet(False, "Dozwolone typy plików to: " & "PDF")
        End Select
    End Function

    ''' <summary>
    ''' Gives the lower-case extension for the derived type, or an empty string when no type is
    ''' recognised.
    ''' </summary>
    Public Function GetZalFileTypeExt() As String
        Select Case ZalFileType
            Case EZalFileType.Pdf
                Return ".pdf"
            Case Else
                Return ""
        End Select
    End Function
    '8.4.4.13
    Public Function AddGlos(ByVal lObjGlos As CGlos, ByVal lSposob As ESposob) As CRet
        AddGlos = New CRet
        Dim ObjGlos As CGlos = Nothing
        ObjGlos = Glosy.GetItemByPozycjaSlownika(lObjGlos.PozycjaSlownika)

        If IsNothing(ObjGlos) Then
            Call Glosy.Add(lObjGlos)

            Dim ObjLokalGlosu As New CLokalGlosu(lObjGlos)
            ObjLokalGlosu.Lokal = lObjGlos.Lokal
            Call lObjGlos.LokaleGlosow.Add(ObjLokalGlosu)
        Else
            ' Checking the Lokal first keeps the same share from being counted twice when one
            ' Lokal arrives again.
            If IsNothing(ObjGlos.LokaleGlosow.GetItemByLokal(lObjGlos.Lokal)) Then
                Select Case lSposob
                    Case ESposob.Udzial
                        ObjGlos.Udzial += lObjGlos.Udzial
                    Case Else
                End Select

                Dim ObjLokalGlosu As New CLokalGlosu(ObjGlos)
                ObjLokalGlosu.Lokal = lObjGlos.Lokal
                Call ObjGlos.LokaleGlosow.Add(ObjLokalGlosu)

                ' Writes the entry back through the indexer, which sets its Parent and Index
                ' again.
                Glosy(ObjGlos.Index) = ObjGlos
            End If
        End If
    End Function

    ''' <summary>
    ''' The DataSet is built first, and the remote AddItem runs only if that succeeded. A reply that
    ''' does not start with "200" becomes a failed CRet carrying the whole reply text. Exceptions
    ''' from the connection or the call also become failed CRets.
    ''' </summary>
    Friend Function ElvonixAddItem(ByVal lStrKodLO As String, ByVal lStrPwd As String) As CRet
        ElvonixAddItem = New CRet
        Dim lObjPvElvonixClientSocket As pvinetksiegi
        Dim lStrRet As String = ""

        Dim lObjDataSet As New DataSet("AddItem")
        ElvonixAddItem = ElvonixFillDataSetAddItem(lObjDataSet)

        If ElvonixAddItem.BResult Then
            Try
                lObjPvElvonixClientSocket = New pvinetksiegi(ObjApp.LicenseOwner.INetServiceName)
                ' The item name sent is the class name as a literal string.
                lStrRet = lObjPvElvonixClientSocket.AddItem(lStrKodLO, lStrPwd, "CGlosowanie", lObjDataSet)
                If Left(lStrRet, 3) <> "200" Then
                    ElvonixAddItem = New CRet(False, lStrRet)
                End If

            Catch ex As Exception
                ElvonixAddItem = New CRet(False, ex.Message)
            Finally
                lObjPvElvonixClientSocket = Nothing
            End Try
        End If

    End Function

    ''' <summary>
    ''' Creates two tables: tbGlosowania with one row for this record, and tbGlosy with one row per
    ''' ballot. Each row is tagged with the INet code and the year of ObjApp.DataSystemowa. A
    ''' failure while filling rows is returned as a failed CRet, and the DataSet keeps any rows
    ''' added before the error.
    ''' </summary>
    Private Function ElvonixFillDataSetAddItem(ByRef lObjDataSet As DataSet) As CRet
        ElvonixFillDataSetAddItem = New CRet
        Dim lObjDataTable As DataTable = Nothing
        Dim lObjDataRow As DataRow = Nothing
        Dim ObjGlos As CGlos = Nothing

        'tbGlosowania
        lObjDataTable = New DataTable("tbGlosowania")
        lObjDataTable.Columns.Add("Kod", Type.GetType("System.String")) 'Kod podmiotu z INet
        lObjDataTable.Columns.Add("Rok", Type.GetType("System.Int16")) 'Rok Ewidencji
        lObjDataTable.Columns.Add("OrgId", GetType(Integer)) 'Identyfikator rekordu
        lObjDataTable.Columns.Add("Nazwa", GetType(String))
        lObjDataTable.Columns.Add("Data", GetType(Date))
        lObjDataTable.Columns.Add("DataOd", GetType(Date))
        lObjDataTable.Columns.Add("DataDo", GetType(Date))
        lObjDataTable.Columns.Add("Rodzaj", GetType(Short))
        lObjDataTable.Columns.Add("Sposob", GetType(Short))
        lObjDataTable.Columns.Add("Tresc", GetType(String))
        lObjDataTable.Columns.Add("Elvonix", GetType(Short))
        lObjDataTable.Columns.Add("ZalFileName", GetType(String))
        lObjDataTable.Columns.Add("ZalFileType", GetType(Short))
        ' The attachment column holds the raw byte array, so the bytes travel inside the DataSet.
        lObjDataTable.Columns.Add(New DataColumn("ZalBinaryData", GetType(Byte())))

        Call lObjDataSet.Tables.Add(lObjDataTable)

        'tbGlosy
        lObjDataTable = New DataTable("tbGlosy")
        lObjDataTable.Columns.Add("Kod", Type.GetType("System.String")) 'Kod podmiotu z INet
        lObjDataTable.Columns.Add("Rok", Type.GetType("System.Int16")) 'Rok Ewidencji
        lObjDataTable.Columns.Add("OrgId", GetType(Integer)) 'Identyfikator rekordu
        lObjDataTable.Columns.Add("IdGlosowania", GetType(Integer))
        lObjDataTable.Columns.Add("IdLokalu", GetType(Integer))
        lObjDataTable.Columns.Add("IdPozycjiSlownika", GetType(Integer))
        lObjDataTable.Columns.Add("Udzial", GetType(Decimal))
        lObjDataTable.Columns.Add("Glos", GetType(Short))
        lObjDataTable.Columns.Add("DataGodzina", GetType(Date))
        lObjDataTable.Columns.Add("INet", GetType(Short))
        lObjDataTable.Columns.Add("INetIp", GetType(String))
        lObjDataTable.Columns.Add("INetKlient", GetType(String))
        lObjDataTable.Columns.Add("INetTyp", GetType(Short))
        lObjDataTable.Columns.Add("INetLink", GetType(String))

        Call lObjDataSet.Tables.Add(lObjDataTable)

        Try
            'tbGlosowania
            lObjDataTable = lObjDataSet.Tables("tbGlosowania")
            lObjDataRow = lObjDataTable.NewRow
            lObjDataRow("Kod") = ObjApp.Ewidencja.INetKod
            ' Only the year of the system date is sent, in a 16-bit column.
            lObjDataRow("Rok") = Year(ObjApp.DataSystemowa)
            lObjDataRow("OrgId") = Me.Id
            lObjDataRow("Nazwa") = Me.Nazwa
            lObjDataRow("Data") = Me.Data
            lObjDataRow("DataOd") = Me.DataOd
            lObjDataRow("DataDo") = Me.DataDo
            lObjDataRow("Rodzaj") = Me.Rodzaj
            lObjDataRow("Sposob") = Me.Sposob
            lObjDataRow("Tresc") = Me.Tresc
            ' The sent row is always marked Yes, whatever this record's own Elvonix value is.
            lObjDataRow("Elvonix") = CApp.YesNo.Yes
            lObjDataRow("ZalFileName") = Me.ZalFileName
            lObjDataRow("ZalFileType") = Me.ZalFileType
            If Not IsNothing(ZalBinaryData) Then
                lObjDataRow("ZalBinaryData") = Me.ZalBinaryData
            Else
                lObjDataRow("ZalBinaryData") = Nothing
            End If

            lObjDataTable.Rows.Add(lObjDataRow)
            ' AcceptChanges marks the added row as Unchanged before the set is sent.
            Call lObjDataTable.AcceptChanges()

            'tbGlosy
            lObjDataTable = lObjDataSet.Tables("tbGlosy")
            For Each ObjGlos In Glosy
                lObjDataRow = lObjDataTable.NewRow
                lObjDataRow("Kod") = ObjApp.Ewidencja.INetKod
                lObjDataRow("Rok") = Year(ObjApp.DataSystemowa)
                ' OrgId carries the local ballot Id; UpdateFromElvonixDataSet later finds ballots
                ' by this value.
                lObjDataRow("OrgId") = ObjGlos.Id
                lObjDataRow("IdGlosowania") = ObjGlos.Parent.Id
                lObjDataRow("IdLokalu") = ObjGlos.Lokal.Id
                lObjDataRow("IdPozycjiSlownika") = ObjGlos.PozycjaSlownika.Id
                lObjDataRow("Udzial") = ObjGlos.Udzial
                lObjDataRow("Glos") = ObjGlos.Glos
                lObjDataRow("DataGodzina") = ObjGlos.DataGodzina
                lObjDataRow("INet") = ObjGlos.INet
                lObjDataRow("INetIp") = ObjGlos.INetIp
                lObjDataRow("INetKlient") = ObjGlos.INetKlient
                lObjDataRow("INetTyp") = ObjGlos.INetTyp
                lObjDataRow("INetLink") = ObjGlos.INetLink

                lObjDataTable.Rows.Add(lObjDataRow)
                Call lObjDataTable.AcceptChanges()
            Next

        Catch ex As Exception
            ElvonixFillDataSetAddItem = New CRet(False, ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Adds a one-row tbParams table naming the item and identifying this record by INet code, year
    ''' and Id. The table joins the caller's DataSet only after its row is in place, so on an error
    ''' nothing is added.
    ''' </summary>
    Friend Function CreateElvonixParamDataSet(ByRef lObjDS As DataSet, ByVal lStrItemName As String) As CRet
        CreateElvonixParamDataSet = New CRet
        Dim lObjDataTable As DataTable = Nothing
        Dim lObjDataRow As DataRow = Nothing

        Try
            lObjDataTable = New DataTable("tbParams")
            lObjDataTable.Columns.Add("ItemName", GetType(String))
            lObjDataTable.Columns.Add("Kod", GetType(String)) 'Kod podmiotu z INet
            lObjDataTable.Columns.Add("Rok", GetType(Short)) 'Rok Ewidencji
            lObjDataTable.Columns.Add("Id", GetType(Integer)) 'Identyfikator rekordu

            lObjDataRow = lObjDataTable.NewRow
            lObjDataRow("ItemName") = lStrItemName
            lObjDataRow("Kod") = ObjApp.Ewidencja.INetKod
            lObjDataRow("Rok") = Year(ObjApp.DataSystemowa)
            lObjDataRow("Id") = Me.Id

            lObjDataTable.Rows.Add(lObjDataRow)
            Call lObjDataTable.AcceptChanges()
            Call lObjDS.Tables.Add(lObjDataTable)

        Catch ex As Exception
            CreateElvonixParamDataSet = New CRet(False, ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Applies tbGlosy rows that belong to this record's Id, are flagged INet = Yes, and match a
    ''' local ballot by OrgId. A ballot changes only when its Glos differs from the row's.
    ''' lIntPobraneGlosy counts the changed ballots. Rows whose ballot is not found are skipped, and
    ''' nothing is saved here.
    ''' </summary>
    Friend Function UpdateFromElvonixDataSet(lObjDS As DataSet, ByRef lIntPobraneGlosy As Integer) As CRet
        UpdateFromElvonixDataSet = New CRet
        Dim lObjDataTable As DataTable = Nothing
        Dim lObjDataRow As DataRow = Nothing
        Dim ObjGlos As CGlos = Nothing

        lIntPobraneGlosy = 0

        Try
            ' A missing tbGlosy table fails before any row is read.
            If IsNothing(lObjDS.Tables("tbGlosy")) Then
                UpdateFromElvonixDataSet = New CRet(False, "Błędne dane. Brak odpowiedniej tabeli.")
            End If

            If UpdateFromElvonixDataSet.BResult Then
                lObjDataTable = lObjDS.Tables("tbGlosy")
                For Each lObjDataRow In lObjDataTable.Rows
                    If lObjDataRow("IdGlosowania") = Me.Id Then
                        If lObjDataRow("INet") = CApp.YesNo.Yes Then
                            ObjGlos = Me.Glosy.ItemById(lObjDataRow("OrgId"))
                            If Not IsNothing(ObjGlos) Then
                                ' An unchanged vote is not touched, so its time and client details
                                ' stay as they were.
                                If ObjGlos.Glos = CInt(lObjDataRow("Glos")) Then
                                    'nie zmienia
                                Else
                                    ObjGlos.Glos = lObjDataRow("Glos")
                                    ObjGlos.DataGodzina = lObjDataRow("DataGodzina")
                                    ObjGlos.INet = CApp.YesNo.Yes
                                    ObjGlos.INetIp = lObjDataRow("INetIp")
                                    ObjGlos.INetKlient = lObjDataRow("INetKlient")
                                    ' INetTyp is copied only when the incoming table has that
                                    ' column; otherwise the local value stays.
                                    If lObjDataTable.Columns.Contains("INetTyp") Then
                                        ObjGlos.INetTyp = lObjDataRow("INetTyp")
                                    End If

                                    lIntPobraneGlosy += 1
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            UpdateFromElvonixDataSet = New CRet(False, "Błędne dane. " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The first read fills the collection from the database through FillCollection(False). Setting
    ''' the property replaces the collection and attaches it to this record.
    ''' </summary>
    Friend Property Glosy As CGlosy
        Get
            If Not mvarGlosy.Filled Then
                mvarGlosy.FillCollection(False)
            End If
            Glosy = mvarGlosy
        End Get
        Set(ByVal Value As CGlosy)
            mvarGlosy = Value
            mvarGlosy.Parent = Me
        End Set
    End Property

    ''' <summary>
    ''' A new list is built on every read, holding only the Za ballots in CGlosDataGodzinaComparer
    ''' order. Changing the list does not change Glosy.
    ''' </summary>
    Public ReadOnly Property GlosyZaSortedByDate() As List(Of CGlos)
        Get
            'lista posortowanych głosów "za" pod względem daty
            GlosyZaSortedByDate = New List(Of CGlos)

            Dim ObjGlos As CGlos

            'tworze roboczą listę głosów
            For Each ObjGlos In Glosy
                If ObjGlos.Glos = CGlos.eGlos.Za Then
                    Call GlosyZaSortedByDate.Add(ObjGlos)
                End If
            Next

            'sortuję kolejkę głosów
            Call GlosyZaSortedByDate.Sort(New CGlosDataGodzinaComparer)
        End Get
    End Property

    ''' <summary>
    ''' Depends only on the bytes, not on ZalFileName.
    ''' </summary>
    Public ReadOnly Property IsZalacznik() As Boolean
        Get
            IsZalacznik = Not IsNothing(ZalBinaryData)
        End Get
    End Property

    ''' <summary>
    ''' Checks the folder and both codes first. It then clears the caller's list and builds one
    ''' message for each ballot that has a link, a recipient e-mail with EmailSendOplaty, INet Yes,
    ''' a user name and Glos still Brak. The first message that fails stops the loop, and its CRet
    ''' is returned; messages built before it stay in the list.
    ''' </summary>
    Public Function CreatePrzesylkiEmail(ByRef lObjPrzesylkiEmail As List(Of CPrzesylkaEmail), ByVal lObjFolderPrzesylekEmail As CFolderPrzesylekEmail, ByVal lStrINetKodLicenseOwner As String, ByVal lStrINetKodEwidencja As String, ByVal lStrHttpAddress As String, ByVal lObjUser As CUser, ByVal LRokEw As Integer, lGlobalConfig As CGlobalConfig) As CRet
        CreatePrzesylkiEmail = New CRet
        Dim ObjPrzesylkaEmail As CPrzesylkaEmail
        Dim lStrError As String = ""
        Dim ObjSimpleCr As New CSimpleCr

        Try
            If IsNothing(lObjFolderPrzesylekEmail) Then
                Throw New Exception("Brak folderu przesyłek e-mail dla głosowań.")
            End If

            ' Each code must be numeric and exactly three characters long: "042" passes, while
            ' "42" or "4A2" fail.
            If Not IsNumeric(lStrINetKodLicenseOwner) Or Not (Len(lStrINetKodLicenseOwner) = 3) Then
                Throw New Exception("Nieprawidłowy kod dostępu do ELVONIX dla licencji!")
            End If
            If Not IsNumeric(lStrINetKodEwidencja) Or Not (Len(lStrINetKodEwidencja) = 3) Then
                Throw New Exception("Nieprawidłowy kod dostępu do ELVONIX dla ewidencji!")
            End If

            ' The list is emptied only after validation, so a validation error leaves the caller's
            ' list as it was.
            Call lObjPrzesylkiEmail.Clear()

            For Each ObjGlos As CGlos In Me.Glosy
                ' These are And, not AndAlso, so every condition is evaluated. PozycjaSlownika is
                ' read even when INetLink is empty and must not be Nothing.
                If ObjGlos.INetLink <> "" And ObjGlos.PozycjaSlownika.Email <> "" And
                   ObjGlos.PozycjaSlownika.EmailSendOplaty And ObjGlos.PozycjaSlownika.INet = CApp.YesNo.Yes And
                   ObjGlos.PozycjaSlownika.INetUserName <> "" And ObjGlos.Glos = CGlos.eGlos.Brak Then
                    ObjPrzesylkaEmail = New CPrzesylkaEmail

                    CreatePrzesylkiEmail = ObjGlos.CreatePrzesylkaEmail(ObjPrzesylkaEmail, lObjFolderPrzesylekEmail, lStrINetKodLicenseOwner, lStrINetKodEwidencja, lStrHttpAddress, lObjUser, LRokEw, lGlobalConfig)

                    If CreatePrzesylkiEmail.BResult Then
                        Call lObjPrzesylkiEmail.Add(ObjPrzesylkaEmail)
                    Else
                        Exit Function
                    End If
                End If
            Next
        Catch ex As Exception
            CreatePrzesylkiEmail = New CRet(False, ex.Message)
        End Try
    End Function
End Class
