''' <summary>
''' Stores one meter type in table tbTypyMiernikow: a symbol, a StanPoprzedni yes/no flag, a CJm
''' object, a measurement kind and a CenaDodOplaty price. The same columns are mapped three ways: to
''' SQL parameters, to DataRow reads and to XML child elements. The type owns a collection of
''' CSkladnikTypuMiernika components, which is filled lazily on first access. The components are
''' saved from the update hooks: they are emptied before a delete and written after an insert or
''' update. CreateDefaultValues seeds three starter types, and then their components, only when the
''' table has no rows.
''' </summary>
Public Class CTypMiernika
    Inherits CBaseDbObjectItem

    ''' <summary>
    ''' Values are persisted as their integers (Zuzycie = 1, Udzial = 2) in both SQL and XML, so
    ''' renumbering them would misread stored data.
    ''' </summary>
    Public Enum eRodzajPomiaru
        Zuzycie = 1
        Udzial = 2
    End Enum

#Region "Members"
    Private mvarSymbol As String = ""
    ''' <summary>
    ''' Defaults to Yes for a new object, and is written to XML as its integer value.
    ''' </summary>
    Private mvarStanPoprzedni As CApp.YesNo = CApp.YesNo.Yes
    Private mvarJm As New CJm
    Private mvarRodzajPomiaru As eRodzajPomiaru = eRodzajPomiaru.Zuzycie
    ''' <summary>
    ''' Public field rather than property; unlike the other members it is optional when reading XML,
    ''' so input without the element keeps the current value (0 for a new object).
    ''' </summary>
    Public CenaDodOplaty As Decimal = 0
    ''' <summary>
    ''' Built with this object as parent but not loaded here; the Skladniki property fills it on
    ''' first read.
    ''' </summary>
    Private mvarSkladniki As New CSkladnikiTypuMiernika(Me)
#End Region

#Region "Constructors"
    Friend Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' The collection is rebuilt after Db is assigned, so it is created once the object already
    ''' carries its database rather than only by the field initializer.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
        mvarSkladniki = New CSkladnikiTypuMiernika(Me)
    End Sub
    ''' <summary>
    ''' Only a positive id triggers Fill; 0 or a negative id leaves the field defaults. Db is not
    ''' assigned by this constructor.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then MyBase.Fill(lInt32Id)
    End Sub
#End Region

#Region "Public methods"
    Protected Overrides Function TableName() As String
        TableName = "tbTypyMiernikow"
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Typ miernika"
    End Function
#End Region

