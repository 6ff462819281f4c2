' Keeps one PDF document record in a database table and can publish it to, or withdraw it from, a
' remote service through pvinetksiegi. Loading and saving go through base-class hooks:
' SetSqlFields lists the columns, FillObjectFromDb copies a row into the fields, and SetSqlParams
' binds values for inserts and updates. ElvonixAddItem and ElvonixDelItem each first build a
' DataSet with a private helper. They then call the service and report the result as a CRet. Both
' the stored Typ and the published Typ are derived from the end of FileName, so FileName should be
' set before saving or publishing.
Option Explicit On

''' <summary>
''' Stores one PDF document in tbDokumentyElvonix. Its type, MIME type and extension are not kept as
''' separate state; they are recomputed from FileName on every read.
''' </summary>
Public Class CDokumentElvonix

    ' obiekt bazodanowy dziedziczący po klasie bazowej obiektu bazodanowego

    Inherits CBaseDbObjectItem

    'przeliczeniowe
    Enum eTyp
        ''' <summary>
        ''' Any FileName that does not end in ".pdf", in any letter case, maps to None, which is 0
        ''' by default; Pdf is 1.
        ''' </summary>
        None
        Pdf
    End Enum

    'pola klasy tabeli

    Public Data As Date = Now
    ''' <summary>
    ''' Starts as No and is exposed through the Elvonix property.
    ''' </summary>
    Dim mvarElvonix As CApp.YesNo = CApp.YesNo.No
    Public FileName As String = ""
    Dim mvarMimeType As String = ""
    ''' <summary>
    ''' Starts as Nothing until it is loaded from a row or set through BinaryData.
    ''' </summary>
    Dim mvarBinaryData() As Byte
    'END pola klasy tabeli

    Friend Sub New()
        MyBase.New()
    End Sub

    Sub New(ByVal lObjDb As CDb)
        ' Chains to the parameterless constructor so base initialisation runs before Db is
        ' assigned.
        Call Me.New()
        Me.Db = lObjDb
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32)
        Call Me.New()
        ' An Id of zero or less gives an empty object and does not read the database.
        If lInt32Id > 0 Then Call Me.Fill(lInt32Id)
    End Sub


    'definicja nazwy tabeli w bazie
    Protected Overrides Function TableName() As String
        TableName = "tbDokumentyElvonix"
    End Function

    'definicja nazwy obiektu w kolekcji
    Public Overrides Function FriendName() As String
        FriendName = "Dokument ELVONIX"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Collections.Specialized.StringCollection)

        ' Base-class columns are added first, then this class's six columns.
        Call MyBase.SetSqlFields(lTbFields)

        'pola
        With lTbFields
            .Add("Typ")
            .Add("Data")
            .Add("Elvonix")
            .Add("FileName")
            .Add("MimeType")
            .Add("BinaryData")
        End With
        'END pola

    End Sub


    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        Call MyBase.FillObjectFromDb(lObjRow)

        'pola
        With Me
            ' Typ is listed as a column but is not read back here, because it is recomputed from
            ' FileName.
            .Data = lObjRow("Data")
            .mvarElvonix = lObjRow("Elvonix")
            .FileName = lObjRow("FileName")
            .mvarMimeType = lObjRow("MimeType")
            .mvarBinaryData = lObjRow("BinaryData")

        End With
        'END pola

    End Sub


    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        Call MyBase.SetSqlParams(lObjCmd, lCommandType)

        'pola

        Select Case lCommandType

            ' Any other command type gets only the parameters the base class adds.
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                With lObjCmd.Parameters
                    'pola
                    .Add(New SqlClient.SqlParameter("@Typ", Me.Typ))
                    .Add(New SqlClient.SqlParameter("@Data", Me.Data))
                    .Add(New SqlClient.SqlParameter("@Elvonix", Me.Elvonix))
                    .Add(New SqlClient.SqlParameter("@FileName", Me.FileName))
                    .Add(New SqlClient.SqlParameter("@MimeType", Me.MimeType))
                    ' Reads the backing field directly; this is the same array the BinaryData
                    ' property returns.
                    .Add(New SqlClient.SqlParameter("@BinaryData", Me.mvarBinaryData))
                    'END pola
                End With
        End Select
        'END pola

    End Sub

    Friend Function AllowFileType(ByVal lStrFileName As String) As CRet

        AllowFileType = New CRet

        ' Only the last four characters are compared, after upper-casing. "a.pdf" becomes ".PDF"
        ' and is accepted. "a.pdfx" becomes "PDFX" and is rejected. A name shorter than four
        ' characters, such as "pdf", is compared whole and rejected.
        Dim lStrFileExt As String = UCase(Right(lStrFileName, 4))

        Select Case lStrFileExt
            Case ".PDF"
                ' Leaves with the default success CRet created above.
                Exit Function
            Case Else
                AllowFileType = New CRet(False, "Dozwolone typy plików to: PDF")
        End Select

        Exit Function

    End Function

    Friend ReadOnly Property MimeType() As String
        Get
            Select Case Me.Typ
                Case eTyp.Pdf
                    Return "application/pdf"
            End Select
            Return ""
        End Get
    End Property

    Friend ReadOnly Property Typ() As eTyp
        Get
            ' An empty FileName gives an empty string here, so Typ is None and MimeType and
            ' FileExt are both empty.
            Select Case UCase(Right(Me.FileName, 4))
                Case ".PDF"
                    Return eTyp.Pdf
            End Select
            Return eTyp.None
        End Get
    End Property

    Friend ReadOnly Property FileExt() As String
        Get
            Select Case Me.Typ
                Case eTyp.Pdf
                    ' Always lower case, whatever the case in FileName, so "Scan.PDF" yields
                    ' ".pdf".
                    Return ".pdf"
            End Select
            Return ""
        End Get
    End Property

