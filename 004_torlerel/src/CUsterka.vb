' Represents one record of table tbUsterki, holding report details, removal details, a contractor,
' hours and a two-value status, and plugs into CBaseDbObject through overrides. SetSqlFields names
' the columns, and SetSqlParams binds a matching @-parameter for each one on insert and update.
' FillObjectFromDb reads a row back and fills the linked type, building, optional unit, contractor
' and optional user by id. BeforeUpdate assigns a per-month sequence number on insert and blocks
' deleting a record whose status is Usunieta. The document number is built from the report date's
' year and month plus that sequence number.
Option Strict On
Option Explicit On

Imports System.Collections.Specialized

Public Class CUsterka
    Inherits CBaseDbObject

    ''' <summary>
    ''' Stored as its integer value in the Status column; FillCboStatus adds the items in this
    ''' order, so each list index equals the value.
    ''' </summary>
    Enum EStatus
        Zgloszona = 0
        Usunieta = 1
    End Enum

#Region "Protected"

#Region "SQL Functions"

    Protected Overrides Function TableName() As String
        Return "tbUsterki"
    End Function
#End Region

#Region "Variables"
    ''' <summary>
    ''' Type and building start as empty objects so their Id can be read when binding parameters.
    ''' Lokal starts as Nothing, which means no unit and is saved as NULL.
    ''' </summary>
    Private mvarTypUsterki As New CTypUsterki
    Private mvarBudynek As New CBudynek
    Private mvarLokal As CLokal
    ''' <summary>
    ''' Set only when a row is loaded or when BeforeUpdate handles an insert.
    ''' </summary>
    Private mvarNrKolejny As Integer = 0

    Private mvarNrDokumentu As String = ""
#End Region

#End Region

#Region "Public"

#Region "Variables"
    ''' <summary>
    ''' Both dates default to the day the object is created; DataZgl also decides RokMiesiac and so
    ''' the document number.
    ''' </summary>
    Public DataZgl As Date = Now.Date
    Public OpisZgl As String = ""
    Public OpisZglDod As String = ""
    Public OsobaZgl As String = ""
    Public DataUsun As Date = Now.Date
    Public OpisUsun As String = ""
    Public OpisUsunDod As String = ""
    Public Wykonawca As New CPozycjaSlownika
    Public IloscGodzin As Decimal = 0
    Public Status As EStatus = EStatus.Zgloszona
    Public Wprowadzil As CUser = Nothing
#End Region

#End Region

#Region "Internal"

#Region "Constructors"
    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub

    ''' <summary>
    ''' Only a positive id loads a row; zero or a negative id leaves a new, unsaved record with
    ''' default values.
    ''' </summary>
    Friend Sub New(lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

#End Region

    ''' <summary>
    ''' Splits the six-digit RokMiesiac into year and month. With NrKolejny 5 in the seventh month
    ''' of year YYYY, the result is YYYY/07/5; the sequence number gets no padding.
    ''' </summary>
    Friend ReadOnly Property NrDokumentu As String
        Get
            Return Left(CStr(RokMiesiac), 4) & "/" & Right(CStr(RokMiesiac), 2) & "/" & NrKolejny
        End Get
    End Property

    ''' <summary>
    ''' With a unit, joins the unit's building street, unit type name and unit number; without one,
    ''' falls back to the record's own building street. The saved copy is cut to 100 characters.
    ''' </summary>
    Friend ReadOnly Property Lokalizacja As String
        Get
            If Not IsNothing(mvarLokal) Then
                Return mvarLokal.Budynek.Ulica & ", " & mvarLokal.TypLokalu.Nazwa & " " & mvarLokal.NrLokalu
            Else
                Return mvarBudynek.Ulica
            End If
        End Get
    End Property

    Friend Property TypUsterki As CTypUsterki
        Get
            Return mvarTypUsterki
        End Get
        Set(value As CTypUsterki)
            mvarTypUsterki = value
        End Set
    End Property

    Friend Property Budynek As CBudynek
        Get
            Return mvarBudynek
        End Get
        Set(value As CBudynek)
            mvarBudynek = value
        End Set
    End Property

    Friend Property Lokal As CLokal
        Get
            Return mvarLokal
        End Get
        Set(value As CLokal)
            mvarLokal = value
        End Set
    End Property

    ''' <summary>
    ''' Pads the year to four digits and the month to two before joining them, so the result is
    ''' always year times 100 plus month; month 3, for example, gives a value ending in 03.
    ''' </summary>
    Friend ReadOnly Property RokMiesiac As Integer
        Get
            Return CInt(Format(DataZgl.Year, "0000") & Format(DataZgl.Month, "00"))
        End Get
    End Property

    Friend ReadOnly Property NrKolejny As Integer
        Get
            Return mvarNrKolejny
        End Get
    End Property
#End Region

#Region "Overrides"
    Public Overrides Function FriendName() As String
        Return "Usterka"
    End Function

    Public Overrides Sub RollbackId()
        MyBase.RollbackId()
    End Sub

    ''' <summary>
    ''' Each column name added here has a same-named @-parameter in SetSqlParams, and the two lists
    ''' must stay in step when a column is added or removed.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As StringCollection)
        With lTbFields
            Call MyBase.SetSqlFields(lTbFields)

            .Add("IdTypuUsterki")
            .Add("IdBudynku")
            .Add("IdLokalu")
            .Add("Lokalizacja")
            .Add("RokMiesiac")
            .Add("NrKolejny")
            .Add("NrDokumentu")
            .Add("DataZgl")
            .Add("OpisZgl")
            .Add("OpisZglDod")
            .Add("OsobaZgl")
            .Add("DataUsun")
            .Add("OpisUsun")
            .Add("OpisUsunDod")
            .Add("IdWykonawcy")
            .Add("IloscGodzin")
            .Add("Status")
            .Add("IdWprowadzil")

        End With

    End Sub

    ''' <summary>
    ''' Only IdLokalu and IdWprowadzil may be NULL; every other column is cast directly, and a NULL
    ''' there makes the cast throw. Each linked object is a new instance on the same Db, filled by
    ''' its id.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        mvarTypUsterki = New CTypUsterki(Db)
        mvarTypUsterki.Fill(CType(lObjRow("IdTypuUsterki"), Int32))

        mvarBudynek = New CBudynek(Db)
        mvarBudynek.Fill(CType(lObjRow("IdBudynku"), Int32))

        If IsDBNull(lObjRow("IdLokalu")) = False Then
            mvarLokal = New CLokal(Db)
            mvarLokal.Fill(CType(lObjRow("IdLokalu"), Int32))
        Else
            mvarLokal = Nothing
        End If

        ' Keeping the loaded sequence number means later updates save the same NrKolejny.
        mvarNrKolejny = CInt(lObjRow("NrKolejny"))
        mvarNrDokumentu = CType(lObjRow("NrDokumentu"), String)

        DataZgl = CDate(lObjRow("DataZgl"))
        OpisZgl = CType(lObjRow("OpisZgl"), String)
        OpisZglDod = CType(lObjRow("OpisZglDod"), String)
        OsobaZgl = CType(lObjRow("OsobaZgl"), String)

        DataUsun = CDate(lObjRow("DataUsun"))
        OpisUsun = CType(lObjRow("OpisUsun"), String)
        OpisUsunDod = CType(lObjRow("OpisUsunDod"), String)

        Wykonawca = New CPozycjaSlownika(Db)
        Wykonawca.Fill(CType(lObjRow("IdWykonawcy"), Integer))

        IloscGodzin = CType(lObjRow("IloscGodzin"), Decimal)

        Status = CType(lObjRow("Status"), EStatus)


        If IsDBNull(lObjRow("IdWprowadzil")) = False Then
            Wprowadzil = New CUser(Db)
            Wprowadzil.Fill(CType(lObjRow("IdWprowadzil"), Int32))
        Else
            Wprowadzil = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Record-specific parameters are added only for insert and update; other command types get
    ''' only what the base class adds.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType

            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuUsterki", mvarTypUsterki.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdBudynku", mvarBudynek.Id))
                If Not IsNothing(mvarLokal) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdLokalu", mvarLokal.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdLokalu", DBNull.Value))
                End If

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Lokalizacja", Left(Lokalizacja, 100)))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@RokMiesiac", RokMiesiac))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKolejny", mvarNrKolejny))
                ' Recomputed at save from the current DataZgl, while NrKolejny is assigned only on
                ' insert. Changing the report date on update therefore changes the year/month part
                ' but keeps the sequence number.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrDokumentu", NrDokumentu))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataZgl", DataZgl))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@OpisZgl", OpisZgl))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@OpisZglDod", OpisZglDod))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@OsobaZgl", OsobaZgl))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataUsun", DataUsun))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@OpisUsun", OpisUsun))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@OpisUsunDod", OpisUsunDod))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdWykonawcy", Wykonawca.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IloscGodzin", IloscGodzin))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Status", Status))

                If Not IsNothing(Wprowadzil) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdWprowadzil", Wprowadzil.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdWprowadzil", DBNull.Value))
                End If

        End Select

    End Sub

    ''' <summary>
    ''' On insert, and only if the base checks passed, takes the next sequence number for the report
    ''' month. On delete, a base success is replaced by a failed CRet when the status is Usunieta.
    ''' Other command types return the base result as is.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As CRet = MyBase.BeforeUpdate(e)
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
                If lRet.BResult = True Then
                    mvarNrKolejny = Me.GetNewNrKolejny
                End If
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult = True Then
                    If Me.Status = EStatus.Usunieta Then
                        lRet = New CRet(False, "Nie można usuwać zrealizowanej usterki!")
                    End If

                End If
        End Select
        Return lRet
    End Function

    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As CRet = MyBase.AfterUpdate(e)

        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate

        End Select
        Return lRet
    End Function



#End Region

#Region "Private"
    ''' <summary>
    ''' Passes the column name and a filter on the current RokMiesiac to GetNewMaxId, so numbering
    ''' is scoped to the report month.
    ''' </summary>
    Protected Function GetNewNrKolejny() As Integer
        Return Me.GetNewMaxId("NrKolejny", "WHERE RokMiesiac = " & CStr(Me.RokMiesiac))
    End Function
#End Region

    Public Overrides Function ToText() As String
        Return Me.NrDokumentu
    End Function


    ''' <summary>
    ''' Clears the list and adds both statuses; a value matching neither case leaves no item
    ''' selected after the clear.
    ''' </summary>
    Friend Sub FillCboStatus(lObjCbo As ComboBox, lSelectedItem As EStatus)

        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(CInt(EStatus.Zgloszona), "Zgłoszona"))
        lObjCbo.Items.Add(New CListItem(CInt(EStatus.Usunieta), "Usunięta"))
        Select Case lSelectedItem
            Case EStatus.Zgloszona
                lObjCbo.SelectedIndex = 0
            Case EStatus.Usunieta
                lObjCbo.SelectedIndex = 1
        End Select

    End Sub
End Class
