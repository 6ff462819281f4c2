Public Class CWskazanieMiernika
  Inherits CBaseWskazanieMiernika

  Private mvarMiernik As CMiernik
  Public DataDo As Date = CApp.EmptyDate 'data do ktorej zachowal waznosc odczyt (prawdopodbnie wymiana liczika)

#Region "Construction"

  Friend Sub New()

  End Sub


  Public Sub New(ByVal lObjDb As CDb)
    MyBase.New(lObjDb)
    Me.Db = lObjDb
    Me.mvarMiernik = New CMiernik(lObjDb)
  End Sub

  Friend Sub New(ByVal lObjParent As CBaseDbObject)
    Me.New()
    Me.Parent = lObjParent
  End Sub

  Friend Sub New(ByVal lInt32Id As Int32)
    If lInt32Id > 0 Then Fill(lInt32Id)
  End Sub

  Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
    Me.New()
    Me.Parent = lObjParent
    If lInt32Id > 0 Then Fill(lInt32Id)
  End Sub

#End Region

#Region "Properties"

  Protected Overrides Function TableName() As String
    Return "tbWskazaniaMiernikow"
  End Function

  Public Overrides Function FriendName() As String
    Return "Wskazanie miernika"
  End Function

  Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
    MyBase.SetSqlFields(lTbFields)
    lTbFields.Add("IdDokumentuRozliczenia")
    lTbFields.Add("IdMiernika")
    lTbFields.Add("DataDo")
  End Sub

  Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
    MyBase.FillObjectFromDb(lObjRow)
    If IsNothing(Me.Parent) Then
      Me.Parent = New CDokumentRozliczenia(Me.Db)
      Me.Parent.Fill(CInt(lObjRow("IdDokumentuRozliczenia")))
    End If
    Me.mvarMiernik = New CMiernik(Me.Db)
    Me.mvarMiernik.Fill(CInt(lObjRow("IdMiernika")))
    If Not IsDBNull(lObjRow("DataDo")) Then Me.DataDo = CDate(lObjRow("DataDo")) Else Me.DataDo = CApp.EmptyDate
  End Sub

  Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
    MyBase.SetSqlParams(lObjCmd, lCommandType)
    Select Case lCommandType
      Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdDokumentuRozliczenia", Me.Parent.Id))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdMiernika", Me.mvarMiernik.Id))
        If DataDo <> CApp.EmptyDate Then lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataDo", DataDo)) Else lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataDo", DBNull.Value))

    End Select
  End Sub

#End Region

#Region "Methods"

  Friend Function GetStanNaDzien(ByVal lDData As Date) As Decimal
    Dim lTb As DataTable
    Dim lRow As DataRow
    Dim lStan As Decimal = 0

    lTb = ObjApp.Db.GetDataTableBySql("SELECT WM.StanAktualny AS Stan FROM tbWskazaniaMiernikow AS WM WHERE WM.IdMiernika = " & Me.Miernik.Id & " AND WM.DataDo < '" & Format(lDData, "yyyyMMdd") & "' ORDER BY WM.DataDo DESC, WM.Id DESC")

    If lTb.Rows.Count > 0 Then
      lRow = lTb.Rows(0)
      If Not IsDBNull(lRow("Stan")) Then lStan = CDec(lRow("Stan")) Else lStan = Miernik.StanPoczatkowy.StanAktualny
    Else
      lStan = Miernik.StanPoczatkowy.StanAktualny
    End If

    Return lStan
  End Function

#End Region

#Region "Pola nadrzedne"

  Friend ReadOnly Property DokumentRozliczenia() As CDokumentRozliczenia
    Get
      Return Me.Parent
    End Get
  End Property

#End Region

#Region "Child properties"


  Friend Property Miernik() As CMiernik
    Get
      Return mvarMiernik
    End Get
    Set(ByVal Value As CMiernik)
      mvarMiernik = Value
    End Set
  End Property


#End Region

End Class
