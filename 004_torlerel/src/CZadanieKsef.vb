' Stores a task record in tbZadaniaKsef together with its document rows in tbDokumentyZadaniaKsef,
' which are linked to the task through the IdZadania column. The two shared Create methods check a
' list of rent or sales documents, build a Write task with one child row per document, and save
' the whole thing inside one transaction. InitializeActionRead sets up a Read task instead, but
' does not save it. The Dokumenty property loads the child rows lazily. AfterUpdate saves the
' children after the task row is written, so that Parent.Id exists for @IdZadania. BeforeUpdate
' removes the children before the task row is deleted.
Imports System.Data.SqlClient

Public Class CZadanieKsef
    Inherits CBaseDbObject

    ''' <summary>
    ''' Stored as an integer in the Status column; every new task starts as Zaplanowane.
    ''' </summary>
    Public Enum EStatus
        Zaplanowane = 0
        Zakonczone = 1
    End Enum

    ''' <summary>
    ''' Write is set by the Create methods, Read by InitializeActionRead; a task built any other way
    ''' stays None.
    ''' </summary>
    Public Enum EAction
        None = 0
        Read = 1
        Write = 2
    End Enum

    ''' <summary>
    ''' The three dates default to the moment the object is created and are not nullable, so a NULL
    ''' in these columns makes the CDate calls in FillObjectFromDb throw.
    ''' </summary>
    Public Data As Date = Now
    Public DataRozpoczecia As Date = Now
    Public DataZakonczenia As Date = Now
    Public Status As EStatus = EStatus.Zaplanowane
    Public ResultCode As Integer = 0
    Public ResultMessage As String = ""
    Public Log As String = ""
    Public Silent As Boolean = True
    Public UserName As String = ""
    Public Action As EAction = EAction.None
    ''' <summary>
    ''' Only InitializeActionRead changes this field; Write tasks still save the default Nabywca.
    ''' </summary>
    Public KontekstOdczyt As CDokumentKsef.EKontekst = CDokumentKsef.EKontekst.Nabywca
    Public DataOd As Date = Now
    Public DataDo As Date = Now
    Public SessionReferenceNumber As String = ""
    Public KsefServiceName As String = ""

    Public Sub New(lDb As CDb)
        MyBase.New(lDb)
    End Sub

    ''' <summary>
    ''' Fills in the fields of a read request only; the caller must still call Save, and Status
    ''' keeps its current value.
    ''' </summary>
    Public Sub InitializeActionRead(lUserName As String, lKontekstOdczyt As CDokumentKsef.EKontekst, lDataOd As Date, lDataDo As Date)
        Me.UserName = lUserName
        Me.Action = EAction.Read
        Me.KontekstOdczyt = lKontekstOdczyt
        Me.DataOd = lDataOd
        Me.DataDo = lDataDo
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbZadaniaKsef"
    End Function

    Public Overrides Function FriendName() As String
        Return "Zadanie Ksef"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("Data")
        lTbFields.Add("DataRozpoczecia")
        lTbFields.Add("DataZakonczenia")
        lTbFields.Add("Status")
        lTbFields.Add("ResultCode")
        lTbFields.Add("ResultMessage")
        lTbFields.Add("Log")
        lTbFields.Add("Silent")
        lTbFields.Add("UserName")
        lTbFields.Add("Action")
        lTbFields.Add("KontekstOdczyt")
        lTbFields.Add("DataOd")
        lTbFields.Add("DataDo")
        lTbFields.Add("SessionReferenceNumber")
        lTbFields.Add("KsefServiceName")
    End Sub

    ''' <summary>
    ''' Uses direct CDate, CInt, CStr and CBool conversions, so every column listed here must be
    ''' non-NULL in the row.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        Data = CDate(lObjRow("Data"))
        DataRozpoczecia = CDate(lObjRow("DataRozpoczecia"))
        DataZakonczenia = CDate(lObjRow("DataZakonczenia"))
        ' The integer is assigned to the enum without any range check, so an unknown status code
        ' is kept as a bare number.
        Status = CInt(lObjRow("Status"))
        ResultCode = CInt(lObjRow("ResultCode"))
        ResultMessage = CStr(lObjRow("ResultMessage"))
        Log = CStr(lObjRow("Log"))
        Silent = CBool(lObjRow("Silent"))
        UserName = CStr(lObjRow("UserName"))
        Action = CInt(lObjRow("Action"))
        KontekstOdczyt = CInt(lObjRow("KontekstOdczyt"))
        DataOd = CDate(lObjRow("DataOd"))
        DataDo = CDate(lObjRow("DataDo"))
        SessionReferenceNumber = CStr(lObjRow("SessionReferenceNumber"))
        KsefServiceName = CStr(lObjRow("KsefServiceName"))
        ' Replaces the child collection so that the next read of Dokumenty loads the rows for the
        ' task just loaded, instead of reusing a list filled for an earlier Id.
        mvarDokumenty = New CDokumentyZadaniaKsef(Me)
    End Sub

    ''' <summary>
    ''' Parameters are added only for insert and update; a delete uses only what the base class
    ''' supplies.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@Data", Data))
                lObjCmd.Parameters.Add(New SqlParameter("@DataRozpoczecia", DataRozpoczecia))
                lObjCmd.Parameters.Add(New SqlParameter("@DataZakonczenia", DataZakonczenia))
                lObjCmd.Parameters.Add(New SqlParameter("@Status", Status))
                lObjCmd.Parameters.Add(New SqlParameter("@ResultCode", ResultCode))
                lObjCmd.Parameters.Add(New SqlParameter("@ResultMessage", ResultMessage))
                lObjCmd.Parameters.Add(New SqlParameter("@Log", Log))
                lObjCmd.Parameters.Add(New SqlParameter("@Silent", Silent))
                lObjCmd.Parameters.Add(New SqlParameter("@UserName", UserName))
                lObjCmd.Parameters.Add(New SqlParameter("@Action", Action))
                lObjCmd.Parameters.Add(New SqlParameter("@KontekstOdczyt", KontekstOdczyt))
                lObjCmd.Parameters.Add(New SqlParameter("@DataOd", DataOd))
                lObjCmd.Parameters.Add(New SqlParameter("@DataDo", DataDo))
                lObjCmd.Parameters.Add(New SqlParameter("@SessionReferenceNumber", SessionReferenceNumber))
                lObjCmd.Parameters.Add(New SqlParameter("@KsefServiceName", KsefServiceName))
        End Select
    End Sub

    ''' <summary>
    ''' Collection of the document rows of one task, selected by the IdZadania column named in
    ''' ParentFieldName.
    ''' </summary>
    Public Class CDokumentyZadaniaKsef
        Inherits CBaseDbCollection

        ''' <summary>
        ''' One document inside a task. Each nullable field maps to a NULL column: it is written as
        ''' DBNull when it has no value, and read back as Nothing.
        ''' </summary>
        Public Class CDokumentZadaniaKsef
            Inherits CBaseDbObject

            Public Enum ERodzajDokumentu
                None = 0
                DokumentCzynszowy = 1
                DokumentSprzedazy = 2

            End Enum

            Public RodzajDokumentu As ERodzajDokumentu = ERodzajDokumentu.None
            ''' <summary>
            ''' -1 means no source document has been assigned; the Create methods replace it with
            ''' the source document's Id.
            ''' </summary>
            Public IdDokumentu As Integer = -1
            Public Xml As String = ""
            Public NrDokumentu As String = ""
            Public SessionReferenceNumber As String = ""
            Public InvoiceNumber As String = ""
            Public KsefNumber As String = ""
            Public ReferenceNumber As String = ""
            Public InvoiceHash As String = ""
            Public AcquisitionDate As Date?
            Public InvoicingDate As Date?
            Public PermanentStorageDate As Date?
            Public UpoDownloadUrl As String = ""
            Public UpoDownloadUrlExpirationDate As Date?
            Public InvoicingMode As EInvoicingMode?
            Public StatusCode As Integer = 0
            Public StatusDescription As String = ""
            ''' <summary>
            ''' Held in memory as a list but stored as a single text column; SetSqlParams joins the
            ''' entries with CR LF and FillObjectFromDb splits them on the same separator.
            ''' </summary>
            Public StatusDetails As New List(Of String)

            Public Enum EInvoicingMode
                Online = 0
                Offline = 1
            End Enum

            Public Sub New(lDb As CDb)
                MyBase.New(lDb)
            End Sub

            Friend Sub New(lObjParent As CBaseDbObject)
                MyBase.New(lObjParent)
            End Sub

            Protected Overrides Function TableName() As String
                Return "tbDokumentyZadaniaKsef"
            End Function

            Public Overrides Function FriendName() As String
                Return "Zadanie Ksef"
            End Function

            Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
                MyBase.SetSqlFields(lTbFields)
                ' IdZadania has no field in this class; its value comes from Parent.Id in
                ' SetSqlParams.
                lTbFields.Add("IdZadania")
                lTbFields.Add("RodzajDokumentu")
                lTbFields.Add("IdDokumentu")
                lTbFields.Add("Xml")
                lTbFields.Add("NrDokumentu")
                lTbFields.Add("SessionReferenceNumber")
                lTbFields.Add("InvoiceNumber")
                lTbFields.Add("KsefNumber")
                lTbFields.Add("ReferenceNumber")
                lTbFields.Add("InvoiceHash")
                lTbFields.Add("AcquisitionDate")
                lTbFields.Add("InvoicingDate")
                lTbFields.Add("PermanentStorageDate")
                lTbFields.Add("UpoDownloadUrl")
                lTbFields.Add("UpoDownloadUrlExpirationDate")
                lTbFields.Add("InvoicingMode")
                lTbFields.Add("StatusCode")
                lTbFields.Add("StatusDescription")
                lTbFields.Add("StatusDetails")
            End Sub

            Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
                MyBase.SetSqlParams(lObjCmd, lCommandType)
                Select Case lCommandType
                    Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                        ' Parent must already have its database Id at this point. That is why the
                        ' task saves its children in AfterUpdate, after its own insert.
                        lObjCmd.Parameters.Add(New SqlParameter("@IdZadania", Parent.Id))
                        lObjCmd.Parameters.Add(New SqlParameter("@RodzajDokumentu", RodzajDokumentu))
                        lObjCmd.Parameters.Add(New SqlParameter("@IdDokumentu", IdDokumentu))
                        lObjCmd.Parameters.Add(New SqlParameter("@Xml", Xml))
                        lObjCmd.Parameters.Add(New SqlParameter("@NrDokumentu", NrDokumentu))
                        lObjCmd.Parameters.Add(New SqlParameter("@SessionReferenceNumber", SessionReferenceNumber))
                        lObjCmd.Parameters.Add(New SqlParameter("@InvoiceNumber", InvoiceNumber))
                        lObjCmd.Parameters.Add(New SqlParameter("@KsefNumber", KsefNumber))
                        lObjCmd.Parameters.Add(New SqlParameter("@ReferenceNumber", ReferenceNumber))
                        lObjCmd.Parameters.Add(New SqlParameter("@InvoiceHash", InvoiceHash))
                        ' IsNothing is True for a Nullable with no value, so each unset date or
                        ' mode is sent as DBNull rather than as a default date.
                        If Not IsNothing(AcquisitionDate) Then
                            lObjCmd.Parameters.Add(New SqlParameter("@AcquisitionDate", AcquisitionDate))
                        Else
                            lObjCmd.Parameters.Add(New SqlParameter("@AcquisitionDate", DBNull.Value))
                        End If
                        If Not IsNothing(InvoicingDate) Then
                            lObjCmd.Parameters.Add(New SqlParameter("@InvoicingDate", InvoicingDate))
                        Else
                            lObjCmd.Parameters.Add(New SqlParameter("@InvoicingDate", DBNull.Value))
                        End If
                        If Not IsNothing(PermanentStorageDate) Then
                            lObjCmd.Parameters.Add(New SqlParameter("@PermanentStorageDate", PermanentStorageDate))
                        Else
                            lObjCmd.Parameters.Add(New SqlParameter("@PermanentStorageDate", DBNull.Value))
                        End If
                        lObjCmd.Parameters.Add(New SqlParameter("@UpoDownloadUrl", UpoDownloadUrl))
                        If Not IsNothing(UpoDownloadUrlExpirationDate) Then
                            lObjCmd.Parameters.Add(New SqlParameter("@UpoDownloadUrlExpirationDate", UpoDownloadUrlExpirationDate))
                        Else
                            lObjCmd.Parameters.Add(New SqlParameter("@UpoDownloadUrlExpirationDate", DBNull.Value))
                        End If
                        If Not IsNothing(InvoicingMode) Then
                            lObjCmd.Parameters.Add(New SqlParameter("@InvoicingMode", InvoicingMode))
                        Else
                            lObjCmd.Parameters.Add(New SqlParameter("@InvoicingMode", DBNull.Value))
                        End If
                        lObjCmd.Parameters.Add(New SqlParameter("@StatusCode", StatusCode))
                        lObjCmd.Parameters.Add(New SqlParameter("@StatusDescription", StatusDescription))
                        ' An entry that itself contains CR LF comes back after reloading as
                        ' several separate entries.
                        lObjCmd.Parameters.Add(New SqlParameter("@StatusDetails", CApp.ListOfStringToText(StatusDetails, vbCr & vbLf)))
                End Select
            End Sub

            Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
                MyBase.FillObjectFromDb(lObjRow)
                ' A row loaded without a parent, or under a parent with another Id, gets its own
                ' task read from the database. For example, a row with IdZadania 7 under a parent
                ' with Id 5 gets a new CZadanieKsef filled with Id 7, which costs one extra query
                ' per such row.
                If IsNothing(Parent) OrElse Not (Parent.Id = CInt(lObjRow("IdZadania"))) Then
                    Parent = New CZadanieKsef(Db)
                    Parent.Fill(CInt(lObjRow("IdZadania")))
                End If
                RodzajDokumentu = CInt(lObjRow("RodzajDokumentu"))
                IdDokumentu = CInt(lObjRow("IdDokumentu"))
                Xml = CStr(lObjRow("Xml"))
                NrDokumentu = CStr(lObjRow("NrDokumentu"))
                SessionReferenceNumber = CStr(lObjRow("SessionReferenceNumber"))
                InvoiceNumber = CStr(lObjRow("InvoiceNumber"))
                KsefNumber = CStr(lObjRow("KsefNumber"))
                ReferenceNumber = CStr(lObjRow("ReferenceNumber"))
                InvoiceHash = CStr(lObjRow("InvoiceHash"))
                If Not IsDBNull(lObjRow("AcquisitionDate")) Then
                    AcquisitionDate = CDate(lObjRow("AcquisitionDate"))
                Else
                    AcquisitionDate = Nothing
                End If
                If Not IsDBNull(lObjRow("InvoicingDate")) Then
                    InvoicingDate = CDate(lObjRow("InvoicingDate"))
                Else
                    InvoicingDate = Nothing
                End If
                If Not IsDBNull(lObjRow("PermanentStorageDate")) Then
                    PermanentStorageDate = CDate(lObjRow("PermanentStorageDate"))
                Else
                    PermanentStorageDate = Nothing
                End If
                UpoDownloadUrl = CStr(lObjRow("UpoDownloadUrl"))
                If Not IsDBNull(lObjRow("UpoDownloadUrlExpirationDate")) Then
                    UpoDownloadUrlExpirationDate = CDate(lObjRow("UpoDownloadUrlExpirationDate"))
                Else
                    UpoDownloadUrlExpirationDate = Nothing
                End If
                If Not IsDBNull(lObjRow("InvoicingMode")) Then
                    ' The stored integer becomes the nullable enum without a range check.
                    InvoicingMode = CInt(lObjRow("InvoicingMode"))
                Else
                    InvoicingMode = Nothing
                End If
                StatusCode = CInt(lObjRow("StatusCode"))
                StatusDescription = CStr(lObjRow("StatusDescription"))
                ' Rebuilds the list by splitting on CR LF, the same separator SetSqlParams uses
                ' when joining.
                StatusDetails = CApp.ListOfString(CStr(lObjRow("StatusDetails")), vbCr & vbLf)
            End Sub

        End Class

        Friend Sub New(lObjParent As CZadanieKsef)
            MyBase.New(lObjParent)
        End Sub

        ''' <summary>
        ''' The base collection filters child rows by this column, matched against the parent's Id.
        ''' </summary>
        Protected Overrides ReadOnly Property ParentFieldName As String
            Get
                Return "IdZadania"
            End Get
        End Property

        Protected Overrides Function TableName() As String
            Return "tbDokumentyZadaniaKsef"
        End Function

        ''' <summary>
        ''' Builds a child under the given parent and loads it by its own row Id; the parent passed
        ''' in here lets FillObjectFromDb skip reloading the task.
        ''' </summary>
        Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
            Dim lObjItem As CBaseDbObject = New CDokumentyZadaniaKsef.CDokumentZadaniaKsef(lObjParent)
            lObjItem.Fill(lIntId)
            Return lObjItem
        End Function

        ''' <summary>
        ''' Builds a child from an XML element instead of a database row, still attached to the
        ''' given parent.
        ''' </summary>
        Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
            Dim lObjItem As New CDokumentyZadaniaKsef.CDokumentZadaniaKsef(lObjParent)
            lObjItem.FillObjectFromXml(lObjXmlElement)
            Return lObjItem
        End Function

    End Class

    ''' <summary>
    ''' Checks every document first and returns on the first one that fails, with that document's
    ''' message. Nothing is saved in that case, and lZadanieKsef keeps the value it had on entry.
    ''' The checks run in this order: the type is enabled for the service, the current user owns the
    ''' document, it has no number yet, its status is neither Start nor Success, and it has XML. An
    ''' empty list passes every check and is saved as a task with no documents.
    ''' </summary>
    Public Shared Function CreateZadanieWriteDokCz(lApp As CApp, lCollDokumenty As List(Of CDokumentCzynszowy), ByRef lZadanieKsef As CZadanieKsef) As CRet

        Dim lRet As New CRet

        For Each lDokument In lCollDokumenty
            If lDokument.TypDokumentu.Ksef = CApp.YesNo.No Then
                Return New CRet(False, "Dokument " & lDokument.TypDokumentu.Symbol & " " & lDokument.TypDokumentu.Nazwa & " nie jest skonfigurowany do wystawiania w Ksef.")
            ElseIf Not lDokument.OwnerId = lApp.Db.CurrentUser.Id Then
                Return New CRet(False, "Dokument " & lDokument.NrDokumentu & " został wystawiony przez innego użytkownika. Tylko wystawiający może przesłać dokument do Ksef.")
            ElseIf lDokument.KsefNumber <> "" Then
                Return New CRet(False, "Dokument " & lDokument.NrDokumentu & " posiada już numer Ksef.")
            ElseIf lDokument.StatusKsef = CDokumentCzynszowy.EStatusKsef.Start Then
                Return New CRet(False, "Dokument " & lDokument.NrDokumentu & " jest trakcie przesyłania do Ksef.")
            ElseIf lDokument.StatusKsef = CDokumentCzynszowy.EStatusKsef.Success Then
                Return New CRet(False, "Dokument " & lDokument.NrDokumentu & " został już przesłany do Ksef.")
            ElseIf lDokument.Xml = "" Then
                Return New CRet(False, "Dokument " & lDokument.NrDokumentu & ". Brak struktury dokumentu w formacie XML (FA3).")
            End If
        Next

        ' Assigned before Save, so the caller gets the task object back even when the save fails
        ' and is rolled back.
        lZadanieKsef = New CZadanieKsef(lApp.Db)
        lZadanieKsef.Action = CZadanieKsef.EAction.Write
        lZadanieKsef.KsefServiceName = lApp.Config.KsefService.Name
        lZadanieKsef.UserName = lApp.Db.CurrentUser.Nazwa
        For Each lDokument In lCollDokumenty
            ' Each child copies only the source Id, XML and number; the other fields keep their
            ' defaults until the task is processed.
            Dim lDok As New CZadanieKsef.CDokumentyZadaniaKsef.CDokumentZadaniaKsef(lZadanieKsef)
            lDok.RodzajDokumentu = CZadanieKsef.CDokumentyZadaniaKsef.CDokumentZadaniaKsef.ERodzajDokumentu.DokumentCzynszowy
            lDok.IdDokumentu = lDokument.Id
            lDok.Xml = lDokument.Xml
            lDok.NrDokumentu = lDokument.NrDokumentu
            ' Reading Dokumenty fills the collection first if it has not been filled yet; the new
            ' child is then added to that same collection.
            lZadanieKsef.Dokumenty.Add(lDok)
        Next
        ' The transaction covers the task insert and the child inserts made in AfterUpdate, so a
        ' failure on any document row rolls back the task row as well.
        lZadanieKsef.BeginTrans()
        lRet = lZadanieKsef.Save()
        If lRet.BResult Then
            lZadanieKsef.CommitTrans()
        Else
            lZadanieKsef.RollbackTrans()
        End If
        Return lRet
    End Function

    ''' <summary>
    ''' Mirrors CreateZadanieWriteDokCz for sales documents, taking the service setting from
    ''' RodzajDokumentu instead of TypDokumentu; changes to the checks or messages belong in both
    ''' methods.
    ''' </summary>
    Public Shared Function CreateZadanieWriteDokSprz(lApp As CApp, lCollDokumenty As List(Of CDokumentSprzedazy), ByRef lZadanieKsef As CZadanieKsef) As CRet

        Dim lRet As New CRet

        For Each lDokument In lCollDokumenty
            If lDokument.RodzajDokumentu.Ksef = CApp.YesNo.No Then
                Return New CRet(False, "Dokument " & lDokument.RodzajDokumentu.Symbol & " " & lDokument.RodzajDokumentu.Nazwa & " nie jest skonfigurowany do wystawiania w Ksef.")
            ElseIf Not lDokument.OwnerId = lApp.Db.CurrentUser.Id Then
                Return New CRet(False, "Dokument " & lDokument.NrDokumentu & " został wystawiony przez innego użytkownika. Tylko wystawiający może przesłać dokument do Ksef.")
            ElseIf lDokument.KsefNumber <> "" Then
                Return New CRet(False, "Dokument " & lDokument.NrDokumentu & " posiada już numer Ksef.")
            ElseIf lDokument.StatusKsef = CDokumentSprzedazy.EStatusKsef.Start Then
                Return New CRet(False, "Dokument " & lDokument.NrDokumentu & " jest trakcie przesyłania do Ksef.")
            ElseIf lDokument.StatusKsef = CDokumentSprzedazy.EStatusKsef.Success Then
                Return New CRet(False, "Dokument " & lDokument.NrDokumentu & " został już przesłany do Ksef.")
            ElseIf lDokument.Xml = "" Then
                Return New CRet(False, "Dokument " & lDokument.NrDokumentu & ". Brak struktury dokumentu w formacie XML (FA3).")
            End If
        Next

        lZadanieKsef = New CZadanieKsef(lApp.Db)
        lZadanieKsef.Action = CZadanieKsef.EAction.Write
        lZadanieKsef.KsefServiceName = lApp.Config.KsefService.Name
        lZadanieKsef.UserName = lApp.Db.CurrentUser.Nazwa
        For Each lDokument In lCollDokumenty
            Dim lDok As New CZadanieKsef.CDokumentyZadaniaKsef.CDokumentZadaniaKsef(lZadanieKsef)
            lDok.RodzajDokumentu = CZadanieKsef.CDokumentyZadaniaKsef.CDokumentZadaniaKsef.ERodzajDokumentu.DokumentSprzedazy
            lDok.IdDokumentu = lDokument.Id
            lDok.Xml = lDokument.Xml
            lDok.NrDokumentu = lDokument.NrDokumentu
            lZadanieKsef.Dokumenty.Add(lDok)
        Next
        lZadanieKsef.BeginTrans()
        lRet = lZadanieKsef.Save()
        If lRet.BResult Then
            lZadanieKsef.CommitTrans()
        Else
            lZadanieKsef.RollbackTrans()
        End If
        Return lRet
    End Function


    ''' <summary>
    ''' Created with the object and replaced in FillObjectFromDb; the Filled flag decides whether
    ''' the getter loads rows from the database.
    ''' </summary>
    Private mvarDokumenty As New CDokumentyZadaniaKsef(Me)
    ''' <summary>
    ''' The getter loads the child rows on first access. The setter reassigns Parent to this task,
    ''' so a collection taken from elsewhere saves under this task's Id.
    ''' </summary>
    Public Property Dokumenty As CDokumentyZadaniaKsef
        Get
            If Not mvarDokumenty.Filled Then
                mvarDokumenty.FillCollection(False)
            End If
            Return mvarDokumenty
        End Get
        Set(lCollection As CDokumentyZadaniaKsef)
            mvarDokumenty = lCollection
            mvarDokumenty.Parent = Me
        End Set
    End Property

    ''' <summary>
    ''' On delete, the children are cleared and saved before the base class removes the task row, so
    ''' no document rows are left pointing at the removed IdZadania. If the base check fails, the
    ''' children are left untouched.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
        Dim lRet As CRet = MyBase.BeforeUpdate(e)
        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult Then
                    Me.Dokumenty.Clear()
                    lRet = Me.Dokumenty.Save()
                End If
            Case Else

        End Select

        Return lRet
    End Function

    Protected Overrides Function AfterUpdate(e As SqlCommandType) As CRet
        Dim lRet As CRet = MyBase.AfterUpdate(e)
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
                If lRet.BResult Then
                    ' Saving runs only when there are current or removed children. For example, a
                    ' new task with three documents is inserted first, then three rows are written
                    ' with its new Id. A task with no documents and no removals skips this step.
                    If (Me.Dokumenty.Count > 0) Or (Me.Dokumenty.DeletedItems.Count > 0) Then
                        ' Reset so that even a collection replaced or loaded under another parent
                        ' writes this task's Id.
                        Me.Dokumenty.Parent = Me
                        lRet = Me.Dokumenty.Save()
                    End If
                End If
            Case SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult Then
                    ' On update, the collection save is what writes added, changed and removed
                    ' child rows; the task row alone does not touch them.
                    If (Me.Dokumenty.Count > 0) Or (Me.Dokumenty.DeletedItems.Count > 0) Then
                        Me.Dokumenty.Parent = Me
                        lRet = Me.Dokumenty.Save()
                    End If
                End If

        End Select

        Return lRet
    End Function

End Class
