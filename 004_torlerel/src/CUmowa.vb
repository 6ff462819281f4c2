Imports System.Collections.Specialized
Imports System.Data.SqlClient

''' <summary>
''' A contract row in tbUmowy, linked to a contract register and a contractor. Its documents are
''' saved as a child collection around the base class's insert, update and delete.
''' </summary>
Public Class CUmowa
    Inherits CBaseDbObjectItem

    Private mvarRejestrUmow As New CRejestrUmow
    Private mvarData As Date = Now
    Private mvarDataUmowy As Date = Now
    Private mvarNr As Integer = 0

    Private mvarNrUmowy As String = ""

    Private mvarKontrahent As New CPozycjaSlownika
    Private mvarTresc As String = ""
    Private mvarDokumenty As CDokumentyUmowy

    Friend Sub New()
        MyBase.New()
        ' The documents collection is bound to this instance; it is filled lazily through
        ' Dokumenty.
        mvarDokumenty = New CDokumentyUmowy(Me)
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New
        MyBase.Db = lObjDb
        ' The collection is recreated after Db is set, so it is built once the database is known.
        mvarDokumenty = New CDokumentyUmowy(Me)
    End Sub


    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New
        ' An Id of 0 or less leaves a new, unsaved contract with default values.
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New
        MyBase.Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    Protected Overrides Function TableName() As String
        Return "tbUmowy"
    End Function
    Public Overrides Function FriendName() As String
        Return "Umowa"
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As StringCollection)
        MyBase.SetSqlFields(lTbFields)
        ' Column names are paired by name with the @ parameters in SetSqlParams, so adding a field
        ' needs both.
        lTbFields.Add("IdRejestruUmow")
        lTbFields.Add("Rok")
        lTbFields.Add("Data")
        lTbFields.Add("DataUmowy")
        lTbFields.Add("UniId")
        lTbFields.Add("Nr")
        lTbFields.Add("NrUmowy")
        lTbFields.Add("IdKontrahenta")
        lTbFields.Add("Tresc")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@IdRejestruUmow", mvarRejestrUmow.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@Rok", Me.Rok))
                lObjCmd.Parameters.Add(New SqlParameter("@Data", mvarData))
                lObjCmd.Parameters.Add(New SqlParameter("@DataUmowy", mvarDataUmowy))
                lObjCmd.Parameters.Add(New SqlParameter("@UniId", Me.UniId))
                lObjCmd.Parameters.Add(New SqlParameter("@Nr", mvarNr))
                ' Read through the property, so with auto numbering on the stored NrUmowy is the
                ' generated number, not the field.
                lObjCmd.Parameters.Add(New SqlParameter("@NrUmowy", Me.NrUmowy))
                lObjCmd.Parameters.Add(New SqlParameter("@IdKontrahenta", mvarKontrahent.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@Tresc", mvarTresc))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' Register and contractor are loaded by their ids from the same Db. Dokumenty is recreated
        ' so documents are read again on next access.
        mvarRejestrUmow = New CRejestrUmow(Me.Db)
        mvarRejestrUmow.Fill(CInt(lObjRow("IdRejestruUmow")))
        mvarData = CDate(lObjRow("Data"))
        mvarDataUmowy = CDate(lObjRow("DataUmowy"))
        Me.UniId = CInt(lObjRow("UniId"))
        mvarNr = CInt(lObjRow("Nr"))
        mvarNrUmowy = CStr(lObjRow("NrUmowy"))
        mvarKontrahent = New CPozycjaSlownika(Me.Db)
        mvarKontrahent.Fill(CInt(lObjRow("IdKontrahenta")))
        mvarTresc = CStr(lObjRow("Tresc"))
        mvarDokumenty = New CDokumentyUmowy(Me)
    End Sub
    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        Dim objRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
                ' Only new records not tagged IMPORT_FROM_LAST_YEAR get numbers; imported rows
                ' keep the Nr and UniId they carry. Nr is drawn per register and year: register 3
                ' gives the filter "WHERE IdRejestruUmow = 3 AND Rok = " followed by Year(Data).
                ' UniId below is drawn over the whole table.
                If objRet.BResult Then
                    If Me.Id = 0 _
                     And Me.Tag <> "IMPORT_FROM_LAST_YEAR" Then
                        mvarNr = GetNewMaxId("Nr", "WHERE IdRejestruUmow = " & CStr(mvarRejestrUmow.Id) & " AND Rok = " & CStr(Me.Rok))
                    End If
                End If
                If objRet.BResult Then
                    If Me.Id = 0 _
                     And Me.Tag <> "IMPORT_FROM_LAST_YEAR" Then
                        Me.UniId = GetNewMaxId("UniId", "")
                    End If
                End If

            Case SqlCommandType.SqlCommandTypeDelete
                If objRet.BResult Then
                    ' Documents are cleared and saved before the contract row is deleted, and a
                    ' failed save is returned as the result.
                    Me.Dokumenty.Clear()
                    objRet = Me.Dokumenty.Save()
                End If
        End Select
        Return objRet
    End Function
    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
        Dim objRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If objRet.BResult Then
                    ' Documents are saved after insert or update, when the contract row exists.
                    ' The save runs only when there are items or pending deletions, and Parent is
                    ' set again to this instance first.
                    If Me.Dokumenty.Count > 0 _
                     Or Me.Dokumenty.DeletedItems.Count > 0 Then
                        Me.Dokumenty.Parent = Me
                        objRet = Me.Dokumenty.Save()
                    End If
                End If
        End Select
        Return objRet
    End Function
    Public Overrides ReadOnly Property UniObjectType As eUniObjectType
        Get
            Return eUniObjectType.Umowa
        End Get
    End Property
    Friend ReadOnly Property KatalogPlikow As String
        Get
            Dim lStrKatalog As String = ""
            lStrKatalog = Me.RejestrUmow.KatalogPlikow
            Return lStrKatalog
        End Get
    End Property
    Friend Property RejestrUmow As CRejestrUmow
        Get
            Return mvarRejestrUmow
        End Get
        Set(ByVal Value As CRejestrUmow)
            mvarRejestrUmow = Value
        End Set
    End Property

    Friend Property Data As Date
        Get
            Return mvarData
        End Get
        Set(ByVal Value As Date)
            mvarData = Value
        End Set
    End Property
    Friend Property DataUmowy As Date
        Get
            Return mvarDataUmowy
        End Get
        Set(ByVal Value As Date)
            mvarDataUmowy = Value
        End Set
    End Property
    Friend ReadOnly Property Rok As Integer
        Get
            ' The year comes from Data, not DataUmowy, and is used both for the Rok column and for
            ' numbering.
            Return Year(mvarData)
        End Get
    End Property

    Friend Property Nr As Integer
        Get
            Return mvarNr
        End Get
        Set(ByVal Value As Integer)
            mvarNr = Value
        End Set
    End Property
    Friend Property NrUmowy As String
        Get
            ' With auto numbering on, each read rebuilds the number as Symbol, a space, the year,
            ' a slash and Nr. For example, symbol UM and Nr 7 give "UM " & Rok & "/7", which
            ' overwrites any manual value.
            If RejestrUmow.AutoNumer <> 0 Then mvarNrUmowy = mvarRejestrUmow.Symbol & " " & Me.Rok & "/" & mvarNr
            Return mvarNrUmowy
        End Get
        Set(ByVal Value As String)
            If Not RejestrUmow.AutoNumer Then
                mvarNrUmowy = Value
            End If
        End Set
    End Property
    Friend Property Kontrahent As CPozycjaSlownika
        Get
            Return mvarKontrahent
        End Get
        Set(ByVal Value As CPozycjaSlownika)
            mvarKontrahent = Value
        End Set
    End Property
    Friend Property Tresc As String
        Get
            Return mvarTresc
        End Get
        Set(ByVal Value As String)
            mvarTresc = Value
        End Set
    End Property
    Friend Property Dokumenty As CDokumentyUmowy
        Get
            ' First access fills the collection from the database with FillCollection(False);
            ' later reads return the same collection.
            If Not mvarDokumenty.Filled Then
                mvarDokumenty.FillCollection(False)
            End If
            Return mvarDokumenty
        End Get
        Set(Value As CDokumentyUmowy)
            ' An assigned collection gets this contract as its Parent, as AfterUpdate also does
            ' before saving.
            mvarDokumenty = Value
            mvarDokumenty.Parent = Me
        End Set
    End Property
End Class
