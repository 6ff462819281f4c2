''' <summary>
''' Maps a case register to the table tbRejestrySpraw through the overrides the base class calls.
''' SetSqlFields names the columns, SetSqlParams supplies matching values for insert and update,
''' FillObjectFromDb reads a row back, and BeforeUpdate gives a new record its UniId.
''' CreateDefaultValues seeds two registers into an empty table, and FillCboTypy offers the two
''' register types in a combo box.
''' </summary>
Public Class CRejestrSpraw
    Inherits CBaseDbObjectItem

#Region " Deklaracje Enum "
    ''' <summary>
    ''' Values are stored as integers in the Typ column and cast back on read, so reordering the
    ''' members changes the meaning of stored rows. FillCboTypy also relies on this order: index 0
    ''' is incoming and index 1 is outgoing.
    ''' </summary>
    Public Enum eTyp
        KorespondencjaPrzychodzaca
        KorespondencjaWychodzaca
    End Enum
#End Region

#Region " Deklaracje zmiennych "
    Private mvarSymbol As String
    Private mvarTyp As eTyp
    Private mvarKatalogPlikow As String
    Private mvarAutoNumer As CApp.YesNo
#End Region

#Region " Konstruktory "
    ''' <summary>
    ''' Every other constructor chains here first, so a new register starts as incoming, with an
    ''' empty symbol and folder and auto-numbering set to Yes.
    ''' </summary>
    Friend Sub New()
        MyBase.New()

        Me.mvarSymbol = ""
        Me.mvarTyp = eTyp.KorespondencjaPrzychodzaca
        Me.mvarKatalogPlikow = ""
        Me.mvarAutoNumer = CApp.YesNo.Yes
    End Sub

    ''' <summary>
    ''' Binds the register to a database before any Fill or Save.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    ''' <summary>
    ''' An id of zero or less leaves the defaults unfilled, so 0 stands for a record not yet in the
    ''' table.
    ''' </summary>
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
        Return "tbRejestrySpraw"
    End Function

    Public Overrides Function FriendName() As String
        Return "Rejestr spraw"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("UniId")
        lTbFields.Add("Typ")
        lTbFields.Add("Symbol")
        lTbFields.Add("KatalogPlikow")
        lTbFields.Add("AutoNumer")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        ' Only insert and update receive these values; any other command type gets only what the
        ' base call adds.
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UniId", Me.UniId))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Typ", mvarTyp))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Symbol", mvarSymbol))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KatalogPlikow", mvarKatalogPlikow))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@AutoNumer", mvarAutoNumer))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        Me.UniId = lObjRow("UniId")
        Me.mvarTyp = CType(lObjRow("Typ"), eTyp)
        Me.mvarSymbol = lObjRow("Symbol")
        Me.mvarKatalogPlikow = lObjRow("KatalogPlikow")
        Me.mvarAutoNumer = CType(lObjRow("AutoNumer"), CApp.YesNo)
    End Sub

    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        Dim lRet As New CRet

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
                ' A new record takes the next UniId from GetNewMaxId over the whole table (empty
                ' filter). Records tagged IMPORT_FROM_LAST_YEAR keep the UniId they already hold.
                If lRet.BResult And Tag <> "IMPORT_FROM_LAST_YEAR" Then UniId = GetNewMaxId("UniId", "")

            Case SqlCommandType.SqlCommandTypeDelete

        End Select

        Return lRet
    End Function
    ''' <summary>
    ''' Seeds only when SELECT TOP 1 returns no rows, so it never adds to a table that already holds
    ''' any register. Each default is a "symbol;name;type" string split on semicolons; for example,
    ''' the DKP entry yields Symbol DKP and type 0 (incoming). Each one goes through its own Save,
    ''' which runs BeforeUpdate and so gets its own UniId.
    ''' </summary>
    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        Dim lRet As New CRet
        Dim lObj As CRejestrSpraw
        Dim lColl As New Collection
        Dim lArr() As String
        Dim lTb As DataTable

        lTb = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & Me.TableName)

        If lTb.Rows.Count = 0 Then
            lColl.Add(PVToStrArray("DKP;Dziennik korespondencji przychodzącej;" & CType(CRejestrSpraw.eTyp.KorespondencjaPrzychodzaca, Integer), ";"))
            lColl.Add(PVToStrArray("DKW;Dziennik korespondencji wychodzącej;" & CType(CRejestrSpraw.eTyp.KorespondencjaWychodzaca, Integer), ";"))

            For Each lArr In lColl
                lObj = New CRejestrSpraw(lObjDb)
                lObj.Symbol = lArr(0)
                lObj.Nazwa = lArr(1)
                ' The third element is the enum's integer written as text, and CType turns it back
                ' into eTyp.
                lObj.Typ = CType(lArr(2), CRejestrSpraw.eTyp)
                lObj.Save()
            Next
        End If

        lObj = Nothing
        lTb = Nothing

        Return lRet
    End Function

#End Region

    Friend Sub FillCboTypy(ByVal lObjCbo As System.Windows.Forms.ComboBox, Optional ByVal lObjSelectedItem As CListItem = Nothing)
        lObjCbo.Items.Clear()

        lObjCbo.Items.Add(New CListItem(CRejestrSpraw.eTyp.KorespondencjaPrzychodzaca, "Korespondencja przychodząca"))
        lObjCbo.Items.Add(New CListItem(CRejestrSpraw.eTyp.KorespondencjaWychodzaca, "Korespondencja wychodząca"))

        'Zaznaczamy element, jezeli jest określony
        If Not IsNothing(lObjSelectedItem) AndAlso (lObjSelectedItem.Id >= 0 And lObjSelectedItem.Id <= lObjCbo.Items.Count - 1) Then
            lObjCbo.SelectedIndex = lObjSelectedItem.Id
        End If
    End Sub

    Friend Property Typ() As eTyp
        Get
            Return Me.mvarTyp
        End Get
        Set(ByVal Value As eTyp)
            Me.mvarTyp = Value
        End Set
    End Property
    Friend Property AutoNumer() As CApp.YesNo
        Get
            Return Me.mvarAutoNumer
        End Get
        Set(ByVal Value As CApp.YesNo)
            Me.mvarAutoNumer = Value
        End Set
    End Property

    Friend Property Symbol() As String
        Get
            Return Me.mvarSymbol
        End Get
        Set(ByVal Value As String)
            Me.mvarSymbol = Value
        End Set
    End Property

    Friend Property KatalogPlikow() As String
        Get
            Return Me.mvarKatalogPlikow
        End Get
        Set(ByVal Value As String)
            Me.mvarKatalogPlikow = Value
        End Set
    End Property
End Class
