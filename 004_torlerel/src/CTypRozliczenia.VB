Public Class CTypRozliczenia
    Inherits CBaseDbObjectItem

    Public Enum ETypRozliczenia
        WgMiernikow = 1
        WgSkladnikow = 2
        WgPodzielnikow = 3
        All = 4
    End Enum

    'pola prywatne
    Private mvarTyp As CTypRozliczenia.ETypRozliczenia = CTypRozliczenia.ETypRozliczenia.WgMiernikow
    Private mvarTypDokumentuCzynszowego As New CTypDokumentuCzynszowego
    Private mvarTypDokumentuCzynszowegoVat As CTypDokumentuCzynszowego

    Public ObInfEnCieplna As CApp.YesNo = CApp.YesNo.No
    Public ObInfEnCieplnaKontaktyDoOrg As String = ""
    Public ObInfEnCieplnaWww As String = ""
    Public ObInfEnCieplnaProcedury As String = ""

    Private mvarTypyMiernikow As CTypyMiernikowTypuRozliczenia
    Private mvarSkladniki As CSkladnikiTypuRozliczenia
    Private mvarDodPozycje As CDodPozycjeTypuRozliczenia

    Friend Sub New()
      mvarTypyMiernikow = New CTypyMiernikowTypuRozliczenia(Me)
      mvarSkladniki = New CSkladnikiTypuRozliczenia(Me)
      mvarDodPozycje = New CDodPozycjeTypuRozliczenia(Me)
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
      Me.New()
      Me.Db = lObjDb
      mvarTypyMiernikow = New CTypyMiernikowTypuRozliczenia(Me)
      mvarSkladniki = New CSkladnikiTypuRozliczenia(Me)
      mvarDodPozycje = New CDodPozycjeTypuRozliczenia(Me)
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
      Me.New()
      Me.Parent = lObjParent
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32)
      Me.New()
      If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
      Me.New()
      Me.Parent = lObjParent
      If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
      Return "tbTypyRozliczen"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
      MyBase.SetSqlFields(lTbFields)
      lTbFields.Add("Typ")
      lTbFields.Add("IdTypuDokumentuCzynszowego")
      lTbFields.Add("IdTypuDokumentuCzynszowegoVat")
      lTbFields.Add("ObInfEnCieplna")
      lTbFields.Add("ObInfEnCieplnaKontaktyDoOrg")
      lTbFields.Add("ObInfEnCieplnaWww")
      lTbFields.Add("ObInfEnCieplnaProcedury")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
      MyBase.SetSqlParams(lObjCmd, lCommandType)
      Select Case lCommandType
        Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
          lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Typ", mvarTyp))
          lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuDokumentuCzynszowego", mvarTypDokumentuCzynszowego.Id))
          If Not IsNothing(mvarTypDokumentuCzynszowegoVat) Then lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuDokumentuCzynszowegoVat", mvarTypDokumentuCzynszowegoVat.Id)) _
          Else lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuDokumentuCzynszowegoVat", DBNull.Value))
          lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ObInfEnCieplna", ObInfEnCieplna))
          lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ObInfEnCieplnaKontaktyDoOrg", ObInfEnCieplnaKontaktyDoOrg))
          lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ObInfEnCieplnaWww", ObInfEnCieplnaWww))
          lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ObInfEnCieplnaProcedury", ObInfEnCieplnaProcedury))
      End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
      MyBase.FillObjectFromDb(lObjRow)
      mvarTyp = CInt(lObjRow("Typ"))
      mvarTypDokumentuCzynszowego = New CTypDokumentuCzynszowego(Me.Db)
      mvarTypDokumentuCzynszowego.Fill(CInt(lObjRow("IdTypuDokumentuCzynszowego")))
      If Not IsDBNull(lObjRow("IdTypuDokumentuCzynszowegoVat")) Then
        mvarTypDokumentuCzynszowegoVat = New CTypDokumentuCzynszowego(Me.Db)
        mvarTypDokumentuCzynszowegoVat.Fill(CInt(lObjRow("IdTypuDokumentuCzynszowegoVat")))
      Else
        mvarTypDokumentuCzynszowegoVat = Nothing
      End If
      ObInfEnCieplna = CInt(lObjRow("ObInfEnCieplna"))
      ObInfEnCieplnaKontaktyDoOrg = lObjRow("ObInfEnCieplnaKontaktyDoOrg")
      ObInfEnCieplnaWww = lObjRow("ObInfEnCieplnaWww")
      ObInfEnCieplnaProcedury = lObjRow("ObInfEnCieplnaProcedury")
      mvarTypyMiernikow = New CTypyMiernikowTypuRozliczenia(Me)
      mvarSkladniki = New CSkladnikiTypuRozliczenia(Me)
      mvarDodPozycje = New CDodPozycjeTypuRozliczenia(Me)
    End Sub

    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
      Dim lRet As New CRet
      Select Case e
        Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
          If (lRet.BResult) Then
            TypyMiernikow.Clear()
            lRet = TypyMiernikow.Save
          End If
          If lRet.BResult Then
            Skladniki.Clear()
            lRet = Skladniki.Save
          End If
          If lRet.BResult Then
            DodPozycje.Clear()
            lRet = DodPozycje.Save
          End If
        Case Else

      End Select
      Return lRet
    End Function

    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
      Dim lRet As New CRet
      Select Case e
        Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
          If lRet.BResult Then
            If Typ = ETypRozliczenia.WgMiernikow Then Me.Skladniki.Clear()
            If Skladniki.Count > 0 Or Skladniki.DeletedItems.Count > 0 Then
              Skladniki.Parent = Me
              lRet = Skladniki.Save
            End If
          End If
          If lRet.BResult Then
            If Typ = ETypRozliczenia.WgSkladnikow Then Me.TypyMiernikow.Clear()
            If TypyMiernikow.Count > 0 Or TypyMiernikow.DeletedItems.Count > 0 Then
              TypyMiernikow.Parent = Me
              lRet = TypyMiernikow.Save
            End If
          End If
          If lRet.BResult Then
            If DodPozycje.Count > 0 Or DodPozycje.DeletedItems.Count > 0 Then
              DodPozycje.Parent = Me
              lRet = DodPozycje.Save
            End If
          End If
        Case Else

      End Select
      Return lRet
    End Function

    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
      Dim lObjTyp As CTypRozliczenia
      Dim lTbSql As Collection
      Dim lTbItem As String()
      Dim lTb As DataTable
      Dim LRet As New CRet

      lTb = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName)
      If lTb.Rows.Count = 0 Then
        lTbSql = New Collection
        lTbSql.Add(PVToStrArray("Rozliczenie zużycia wody;" & CStr(ETypRozliczenia.WgMiernikow) & ";wody", ";"))
        lTbSql.Add(PVToStrArray("Rozliczenie zużycia CO;" & CStr(ETypRozliczenia.WgPodzielnikow) & ";CO", ";"))
        lTbSql.Add(PVToStrArray("Rozliczenie roczne;" & CStr(ETypRozliczenia.WgSkladnikow) & ";roczn", ";"))
        Dim lTypyDokumentowCzynszowych As New CTypyDokumentowCzynszowych(lObjDb)
        lTypyDokumentowCzynszowych.FillCollection(False)
        For Each lTbItem In lTbSql
          lObjTyp = New CTypRozliczenia(lObjDb)
          lObjTyp.Nazwa = lTbItem(0)
          lObjTyp.Typ = CInt(lTbItem(1))
          If Not IsNothing(lTypyDokumentowCzynszowych.ItemByName(lTbItem(2))) Then
            lObjTyp.TypDokumentuCzynszowego = lTypyDokumentowCzynszowych.ItemByName(lTbItem(2))
          Else
            lObjTyp.TypDokumentuCzynszowego = lTypyDokumentowCzynszowych.FirstItem
          End If
          lRet = lObjTyp.Save
        Next
      End If
      lObjTyp = Nothing
      lTb = Nothing
      Return lRet
    End Function

    Friend Property Typ() As CTypRozliczenia.ETypRozliczenia
      Get
        Return mvarTyp
      End Get
      Set(ByVal Value As CTypRozliczenia.ETypRozliczenia)
        mvarTyp = Value
      End Set
    End Property

    Friend Property TypDokumentuCzynszowego() As CTypDokumentuCzynszowego
      Get
        Return mvarTypDokumentuCzynszowego
      End Get
      Set(ByVal Value As CTypDokumentuCzynszowego)
        mvarTypDokumentuCzynszowego = Value
      End Set
    End Property

    Friend Property TypDokumentuCzynszowegoVat() As CTypDokumentuCzynszowego
      Get
        Return mvarTypDokumentuCzynszowegoVat
      End Get
      Set(ByVal Value As CTypDokumentuCzynszowego)
        mvarTypDokumentuCzynszowegoVat = Value
      End Set
    End Property

    Friend ReadOnly Property TypyMiernikow() As CTypyMiernikowTypuRozliczenia
      Get
        If Not mvarTypyMiernikow.Filled Then mvarTypyMiernikow.FillCollection(False)
        Return mvarTypyMiernikow
      End Get
    End Property

    Friend ReadOnly Property Skladniki() As CSkladnikiTypuRozliczenia
      Get
        If Not mvarSkladniki.Filled Then mvarSkladniki.FillCollection(False)
        Return mvarSkladniki
      End Get
    End Property

    Friend ReadOnly Property DodPozycje() As CDodPozycjeTypuRozliczenia
      Get
        If Not mvarDodPozycje.Filled Then mvarDodPozycje.FillCollection(False)
        Return mvarDodPozycje
      End Get
    End Property

    Friend Sub FillCboTypy(ByVal lObjCbo As ComboBox, Optional ByVal lSelected As CTypRozliczenia.ETypRozliczenia = CTypRozliczenia.ETypRozliczenia.WgMiernikow)
      lObjCbo.Items.Clear()
      lObjCbo.Items.Add(New CListItem(ETypRozliczenia.WgMiernikow, "Rozliczenie mierników"))
      lObjCbo.Items.Add(New CListItem(ETypRozliczenia.WgSkladnikow, "Rozliczenie składników"))
      lObjCbo.Items.Add(New CListItem(ETypRozliczenia.WgPodzielnikow, "Rozliczenie podzielników"))
      lObjCbo.Items.Add(New CListItem(ETypRozliczenia.All, "Rozliczenie zbiorcze"))

      Select Case lSelected
        Case torlerel.CTypRozliczenia.ETypRozliczenia.WgMiernikow
          lObjCbo.SelectedIndex = 0
        Case torlerel.CTypRozliczenia.ETypRozliczenia.WgSkladnikow
          lObjCbo.SelectedIndex = 1
        Case torlerel.CTypRozliczenia.ETypRozliczenia.WgPodzielnikow
          lObjCbo.SelectedIndex = 2
        Case torlerel.CTypRozliczenia.ETypRozliczenia.All
          lObjCbo.SelectedIndex = 3
      End Select

    End Sub

  End Class
