' Links a CMiernik to an apartment in tbMiernikiLokali, with the apartment held in Parent and the
' Wskaznik, Aktywny and WspWyrownawczy values kept as public fields. The meter's lifecycle follows
' the link. It is saved before the link row is inserted or updated and deleted after the link row
' is deleted. When the link is loaded without a parent, the apartment is loaded from the row's
' IdLokalu.
Imports System.Xml
Public Class CMiernikLokalu
  Inherits CBaseDbObject

  Public Miernik As CMiernik
  ''' <summary>
  ''' Wskaznik and WspWyrownawczy start at 1 and Aktywny at Yes for a new link.
  ''' </summary>
  Public Wskaznik As Decimal = 1
  Public Aktywny As YesNo = YesNo.Yes
  Public WspWyrownawczy As Decimal = 1

  Friend Sub New()
    Miernik = New CMiernik()
  End Sub

  Public Sub New(lObjDb As CDb)
    MyBase.New(lObjDb)
    Miernik = New CMiernik(lObjDb)
  End Sub

  Friend Sub New(lObjParent As CBaseDbObject)
    Me.New
    Parent = lObjParent
  End Sub

  ''' <summary>
  ''' This constructor leaves Parent empty, so FillObjectFromDb loads the apartment from IdLokalu.
  ''' </summary>
  Friend Sub New(lInt32Id As Int32)
    Me.New
    If lInt32Id > 0 Then Fill(lInt32Id)
  End Sub

  Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
    Me.New
    Parent = lObjParent
    If lInt32Id > 0 Then Fill(lInt32Id)
  End Sub

  Protected Overrides Function TableName() As String
    Return "tbMiernikiLokali"
  End Function

  Public Overrides Function FriendName() As String
    Return "Miernik w lokalu"
  End Function

  Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
    MyBase.SetSqlFields(lTbFields)
    lTbFields.Add("IdLokalu")
    lTbFields.Add("IdMiernika")
    lTbFields.Add("Wskaznik")
    lTbFields.Add("Aktywny")
    lTbFields.Add("WspWyrownawczy")
  End Sub

  Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
    MyBase.FillObjectFromDb(lObjRow)
    ' A parent supplied by the caller is kept as is. Only a missing one is created and filled from
    ' IdLokalu.
    If IsNothing(Parent) Then
      Parent = New CLokal(Db)
      Parent.Fill(lObjRow("IdLokalu"))
    End If
    Miernik = New CMiernik(Db)
    Miernik.Fill(lObjRow("IdMiernika"))
    Wskaznik = lObjRow("Wskaznik")
    Aktywny = lObjRow("Aktywny")
    WspWyrownawczy = lObjRow("WspWyrownawczy")
  End Sub

  Protected Overrides Sub SetSqlParams(ByRef lObjCmd As Data.SqlClient.SqlCommand, lCommandType As SqlCommandType)
    MyBase.SetSqlParams(lObjCmd, lCommandType)
    Select Case lCommandType
      Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
        ' Parent must be set before an insert or update, because its Id is written as IdLokalu.
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdLokalu", Parent.Id))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdMiernika", Miernik.Id))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Wskaznik", Wskaznik))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Aktywny", Aktywny))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WspWyrownawczy", WspWyrownawczy))
    End Select
  End Sub

  Public Overrides Sub FillObjectFromXml(lObjXmlElement As XmlElement)
    MyBase.FillObjectFromXml(lObjXmlElement)
    ' IdLokalu is parsed as Long and then narrowed to Int32, so a value outside the Int32 range
    ' throws. WspWyrownawczy is neither read here nor written by SetXmlNode, so it keeps its
    ' current value.
    If IsNothing(Parent) Then Parent = New CLokal(CInt(CLng(lObjXmlElement("IdLokalu").InnerText)))
    Miernik = New CMiernik(CInt(lObjXmlElement("IdMiernika").InnerText))
    Wskaznik = lObjXmlElement("Wskaznik").InnerText
    Aktywny = lObjXmlElement("Aktywny").InnerText
  End Sub

  Protected Overrides Sub SetXmlNode(lObjXmlDoc As XmlDocument, ByRef lObjXmlElement As XmlElement)
    MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
    lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdLokalu", CStr(Parent.Id)))
    lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdMiernika", CStr(Miernik.Id)))
    lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Wskaznik", CStr(Wskaznik)))
    lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Aktywny", CStr(CInt(Aktywny))))
  End Sub

  Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
    Dim lObjRet As New CRet
    Select Case e
      Case SqlCommandType.SqlCommandTypeUpdate, SqlCommandType.SqlCommandTypeInsert
        ' The meter is saved before the link row. A failed meter save becomes this hook's result.
        If lObjRet.BResult Then lObjRet = Miernik.Save()
    End Select
    Return lObjRet
  End Function

  Protected Overrides Function AfterUpdate(e As SqlCommandType) As CRet
    Dim lObjRet As New CRet
    Select Case e
      Case SqlCommandType.SqlCommandTypeDelete
        ' The meter is deleted only after its link row is gone, and CMiernik.BeforeUpdate removes
        ' the meter's starting reading in turn.
        If lObjRet.BResult Then lObjRet = Miernik.Delete()
    End Select
    Return lObjRet
  End Function

End Class
