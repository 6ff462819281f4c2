''' <summary>
''' Represents a case entry in tbSprawy that belongs to one CRejestrSpraw register and carries
''' dates, a contractor, text, two users and child collections of documents and persons. The base
''' class drives persistence through these overrides. FillObjectFromDb loads the register,
''' contractor and users by id. BeforeUpdate numbers new cases and empties the children before a
''' delete. AfterUpdate saves the children once the case row exists. Case numbers restart per
''' register and per year-month taken from Data, and NrSprawy joins the register symbol, that
''' year-month and Nr into one text. The child collections load lazily on first access.
''' </summary>
Public Class CSprawa
    Inherits CBaseDbObjectItem

#Region " Deklaracje Enum "
    ''' <summary>
    ''' Stored as an integer in the Status column. The order also fixes the FillCboStatus indices,
    ''' and IsAllow accepts only Otwarta, the first member.
    ''' </summary>
    Public Enum eStatus
        Otwarta
        Zlecona
        Zalatwiona
    End Enum
#End Region

#Region " Deklaracje zmiennych "
    ''' <summary>
    ''' Starts as an unfilled register, so Id and Symbol can be read before a real register is
    ''' assigned.
    ''' </summary>
    Private mvarRejestrSpraw As CRejestrSpraw
    Private mvarStatus As eStatus
    Private mvarData As Date
    Private mvarDataDokumentu As Date
    Private mvarDataReakcji As Date
    Private mvarDataZamkniecia As Date
    Private mvarNr As Integer
    Private mvarNrSprawy As String
    Private mvarKontrahent As CPozycjaSlownika
    Private mvarTresc As String
    Private mvarZleceniodawca As CUser
    Private mvarZleceniobiorca As CUser
    Private mvarTrescZamkniecia As String
    Private mvarTrescDekretacji As String
    Private mvarDokumenty As CDokumentySprawy
    Private mvarOsoby As COsobySprawy
#End Region

#Region " Konstruktory "
    ''' <summary>
    ''' All four dates start at ObjApp.DataSystemowa. Both users start as Nothing, which
    ''' SetSqlParams writes as DBNull.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
        Me.mvarRejestrSpraw = New CRejestrSpraw
        Me.mvarStatus = eStatus.Otwarta
        Me.mvarData = ObjApp.[DataSystemowa]
        Me.mvarDataDokumentu = ObjApp.[DataSystemowa]
        Me.mvarDataReakcji = ObjApp.[DataSystemowa]
        Me.mvarDataZamkniecia = ObjApp.[DataSystemowa]
        Me.mvarNr = 0
        Me.mvarNrSprawy = ""
        Me.mvarKontrahent = New CPozycjaSlownika
        Me.mvarTresc = ""
        Me.mvarZleceniodawca = Nothing
        Me.mvarZleceniobiorca = Nothing
        Me.mvarTrescZamkniecia = ""
        Me.mvarTrescDekretacji = ""
        ' Each collection is given this case as its owner.
        Me.mvarDokumenty = New CDokumentySprawy(Me)
        Me.mvarOsoby = New COsobySprawy(Me)

    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb

        ' Both collections are created again after Db is set, replacing the ones built by the
        ' parameterless constructor.
        Me.mvarDokumenty = New CDokumentySprawy(Me)
        Me.mvarOsoby = New COsobySprawy(Me)
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
#End Region