#Region "Protected methods"
    ''' <summary>
    ''' The column names added here are the same ones read in FillObjectFromDb and sent (with an @
    ''' prefix) in SetSqlParams, so a new column has to be added in all three places.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("Symbol")
        lTbFields.Add("StanPoprzedni")
        lTbFields.Add("IdJm")
        lTbFields.Add("RodzajPomiaru")
        lTbFields.Add("CenaDodOplaty")
    End Sub
    ''' <summary>
    ''' Columns are converted implicitly to the field types. mvarJm is replaced by a new CJm bound
    ''' to this object's Db and filled from the IdJm column, rather than being reused.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarSymbol = lObjRow.Item("Symbol")
        mvarStanPoprzedni = lObjRow.Item("StanPoprzedni")
        mvarJm = New CJm(Db)
        mvarJm.Fill(lObjRow.Item("IdJm"))
        mvarRodzajPomiaru = lObjRow.Item("RodzajPomiaru")
        CenaDodOplaty = lObjRow.Item("CenaDodOplaty")
    End Sub
    ''' <summary>
    ''' Own parameters are added only for insert and update; a delete or any other command type gets
    ''' only what the base class adds.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Symbol", mvarSymbol))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@StanPoprzedni", mvarStanPoprzedni))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdJm", mvarJm.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@RodzajPomiaru", mvarRodzajPomiaru))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@CenaDodOplaty", CenaDodOplaty))
        End Select
    End Sub
    ''' <summary>
    ''' All elements except CenaDodOplaty are required: a missing one makes Item return Nothing, and
    ''' the InnerText access then throws. The enum fields take the integer text written by
    ''' SetXmlNode, for example "1" for Zuzycie.
    ''' </summary>
    Public Overrides Sub FillObjectFromXml(ByVal lObjXmlElement As System.Xml.XmlElement)
        MyBase.FillObjectFromXml(lObjXmlElement)
        mvarSymbol = lObjXmlElement.Item("Symbol").InnerText
        mvarStanPoprzedni = lObjXmlElement.Item("StanPoprzedni").InnerText
        mvarJm = New CJm(CInt(lObjXmlElement.Item("IdJm").InnerText))
        mvarRodzajPomiaru = lObjXmlElement.Item("RodzajPomiaru").InnerText
        If lObjXmlElement.Item("CenaDodOplaty") IsNot Nothing Then
            CenaDodOplaty = System.Xml.XmlConvert.ToDecimal(lObjXmlElement.Item("CenaDodOplaty").InnerText)
        End If
    End Sub
    ''' <summary>
    ''' Enums are written as integer strings (Zuzycie becomes "1"), and the decimal is written
    ''' through XmlConvert, so the text is culture-invariant, for example 12.5 becomes "12.5".
    ''' FillObjectFromXml reads the same format back.
    ''' </summary>
    Protected Overrides Sub SetXmlNode(ByVal lObjXmlDoc As System.Xml.XmlDocument, ByRef lObjXmlElement As System.Xml.XmlElement)
        MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Symbol", mvarSymbol))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "StanPoprzedni", CStr(CInt(mvarStanPoprzedni))))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdJm", CStr(mvarJm.Id)))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "RodzajPomiaru", CStr(CInt(mvarRodzajPomiaru))))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "CenaDodOplaty", System.Xml.XmlConvert.ToString(CenaDodOplaty)))
    End Sub
    ''' <summary>
    ''' On delete the component list is emptied and saved first, so its rows are removed along with
    ''' this object. The CRet from that Save is returned to the caller.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        Dim lclsRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                If lclsRet.BResult Then
                    Me.Skladniki.Clear()
                    lclsRet = Me.Skladniki.Save()
                End If
            Case Else
        End Select
        Return lclsRet
    End Function
    ''' <summary>
    ''' After an insert or update the components are saved only when there are items or pending
    ''' deletions. Reading Skladniki may load the collection first. Parent is reassigned to this
    ''' object before the Save.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
        Dim lclsRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If lclsRet.BResult Then 'Save skladniki...
                    If Me.Skladniki.Count > 0 Or Me.Skladniki.DeletedItems.Count > 0 Then
                        Me.Skladniki.Parent = Me
                        lclsRet = Me.Skladniki.Save
                    End If
                End If
        End Select
        Return lclsRet
    End Function
    ''' <summary>
    ''' Runs the seed only when SELECT TOP 1 returns no rows. Each entry is a ";"-separated string:
    ''' symbol;name;CJm id;YesNo;kind. The first loop saves the three types. The second loop
    ''' attaches components found by name and saves each type again. When a component lookup fails,
    ''' the type stays without it. Save results are not checked, and a new CRet is always returned.
    ''' </summary>
    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        Dim lObjTypMiernika As CTypMiernika
        Dim lVwTypyMiernikow As New Collection
        Dim lAr As String()
        Dim lVwTypyMiernikow2 As New Collection
        Dim lObjRs As System.Data.DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName)
        If lObjRs.Rows.Count = 0 Then
            'Jednostki miar
            Dim lVwJednostki As New CJednostkiMiar(lObjDb)
            lVwJednostki.FillCollection(False)
            ' Concatenating an enum with & gives its number, so this produces for example
            ' "LZW;Licznik zimnej wody;<id>;<Yes as number>;1".
            lVwTypyMiernikow.Add(PVToStrArray("LZW;Licznik zimnej wody;" & lVwJednostki.GetJmType(CJm.eJmTyp.m3).Id & ";" & CApp.YesNo.Yes & ";" & eRodzajPomiaru.Zuzycie, ";"))
            lVwTypyMiernikow.Add(PVToStrArray("LCW;Licznik ciepłej wody;" & lVwJednostki.GetJmType(CJm.eJmTyp.m3).Id & ";" & CApp.YesNo.Yes & ";" & eRodzajPomiaru.Zuzycie, ";"))
            lVwTypyMiernikow.Add(PVToStrArray("LEE;Licznik energii elektrycznej;" & lVwJednostki.GetJmType(CJm.eJmTyp.Energia).Id & ";" & CApp.YesNo.Yes & ";" & eRodzajPomiaru.Zuzycie, ";"))
            For Each lAr In lVwTypyMiernikow
                lObjTypMiernika = New CTypMiernika(lObjDb)
                lObjTypMiernika.Symbol = lAr(0)
                lObjTypMiernika.Nazwa = lAr(1)
                lObjTypMiernika.Jm = New CJm(lObjDb)
                lObjTypMiernika.Jm.Fill(lAr(2))
                ' The split strings are converted implicitly back to the YesNo and eRodzajPomiaru
                ' enums.
                lObjTypMiernika.StanPoprzedni = lAr(3)
                lObjTypMiernika.RodzajPomiaru = lAr(4)
                lObjTypMiernika.Save()
                lVwTypyMiernikow2.Add(lObjTypMiernika)
            Next
            ' Components are attached only after all three types have been saved in the first
            ' loop.
            For Each lObjTypMiernika In lVwTypyMiernikow2
                Select Case lObjTypMiernika.Symbol
                    Case "LZW"
                        Dim lObjSkladnik As New CSkladnik(lObjDb)
                        If lObjSkladnik.FillByField("Nazwa", "Zimna woda").BResult Then
                            Dim lObjSkladnikTypuMiernika As New CSkladnikTypuMiernika(lObjDb)
                            lObjSkladnikTypuMiernika.Skladnik = lObjSkladnik
                            lObjTypMiernika.Skladniki.Add(lObjSkladnikTypuMiernika)
                            lObjTypMiernika.Save()
                        End If
                    ' LCW gets two components, looked up by the names "Zimna woda" and "Podgrzanie
                    ' wody", and the type is saved after each one is added.
                    Case "LCW"
                        Dim lObjSkladnik As New CSkladnik(lObjDb)
                        If lObjSkladnik.FillByField("Nazwa", "Zimna woda").BResult Then
                            Dim lObjSkladnikTypuMiernika As New CSkladnikTypuMiernika(lObjDb)
                            lObjSkladnikTypuMiernika.Skladnik = lObjSkladnik
                            lObjTypMiernika.Skladniki.Add(lObjSkladnikTypuMiernika)
                            lObjTypMiernika.Save()
                        End If
                        Dim lObjSkladnik3 As New CSkladnik(lObjDb)
                        If lObjSkladnik3.FillByField("Nazwa", "Podgrzanie wody").BResult Then
                            Dim lObjSkladnikTypuMiernika As New CSkladnikTypuMiernika(lObjDb)
                            lObjSkladnikTypuMiernika.Skladnik = lObjSkladnik3
                            lObjTypMiernika.Skladniki.Add(lObjSkladnikTypuMiernika)
                            lObjTypMiernika.Save()
                        End If

                End Select
            Next
        End If
        lObjTypMiernika = Nothing
        lObjRs = Nothing
        Return New CRet
    End Function
