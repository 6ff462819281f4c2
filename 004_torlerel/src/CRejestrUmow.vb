' Holds a contract register row in tbRejestryUmow: a symbol, a name, a context saying whether it
' belongs to the secretariat or the technical department, a file folder, and an auto-numbering
' flag. Values move between the object and the table through SetSqlFields, SetSqlParams and
' FillObjectFromDb, which must name the same columns. CreateDefaultValues seeds an empty table
' with one register per context. FillCboKontekst fills a combo box with the two contexts for
' editing.
Imports System.Drawing.Text
Imports crd = CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports PvXsd

Public Class CRejestrUmow
    Inherits CBaseDbObjectItem

#Region "Type"
    ''' <summary>
    ''' Stored as an integer in the Kontekst column; the values 0 and 1 also serve as combo box
    ''' positions in FillCboKontekst.
    ''' </summary>
    Public Enum eKontekst
        Sekretariat = 0
        DzialTechniczny = 1
    End Enum
#End Region

#Region "Variables"
    Private mvarSymbol As String = ""
    Private mvarKontekst As eKontekst = eKontekst.Sekretariat
    Private mvarKatalogPlikow As String = ""
    ''' <summary>
    ''' New registers start with automatic numbering switched on.
    ''' </summary>
    Private mvarAutoNumer As CApp.YesNo = CApp.YesNo.Yes
#End Region

    Friend Sub New()
    End Sub

    Public Sub New(lObjDb As CDb)
        MyClass.New()
        Db = lObjDb
    End Sub


    Friend Sub New(lInt32Id As Integer)
        MyClass.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub


    Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbRejestryUmow"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Rejestr umów"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("UniId")
        lTbFields.Add("Kontekst")
        lTbFields.Add("Symbol")
        lTbFields.Add("KatalogPlikow")
        lTbFields.Add("AutoNumer")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            ' The same five columns as SetSqlFields are sent for both insert and update, so a
            ' column added to one list must be added to the other and to FillObjectFromDb.
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@UniId", UniId))
                lObjCmd.Parameters.Add(New SqlParameter("@Kontekst", mvarKontekst))
                lObjCmd.Parameters.Add(New SqlParameter("@Symbol", mvarSymbol))
                lObjCmd.Parameters.Add(New SqlParameter("@KatalogPlikow", mvarKatalogPlikow))
                lObjCmd.Parameters.Add(New SqlParameter("@AutoNumer", mvarAutoNumer))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' Each column is read straight into a typed field, so every one of them is expected to be
        ' non-null in the row.
        UniId = lObjRow("UniId")
        mvarKontekst = lObjRow("Kontekst")
        mvarSymbol = lObjRow("Symbol")
        mvarKatalogPlikow = lObjRow("KatalogPlikow")
        mvarAutoNumer = lObjRow("AutoNumer")
    End Sub

    Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
        Dim lRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
                'Ustalamy numer unikalny
                If (lRet.BResult And Tag <> "IMPORT_FROM_LAST_YEAR") Then UniId = GetNewMaxId("UniId", "")
        End Select
        Return lRet
    End Function

    Public Overrides Function CreateDefaultValues(lObjDb As CDb) As CRet
        Dim lColDefault As New Collection
        Dim lStrValues() As String

        Dim lrejestrUmow As CRejestrUmow

        ' Seeding happens only when the table has no rows at all; any existing row, of either
        ' context, skips it, so repeated calls add nothing.
        Dim lDtb As DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName)
        If lDtb.Rows.Count = 0 Then
            ' Each entry is Symbol;Nazwa;Kontekst split on ';', so "RU;Rejestr umów;0" yields
            ' symbol RU with context Sekretariat (0), and the second entry yields RUT with
            ' DzialTechniczny (1).
            lColDefault.Add(PVToStrArray("RU;Rejestr umów;" & 0, ";"))
            lColDefault.Add(PVToStrArray("RUT;Rejestr umów działu technicznego;" & 1, ";"))

            For Each lStrValues In lColDefault
                lrejestrUmow = New CRejestrUmow(lObjDb)
                lrejestrUmow.Symbol = lStrValues(0)
                lrejestrUmow.Nazwa = lStrValues(1)
                ' The third element is the string "0" or "1", converted implicitly to eKontekst.
                lrejestrUmow.Kontekst = lStrValues(2)
                lrejestrUmow.Save()
            Next
        End If

        lrejestrUmow = Nothing
        lDtb = Nothing

        Return New CRet
    End Function

    ''' <summary>
    ''' Items are added in enum order, so an item's position equals its eKontekst value, and the
    ''' selected item's Id is used directly as the index. For example, Id 1 selects Dział
    ''' techniczny, while a missing item or an Id outside 0 to 1 leaves nothing selected after the
    ''' Clear.
    ''' </summary>
    Friend Sub FillCboKontekst(lObjCbo As ComboBox, Optional lObjSelectedItem As CListItem = Nothing)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(eKontekst.Sekretariat, "Sekretariat"))
        lObjCbo.Items.Add(New CListItem(eKontekst.DzialTechniczny, "Dział techniczny"))

        If Not IsNothing(lObjSelectedItem) Then
            If lObjSelectedItem.Id >= 0 And lObjSelectedItem.Id <= lObjCbo.Items.Count - 1 Then lObjCbo.SelectedIndex = lObjSelectedItem.Id
        End If
    End Sub

    Friend Property Kontekst() As eKontekst
        Get
            Return mvarKontekst
        End Get
        Set(ByVal value As eKontekst)
            mvarKontekst = value
        End Set
    End Property

    Friend Property AutoNumer() As CApp.YesNo
        Get
            AutoNumer = mvarAutoNumer
        End Get
        Set(ByVal value As CApp.YesNo)
            mvarAutoNumer = value
        End Set
    End Property

    Friend Property Symbol() As String
        Get
            Symbol = mvarSymbol
        End Get
        Set(ByVal value As String)
            mvarSymbol = value
        End Set
    End Property

    Friend Property KatalogPlikow() As String
        Get
            KatalogPlikow = mvarKatalogPlikow
        End Get
        Set(ByVal value As String)
            mvarKatalogPlikow = value
        End Set
    End Property

End Class