#Region "iNet"

    Friend Property Elvonix() As CApp.YesNo
        Get
            Elvonix = mvarElvonix
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarElvonix = Value
        End Set
    End Property

    Friend Property BinaryData() As Byte()
        Get
            Return Me.mvarBinaryData
        End Get
        Set(ByVal value As Byte())
            Me.mvarBinaryData = value
        End Set
    End Property

    Friend Function ElvonixAddItem(ByVal lStrKodLO As String, ByVal lStrPwd As String) As CRet

        ElvonixAddItem = New CRet

        Dim lStrRet As String = ""
        Dim lObjiNet As pvinetksiegi

        'wypełnienie DataSet
        Dim lDataSet As New DataSet("AddItem")

        ' If filling the DataSet reports failure, that result is returned and the service is never
        ' contacted.
        ElvonixAddItem = ElvonixFillDataSetAddItem(lDataSet)
        If Not ElvonixAddItem.BResult Then Exit Function
        '/wypełnienie DataSet

        Try

            ' A new client is built for each call from the licence owner's service name and
            ' released in Finally.
            lObjiNet = New pvinetksiegi(MdlMain.ObjApp.LicenseOwner.INetServiceName)

            ' The code and password are passed through unchanged; the item name tells the service
            ' which kind of record the DataSet carries.
            lStrRet = lObjiNet.AddItem(lStrKodLO, lStrPwd, "CDokumentElvonix", lDataSet)

            ' Only a reply starting with "200" counts as success. For example, "200 OK" keeps the
            ' success CRet, while "500 error" becomes a failed CRet carrying the whole reply text.
            If Left(lStrRet, 3) <> "200" Then
                ElvonixAddItem = New CRet(False, lStrRet)
            End If

        Catch ex As Exception
            ' Exceptions from building the client or from the call become a failed CRet instead of
            ' propagating to the caller.
            ElvonixAddItem = New CRet(False, ex.Message)
            Exit Function
        Finally
            lObjiNet = Nothing
        End Try

        Exit Function

    End Function


    Friend Function ElvonixDelItem(ByVal lStrKodLO As String, ByVal lStrPwd As String) As CRet

        ElvonixDelItem = New CRet

        Dim lStrRet As String = ""
        Dim lObjiNet As pvinetksiegi

        'wypełnienie DataSet
        Dim lDataSet As New DataSet("DelItem")

        ' Same pattern as adding: build the parameters first, and stop before the service call if
        ' that fails.
        ElvonixDelItem = ElvonixFillDataSetDelItem(lDataSet)
        If Not ElvonixDelItem.BResult Then Exit Function
        '/wypełnienie DataSet

        Try

            lObjiNet = New pvinetksiegi(MdlMain.ObjApp.LicenseOwner.INetServiceName)

            lStrRet = lObjiNet.DelItem(lStrKodLO, lStrPwd, "CDokumentElvonix", lDataSet)

            ' Uses the same "200" prefix rule as ElvonixAddItem.
            If Left(lStrRet, 3) <> "200" Then
                ElvonixDelItem = New CRet(False, lStrRet)
            End If

        Catch ex As Exception
            ElvonixDelItem = New CRet(False, ex.Message)
            Exit Function
        Finally
            lObjiNet = Nothing
        End Try

        Exit Function

    End Function


    Private Function ElvonixFillDataSetAddItem(ByRef lObjDataSet As DataSet) As CRet

        ElvonixFillDataSetAddItem = New CRet

        ' The table is named like the local table but adds Kod, Rok, OrgId and Nazwa, which the
        ' local SQL fields do not list.
        Dim lDtTable As New DataTable("tbDokumentyElvonix")
        With lDtTable.Columns
            .Add(New DataColumn("Kod", GetType(String)))
            .Add(New DataColumn("Rok", GetType(Int32)))
            .Add(New DataColumn("OrgId", GetType(Int32)))
            ' Typ and Elvonix are sent as Int16 columns, so their enum values are converted when
            ' they are assigned to the row.
            .Add(New DataColumn("Typ", GetType(Int16)))
            .Add(New DataColumn("Data", GetType(DateTime)))
            .Add(New DataColumn("Elvonix", GetType(Int16)))
            .Add(New DataColumn("Nazwa", GetType(String)))
            .Add(New DataColumn("FileName", GetType(String)))
            .Add(New DataColumn("MimeType", GetType(String)))
            .Add(New DataColumn("BinaryData", GetType(Byte())))

        End With

        Dim lDtRow As DataRow = lDtTable.NewRow
        With lDtRow
            ' Kod and Rok tie the item to the current register and year. ElvonixFillDataSetDelItem
            ' sends the same pair with the same Id, so the service can find the item again.
            .Item("Kod") = ObjApp.Ewidencja.INetKod
            .Item("Rok") = ObjApp.CurrentUser.Config.Okres.Rok
            ' The local record Id is sent as OrgId.
            .Item("OrgId") = Me.Id
            .Item("Typ") = Me.Typ
            .Item("Data") = Me.Data
            .Item("Elvonix") = Me.Elvonix
            .Item("Nazwa") = Me.Nazwa
            .Item("FileName") = Me.FileName
            .Item("MimeType") = Me.MimeType
            .Item("BinaryData") = Me.BinaryData

        End With

        lDtTable.Rows.Add(lDtRow)
        ' Marks the row Unchanged rather than Added before the DataSet is sent.
        lDtTable.AcceptChanges()

        lObjDataSet.Tables.Add(lDtTable)

        Exit Function

    End Function

    Private Function ElvonixFillDataSetDelItem(ByRef lObjDataSet As DataSet) As CRet

        ElvonixFillDataSetDelItem = New CRet

        ' Carries only identifying keys and no document content.
        Dim lDtTable As New DataTable("tbParams")

        With lDtTable.Columns
            .Add(New DataColumn("ItemName", GetType(String)))
            .Add(New DataColumn("Kod", GetType(String)))
            .Add(New DataColumn("Rok", GetType(Int32)))
            .Add(New DataColumn("Id", GetType(Int32)))
        End With

        Dim lDtRow As DataRow = lDtTable.NewRow
        With lDtRow
            ' Must match the item name passed to DelItem in ElvonixDelItem.
            .Item("ItemName") = "CDokumentElvonix"
            .Item("Kod") = ObjApp.Ewidencja.INetKod
            .Item("Rok") = ObjApp.CurrentUser.Config.Okres.Rok
            .Item("Id") = Me.Id

        End With

        lDtTable.Rows.Add(lDtRow)
        lDtTable.AcceptChanges()

        lObjDataSet.Tables.Add(lDtTable)

        Exit Function

    End Function

#End Region

End Class