#Region " Implementacja metod MustOverride "

    Protected Overrides Function TableName() As String
        Return "tbSprawy"
    End Function

    Public Overrides Function FriendName() As String
        Return "Sprawa"
    End Function

    ''' <summary>
    ''' The list pairs name by name with the parameters in SetSqlParams. RokMiesiac is stored even
    ''' though it is derived from Data, and NrSprawy is stored as the text its getter builds.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("IdRejestruSpraw")
        lTbFields.Add("Status")
        lTbFields.Add("RokMiesiac")
        lTbFields.Add("Data")

        lTbFields.Add("DataDokumentu")
        lTbFields.Add("DataReakcji")
        lTbFields.Add("DataZamkniecia")

        lTbFields.Add("UniId")
        lTbFields.Add("Nr")
        lTbFields.Add("NrSprawy")

        lTbFields.Add("IdKontrahenta")
        lTbFields.Add("Tresc")
        lTbFields.Add("IdZleceniodawcy")
        lTbFields.Add("IdZleceniobiorcy")

        lTbFields.Add("TrescZamkniecia")
        lTbFields.Add("TrescDekretacji")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRejestruSpraw", mvarRejestrSpraw.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Status", mvarStatus))
                ' Computed from Data at save time, so a new case's Data decides which month's
                ' numbering it joins.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@RokMiesiac", Me.RokMiesiac))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Data", mvarData))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataDokumentu", mvarDataDokumentu))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataReakcji", mvarDataReakcji))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataZamkniecia", mvarDataZamkniecia))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UniId", Me.UniId))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Nr", mvarNr))
                ' Goes through the property rather than the field, so the stored text is rebuilt
                ' from the current Symbol, RokMiesiac and Nr on every save.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrSprawy", Me.NrSprawy))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKontrahenta", mvarKontrahent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Tresc", mvarTresc))
                ' A missing user is written as DBNull, and FillObjectFromDb turns a null column
                ' back into Nothing.
                If Not IsNothing(mvarZleceniodawca) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdZleceniodawcy", mvarZleceniodawca.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdZleceniodawcy", System.DBNull.Value))
                End If
                If Not IsNothing(mvarZleceniobiorca) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdZleceniobiorcy", mvarZleceniobiorca.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdZleceniobiorcy", System.DBNull.Value))
                End If

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TrescZamkniecia", mvarTrescZamkniecia))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TrescDekretacji", mvarTrescDekretacji))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' The register and the contractor are each loaded by a separate Fill on the same Db, so
        ' reading one case row triggers further queries.
        Me.mvarRejestrSpraw = New CRejestrSpraw(Db)
        Me.mvarRejestrSpraw.Fill(CType(lObjRow("IdRejestruSpraw"), Integer))
        Me.mvarStatus = CType(lObjRow("Status"), eStatus)
        Me.mvarData = lObjRow("Data")

        Me.mvarDataDokumentu = lObjRow("DataDokumentu")
        Me.mvarDataReakcji = lObjRow("DataReakcji")
        Me.mvarDataZamkniecia = lObjRow("DataZamkniecia")

        Me.UniId = lObjRow("UniId")
        Me.mvarNr = CType(lObjRow("Nr"), Integer)
        Me.mvarNrSprawy = lObjRow("NrSprawy")

        Me.mvarKontrahent = New CPozycjaSlownika(Db)
        Me.mvarKontrahent.Fill(CType(lObjRow("IdKontrahenta"), Integer))
        Me.mvarTresc = lObjRow("Tresc")

        ' A null id leaves the user as Nothing; otherwise a CUser is created and filled by that
        ' id.
        If Not IsDBNull(lObjRow("IdZleceniodawcy")) Then
            Me.mvarZleceniodawca = New CUser(Db)
            Me.mvarZleceniodawca.Fill(CType(lObjRow("IdZleceniodawcy"), Integer))
        Else
            Me.mvarZleceniodawca = Nothing
        End If
        If Not IsDBNull(lObjRow("IdZleceniobiorcy")) Then
            Me.mvarZleceniobiorca = New CUser(Db)
            Me.mvarZleceniobiorca.Fill(CType(lObjRow("IdZleceniobiorcy"), Integer))
        Else
            Me.mvarZleceniobiorca = Nothing
        End If
        Me.mvarTrescZamkniecia = lObjRow("TrescZamkniecia")
        Me.mvarTrescDekretacji = lObjRow("TrescDekretacji")

        ' Fresh, unfilled collections make the documents and persons reload lazily for the case
        ' just read.
        Me.mvarDokumenty = New CDokumentySprawy(Me)
        Me.mvarOsoby = New COsobySprawy(Me)
    End Sub

    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        Dim lRet As New CRet

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
                If lRet.BResult Then
                    ' Only for a new object (Id 0). Nr is the next value from GetNewMaxId filtered
                    ' to the same register and RokMiesiac, so numbering starts over in each
                    ' register and each month. For example, register 3 gives the filter WHERE
                    ' IdRejestruSpraw = 3 AND RokMiesiac = <yyyymm>. Imports tagged
                    ' IMPORT_FROM_LAST_YEAR keep their own Nr.
                    If Id = 0 And Tag <> "IMPORT_FROM_LAST_YEAR" Then mvarNr = GetNewMaxId("Nr", "WHERE IdRejestruSpraw = " & mvarRejestrSpraw.Id & " AND RokMiesiac = " & RokMiesiac)
                End If
                If lRet.BResult Then
                    ' Unlike Nr, UniId is numbered across the whole table with no filter.
                    If Id = 0 And Tag <> "IMPORT_FROM_LAST_YEAR" Then UniId = GetNewMaxId("UniId", "")
                End If
            Case SqlCommandType.SqlCommandTypeDelete
                'Czyścimy obiekt i usuwamy wszystkie zależnosci
                If lRet.BResult Then Me.Dokumenty.Clear() : lRet = Me.Dokumenty.Save()
                If lRet.BResult Then Me.Osoby.Clear() : lRet = Me.Osoby.Save()

        End Select

        Return lRet
    End Function
    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
        Dim lRet As New CRet

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Runs after the case row is written, so it has its Id when children are saved.
                ' Reading Dokumenty or Osoby loads it if it is not yet filled. A collection is
                ' saved only when it holds items or pending deletions, and its Parent is set back
                ' to this case first.
                If lRet.BResult Then If Me.Dokumenty.Count > 0 Or Me.Dokumenty.DeletedItems.Count > 0 Then Me.Dokumenty.Parent = Me : lRet = Me.Dokumenty.Save()
                If lRet.BResult Then If Me.Osoby.Count > 0 Or Me.Osoby.DeletedItems.Count > 0 Then Me.Osoby.Parent = Me : lRet = Me.Osoby.Save()
        End Select

        Return lRet
    End Function

#End Region

#Region " Implementacja metod MustOverride "

    Public Overrides ReadOnly Property UniObjectType() As eUniObjectType
        Get
            Return eUniObjectType.Sprawa
        End Get
    End Property

    ''' <summary>
    ''' The result depends only on Status: anything other than Otwarta is refused with a message,
    ''' and Otwarta yields a default CRet.
    ''' </summary>
    Public Overrides Function IsAllow(ByVal lSecAction As SecAction) As CRet
        Dim lRet As New CRet

        If Status <> eStatus.Otwarta Then lRet = New CRet(False, "Nie można usunąć sprawy z innym statusem niż Otwarta!")

        Return lRet
    End Function
#End Region


    ''' <summary>
    ''' Shared, so it can be called without a case. It follows the same index rule as the register
    ''' combo, relying on eStatus order.
    ''' </summary>
    Friend Shared Sub FillCboStatus(ByVal lObjCbo As System.Windows.Forms.ComboBox, Optional ByVal lObjSelectedItem As CListItem = Nothing)
        lObjCbo.Items.Clear()

        lObjCbo.Items.Add(New CListItem(CSprawa.eStatus.Otwarta, "Otwarta"))
        lObjCbo.Items.Add(New CListItem(CSprawa.eStatus.Zlecona, "Zlecona"))
        lObjCbo.Items.Add(New CListItem(CSprawa.eStatus.Zalatwiona, "Załatwiona"))

        'Zaznaczamy element, jezeli jest określony
        If Not IsNothing(lObjSelectedItem) AndAlso (lObjSelectedItem.Id >= 0 And lObjSelectedItem.Id <= lObjCbo.Items.Count - 1) Then
            lObjCbo.SelectedIndex = lObjSelectedItem.Id
        End If
    End Sub

    ''' <summary>
    ''' The file folder comes from the case's register, not from the case.
    ''' </summary>
    Friend ReadOnly Property KatalogPlikow() As String
        Get
            Dim lStr As String = ""

            lStr = Me.RejestrSpraw.KatalogPlikow

            Return lStr
        End Get
    End Property

    Friend Property RejestrSpraw() As CRejestrSpraw
        Get
            Return Me.mvarRejestrSpraw
        End Get
        Set(ByVal Value As CRejestrSpraw)
            Me.mvarRejestrSpraw = Value
        End Set
    End Property

    Friend Property Status() As eStatus
        Get
            Return Me.mvarStatus
        End Get
        Set(ByVal Value As eStatus)
            Me.mvarStatus = Value
        End Set
    End Property
    ''' <summary>
    ''' Shared and effectively read-only: the setter discards its value, and a status outside the
    ''' three cases returns an empty string.
    ''' </summary>
    Friend Shared Property StatusAsTekst(ByVal lStatus As eStatus) As String
        Get
            Dim lStr As String = ""

            Select Case lStatus
                Case eStatus.Otwarta : lStr = "Otwarta"
                Case eStatus.Zlecona : lStr = "Zlecona"
                Case eStatus.Zalatwiona : lStr = "Załatwiona"
            End Select

            Return lStr
        End Get
        Set(ByVal Value As String)
            'Nie do ustawienia
        End Set
    End Property

    Friend Property Data() As Date
        Get
            Return Me.mvarData
        End Get
        Set(ByVal Value As Date)
            Me.mvarData = Value
        End Set
    End Property
    Friend Property DataDokumentu() As Date
        Get
            Return Me.mvarDataDokumentu
        End Get
        Set(ByVal Value As Date)
            Me.mvarDataDokumentu = Value
        End Set
    End Property
    Friend Property DataReakcji() As Date
        Get
            Return Me.mvarDataReakcji
        End Get
        Set(ByVal Value As Date)
            Me.mvarDataReakcji = Value
        End Set
    End Property
    Friend Property DataZamkniecia() As Date
        Get
            Return Me.mvarDataZamkniecia
        End Get
        Set(ByVal Value As Date)
            Me.mvarDataZamkniecia = Value
        End Set
    End Property

    ''' <summary>
    ''' Joins the year padded to four digits with the month padded to two, then converts the result
    ''' to an integer. For example, month 7 of year YYYY gives YYYY07.
    ''' </summary>
    Friend ReadOnly Property RokMiesiac() As Integer
        Get
            Return CType(Format(Year(mvarData), "0000") & Format(Month(mvarData), "00"), Integer)
        End Get
    End Property
    Friend Property Nr() As Integer
        Get
            Return Me.mvarNr
        End Get
        Set(ByVal Value As Integer)
            Me.mvarNr = Value
        End Set
    End Property

    Friend Property NrSprawy() As String
        Get
            ' The getter overwrites the field on every read, so a value from the setter or from
            ' the NrSprawy column is replaced by a rebuilt one. For example, Symbol DKP,
            ' RokMiesiac YYYYMM and Nr 5 give "DKP YYYY/MM/5", with Nr not padded.
            Me.mvarNrSprawy = Me.mvarRejestrSpraw.Symbol & " " & Left(CStr(Me.RokMiesiac), 4) & "/" & Right(CStr(Me.RokMiesiac), 2) & "/" & CStr(Me.mvarNr)
            Return Me.mvarNrSprawy
        End Get
        Set(ByVal Value As String)
            Me.mvarNrSprawy = Value
        End Set
    End Property

    Friend Property Kontrahent() As CPozycjaSlownika
        Get
            Return Me.mvarKontrahent
        End Get
        Set(ByVal Value As CPozycjaSlownika)
            Me.mvarKontrahent = Value
        End Set
    End Property
    Friend Property Tresc() As String
        Get
            Return Me.mvarTresc
        End Get
        Set(ByVal Value As String)
            Me.mvarTresc = Value
        End Set
    End Property
    Friend Property Zleceniodawca() As CUser
        Get
            Return Me.mvarZleceniodawca
        End Get
        Set(ByVal Value As CUser)
            Me.mvarZleceniodawca = Value
        End Set
    End Property
    Friend Property Zleceniobiorca() As CUser
        Get
            Return Me.mvarZleceniobiorca
        End Get
        Set(ByVal Value As CUser)
            Me.mvarZleceniobiorca = Value
        End Set
    End Property

    Friend Property TrescZamkniecia() As String
        Get
            Return Me.mvarTrescZamkniecia
        End Get
        Set(ByVal Value As String)
            Me.mvarTrescZamkniecia = Value
        End Set
    End Property
    Friend Property TrescDekretacji() As String
        Get
            Return Me.mvarTrescDekretacji
        End Get
        Set(ByVal Value As String)
            Me.mvarTrescDekretacji = Value
        End Set
    End Property

    Friend Property Dokumenty() As CDokumentySprawy
        Get
            ' The documents are loaded on first read via FillCollection(False) when not yet
            ' Filled. The setter points the assigned collection's Parent at this case.
            If Not Me.mvarDokumenty.Filled Then Me.mvarDokumenty.FillCollection(False)
            Return Me.mvarDokumenty
        End Get
        Set(ByVal Value As CDokumentySprawy)
            Value.Parent = Me
            Me.mvarDokumenty = Value
        End Set
    End Property
    Friend Property Osoby() As COsobySprawy
        Get
            ' The persons follow the same lazy load as Dokumenty, and assigning a collection
            ' likewise re-parents it to this case.
            If Not Me.mvarOsoby.Filled Then Me.mvarOsoby.FillCollection(False)
            Return Me.mvarOsoby
        End Get
        Set(ByVal Value As COsobySprawy)
            Value.Parent = Me
            Me.mvarOsoby = Value
        End Set
    End Property

End Class
