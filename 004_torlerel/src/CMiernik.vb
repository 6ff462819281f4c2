' Maps a meter to tbMierniki and to XML by overriding the CBaseDbObject hooks for its type,
' number, LastYearId and DataDo values. Each meter owns a CWskazaniePoczatkoweMiernika built
' against the meter itself. That starting reading is deleted before the meter is deleted. After an
' insert or update it is saved again, with its unit copied from the meter type. GetStanNaDzien
' reads the reading on the latest settlement document before a given date and falls back to the
' starting reading when there is none.
Imports System.Xml
Public Class CMiernik
  Inherits CBaseDbObject

  Private mvarTypMiernika As CTypMiernika
  Private mvarNrMiernika As String
  Private mvarLastYearId As Int32
  Private mvarStanPoczatkowy As CWskazaniePoczatkoweMiernika
  Private mvarDataDo As Date

  ''' <summary>
  ''' Defaults for a new meter are an empty number, LastYearId 0 (written as NULL) and DataDo five
  ''' years after today's date with the time dropped.
  ''' </summary>
  Friend Sub New()
    mvarTypMiernika = New CTypMiernika()
    mvarNrMiernika = ""
    mvarLastYearId = 0
    mvarDataDo = DateAdd(DateInterval.Year, 5, Now.Date)
    mvarStanPoczatkowy = New CWskazaniePoczatkoweMiernika(Me)
  End Sub

  Public Sub New(lObjDb As CDb)
    MyBase.New(lObjDb)
    mvarTypMiernika = New CTypMiernika()
    mvarNrMiernika = ""
    mvarLastYearId = 0
    mvarDataDo = DateAdd(DateInterval.Year, 5, Now.Date)
    mvarStanPoczatkowy = New CWskazaniePoczatkoweMiernika(Me)
  End Sub

  ''' <summary>
  ''' An Id of zero or below keeps the defaults. A positive Id loads the stored row through Fill.
  ''' </summary>
  Friend Sub New(lInt32Id As Int32)
    Me.New
    If lInt32Id > 0 Then Fill(lInt32Id)
  End Sub

  Protected Overrides Function TableName() As String
    Return "tbMierniki"
  End Function

  Public Overrides Function FriendName() As String
    Return "Miernik"
  End Function

  Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
    MyBase.SetSqlFields(lTbFields)
    lTbFields.Add("IdTypuMiernika")
    lTbFields.Add("NrMiernika")
    lTbFields.Add("LastYearId")
    lTbFields.Add("DataDo")
  End Sub

  ''' <summary>
  ''' The type is loaded through its own Fill from IdTypuMiernika, and a NULL LastYearId becomes 0.
  ''' The starting reading is recreated for this meter instead of being read from the row.
  ''' </summary>
  Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
    MyBase.FillObjectFromDb(lObjRow)
    mvarTypMiernika = New CTypMiernika(Db)
    mvarTypMiernika.Fill(lObjRow("IdTypuMiernika"))
    mvarNrMiernika = lObjRow("NrMiernika")
    If Not IsDBNull(lObjRow("LastYearId")) Then mvarLastYearId = lObjRow("LastYearId") Else mvarLastYearId = 0
    mvarDataDo = CDate(lObjRow("DataDo"))
    mvarStanPoczatkowy = New CWskazaniePoczatkoweMiernika(Me)
  End Sub

  Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As SqlCommandType)
    MyBase.SetSqlParams(lObjCmd, lCommandType)
    Select Case lCommandType
      Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuMiernika", mvarTypMiernika.Id))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrMiernika", mvarNrMiernika))
        ' LastYearId of 0 or less is stored as NULL, which mirrors the NULL-to-0 mapping in
        ' FillObjectFromDb, so the value round-trips. DataDo goes through the property, so only
        ' its date part is sent.
        If mvarLastYearId > 0 Then lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@LastYearId", mvarLastYearId)) Else lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@LastYearId", DBNull.Value))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataDo", Me.DataDo))
    End Select
  End Sub

  ''' <summary>
  ''' Reads back the same three elements SetXmlNode writes. DataDo and the starting reading keep
  ''' their current values. LastYearId text is converted implicitly, so non-numeric text throws.
  ''' </summary>
  Public Overrides Sub FillObjectFromXml(lObjXmlElement As XmlElement)
    MyBase.FillObjectFromXml(lObjXmlElement)
    mvarTypMiernika = New CTypMiernika(CInt(lObjXmlElement("IdTypuMiernika").InnerText))
    mvarNrMiernika = lObjXmlElement("NrMiernika").InnerText
    mvarLastYearId = lObjXmlElement("LastYearId").InnerText
  End Sub

  Protected Overrides Sub SetXmlNode(lObjXmlDoc As XmlDocument, ByRef lObjXmlElement As XmlElement)
    MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
    lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdTypuMiernika", CStr(mvarTypMiernika.Id)))
    lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrMiernika", mvarNrMiernika))
    lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "LastYearId", CStr(mvarLastYearId)))
  End Sub

  ''' <summary>
  ''' On delete, the starting reading is removed first, but only if it was ever saved (Id above 0).
  ''' Its result becomes the result of this hook.
  ''' </summary>
  Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
    Dim lObjRet As New CRet
    Select Case e
      Case SqlCommandType.SqlCommandTypeDelete
        If lObjRet.BResult Then If StanPoczatkowy.Id > 0 Then lObjRet = StanPoczatkowy.Delete()
    End Select
    Return lObjRet
  End Function

  ''' <summary>
  ''' After an insert or update, the starting reading's unit is reloaded from the meter type's unit
  ''' before the reading is saved, so a changed type carries its unit over. A failed save becomes
  ''' the result of the hook.
  ''' </summary>
  Protected Overrides Function AfterUpdate(e As SqlCommandType) As CRet
    Dim lObjRet As New CRet
    Select Case e
      Case SqlCommandType.SqlCommandTypeUpdate, SqlCommandType.SqlCommandTypeInsert
        If lObjRet.BResult Then
          StanPoczatkowy.Jm = New CJm(Db)
          StanPoczatkowy.Jm.Fill(TypMiernika.Jm.Id)
          lObjRet = StanPoczatkowy.Save()
        End If
    End Select
    Return lObjRet
  End Function

  Friend Function GetStanNaDzien(lDData As Date) As Decimal
    Dim lObjDt As DataTable
    Dim lObjDr As DataRow
    Dim lDec As Decimal = 0

    ' Only documents whose DataDo is strictly before lDData count, with the date written into the
    ' SQL text as yyyyMMdd. Sorting descending puts the latest one in row 0. For example, with
    ' documents ending on the 10th and the 20th and lDData on the 20th, the reading from the 10th
    ' is returned.
    lObjDt = Db.GetDataTableBySql("SELECT tbWskazaniaMiernikow.StanAktualny AS Stan, tbDokumentyRozliczen.DataDo " &
                                  "FROM tbWskazaniaMiernikow INNER JOIN tbDokumentyRozliczen ON tbWskazaniaMiernikow.IdDokumentuRozliczenia = tbDokumentyRozliczen.Id " &
                                  "WHERE tbWskazaniaMiernikow.IdMiernika = " & Id & " AND (tbDokumentyRozliczen.DataDo < '" & Format(lDData, "yyyyMMdd") & "') " &
                                  "ORDER BY tbDokumentyRozliczen.DataDo DESC")
    If lObjDt.Rows.Count > 0 Then
      lObjDr = lObjDt.Rows(0)
      ' A NULL StanAktualny on the latest document, or no document at all, falls back to the
      ' starting reading's StanAktualny.
      If Not IsDBNull(lObjDr("Stan")) Then lDec = lObjDr("Stan") Else lDec = StanPoczatkowy.StanAktualny
    Else
      lDec = StanPoczatkowy.StanAktualny
    End If
    Return lDec
  End Function
#Region "Properties"

  Friend Property NrMiernika As String
    Set(value As String)
      mvarNrMiernika = value
    End Set
    Get
      Return mvarNrMiernika
    End Get
  End Property

  Friend Property TypMiernika As CTypMiernika
    Set(value As CTypMiernika)
      mvarTypMiernika = value
    End Set
    Get
      Return mvarTypMiernika
    End Get
  End Property

  Friend Property LastYearId As Int32
    Set(value As Int32)
      mvarLastYearId = value
    End Set
    Get
      Return mvarLastYearId
    End Get
  End Property

  ''' <summary>
  ''' Both the setter and the getter strip the time part, so DataDo always holds a whole day.
  ''' </summary>
  Friend Property DataDo As Date
    Set(value As Date)
      mvarDataDo = value.Date
    End Set
    Get
      Return mvarDataDo.Date
    End Get
  End Property

  Friend Property StanPoczatkowy As CWskazaniePoczatkoweMiernika
    Set(value As CWskazaniePoczatkoweMiernika)
      mvarStanPoczatkowy = value
    End Set
    Get
      Return mvarStanPoczatkowy
    End Get
  End Property

#End Region

End Class
