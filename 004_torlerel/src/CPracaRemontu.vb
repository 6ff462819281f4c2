''' <summary>
''' Represents one labour entry of a building repair, stored in tbPraceRemontow. It holds hours, a
''' VAT rate object and a net amount; the VAT and gross amounts are always computed from the net
''' amount and the rate. The base class drives loading and saving, and this class supplies the table
''' name, the column list and the command parameters. On load it rebuilds its VAT rate from the
''' stored id, and rebuilds its parent repair when none was given. A parent must be set before
''' saving, because its Id is written as IdRemontuBudynku.
''' </summary>
Public Class CPracaRemontu
    Inherits CBaseDbObjectItem


    Private mvarIloscGodzin As Decimal
    Private mvarStawkaVat As CStawkaVat
    Private mvarWrNetto As Decimal

    ''' <summary>
    ''' Starts with a non-null empty VAT rate, so WrVat and WrBrutto can be read before any load.
    ''' </summary>
    Friend Sub New()
        mvarIloscGodzin = Decimal.Zero
        mvarStawkaVat = New CStawkaVat
        mvarWrNetto = Decimal.Zero
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        MyClass.New()
        Db = lObjDb
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        MyClass.New()
        Parent = lObjParent
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer)
        MyClass.New()
        ' An id of zero or less skips loading and leaves the default empty entry.
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        MyClass.New()
        ' Parent is set before Fill so that FillObjectFromDb sees it and does not load a separate
        ' CRemontBudynku from the row.
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbPraceRemontow"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdRemontuBudynku")
        lTbFields.Add("IloscGodzin")
        lTbFields.Add("IdStawkiVat")
        lTbFields.Add("WrNetto")
        ' WrVat and WrBrutto are written on save but never read back in FillObjectFromDb; after a
        ' load they are recomputed from WrNetto and the rate.
        lTbFields.Add("WrVat")
        lTbFields.Add("WrBrutto")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        If IsNothing(Parent) Then
            Parent = New CRemontBudynku(Db)
            Parent.Fill(CInt(lObjRow("IdRemontuBudynku")))
        End If
        mvarIloscGodzin = CDec(lObjRow("IloscGodzin"))
        ' A fresh CStawkaVat on the same Db is filled from the stored id and replaces the default
        ' empty one.
        mvarStawkaVat = New CStawkaVat(Db)
        mvarStawkaVat.Fill(CInt(lObjRow("IdStawkiVat")))
        mvarWrNetto = CDec(lObjRow("WrNetto"))
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRemontuBudynku", Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IloscGodzin", mvarIloscGodzin))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdStawkiVat", StawkaVat.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrNetto", WrNetto))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrVat", WrVat))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrBrutto", WrBrutto))
            Case Else
        End Select
    End Sub

    Friend ReadOnly Property RemontBudynku() As CRemontBudynku
        Get
            Return Parent
        End Get
    End Property

    Friend Property IloscGodzin() As Decimal
        Get
            Return mvarIloscGodzin
        End Get
        Set(ByVal Value As Decimal)
            mvarIloscGodzin = Value
        End Set
    End Property

    Friend Property StawkaVat() As CStawkaVat
        Get
            Return mvarStawkaVat
        End Get
        Set(ByVal Value As CStawkaVat)
            mvarStawkaVat = Value
        End Set
    End Property

    Friend Property WrNetto() As Decimal
        Get
            Return mvarWrNetto
        End Get
        Set(ByVal Value As Decimal)
            mvarWrNetto = Value
        End Set
    End Property

    Friend ReadOnly Property WrVat() As Decimal
        Get
            ' Net amount times the rate percent, rounded to two decimals by the format and parsed
            ' back by PVToDecimal; e.g. WrNetto 150.00 at Stawka 23 gives 150 × 0.23 = 34.50.
            Return PVToDecimal(Format(WrNetto * (mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
        End Get
    End Property

    Friend ReadOnly Property WrBrutto() As Decimal
        Get
            ' Gross is rounded on its own rather than taken as WrNetto + WrVat; e.g. 150.00 at
            ' Stawka 23 gives 150 × 1.23 = 184.50.
            Return PVToDecimal(Format(WrNetto * (1 + (mvarStawkaVat.Stawka / 100)), "### ### ##0.00"), 2)
        End Get
    End Property


End Class
