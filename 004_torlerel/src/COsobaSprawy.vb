' Persists one row of tbOsobySpraw, which ties a case (the Parent object) to an ordering user and
' an executing user, with a deadline, two texts and a done flag. The base database class drives
' storage through the overrides here. TableName names the table and SetSqlFields lists the
' columns. SetSqlParams supplies the matching @ parameters for insert and update, and
' FillObjectFromDb loads a DataRow back into the fields. The column names in SetSqlFields and the
' parameter names in SetSqlParams must stay in step.
Imports System.Collections.Specialized

Public Class COsobaSprawy
    Inherits CBaseDbObject

    Private mvarZleceniodawca As New CUser
    Private mvarZleceniobiorca As New CUser
    ''' <summary>
    ''' A new record defaults to the current moment as its deadline and to not done.
    ''' </summary>
    Private mvarTermin As Date = Now
    Private mvarTrescDekretacji As String = ""
    Private mvarTrescWykonania As String = ""
    Private mvarZalatwiona As CApp.YesNo = CApp.YesNo.No

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub

    ''' <summary>
    ''' Only a positive Id is loaded; zero or a negative value leaves an empty, unsaved object.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Call Me.New()
        If lInt32Id > 0 Then
            Call Fill(lInt32Id)
        End If

    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Call Me.New()
        Parent = lObjParent
    End Sub

    ''' <summary>
    ''' Parent is assigned before Fill so that FillObjectFromDb keeps it instead of loading the case
    ''' again.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Call Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then
            Call Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbOsobySpraw"
    End Function

    Public Overrides Function FriendName() As String
        Return "Osoba sprawy"
    End Function

    ''' <summary>
    ''' The base class columns come first, then this table's own columns.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("IdSprawy")
        lTbFields.Add("IdZleceniodawcy")
        lTbFields.Add("IdZleceniobiorcy")
        lTbFields.Add("Termin")
        lTbFields.Add("TrescDekretacji")
        lTbFields.Add("TrescWykonania")
        lTbFields.Add("Zalatwiona")

    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate

                ' The case Id is taken from Parent, so Parent must be set before an insert or
                ' update.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdSprawy", Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdZleceniodawcy", mvarZleceniodawca.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdZleceniobiorcy", mvarZleceniobiorca.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Termin", mvarTermin))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TrescDekretacji", mvarTrescDekretacji))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TrescWykonania", mvarTrescWykonania))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Zalatwiona", mvarZalatwiona))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' The case is read from IdSprawy only when no parent was supplied, as a CSprawa on the
        ' same Db.
        If IsNothing(Parent) Then
            Parent = New CSprawa(Db)
            Parent.Fill(CInt(lObjRow("IdSprawy")))
        End If

        ' Both users are rebuilt and filled from their Ids on every load, each through a separate
        ' Fill on the same Db.
        mvarZleceniodawca = New CUser(Db)
        mvarZleceniodawca.Fill(CInt(lObjRow("IdZleceniodawcy")))

        mvarZleceniobiorca = New CUser(Db)
        mvarZleceniobiorca.Fill(CInt(lObjRow("IdZleceniobiorcy")))

        mvarTermin = CDate(lObjRow("Termin"))
        mvarTrescDekretacji = CStr(lObjRow("TrescDekretacji"))
        mvarTrescWykonania = CStr(lObjRow("TrescWykonania"))
        ' Zalatwiona is stored as an integer and cast back to the YesNo enumeration.
        mvarZalatwiona = CType(CInt(lObjRow("Zalatwiona")), CApp.YesNo)

    End Sub

    Friend Property Zleceniodawca() As CUser
        Get
            Return mvarZleceniodawca
        End Get
        Set(ByVal Value As CUser)
            mvarZleceniodawca = Value
        End Set
    End Property
    Friend Property Zleceniobiorca() As CUser
        Get
            Return mvarZleceniobiorca
        End Get
        Set(ByVal Value As CUser)
            mvarZleceniobiorca = Value
        End Set
    End Property
    Friend Property Termin() As Date
        Get
            Return mvarTermin
        End Get
        Set(ByVal Value As Date)
            mvarTermin = Value
        End Set
    End Property

    Friend Property TrescDekretacji() As String
        Get
            Return mvarTrescDekretacji
        End Get
        Set(ByVal Value As String)
            mvarTrescDekretacji = Value
        End Set
    End Property
    Friend Property TrescWykonania() As String
        Get
            Return mvarTrescWykonania
        End Get
        Set(ByVal Value As String)
            mvarTrescWykonania = Value
        End Set
    End Property
    Friend Property Zalatwiona() As CApp.YesNo
        Get
            Return mvarZalatwiona
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarZalatwiona = Value
        End Set
    End Property


End Class
