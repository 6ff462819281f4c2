' Maps one record of tbSwiadectwaEnergetyczne onto public fields and leaves the generic load and
' save flow to CBaseDbObject. The base draws on the overrides for the table name, the column list,
' the command parameters and the copy from a row into fields. Each override calls MyBase first, so
' the base columns and parameters come before these. The related CLokal and CJm are held as whole
' objects: they are filled by id when a row is read and written back only as their Id.
Imports System.Data.SqlClient


Public Class CSwiadectwoEnergetyczne
    Inherits CBaseDbObject

    Public Lokal As CLokal
    Public NumerSwiadectwa As String
    Public PowierzchniaRTP As Decimal
    Public DataWystawienia As Date
    Public DataWaznosci As Date
    Public Jm As CJm
    Public WRZEU As Decimal
    Public WRZEK As Decimal
    Public WRZNEP As Decimal
    Public JWECO2 As Decimal
    Public UOZE As Decimal
    ''' <summary>
    ''' Every other overload chains here. Both dates therefore default to today's date and Jm is
    ''' never Nothing, while Lokal stays Nothing until a row is filled or a caller assigns it.
    ''' </summary>
    Friend Sub New()

        DataWystawienia = Now.Date
        DataWaznosci = Now.Date

        Jm = New CJm
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    ''' <summary>
    ''' An id of zero or below skips Fill and keeps the defaults, so this overload also yields a new
    ''' unsaved record.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If

    End Sub
    Protected Overrides Function TableName() As String
        Return "tbSwiadectwaEnergetyczne"
    End Function

    Public Overrides Function FriendName() As String
        Return "Świadectwo energetyczne"
    End Function

    Public Overrides Function ToText() As String
        Return "Świadectwo energetyczne nr " & NumerSwiadectwa
    End Function

    Public Overrides Sub RollbackId()
        MyBase.RollbackId()
    End Sub

    ''' <summary>
    ''' The names listed here are the same names that SetSqlParams adds with an @ prefix and that
    ''' FillObjectFromDb reads from the row. A new column has to be added in all three places.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdLokalu")
        lTbFields.Add("NumerSwiadectwa")
        lTbFields.Add("PowierzchniaRTP")
        lTbFields.Add("DataWystawienia")
        lTbFields.Add("DataWaznosci")
        lTbFields.Add("IdJm")
        lTbFields.Add("WRZEU")
        lTbFields.Add("WRZEK")
        lTbFields.Add("WRZNEP")
        lTbFields.Add("JWECO2")
        lTbFields.Add("UOZE")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' Each related object is built with this object's Db and filled from the id stored in the
        ' row, so reading one certificate also reads its CLokal and CJm records.
        Lokal = New CLokal(Db)
        Lokal.Fill(CInt(lObjRow("IdLokalu")))
        ' These assignments rely on implicit conversion from the row's Object values. A DBNull in
        ' a decimal or date column raises an invalid cast instead of leaving a default.
        NumerSwiadectwa = lObjRow("NumerSwiadectwa")
        PowierzchniaRTP = lObjRow("PowierzchniaRTP")
        DataWystawienia = lObjRow("DataWystawienia")
        DataWaznosci = lObjRow("DataWaznosci")
        Jm = New CJm(Db)
        Jm.Fill(CInt(lObjRow("IdJm")))
        WRZEU = lObjRow("WRZEU")
        WRZEK = lObjRow("WRZEK")
        WRZNEP = lObjRow("WRZNEP")
        JWECO2 = lObjRow("JWECO2")
        UOZE = lObjRow("UOZE")

    End Sub

    ''' <summary>
    ''' Values are added only for inserts and updates. Other command types get only the base
    ''' parameters.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate

                ' Lokal and Jm must not be Nothing here, and only their Id is sent.
                lObjCmd.Parameters.Add(New SqlParameter("@IdLokalu", Lokal.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@NumerSwiadectwa", NumerSwiadectwa))
                lObjCmd.Parameters.Add(New SqlParameter("@PowierzchniaRTP", PowierzchniaRTP))
                lObjCmd.Parameters.Add(New SqlParameter("@DataWystawienia", DataWystawienia))
                lObjCmd.Parameters.Add(New SqlParameter("@DataWaznosci", DataWaznosci))
                lObjCmd.Parameters.Add(New SqlParameter("@IdJm", Jm.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@WRZEU", WRZEU))
                lObjCmd.Parameters.Add(New SqlParameter("@WRZEK", WRZEK))
                lObjCmd.Parameters.Add(New SqlParameter("@WRZNEP", WRZNEP))
                lObjCmd.Parameters.Add(New SqlParameter("@JWECO2", JWECO2))
                lObjCmd.Parameters.Add(New SqlParameter("@UOZE", UOZE))

        End Select

    End Sub


End Class
