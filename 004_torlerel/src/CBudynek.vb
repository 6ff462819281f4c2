''' <summary>
''' Holds one building row of tbBudynki and moves it between the database, XML and the object.
''' SetSqlFields and SetSqlParams supply columns and values, FillObjectFromDb and FillObjectFromXml
''' rebuild the state, and SetXmlNode writes a subset of it. The Parent object serves as the estate,
''' and its Id is stored as IdOsiedla. The premises (Lokale) and component decrees
''' (DekretySkladnikow) collections are bound to this building and loaded on first access through
''' their getters. BeforeUpdate and AfterUpdate save the decrees around the row's own write, and the
''' GetWartosc-style methods either sum over the premises or run aggregate SQL for this building's
''' Id.
''' </summary>
Public Class CBudynek
    Inherits CBaseDbItemSort

    ''' <summary>
    ''' Starts as an empty CNieruchomosc rather than Nothing, so SetSqlParams and SetXmlNode can
    ''' read its Id on a new building. Both fill methods replace it.
    ''' </summary>
    Private mvarNieruchomosc As New CNieruchomosc

    Private mvarUlica As String = ""
    Private mvarPoczta As String = ""
    ''' <summary>
    ''' May be Nothing. It is then written as DBNull to SQL and as an empty string to XML, and both
    ''' fill methods turn those back into Nothing.
    ''' </summary>
    Private mvarSlownik As CSlownik

    ''' <summary>
    ''' New buildings default to the mixed mode, value 2.
    ''' </summary>
    Private mvarSposobKsiegowania As eSposobKsiegowania = eSposobKsiegowania.EwMieszana
    Private mvarNrEw As String = ""

    Private mvarPowUzytkowa As Decimal = 0
    Private mvarPowLokali As Decimal = 0
    Private mvarIloscLokali As Decimal = 0
    Private mvarDataOddania As String = ""
    Private mvarNrDzialki As String = ""
    Private mvarNrKw As String = ""
    Private mvarWrKluczaKosztow As Decimal = 0

    ''' <summary>
    ''' Both collections get Me as their owner here. The CDb constructor and both fill methods
    ''' replace them with fresh instances bound to the same building.
    ''' </summary>
    Private mvarLokale As New CLokale(Me)
    Private mvarDekretySkladnikow As New CDekretySkladnikow(Me)

    Public Enum eSposobKsiegowania
        EwKsiegowa = 0
        EwPozaksiegowa = 1
        EwMieszana = 2
    End Enum

    Friend Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The collections are created again after Db has been assigned, so the instances kept are
    ''' built once this building already has its Db.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()

        Me.Db = lObjDb

        mvarLokale = New CLokale(Me)
        mvarDekretySkladnikow = New CDekretySkladnikow(Me)
    End Sub

    ''' <summary>
    ''' An id of 0 or below skips Fill and leaves the field defaults. Db is not assigned by this
    ''' overload.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub

    ''' <summary>
    ''' Parent is set before Fill, so FillObjectFromDb keeps this parent instead of loading a
    ''' COsiedle from IdOsiedla.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbBudynki"
    End Function

    Public Overrides Function FriendName() As String
        Return "Budynek"
    End Function

    ''' <summary>
    ''' Each column added here has a matching @-parameter in SetSqlParams for insert and update. Add
    ''' or remove them in pairs.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("IdOsiedla")
        lTbFields.Add("IdNieruchomosci")
        lTbFields.Add("Ulica")
        lTbFields.Add("Poczta")
        lTbFields.Add("IdSlownika")
        lTbFields.Add("SposobKsiegowania")
        lTbFields.Add("NrEw")
        lTbFields.Add("UniId")

        lTbFields.Add("PowUzytkowa")
        lTbFields.Add("PowLokali")
        lTbFields.Add("IloscLokali")
        lTbFields.Add("DataOddania")
        lTbFields.Add("NrDzialki")
        lTbFields.Add("NrKw")
        lTbFields.Add("WrKluczaKosztow")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        ' Only insert and update get the building's own parameters. Any other command type carries
        ' only what the base call added.
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Parent must be set before a save, because its Id becomes IdOsiedla.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdOsiedla", Me.Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdNieruchomosci", mvarNieruchomosc.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Ulica", mvarUlica))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Poczta", mvarPoczta))
                If Not IsNothing(mvarSlownik) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdSlownika", mvarSlownik.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdSlownika", DBNull.Value))
                End If
                ' The enum is passed as the parameter value, so the column receives its number, 0,
                ' 1 or 2.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@SposobKsiegowania", mvarSposobKsiegowania))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrEw", mvarNrEw))
                ' On insert this UniId has already been assigned by BeforeUpdate, unless the Tag
                ' is IMPORT_FROM_LAST_YEAR.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UniId", Me.UniId))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@PowUzytkowa", mvarPowUzytkowa))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@PowLokali", mvarPowLokali))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IloscLokali", mvarIloscLokali))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataOddania", mvarDataOddania))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrDzialki", mvarNrDzialki))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKw", mvarNrKw))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrKluczaKosztow", mvarWrKluczaKosztow))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' A parent given to a constructor wins. Otherwise the estate is loaded by the row's
        ' IdOsiedla through this building's Db.
        If IsNothing(Me.Parent) Then
            Me.Parent = New COsiedle(Me.Db)
            Me.Parent.Fill(lObjRow("IdOsiedla"))
        End If
        ' The property is always reloaded from IdNieruchomosci, replacing whatever object was held
        ' before.
        mvarNieruchomosc = New CNieruchomosc(Me.Db)
        mvarNieruchomosc.Fill(lObjRow("IdNieruchomosci"))

        ' These assignments expect non-NULL columns, because DBNull does not convert to String or
        ' Decimal. IdSlownika is the only column checked for NULL.
        mvarUlica = lObjRow("Ulica")
        mvarPoczta = lObjRow("Poczta")

        If IsDBNull(lObjRow("IdSlownika")) = False Then
            mvarSlownik = New CSlownik(Me.Db)
            mvarSlownik.Fill(lObjRow("IdSlownika"))
        Else
            mvarSlownik = Nothing
        End If

        ' The stored integer is cast straight to the enum, so a stored 2 becomes EwMieszana.
        mvarSposobKsiegowania = CType(lObjRow("SposobKsiegowania"), eSposobKsiegowania)
        mvarNrEw = lObjRow("NrEw")
        Me.UniId = lObjRow("UniId")

        mvarPowUzytkowa = lObjRow("PowUzytkowa")
        mvarPowLokali = lObjRow("PowLokali")
        mvarIloscLokali = lObjRow("IloscLokali")
        mvarDataOddania = lObjRow("DataOddania")
        mvarNrDzialki = lObjRow("NrDzialki")
        mvarNrKw = lObjRow("NrKw")
        mvarWrKluczaKosztow = lObjRow("WrKluczaKosztow")

        ' Fresh collections drop any premises or decrees loaded for the previous state. The Lokale
        ' and DekretySkladnikow getters load them again on next access.
        mvarLokale = New CLokale(Me)
        mvarDekretySkladnikow = New CDekretySkladnikow(Me)
    End Sub

    ''' <summary>
    ''' Reads only the estate, property, street, post office, dictionary, accounting mode and NrEw.
    ''' Areas, counts, dates, plot and land-register numbers, the cost key value and UniId keep
    ''' their current values, which on a new object are the field defaults. Every element read here
    ''' must exist, since XmlElement.Item returns Nothing for a missing child and InnerText would
    ''' then throw.
    ''' </summary>
    Public Overrides Sub FillObjectFromXml(ByVal lObjXmlElement As System.Xml.XmlElement)
        MyBase.FillObjectFromXml(lObjXmlElement)

        ' Here the parent and the property are built from their ids through Int32 constructors,
        ' not filled through this building's Db.
        If IsNothing(Me.Parent) Then Me.Parent = New COsiedle(CInt(lObjXmlElement.Item("IdOsiedla").InnerText))
        mvarNieruchomosc = New CNieruchomosc(CInt(lObjXmlElement.Item("IdNieruchomosci").InnerText))

        mvarUlica = lObjXmlElement.Item("Ulica").InnerText
        mvarPoczta = lObjXmlElement.Item("Poczta").InnerText

        ' An empty IdSlownika element is the marker SetXmlNode writes for no dictionary.
        If lObjXmlElement.Item("IdSlownika").InnerText <> "" Then
            mvarSlownik = New CSlownik(CInt(lObjXmlElement.Item("IdSlownika").InnerText))
        Else
            mvarSlownik = Nothing
        End If

        ' The text must be numeric for CInt, so "2" gives EwMieszana.
        mvarSposobKsiegowania = CType(CInt(lObjXmlElement.Item("SposobKsiegowania").InnerText), eSposobKsiegowania)
        mvarNrEw = lObjXmlElement.Item("NrEw").InnerText

        mvarLokale = New CLokale(Me)
        mvarDekretySkladnikow = New CDekretySkladnikow(Me)
    End Sub

    ''' <summary>
    ''' Writes the same subset that FillObjectFromXml reads back, so an XML round trip keeps only
    ''' those values.
    ''' </summary>
    Protected Overrides Sub SetXmlNode(ByVal lObjXmlDoc As System.Xml.XmlDocument, ByRef lObjXmlElement As System.Xml.XmlElement)
        MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)

        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdOsiedla", Me.Parent.Id))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdNieruchomosci", mvarNieruchomosc.Id))

        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Ulica", mvarUlica))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Poczta", mvarPoczta))

        If Not IsNothing(mvarSlownik) Then
            lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdSlownika", mvarSlownik.Id))
        Else
            ' An empty string stands for no dictionary, and FillObjectFromXml maps it back to
            ' Nothing.
            lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdSlownika", ""))
        End If

        ' FillObjectFromXml reads this back with CInt, so it must be rendered as the number and
        ' not the enum name.
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "SposobKsiegowania", mvarSposobKsiegowania))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrEw", mvarNrEw))
    End Sub

    ''' <summary>
    ''' On insert this draws a new UniId from GetNewMaxId. A building tagged IMPORT_FROM_LAST_YEAR
    ''' keeps the UniId it already holds. On delete the decree collection is cleared and saved
    ''' before the building row goes, and the result of that save becomes the result of this method.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        Dim lObjRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
                If lObjRet.BResult And Me.Tag <> "IMPORT_FROM_LAST_YEAR" Then
                    Me.UniId = Me.GetNewMaxId("UniId", "")
                End If
            Case SqlCommandType.SqlCommandTypeDelete
                If lObjRet.BResult Then
                    ' Reading DekretySkladnikow loads the collection first if it is not filled
                    ' yet, so Clear acts on the stored decrees.
                    Me.DekretySkladnikow.Clear()
                    lObjRet = Me.DekretySkladnikow.Save()
                End If
        End Select
        Return lObjRet
    End Function

    ''' <summary>
    ''' After an insert or update the decrees are saved only when there are items or pending
    ''' deletions. Reading the property first loads the collection from the database if needed.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
        Dim lObjRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If lObjRet.BResult Then
                    If Me.DekretySkladnikow.Count > 0 Or Me.DekretySkladnikow.DeletedItems.Count > 0 Then
                        ' Parent is set again just before saving, so the decrees are saved against
                        ' this building, which by now has its Id after an insert.
                        Me.DekretySkladnikow.Parent = Me
                        lObjRet = Me.DekretySkladnikow.Save()
                    End If
                End If
        End Select
        Return lObjRet
    End Function

    Public Overrides ReadOnly Property UniObjectType() As eUniObjectType
        Get
            Return eUniObjectType.Budynek
        End Get
    End Property

    ''' <summary>
    ''' Item values 0, 1 and 2 equal the eSposobKsiegowania values. Ksiegi and Pozaksiegowa offer a
    ''' single option and select it whatever lSelectedItem is. All offers three options and selects
    ''' the one matching lSelectedItem. Any other evidence type leaves the combo empty with nothing
    ''' selected.
    ''' </summary>
    Friend Sub FillCboSposobKsiegowania(ByVal lTypEwidencji As CEwidencja.eTypEwidencji, ByVal lObjCbo As ComboBox, ByVal lSelectedItem As eSposobKsiegowania)
        lObjCbo.Items.Clear()
        Select Case lTypEwidencji
            Case CEwidencja.eTypEwidencji.Ksiegi
                lObjCbo.Items.Add(New CListItem(0, "Ewidencja księgowa"))
                lObjCbo.SelectedIndex = 0
            Case CEwidencja.eTypEwidencji.Pozaksiegowa
                lObjCbo.Items.Add(New CListItem(1, "Pozaksięgowa ewidencja kosztów"))
                lObjCbo.SelectedIndex = 0
            Case CEwidencja.eTypEwidencji.All
                lObjCbo.Items.Add(New CListItem(0, "Ewidencja księgowa"))
                lObjCbo.Items.Add(New CListItem(1, "Pozaksięgowa ewidencja kosztów"))
                lObjCbo.Items.Add(New CListItem(2, "Mieszana"))
                Select Case lSelectedItem
                    Case eSposobKsiegowania.EwKsiegowa
                        lObjCbo.SelectedIndex = 0
                    Case eSposobKsiegowania.EwPozaksiegowa
                        lObjCbo.SelectedIndex = 1
                    Case eSposobKsiegowania.EwMieszana
                        lObjCbo.SelectedIndex = 2
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' The building's Parent is returned as the estate, the same object whose Id is saved as
    ''' IdOsiedla.
    ''' </summary>
    Friend ReadOnly Property Osiedle() As COsiedle
        Get
            Return Me.Parent
        End Get
    End Property

    Friend Property Nieruchomosc() As CNieruchomosc
        Get
            Return mvarNieruchomosc
        End Get
        Set(ByVal Value As CNieruchomosc)
            mvarNieruchomosc = Value
        End Set
    End Property

    Friend Property Ulica() As String
        Get
            Return mvarUlica
        End Get
        Set(ByVal Value As String)
            mvarUlica = Value
        End Set
    End Property

    Friend Property Poczta() As String
        Get
            Return mvarPoczta
        End Get
        Set(ByVal Value As String)
            mvarPoczta = Value
        End Set
    End Property

    Friend Property Slownik() As CSlownik
        Get
            Return mvarSlownik
        End Get
        Set(ByVal Value As CSlownik)
            mvarSlownik = Value
        End Set
    End Property

    Friend Property SposobKsiegowania() As eSposobKsiegowania
        Get
            Return mvarSposobKsiegowania
        End Get
        Set(ByVal Value As eSposobKsiegowania)
            mvarSposobKsiegowania = Value
        End Set
    End Property

    Friend Property NrEw() As String
        Get
            Return mvarNrEw
        End Get
        Set(ByVal Value As String)
            mvarNrEw = Value
        End Set
    End Property

    Friend Property PowUzytkowa() As Decimal
        Get
            Return mvarPowUzytkowa
        End Get
        Set(ByVal Value As Decimal)
            mvarPowUzytkowa = Value
        End Set
    End Property

    Friend Property PowLokali() As Decimal
        Get
            Return mvarPowLokali
        End Get
        Set(ByVal Value As Decimal)
            mvarPowLokali = Value
        End Set
    End Property

    Friend Property IloscLokali() As Decimal
        Get
            Return mvarIloscLokali
        End Get
        Set(ByVal Value As Decimal)
            mvarIloscLokali = Value
        End Set
    End Property

    Friend Property DataOddania() As String
        Get
            Return mvarDataOddania
        End Get
        Set(ByVal Value As String)
            mvarDataOddania = Value
        End Set
    End Property

    Friend Property NrDzialki() As String
        Get
            Return mvarNrDzialki
        End Get
        Set(ByVal Value As String)
            mvarNrDzialki = Value
        End Set
    End Property

    Friend Property NrKw() As String
        Get
            Return mvarNrKw
        End Get
        Set(ByVal Value As String)
            mvarNrKw = Value
        End Set
    End Property

    Friend Property WrKluczaKosztow() As Decimal
        Get
            Return mvarWrKluczaKosztow
        End Get
        Set(ByVal Value As Decimal)
            mvarWrKluczaKosztow = Value
        End Set
    End Property

    ''' <summary>
    ''' The first read fills the collection, and later reads return the filled instance. The setter
    ''' rebinds the assigned collection to this building.
    ''' </summary>
    Friend Property Lokale() As CLokale
        Get
            If mvarLokale.Filled = False Then mvarLokale.FillCollection(False)
            Return mvarLokale
        End Get
        Set(ByVal Value As CLokale)
            mvarLokale = Value
            mvarLokale.Parent = Me
        End Set
    End Property

    ''' <summary>
    ''' Loaded on first read like Lokale. The save paths in BeforeUpdate and AfterUpdate go through
    ''' this getter too.
    ''' </summary>
    Friend Property DekretySkladnikow() As CDekretySkladnikow
        Get
            If mvarDekretySkladnikow.Filled = False Then mvarDekretySkladnikow.FillCollection(False)
            Return mvarDekretySkladnikow
        End Get
        Set(ByVal Value As CDekretySkladnikow)
            mvarDekretySkladnikow = Value
            mvarDekretySkladnikow.Parent = Me
        End Set
    End Property

    ''' <summary>
    ''' Account lookups go to the decree collection and load it on first use. A component with no
    ''' decree gives whatever that collection returns.
    ''' </summary>
    Friend Function GetKontoWn(ByVal lObjItem As CSkladnik) As CKonto
        Dim lKontoWn As CKonto
        lKontoWn = Me.DekretySkladnikow.GetKontoWn(lObjItem)
        Return lKontoWn
    End Function

    Friend Function GetKontoMaNetto(ByVal lObjItem As CSkladnik) As CKonto
        Return Me.DekretySkladnikow.GetKontoMaNetto(lObjItem)
    End Function

    ''' <summary>
    ''' The decree's VAT account is used first. If there is none, the rate's KontoVatNalezny is
    ''' used. The result is Nothing when there is neither, or when the rate is Nothing.
    ''' </summary>
    Friend Function GetKontoMaVat(ByVal lObjSkladnik As CSkladnik, ByVal lObjStawkaVat As CStawkaVat) As CKonto
        Dim lObjKonto As CKonto
        lObjKonto = Me.DekretySkladnikow.GetKontoMaVat(lObjSkladnik)
        If IsNothing(lObjKonto) Then
            If Not IsNothing(lObjStawkaVat) Then
                If Not IsNothing(lObjStawkaVat.KontoVatNalezny) Then lObjKonto = lObjStawkaVat.KontoVatNalezny
            End If
        End If
        Return lObjKonto
    End Function

    Friend Function GetKontoPozaksiegoweWn(ByVal lObjItem As CSkladnik) As CKontoPozaksiegowe
        Return Me.DekretySkladnikow.GetKontoPozaksiegoweWn(lObjItem)
    End Function

    Friend Function GetKontoPozaksiegoweNetto(ByVal lObjItem As CSkladnik) As CKontoPozaksiegowe
        Return Me.DekretySkladnikow.GetKontoPozaksiegoweNetto(lObjItem)
    End Function

    Friend Function GetKontoPozaksiegoweVat(ByVal lObjItem As CSkladnik) As CKontoPozaksiegowe
        Return Me.DekretySkladnikow.GetKontoPozaksiegoweVat(lObjItem)
    End Function

    ''' <summary>
    ''' WrKluczaKosztowBudynku returns the stored cost key value at once and never loads the
    ''' premises. Any other key sums that value over all premises, and IloscLokali counts each
    ''' premises as 1. A key not listed gives 0. For example, three premises with areas 50, 60.5 and
    ''' 40 give 150.5 for Powierzchnia.
    ''' </summary>
    Friend Function GetWartosc(ByVal lKlucz As CWzorzecKosztow.eKlucz) As Decimal
        Dim lObjLokal As CLokal
        Dim lWartosc As Decimal = 0

        Select Case lKlucz
            Case CWzorzecKosztow.eKlucz.WrKluczaKosztowBudynku
                lWartosc = Me.WrKluczaKosztow
                Return lWartosc
        End Select


        For Each lObjLokal In Me.Lokale
            Select Case lKlucz
                Case CWzorzecKosztow.eKlucz.Powierzchnia
                    lWartosc += lObjLokal.Powierzchnia
                Case CWzorzecKosztow.eKlucz.PowierzchniaDod
                    lWartosc += lObjLokal.PowierzchniaDod
                Case CWzorzecKosztow.eKlucz.PowierzchniaDod2
                    lWartosc += lObjLokal.PowierzchniaDod2
                Case CWzorzecKosztow.eKlucz.UdzialWNieruchomosci
                    lWartosc += lObjLokal.Udzial
                Case CWzorzecKosztow.eKlucz.IloscOsob
                    lWartosc += lObjLokal.IloscOsob
                Case CWzorzecKosztow.eKlucz.IloscLokali
                    lWartosc += 1
            End Select
        Next

        Return lWartosc
    End Function


    ''' <summary>
    ''' Sums the net values of rent document positions for one period and one component over every
    ''' premises whose IdBudynku is this building. The result is 0 when nothing matches.
    ''' </summary>
    Friend Function GetWartosc(ByVal lObjOkres As COkres, ByVal lObjSkladnik As CSkladnik) As Decimal
        Dim lWartosc As Decimal = 0
        Dim lTbDocs As DataTable
        Dim lRow As DataRow

        Dim lObjSqlCommand As New CSqlCommand

        lObjSqlCommand.Command = "SELECT SUM(tbPozycjeDokumentowCzynszowych.WrNetto) AS WrNetto "
        lObjSqlCommand.From = "FROM tbDokumentyCzynszowe " & _
        "INNER JOIN tbPozycjeDokumentowCzynszowych ON tbDokumentyCzynszowe.Id = tbPozycjeDokumentowCzynszowych.IdDokumentuCzynszowego " & _
        "INNER JOIN tbTypyDokumentowCzynszowych ON tbDokumentyCzynszowe.IdTypuDokumentu = tbTypyDokumentowCzynszowych.Id " & _
        "INNER JOIN tbLokale ON tbDokumentyCzynszowe.IdLokalu = tbLokale.Id " & _
        "INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id"

        ' The period, component and building ids are concatenated into the condition text as
        ' numbers, not passed as parameters.
        lObjSqlCommand.WhereItems.Add("tbDokumentyCzynszowe.IdOkresu = " & lObjOkres.Id)
        lObjSqlCommand.WhereItems.Add("tbPozycjeDokumentowCzynszowych.IdSkladnika = " & lObjSkladnik.Id)
        lObjSqlCommand.WhereItems.Add("tbLokale.IdBudynku = " & Me.Id)

        lTbDocs = Me.Db.GetDataTable(lObjSqlCommand)

        ' A SUM with no GROUP BY returns one row whose value is NULL when nothing matches, so the
        ' DBNull test turns that case into 0.
        If lTbDocs.Rows.Count > 0 Then
            lRow = lTbDocs.Rows(0)
            If IsDBNull(lRow("WrNetto")) = False Then
                lWartosc += lRow("WrNetto")
            End If
        End If

        Return lWartosc
    End Function

    ''' <summary>
    ''' Hours on faults whose contractor is an entry of a PracownicyTechn-type dictionary and whose
    ''' removal date lies between the period's MinDate and MaxDate, both ends included. No matching
    ''' faults give 0.
    ''' </summary>
    Friend Function GetIloscGodzinKonserwatorowUsterki(ByVal lObjOkres As COkres) As Decimal
        Dim lWartosc As Decimal = 0
        Dim lTbDocs As DataTable
        Dim lRow As DataRow

        Dim lObjSqlCommand As New CSqlCommand

        lObjSqlCommand.Command = "SELECT SUM(tbUsterki.IloscGodzin) AS IloscGodzin"
        lObjSqlCommand.From = "FROM  tbUsterki " & _
        "INNER JOIN tbPozycjeSlownikow ON tbUsterki.IdWykonawcy = tbPozycjeSlownikow.Id " & _
        "INNER JOIN tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id " & _
        "INNER JOIN tbBudynki ON tbUsterki.IdBudynku = tbBudynki.Id"

        ' The dictionary type enum is concatenated as its number.
        lObjSqlCommand.WhereItems.Add("tbSlowniki.Typ = " & CSlownik.eTypSlownika.PracownicyTechn)
        lObjSqlCommand.WhereItems.Add("tbUsterki.DataUsun >= @DataOd")
        lObjSqlCommand.WhereItems.Add("tbUsterki.DataUsun <= @DataDo")

        lObjSqlCommand.WhereItems.Add("tbBudynki.Id = " & Me.Id)
        ' The period bounds go in as parameters, so their date values are not formatted into the
        ' SQL text.
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", lObjOkres.MinDate))
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", lObjOkres.MaxDate))

        lTbDocs = Me.Db.GetDataTable(lObjSqlCommand)

        If lTbDocs.Rows.Count > 0 Then
            lRow = lTbDocs.Rows(0)
            If IsDBNull(lRow("IloscGodzin")) = False Then
                lWartosc = lRow("IloscGodzin")
            End If
        End If

        Return lWartosc
    End Function

    ''' <summary>
    ''' Count is converted to Int16, so more than 32767 premises would throw an OverflowException.
    ''' Reading Lokale loads the collection if needed.
    ''' </summary>
    Friend Function GetIloscLokali() As Int16
        Return Me.Lokale.Count
    End Function

    ''' <summary>
    ''' Sums only each premises' Powierzchnia. It is computed afresh and does not use the stored
    ''' PowLokali value.
    ''' </summary>
    Friend Function GetPowierzchniaLokali() As Decimal
        Dim lObjLokal As CLokal = Nothing
        Dim lPowierzchniaLokali As Decimal = 0

        For Each lObjLokal In Me.Lokale
            lPowierzchniaLokali += lObjLokal.Powierzchnia
        Next

        Return lPowierzchniaLokali
    End Function

    ''' <summary>
    ''' Each premises appends its recipients to the same list passed by reference. lData.Date drops
    ''' the time part before the call. A new CRet is returned in every case.
    ''' </summary>
    Public Function GetEmailRecipients(ByVal lData As Date, ByRef lEmailRecipients As List(Of CEmailRecipient)) As CRet
        Dim lObjLokal As CLokal

        For Each lObjLokal In Me.Lokale
            lObjLokal.GetEmailRecipients(lData.Date, lEmailRecipients)
        Next

        Return New CRet
    End Function

End Class
