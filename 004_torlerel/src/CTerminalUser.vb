' Defines CTerminalUser, a row in tbTerminalUsers owned by a CLicenseOwner through IdLicenseOwner,
' and CTerminalUsers, the collection of those rows for one owner. IsRegistered builds
' SignatureString from the owner's data, the terminal count and the item's Nazwa, then checks it
' against the stored Sygnatura. The collection builds items with their parent already set, either
' from an Id or from XML. It also offers a case-insensitive lookup by name.
Imports System.Data.SqlClient
Public Class CTerminalUser

  Inherits CBaseDbObjectItem

  Private mvarSygnatura As String = ""


  ''' <summary>
  ''' Every other constructor chains here, so the default database is the main configuration's; only
  ''' the CDb overload replaces it afterwards.
  ''' </summary>
  Friend Sub New()
    mvarDb = Nothing

    mvarDb = ObjApp.MainConfig.Db
  End Sub

  Public Sub New(lObjDb As CDb)
    MyClass.New()
    mvarDb = lObjDb
  End Sub

  Friend Sub New(lInt32Id As Integer)
    MyClass.New()
    If lInt32Id > 0 Then
      Fill(lInt32Id)
    End If
  End Sub

  Friend Sub New(lObjParent As CBaseDbObject)
    MyClass.New()
    Parent = lObjParent
  End Sub

  Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
    MyClass.new()
    Parent = lObjParent
    If lInt32Id > 0 Then
      Fill(lInt32Id)
    End If
  End Sub

  Protected Overrides Function TableName() As String
    Return "tbTerminalUsers"
  End Function

  Protected Overrides Function InnerName() As String
    Return "CTerminalUser"
  End Function

  Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
    MyBase.SetSqlFields(lTbFields)
    lTbFields.Add("IdLicenseOwner")
    lTbFields.Add("Sygnatura")
  End Sub

  Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
    Dim mvarObjCr As New CSimpleCr
    MyBase.SetSqlParams(lObjCmd, lCommandType)

    Select Case lCommandType
      Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
        ' Parent is cast to CLicenseOwner, so saving requires a parent of that type that already
        ' has its Id.
        lObjCmd.Parameters.Add(New SqlParameter("@IdLicenseOwner", CType(Parent, CLicenseOwner).Id))
        lObjCmd.Parameters.Add(New SqlParameter("@Sygnatura", mvarSygnatura))
      Case Else

    End Select

  End Sub

  Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
    Dim mvarObjCr As New CSimpleCr
    MyBase.FillObjectFromDb(lObjRow)

    ' Items created by CTerminalUsers already have a parent, so the owner is loaded from the row
    ' only when this object was built without one.
    If IsNothing(Parent) Then
      Parent = New CLicenseOwner(Db)
      Parent.Fill(lObjRow("IdLicenseOwner"))
    End If

    mvarSygnatura = lObjRow("Sygnatura")

  End Sub


  Friend Function IsRegistered() As CRet

    Dim mvarRegistered As Boolean = False

    ' The key file is looked for in the application's startup folder under the name user.key.
    Dim mvarCR As New CCrManager(Application.StartupPath & "\user.key")

    If CInt(Microsoft.VisualBasic.Left(Application.ProductVersion, 2)) < 14 Then
      Return New CRet(True)
    Else
      ' The stored Sygnatura must be valid for the string built by SignatureString at the moment
      ' of the call.
      mvarRegistered = mvarCR.SignatureVerify(SignatureString, Sygnatura)
      Return New CRet(mvarRegistered)
    End If


  End Function

  Friend Function SignatureString() As String
    ' Joins the owner's SignatureString, the owner's IloscTerminali padded to five digits, and
    ' Nazwa. For example, 3 terminals become "00003". Changing the terminal count or the name
    ' therefore changes the string that the stored Sygnatura is checked against.
    SignatureString = CType(Parent, CLicenseOwner).SignatureString & Format(CType(Parent, CLicenseOwner).IloscTerminali, "00000") & Nazwa
  End Function


#Region "  Properties "

  Friend Property Sygnatura() As String
    Get
      Return mvarSygnatura
    End Get
    Set(ByVal value As String)
      mvarSygnatura = value
    End Set
  End Property


#End Region

End Class

''' <summary>
''' Collection of CTerminalUser rows for one CLicenseOwner, selected through the IdLicenseOwner
''' column.
''' </summary>
Public Class CTerminalUsers

  Inherits CBaseDbCollection

  Friend Sub New(lObjParent As CLicenseOwner)
    MyBase.New(lObjParent)
    ' Uses the main configuration's database in all cases.
    mvarDb = Nothing
    mvarDb = ObjApp.MainConfig.Db
  End Sub

  Protected Overrides ReadOnly Property ParentFieldName() As String
    Get
      Return "IdLicenseOwner"
    End Get
  End Property

  Protected Overrides Function InnerName() As String
    Return "CTerminalUsers"
  End Function

  Protected Overrides Function TableName() As String
    Return "tbTerminalUsers"
  End Function

  Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
    ' The parent is attached before Fill, so each item reuses the collection's owner instead of
    ' loading its own.
    GetDbObjectItem = New CTerminalUser(lObjParent)
    GetDbObjectItem.Fill(lIntId)
  End Function

  Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
    GetDbObjectItem = New CTerminalUser(lObjParent)
    CType(GetDbObjectItem, CTerminalUser).FillObjectFromXml(lObjXmlElement)
  End Function

#Region "Properties"

  Friend Overloads ReadOnly Property ItemByNazwa(ByVal lStrNazwa As String) As CTerminalUser
    Get
      For Each mvarObjItem As CTerminalUser In Me
        ' Comparison ignores letter case through UCase; the first match wins, and Nothing is
        ' returned when no item matches.
        If UCase(mvarObjItem.Nazwa) = UCase(lStrNazwa) Then
          Return mvarObjItem
        End If
      Next
      Return Nothing
    End Get
  End Property


#End Region

End Class