#End Region

#Region "Public properties"
    Friend Property Symbol() As String
        Get
            Symbol = mvarSymbol
        End Get
        Set(ByVal Value As String)
            mvarSymbol = Value
        End Set
    End Property
    Friend Property StanPoprzedni() As CApp.YesNo
        Get
            StanPoprzedni = mvarStanPoprzedni
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarStanPoprzedni = Value
        End Set
    End Property
    Friend Property Jm() As CJm
        Get
            Jm = mvarJm
        End Get
        Set(ByVal Value As CJm)
            mvarJm = Value
        End Set
    End Property
    Friend Property RodzajPomiaru() As CTypMiernika.eRodzajPomiaru
        Get
            RodzajPomiaru = mvarRodzajPomiaru
        End Get
        Set(ByVal Value As CTypMiernika.eRodzajPomiaru)
            mvarRodzajPomiaru = Value
        End Set
    End Property
    ''' <summary>
    ''' The first read calls FillCollection(False) when the collection is not yet Filled; later
    ''' reads return the same instance without reloading it.
    ''' </summary>
    Friend ReadOnly Property Skladniki() As CSkladnikiTypuMiernika
        Get
            If Not mvarSkladniki.Filled Then mvarSkladniki.FillCollection(False)
            Skladniki = mvarSkladniki
        End Get
    End Property
#End Region

End Class
