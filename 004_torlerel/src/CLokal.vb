''' <summary>
''' Represents one row of tbLokale with its dependent lists, and turns that data into charge
''' documents, account lookups and period totals. Row values are read in FillObjectFromDb and
''' written through SetSqlFields and SetSqlParams. Around the record's own command, BeforeUpdate and
''' AfterUpdate clear or save the five child collections. Those collections are created unfilled and
''' load themselves on first property access, so many methods reach the database indirectly through
''' them. Platnik(date) picks the payer entry covering a date and is the starting point for owner
''' text, e-mail recipients, documents and accounts. Account questions that neither the payer nor
''' the component answers fall through to Budynek, which is the Parent cast to CBudynek.
''' </summary>
Public Class CLokal
    Inherits CBaseDbObject

    Private mvarSort As Integer
    ''' <summary>
    ''' Starts as an empty CTypLokalu rather than Nothing, because ToText, AdresAsString and
    ''' GetPropertyValue read its Nazwa without a null check.
    ''' </summary>
    Private mvarTypLokalu As CTypLokalu
    Private mvarNrLokalu As String
    Private mvarPowierzchnia As Decimal
    Private mvarPowierzchniaDod As Decimal
    Private mvarPowierzchniaDod2 As Decimal
    Private mvarIloscOsob As Decimal
    Private mvarIloscIzb As Short
    Private mvarUdzial As Decimal
    Private mvarCecha As String
    Private mvarOpis As String
    ''' <summary>
    ''' May be Nothing. It is then written as DBNull, VatOd falls back to Netto, and document
    ''' creation fails unless a type is passed in explicitly.
    ''' </summary>
    Private mvarTypDokumentuCzynszowego As CTypDokumentuCzynszowego
    ''' <summary>
    ''' Defaults to Yes for a new record and is stored in the NaliczajOplaty column.
    ''' </summary>
    Private mvarNaliczajOplaty As CApp.YesNo
    Private mvarPoziom As Short
    Private mvarNrKw As String
    ''' <summary>
    ''' Only kept together with NrKw: SetSqlParams writes NULL whenever NrKw is empty, and
    ''' FillObjectFromDb then reloads today's date instead.
    ''' </summary>
    Public DataKw As Date
    ''' <summary>
    ''' Nothing means no status; it is saved as DBNull and restored as Nothing when the column is
    ''' NULL.
    ''' </summary>
    Private mvarStatusLokalu As CStatusLokalu
    Public KodDomofonu As String
    Public KodBramy As String

    ''' <summary>
    ''' Each child list is bound to this record through its constructor and left unfilled; the
    ''' matching property getter calls FillCollection(False) on first read.
    ''' </summary>
    Private mvarSkladniki As CSkladnikiLokalu
    Private mvarPlatnicy As CPlatnicyLokalu
    Private mvarMierniki As CMiernikiLokalu
    Private mvarDokumentyZewnetrzne As CDokumentyZewnetrzneLokalu
    Private mvarOsoby As COsobyLokalu

    ''' <summary>
    ''' Gives every field a neutral default, so a new, unsaved record holds Nothing only in the
    ''' optional references; all other constructors chain here first.
    ''' </summary>
    Friend Sub New()
        mvarSort = 0
        mvarTypLokalu = New CTypLokalu
        mvarNrLokalu = ""
        mvarPowierzchnia = 0
        mvarPowierzchniaDod = 0
        mvarPowierzchniaDod2 = 0
        mvarIloscOsob = 0
        mvarIloscIzb = 0
        mvarUdzial = 0
        mvarCecha = ""
        mvarOpis = ""
        mvarNaliczajOplaty = CApp.YesNo.Yes
        mvarPoziom = 0
        mvarNrKw = ""
        DataKw = Now.Date
        mvarStatusLokalu = Nothing
        KodDomofonu = ""
        KodBramy = ""

        ' The child lists are built here so the property getters never meet Nothing, even for a
        ' record that is never filled.
        mvarSkladniki = New CSkladnikiLokalu(Me)
        mvarPlatnicy = New CPlatnicyLokalu(Me)
        mvarMierniki = New CMiernikiLokalu(Me)
        mvarDokumentyZewnetrzne = New CDokumentyZewnetrzneLokalu(Me)
        mvarOsoby = New COsobyLokalu(Me)
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        ' Me.New() already built the child lists while Db was still unset; they are built again
        ' after Db is assigned, so the lists in use are created once the connection is known.
        Me.New()
        Db = lObjDb
        mvarSkladniki = New CSkladnikiLokalu(Me)
        mvarPlatnicy = New CPlatnicyLokalu(Me)
        mvarMierniki = New CMiernikiLokalu(Me)
        mvarDokumentyZewnetrzne = New CDokumentyZewnetrzneLokalu(Me)
        mvarOsoby = New COsobyLokalu(Me)
    End Sub
    Friend Sub New(ByVal lInt32Id As Integer)
        ' An Id of zero or below leaves a blank record ready for insertion; a positive Id loads
        ' the row at once.
        Me.New()
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        ' The parent is the building. SetSqlParams writes Parent.Id as IdBudynku, so a record that
        ' is inserted or updated needs a Parent before Save.
        Parent = lObjParent
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        ' Parent is set before Fill so FillObjectFromDb reuses it instead of loading the building
        ' again from IdBudynku.
        Parent = lObjParent
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbLokale"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Lokal"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        ' Base columns come first. Each name added here has a matching @-parameter in
        ' SetSqlParams, so adding a column means adding it there and in FillObjectFromDb as well.
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("Sort")
        lTbFields.Add("IdBudynku")
        lTbFields.Add("IdTypuLokalu")
        lTbFields.Add("NrLokalu")
        lTbFields.Add("Powierzchnia")
        lTbFields.Add("PowierzchniaDod")
        lTbFields.Add("PowierzchniaDod2")
        lTbFields.Add("IloscOsob")
        lTbFields.Add("IloscIzb")
        lTbFields.Add("Udzial")
        lTbFields.Add("Cecha")
        lTbFields.Add("Opis")
        lTbFields.Add("IdTypuDokumentuCzynszowego")
        lTbFields.Add("UniId")
        lTbFields.Add("NaliczajOplaty")
        lTbFields.Add("Poziom")
        lTbFields.Add("NrKw")
        lTbFields.Add("IdStatusuLokalu")
        lTbFields.Add("DataKw")
        lTbFields.Add("KodDomofonu")
        lTbFields.Add("KodBramy")

    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        ' Only insert and update carry the record's values; for any other command type only the
        ' base parameters are added.
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Sort", mvarSort))
                ' Parent.Id is read without a check, so a record with no Parent throws here.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdBudynku", Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuLokalu", mvarTypLokalu.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrLokalu", mvarNrLokalu))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Powierzchnia", mvarPowierzchnia))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@PowierzchniaDod", mvarPowierzchniaDod))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@PowierzchniaDod2", mvarPowierzchniaDod2))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IloscOsob", mvarIloscOsob))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IloscIzb", mvarIloscIzb))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Udzial", mvarUdzial))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Cecha", mvarCecha))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Opis", mvarOpis))
                ' Optional references go in as DBNull when absent, and FillObjectFromDb turns that
                ' back into Nothing.
                If Not IsNothing(mvarTypDokumentuCzynszowego) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuDokumentuCzynszowego", mvarTypDokumentuCzynszowego.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuDokumentuCzynszowego", System.DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UniId", UniId))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NaliczajOplaty", mvarNaliczajOplaty))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Poziom", mvarPoziom))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKw", mvarNrKw))
                If Not IsNothing(mvarStatusLokalu) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdstatusuLokalu", mvarStatusLokalu.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdstatusuLokalu", System.DBNull.Value))
                End If
                ' DataKw is tied to NrKw: with an empty NrKw the column is written as NULL
                ' whatever DataKw holds.
                If mvarNrKw <> "" Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataKw", DataKw))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataKw", System.DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KodDomofonu", KodDomofonu))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KodBramy", KodBramy))

        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The building is loaded from IdBudynku only when no Parent was supplied, so New(Id,
        ' Parent) keeps the caller's instance.
        If IsNothing(Parent) Then
            Parent = New CBudynek(Db)
            Parent.Fill(lObjRow("IdBudynku"))
        End If
        ' Each referenced lookup is a separate object filled by its own Fill call from the stored
        ' Id.
        mvarTypLokalu = New CTypLokalu(Db)
        mvarTypLokalu.Fill(lObjRow("IdTypuLokalu"))
        ' These columns are assigned without DBNull checks, so they must hold values; only
        ' IdTypuDokumentuCzynszowego, IdStatusuLokalu and DataKw are tested for NULL.
        mvarSort = lObjRow("Sort")
        mvarNrLokalu = lObjRow("NrLokalu")
        mvarPowierzchnia = lObjRow("Powierzchnia")
        mvarPowierzchniaDod = lObjRow("PowierzchniaDod")
        mvarPowierzchniaDod2 = lObjRow("PowierzchniaDod2")
        mvarIloscOsob = lObjRow("IloscOsob")
        mvarIloscIzb = lObjRow("IloscIzb")
        mvarUdzial = lObjRow("Udzial")
        mvarCecha = lObjRow("Cecha")
        mvarOpis = lObjRow("Opis")
        If Not IsDBNull(lObjRow("IdTypuDokumentuCzynszowego")) Then
            mvarTypDokumentuCzynszowego = New CTypDokumentuCzynszowego(Db)
            mvarTypDokumentuCzynszowego.Fill(lObjRow("IdTypuDokumentuCzynszowego"))
        Else
            mvarTypDokumentuCzynszowego = Nothing
        End If
        UniId = lObjRow("UniId")
        mvarNaliczajOplaty = lObjRow("NaliczajOplaty")
        mvarPoziom = lObjRow("Poziom")
        mvarNrKw = lObjRow("NrKw")
        If Not IsDBNull(lObjRow("IdStatusuLokalu")) Then
            mvarStatusLokalu = New CStatusLokalu(Db)
            mvarStatusLokalu.Fill(lObjRow("IdStatusuLokalu"))
        Else
            mvarStatusLokalu = Nothing
        End If
        ' A missing NrKw or a NULL DataKw both give today's date, the same default the constructor
        ' uses.
        If mvarNrKw <> "" And Not IsDBNull(lObjRow("DataKw")) Then
            DataKw = lObjRow("DataKw")
        Else
            DataKw = Now.Date
        End If
        KodDomofonu = lObjRow("KodDomofonu")
        KodBramy = lObjRow("KodBramy")

        ' Fresh unfilled lists replace any loaded earlier, so after a Fill the children reload for
        ' the row just read instead of keeping earlier items.
        mvarSkladniki = New CSkladnikiLokalu(Me)
        mvarPlatnicy = New CPlatnicyLokalu(Me)
        mvarMierniki = New CMiernikiLokalu(Me)
        mvarOsoby = New COsobyLokalu(Me)
        mvarDokumentyZewnetrzne = New CDokumentyZewnetrzneLokalu(Me)
    End Sub
    ''' <summary>
    ''' Acts per command type: an insert gets a new UniId, and a delete first empties and saves
    ''' every child list. Any other type returns the fresh CRet unchanged.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
                ' Records tagged IMPORT_FROM_LAST_YEAR keep the UniId already set on them; every
                ' other insert takes the next value from GetNewMaxId on the UniId column.
                If lRet.BResult And Tag <> "IMPORT_FROM_LAST_YEAR" Then
                    UniId = GetNewMaxId("UniId", "")
                End If
            Case SqlCommandType.SqlCommandTypeDelete
                ' Children are emptied in the order Platnicy, Skladniki, Mierniki, Osoby,
                ' DokumentyZewnetrzne. Reading each property fills it first, so Clear acts on the
                ' stored items. The first failing Save stops the chain, and its result is
                ' returned.
                If lRet.BResult = True Then
                    Platnicy.Clear()
                    lRet = Platnicy.Save()
                End If
                If lRet.BResult = True Then
                    Skladniki.Clear()
                    lRet = Skladniki.Save()
                End If
                If lRet.BResult = True Then
                    Mierniki.Clear()
                    lRet = Mierniki.Save()
                End If
                If lRet.BResult = True Then
                    Osoby.Clear()
                    lRet = Osoby.Save()
                End If
                If lRet.BResult = True Then
                    DokumentyZewnetrzne.Clear()
                    lRet = DokumentyZewnetrzne.Save
                End If
        End Select
        Return lRet
    End Function
    ''' <summary>
    ''' After an insert or update the children are saved in the order Platnicy, Osoby, Skladniki,
    ''' Mierniki, DokumentyZewnetrzne. Each is saved only if it holds items or pending deletions,
    ''' and the first failed Save skips all later ones.
    ''' </summary>
    Protected Overrides Function AfterUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult = True Then
                    If Platnicy.Count > 0 Or Platnicy.DeletedItems.Count > 0 Then
                        ' Parent is pointed at Me again before each Save so the children refer to
                        ' this record as it stands after its own command.
                        Platnicy.Parent = Me
                        lRet = Platnicy.Save()
                    End If
                End If
                If lRet.BResult = True Then
                    If Osoby.Count > 0 Or Osoby.DeletedItems.Count > 0 Then
                        Osoby.Parent = Me
                        lRet = Osoby.Save()
                    End If
                End If
                If lRet.BResult = True Then
                    ' Items that do not use their own document type get the record's default type
                    ' before saving; items with InnyTypDokumentuCzynszowego = Yes keep theirs.
                    ' Nothing changes when the record has no default type.
                    If Not IsNothing(TypDokumentuCzynszowego) And Skladniki.Count > 0 Then
                        Dim lObjSkladnikDlaLokalu As CSkladnikDlaLokalu
                        For Each lObjSkladnikDlaLokalu In Skladniki
                            If lObjSkladnikDlaLokalu.InnyTypDokumentuCzynszowego = CApp.YesNo.No Then
                                ' A new instance is built from the Id for each item, so items
                                ' share no object with the record or with each other.
                                lObjSkladnikDlaLokalu.TypDokumentuCzynszowego = New CTypDokumentuCzynszowego(TypDokumentuCzynszowego.Id)
                            End If
                        Next
                    End If
                    ' This check comes after the type assignment above, so the reassigned types
                    ' are the ones that get saved.
                    If Skladniki.Count > 0 Or Skladniki.DeletedItems.Count > 0 Then
                        Skladniki.Parent = Me
                        lRet = Skladniki.Save()
                    End If
                End If
                If lRet.BResult = True Then
                    If Mierniki.Count > 0 Or Mierniki.DeletedItems.Count > 0 Then
                        Mierniki.Parent = Me
                        lRet = Mierniki.Save()
                    End If
                End If
                If lRet.BResult = True Then
                    If DokumentyZewnetrzne.Count > 0 Or DokumentyZewnetrzne.DeletedItems.Count > 0 Then
                        DokumentyZewnetrzne.Parent = Me
                        lRet = DokumentyZewnetrzne.Save
                    End If
                End If
        End Select
        Return lRet
    End Function
    ''' <summary>
    ''' Maps a placeholder name such as CLokal.NrLokalu to its text value. Any name not recognised
    ''' below is returned unchanged, so the placeholder stays visible in the output.
    ''' </summary>
    Public Overrides Function GetPropertyValue(lStrPropertyName As String, Optional lData As Date? = Nothing) As String
        Dim lDataTmp As Date = Now.Date
        ' lData only affects the owner fields, through the payer lookup.
        If Not IsNothing(lData) Then
            lDataTmp = lData.Value
        End If
        ' Owner fields come from the payer entry on the given date, or on today if none is given.
        ' With no payer the placeholder name comes back unchanged.
        If Left(lStrPropertyName, Len("CLokal.Wlasciciel")) = "CLokal.Wlasciciel" Then
            Dim lObjPlatnikLokalu As CPlatnikLokalu = Platnik(lDataTmp)
            If Not IsNothing(lObjPlatnikLokalu) Then
                ' A CLokal.Wlasciciel name other than the three handled here falls out of this
                ' Select and continues through the checks below. It ends in the final Else and is
                ' returned as is.
                Select Case lStrPropertyName
                    Case "CLokal.WlascicielNazwa"
                        Return lObjPlatnikLokalu.Wlasciciel.Nazwa
                    Case "CLokal.WlascicielUlica"
                        Return lObjPlatnikLokalu.Wlasciciel.Ulica
                    Case "CLokal.WlascicielPoczta"
                        Return lObjPlatnikLokalu.Wlasciciel.Poczta
                End Select
            Else
                Return lStrPropertyName
            End If
        End If
        If lStrPropertyName = "CLokal.Id" Then
            ' The numeric Id is returned through VB's implicit conversion to String.
            Return Me.Id
        ElseIf lStrPropertyName = "CLokal.TypLokalu" Then
            Return Me.TypLokalu.Nazwa
        ElseIf lStrPropertyName = "CLokal.Adres" Then
            ' With no Parent, Budynek is a new empty CBudynek, so the street part is whatever that
            ' empty object holds.
            Return Budynek.Ulica & "/" & Me.NrLokalu
        ElseIf lStrPropertyName = "CLokal.NrLokalu" Then
            Return Me.NrLokalu
        ElseIf lStrPropertyName = "CLokal.KodDomofonu" Then
            Return KodDomofonu
        ElseIf lStrPropertyName = "CLokal.KodBramy" Then
            Return KodBramy
        ElseIf lStrPropertyName = "CLokal.Powierzchnia" Then
            ' The fixed formats use the current culture's decimal separator: Powierzchnia 45.5
            ' gives 45.50, Udzial 0.0125 gives 0.012500 and IloscOsob 2 gives 2.0.
            Return Format(Me.Powierzchnia, "0.00")
        ElseIf lStrPropertyName = "CLokal.PowierzchniaDod" Then
            Return Format(Me.PowierzchniaDod, "0.00")
        ElseIf lStrPropertyName = "CLokal.PowierzchniaDod2" Then
            Return Format(Me.PowierzchniaDod2, "0.00")
        ElseIf lStrPropertyName = "CLokal.Udzial" Then
            Return Format(Me.Udzial, "0.000000")
        ElseIf lStrPropertyName = "CLokal.IloscOsob" Then
            Return Format(Me.IloscOsob, "0.0")
        ElseIf lStrPropertyName = "CLokal.WrNaliczeniaBrutto" Then
            ' The spaces in the pattern are literal group separators. Unused leading # positions
            ' leave spaces that Trim removes, so 1234.5 comes out as 1 234.50.
            Return Trim(Format(Me.WrNaliczeniaBrutto, "### ### ##0.00"))
        Else
            Return lStrPropertyName
        End If
    End Function

    Public Overrides ReadOnly Property UniObjectType() As CBaseDbObject.eUniObjectType
        Get
            Return eUniObjectType.Lokal
        End Get
    End Property

    ''' <summary>
    ''' Adds an item to the in-memory Skladniki list only; it reaches the database when the record
    ''' is saved and AfterUpdate saves Skladniki. An item whose component is already present is
    ''' refused with a message.
    ''' </summary>
    Friend Function AddSkladnik(lObjSkladnikDlaLokalu As CSkladnikDlaLokalu) As CRet
        Dim lRet As New CRet
        If Not Skladniki.ExistSkladnik(lObjSkladnikDlaLokalu.Skladnik) Then
            ' Ilosc is derived once, from the unit type, at the moment of adding. With
            ' Powierzchnia 50 and PowierzchniaDod 12, M2 gives 50, M2_M2Dod gives 62 and Lokal
            ' gives 1. Later area changes do not touch items added earlier.
            Select Case lObjSkladnikDlaLokalu.Jm.Typ
                Case CJm.eJmTyp.Lokal
                    lObjSkladnikDlaLokalu.Ilosc = 1
                Case CJm.eJmTyp.M2
                    lObjSkladnikDlaLokalu.Ilosc = Me.Powierzchnia
                Case CJm.eJmTyp.M2Dod
                    lObjSkladnikDlaLokalu.Ilosc = Me.PowierzchniaDod
                Case CJm.eJmTyp.M2Dod2
                    lObjSkladnikDlaLokalu.Ilosc = Me.PowierzchniaDod2
                Case CJm.eJmTyp.M2_M2Dod
                    lObjSkladnikDlaLokalu.Ilosc = Me.Powierzchnia + Me.PowierzchniaDod
                Case CJm.eJmTyp.M2_M2Dod2
                    lObjSkladnikDlaLokalu.Ilosc = Me.Powierzchnia + Me.PowierzchniaDod2
                Case CJm.eJmTyp.M2Dod_M2Dod2
                    lObjSkladnikDlaLokalu.Ilosc = Me.PowierzchniaDod + Me.PowierzchniaDod2
                Case CJm.eJmTyp.M2_M2Dod_M2Dod2
                    lObjSkladnikDlaLokalu.Ilosc = Me.Powierzchnia + Me.PowierzchniaDod + Me.PowierzchniaDod2
                Case CJm.eJmTyp.Osoba
                    lObjSkladnikDlaLokalu.Ilosc = Me.IloscOsob
                Case CJm.eJmTyp.Udzial
                    lObjSkladnikDlaLokalu.Ilosc = Me.Udzial
                ' Any other unit type copies the quantity defined on the component itself.
                Case Else
                    lObjSkladnikDlaLokalu.Ilosc = lObjSkladnikDlaLokalu.Skladnik.Ilosc
            End Select
            Skladniki.Add(lObjSkladnikDlaLokalu)
        Else
            lRet = New CRet(False, "Składnik " & lObjSkladnikDlaLokalu.Skladnik.Nazwa & " jest już przypisany!")
        End If
        Return lRet
    End Function

    ''' <summary>
    ''' Adds every component of the given set found in lObjSkladnikiAll, each with the record's
    ''' default document type. The record must have that default and must not already hold the set.
    ''' </summary>
    Friend Function AddZestawSkladnikow(lObjZestawSkladnikow As CZestawSkladnikow, lObjSkladnikiAll As CSkladniki) As CRet
        Dim lRet As New CRet
        If Not IsNothing(Me.TypDokumentuCzynszowego) Then
            If Not Me.Skladniki.ExistZestaw(lObjZestawSkladnikow) Then
                Dim lObjSkladnik As CSkladnik
                For Each lObjSkladnik In lObjSkladnikiAll
                    ' Only components of the set are taken, matched by the set's Id, so
                    ' lObjSkladnikiAll may be a complete list.
                    If lObjSkladnik.ZestawSkladnikow.Id = lObjZestawSkladnikow.Id Then
                        Dim lObjSkladnikDlaLokalu As CSkladnikDlaLokalu = Nothing
                        lObjSkladnikDlaLokalu = New CSkladnikDlaLokalu
                        ' Lookups are rebuilt from their Ids so the new item holds its own
                        ' instances; prices are copied from the component as they stand now.
                        lObjSkladnikDlaLokalu.Skladnik = New CSkladnik(lObjSkladnik.Id)
                        lObjSkladnikDlaLokalu.Jm = New CJm(lObjSkladnik.Jm.Id)
                        lObjSkladnikDlaLokalu.StawkaVat = New CStawkaVat(lObjSkladnik.StawkaVat.Id)
                        lObjSkladnikDlaLokalu.CenaNetto = lObjSkladnik.CenaNetto
                        lObjSkladnikDlaLokalu.CenaBrutto = lObjSkladnik.CenaBrutto
                        lObjSkladnikDlaLokalu.TypDokumentuCzynszowego = New CTypDokumentuCzynszowego(Me.TypDokumentuCzynszowego.Id)
                        lRet = Me.AddSkladnik(lObjSkladnikDlaLokalu)
                        ' The loop stops at the first refusal, but items added before it stay in
                        ' Skladniki, so a set can end up partly added. A set with no matching
                        ' components returns the fresh CRet.
                        If Not lRet.BResult Then
                            Exit For
                        End If
                    End If
                Next lObjSkladnik
            Else
                lRet = New CRet(False, "Składniki zestawu są już przypisane!")
            End If
        Else
            lRet = New CRet(False, "Dla lokalu nie wybrano domyślnego dokumentu naliczenia!")
        End If
        Return lRet
    End Function
    ''' <summary>
    ''' Builds the text as Nazwa, Ulica/NrLokalu; any exception while reading these parts yields an
    ''' empty string instead.
    ''' </summary>
    Friend ReadOnly Property AdresAsString As String
        Get
            Try
                Return TypLokalu.Nazwa & ", " & Budynek.Ulica & "/" & NrLokalu
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property

#Region " Property Get Let Section"

    Friend Property Sort() As Integer
        Get
            Sort = mvarSort
        End Get
        Set(ByVal Value As Integer)
            mvarSort = Value
        End Set
    End Property

    Friend Property TypLokalu() As CTypLokalu
        Get
            TypLokalu = mvarTypLokalu
        End Get
        Set(ByVal Value As CTypLokalu)
            mvarTypLokalu = Value
        End Set
    End Property


    Friend Property NrLokalu() As String
        Get
            NrLokalu = mvarNrLokalu
        End Get
        Set(ByVal Value As String)
            mvarNrLokalu = Value
        End Set
    End Property

    Friend Property Powierzchnia() As Decimal
        Get
            Powierzchnia = mvarPowierzchnia
        End Get
        Set(ByVal Value As Decimal)
            mvarPowierzchnia = Value
        End Set
    End Property

    Friend Property PowierzchniaDod() As Decimal
        Get
            PowierzchniaDod = mvarPowierzchniaDod
        End Get
        Set(ByVal Value As Decimal)
            mvarPowierzchniaDod = Value
        End Set
    End Property

    Friend Property PowierzchniaDod2() As Decimal
        Get
            PowierzchniaDod2 = mvarPowierzchniaDod2
        End Get
        Set(ByVal Value As Decimal)
            mvarPowierzchniaDod2 = Value
        End Set
    End Property

    Friend Property IloscOsob() As Decimal
        Get
            IloscOsob = mvarIloscOsob
        End Get
        Set(ByVal Value As Decimal)
            mvarIloscOsob = Value
        End Set
    End Property

    Friend Property Poziom() As Short
        Get
            Poziom = mvarPoziom
        End Get
        Set(ByVal Value As Short)
            mvarPoziom = Value
        End Set
    End Property

    Friend Property NrKw() As String
        Get
            NrKw = mvarNrKw
        End Get
        Set(ByVal Value As String)
            mvarNrKw = Value
        End Set
    End Property

    Friend Property StatusLokalu() As CStatusLokalu
        Get
            StatusLokalu = mvarStatusLokalu
        End Get
        Set(ByVal Value As CStatusLokalu)
            mvarStatusLokalu = Value
        End Set
    End Property
    ''' <summary>
    ''' Reading this fills Skladniki if needed and sums their gross value over the Aktywne range, as
    ''' computed by CSkladnikiLokalu.
    ''' </summary>
    Public ReadOnly Property WrNaliczeniaBrutto() As Decimal
        Get
            Return Me.Skladniki.WrBrutto(CSkladnikiLokalu.eZakres.Aktywne)
        End Get
    End Property
    ''' <summary>
    ''' Creates a COsobaLokalu for the person named as payer on lDataPlatnika, with role
    ''' lObjRodzajOsobyLokalu and share 100. It is saved at once in its own transaction, unlike
    ''' AddSkladnik, which only adds in memory.
    ''' </summary>
    Public Function AddOsoba(lObjRodzajOsobyLokalu As CRodzajOsobyLokalu, lDataPlatnika As Date) As CRet
        Dim lRet As New CRet
        Dim lObjOsobaLokalu As COsobaLokalu = Nothing
        Dim lObjPlatnikLokalu As CPlatnikLokalu = Nothing
        Dim lObjPozycjaSlownika As CPozycjaSlownika = Nothing
        ' A missing role is refused before any lookup.
        If IsNothing(lObjRodzajOsobyLokalu) Then Return New CRet(False, "Nie wybrano roli osoby!")

        lObjPlatnikLokalu = Platnik(lDataPlatnika)
        If Not IsNothing(lObjPlatnikLokalu) Then
            lObjPozycjaSlownika = lObjPlatnikLokalu.Platnik
            If Not Osoby.ExistOsoba(lObjPozycjaSlownika) Then
                lObjOsobaLokalu = New COsobaLokalu(Me)
                lObjOsobaLokalu.RodzajOsoby = lObjRodzajOsobyLokalu
                lObjOsobaLokalu.Osoba = lObjPozycjaSlownika
                lObjOsobaLokalu.UdzialWLokalu = 100
                lObjOsobaLokalu.BeginTrans()
                lRet = lObjOsobaLokalu.Save
                If lRet.BResult = True Then
                    lObjOsobaLokalu.CommitTrans()
                Else
                    lObjOsobaLokalu.RollbackTrans()
                End If
            Else
                ' The duplicate case carries the extra code 1, which lets callers tell an already
                ' assigned person apart from other failures.
                Return New CRet(False, 1, "Płatnik już jest przypisany!")
            End If
        Else
            ' When no payer covers the date, the message names the address from AdresAsString.
            Return New CRet(False, "Brak płatnika lokalu! Lokal: " & Me.AdresAsString)
        End If
        Return lRet
    End Function
    ''' <summary>
    ''' Collects recipients for the payer on lData and, if it is a different entry, for the owner.
    ''' Each is included only with EmailSendOplaty = Yes and a non-blank Email. No payer gives an
    ''' empty Collection.
    ''' </summary>
    Friend Function GetEmailRecipients(lData As Date) As Collection
        Dim lEmailRecipients As New Collection
        Dim lColRecipients As New Collection
        Dim lObjEmailRecipient As CEmailRecipient
        Dim lObjPlatnikLokalu As CPlatnikLokalu = Nothing

        ' Passing only the date part means a time of day on lData cannot place it after a DataDo
        ' on the same day.
        lObjPlatnikLokalu = Platnik(lData.Date)
        If Not IsNothing(lObjPlatnikLokalu) Then
            If lObjPlatnikLokalu.Platnik.EmailSendOplaty = CApp.YesNo.Yes And Trim(lObjPlatnikLokalu.Platnik.Email) <> "" Then
                lColRecipients = lObjPlatnikLokalu.Platnik.GetEmailRecipients()
                For Each lObjEmailRecipient In lColRecipients
                    lEmailRecipients.Add(lObjEmailRecipient)
                Next
            End If
            ' Comparing Ids skips the owner when it is the same entry as the payer, so one person
            ' is not listed twice.
            If lObjPlatnikLokalu.Wlasciciel.Id <> lObjPlatnikLokalu.Platnik.Id And lObjPlatnikLokalu.Wlasciciel.EmailSendOplaty = CApp.YesNo.Yes And Trim(lObjPlatnikLokalu.Wlasciciel.Email) <> "" Then
                lColRecipients = lObjPlatnikLokalu.Wlasciciel.GetEmailRecipients()
                For Each lObjEmailRecipient In lColRecipients
                    lEmailRecipients.Add(lObjEmailRecipient)
                Next
            End If
        End If
        Return lEmailRecipients
    End Function
    ''' <summary>
    ''' Uses the same selection as the Collection overload, but appends recipients to the caller's
    ''' list, which is not cleared and must exist. Each recipient is stamped with Lokal = Me, and
    ''' the returned CRet is never set to failure here.
    ''' </summary>
    Public Function GetEmailRecipients(lData As Date, ByRef lEmailRecipients As List(Of CEmailRecipient)) As CRet
        Dim lRet As New CRet
        Dim lObjPlatnikLokalu As CPlatnikLokalu = Nothing
        Dim lEmailRecipientsTmp As New List(Of CEmailRecipient)

        lObjPlatnikLokalu = Platnik(lData.Date)
        If Not IsNothing(lObjPlatnikLokalu) Then
            If lObjPlatnikLokalu.Platnik.EmailSendOplaty = CApp.YesNo.Yes And Trim(lObjPlatnikLokalu.Platnik.Email) <> "" Then
                lObjPlatnikLokalu.Platnik.GetEmailRecipients(lEmailRecipientsTmp)
            End If
            If lObjPlatnikLokalu.Wlasciciel.Id <> lObjPlatnikLokalu.Platnik.Id And lObjPlatnikLokalu.Wlasciciel.EmailSendOplaty = CApp.YesNo.Yes And Trim(lObjPlatnikLokalu.Wlasciciel.Email) <> "" Then
                lObjPlatnikLokalu.Wlasciciel.GetEmailRecipients(lEmailRecipientsTmp)
            End If
        End If
        For Each lObjEmailRecipient As CEmailRecipient In lEmailRecipientsTmp
            lObjEmailRecipient.Lokal = Me
            lEmailRecipients.Add(lObjEmailRecipient)
        Next
        Return lRet
    End Function

    ''' <summary>
    ''' Default property: averages, per month over the range, the quantity of one component charged
    ''' to one payer. It reads documents whose type has Zaliczka = Yes and whose DataDokumentu falls
    ''' in the range.
    ''' </summary>
    Default Friend ReadOnly Property GetIloscOsobOdDoSred(lObjPlatnik As CPozycjaSlownika, lObjSkladnik As CSkladnik, lDataOd As Date, lDataDo As Date) As Decimal
        Get
            Dim lRet As Decimal = 0
            Dim lDt As DataTable
            Dim lDr As DataRow
            Dim lIloscOsobOdDoSred As Decimal = 0
            Dim lDbCmd As New CSqlCommand

            lDbCmd.Command = "SELECT SUM(tbPozycjeDokumentowCzynszowych.Ilosc) AS Ilosc"
            lDbCmd.From = "FROM tbDokumentyCzynszowe " &
                          "INNER JOIN tbPozycjeDokumentowCzynszowych ON tbDokumentyCzynszowe.Id = tbPozycjeDokumentowCzynszowych.IdDokumentuCzynszowego " &
                          "INNER JOIN tbTypyDokumentowCzynszowych ON tbDokumentyCzynszowe.IdTypuDokumentu = tbTypyDokumentowCzynszowych.Id"
            lDbCmd.WhereItems.Add("tbDokumentyCzynszowe.IdLokalu = " & Me.Id)
            ' Ids are inserted into the text directly, while the dates travel as parameters after
            ' passing through PVMinDate and PVMaxDate.
            lDbCmd.WhereItems.Add("tbDokumentyCzynszowe.IdPlatnika = " & lObjPlatnik.Id)

            lDbCmd.WhereItems.Add("tbDokumentyCzynszowe.DataDokumentu >= @DataOd")
            lDbCmd.WhereItems.Add("tbDokumentyCzynszowe.DataDokumentu <= @DataDo")
            lDbCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", mdlPvFunctions.PVMinDate(lDataOd.Date)))
            lDbCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", mdlPvFunctions.PVMaxDate(lDataDo.Date)))

            lDbCmd.WhereItems.Add("tbTypyDokumentowCzynszowych.Zaliczka = " & CApp.YesNo.Yes)
            lDbCmd.WhereItems.Add("tbPozycjeDokumentowCzynszowych.IdSkladnika = " & lObjSkladnik.Id)
            lDt = Db.GetDataTable(lDbCmd)
            ' No rows, or a NULL sum when no positions match, leaves the result at 0.
            If lDt.Rows.Count > 0 Then
                lDr = lDt.Rows(0)
                If Not IsDBNull(lDr("Ilosc")) Then
                    ' The divisor counts calendar months inclusively and ignores days. A range
                    ' from mid-month to early in the month two later gives DateDiff 2, plus 1 = 3,
                    ' so a sum of 9 averages 3. A range ending in the month before it starts gives
                    ' a divisor of 0.
                    lIloscOsobOdDoSred = DateDiff(DateInterval.Month, lDataOd, lDataDo) + 1
                    lRet = lDr("Ilosc") / lIloscOsobOdDoSred
                End If
            End If
            Return lRet
        End Get
    End Property

    ''' <summary>
    ''' Totals metered consumption for one component and payer over the range, first from this
    ''' database and then, when the range starts in an earlier year, from that year's data as well.
    ''' </summary>
    Friend ReadOnly Property GetIloscZuzyciaWgMiernikow(lObjPlatnik As CPozycjaSlownika, lObjSkladnik As CSkladnik, lDataOd As Date, lDataDo As Date, Optional IdRozliczeniaPomin As Integer = 0) As Decimal
        Get
            Dim lRet As Decimal = 0
            Dim lDt As DataTable
            Dim lDr As DataRow
            Dim lDbCmd As New CSqlCommand

            ' Quantity plus differences, from settlements lying wholly inside the range.
            ' Only the settlement IdRozliczeniaPomin is left out, and only meter-based items count.
            lDbCmd.Command = "SELECT SUM(tbPozycjeDokumentowRozliczen.Ilosc + tbPozycjeDokumentowRozliczen.IloscRoznic) AS Ilosc"
            lDbCmd.From = "FROM tbRozliczenia " &
                          "INNER JOIN tbDokumentyRozliczen ON tbRozliczenia.Id = tbDokumentyRozliczen.IdRozliczenia " &
                          "INNER JOIN tbPozycjeDokumentowRozliczen ON tbDokumentyRozliczen.Id = tbPozycjeDokumentowRozliczen.IdDokumentuRozliczenia " &
                          "INNER JOIN tbSkladnikiRozliczen ON tbSkladnikiRozliczen.IdRozliczenia = tbRozliczenia.Id " &
                          "INNER JOIN tbTypyRozliczen ON tbRozliczenia.IdTypuRozliczenia = tbTypyRozliczen.Id " &
                          "INNER JOIN tbPlatnicyLokali ON tbDokumentyRozliczen.IdPlatnikaLokalu = tbPlatnicyLokali.Id"
            lDbCmd.WhereItems.Add("tbDokumentyRozliczen.IdLokalu = " & Me.Id)
            ' With the default 0 the condition excludes only a settlement whose Id is 0.
            lDbCmd.WhereItems.Add("tbDokumentyRozliczen.IdRozliczenia <> " & IdRozliczeniaPomin)
            lDbCmd.WhereItems.Add("tbPlatnicyLokali.IdPlatnika = " & lObjPlatnik.Id)
            lDbCmd.WhereItems.Add("tbRozliczenia.DataOd >= @DataOd")
            lDbCmd.WhereItems.Add("tbRozliczenia.DataDo <= @DataDo")
            lDbCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", mdlPvFunctions.PVMinDate(lDataOd.Date)))
            lDbCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", mdlPvFunctions.PVMaxDate(lDataDo.Date)))
            lDbCmd.WhereItems.Add("tbPozycjeDokumentowRozliczen.IdSkladnika = " & lObjSkladnik.Id)
            ' The component must appear both on the position and among the settlement's
            ' components, and the Typ filter limits it to the ZMiernika and ZPodzielnika kinds.
            lDbCmd.WhereItems.Add("tbSkladnikiRozliczen.IdSkladnika = " & lObjSkladnik.Id)
            lDbCmd.WhereItems.Add("(tbSkladnikiRozliczen.Typ = " & CSkladnikRozliczenia.ETyp.ZMiernika & " OR tbSkladnikiRozliczen.Typ = " & CSkladnikRozliczenia.ETyp.ZPodzielnika & ")")
            lDt = Db.GetDataTable(lDbCmd)
            If lDt.Rows.Count > 0 Then
                lDr = lDt.Rows(0)
                If Not IsDBNull(lDr("Ilosc")) Then
                    lRet = lDr("Ilosc")
                End If
            End If
            ' Ranges starting before the year of the current period (Db.Ewidencja.AktOkres.Rok)
            ' also read the earlier year. For example, a range starting in the previous year gets
            ' a second query for that year, and its sum is added to the first.
            If lDataOd.Date.Year < Db.Ewidencja.AktOkres.Rok Then
                lDbCmd = New CSqlCommand
                lDbCmd.Command = "SELECT SUM(PDR.Ilosc + PDR.IloscRoznic) AS Ilosc"
                lDbCmd.From = "FROM tbRozliczenia R " &
                              "INNER JOIN tbDokumentyRozliczen DR ON R.Id = DR.IdRozliczenia " &
                              "INNER JOIN tbLokale L ON DR.IdLokalu = L.Id " &
                              "INNER JOIN tbPozycjeDokumentowRozliczen PDR ON DR.Id = PDR.IdDokumentuRozliczenia " &
                              "INNER JOIN tbSkladniki SDR ON PDR.IdSkladnika = SDR.Id " &
                              "INNER JOIN tbSkladnikiRozliczen SR ON SR.IdRozliczenia = R.Id " &
                              "INNER JOIN tbSkladniki S ON SR.IdSkladnika = S.Id " &
                              "INNER JOIN tbTypyRozliczen TR ON R.IdTypuRozliczenia = TR.Id " &
                              "INNER JOIN tbPlatnicyLokali PL ON DR.IdPlatnikaLokalu = PL.Id " &
                              "INNER JOIN tbPozycjeSlownikow PS ON PL.IdPlatnika = PS.Id"
                ' The earlier year is matched by UniId for the record and the payer, and by Nazwa
                ' for the component, not by Id. Its date filter is on the document's DataOd and
                ' DataDo, and IdRozliczeniaPomin is not applied.
                lDbCmd.WhereItems.Add("L.UniId = " & Me.UniId)
                lDbCmd.WhereItems.Add("PS.UniId = " & lObjPlatnik.UniId)
                lDbCmd.WhereItems.Add("DR.DataOd >= @DataOd")
                lDbCmd.WhereItems.Add("DR.DataDo <= @DataDo")
                lDbCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", mdlPvFunctions.PVMinDate(lDataOd.Date)))
                lDbCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", mdlPvFunctions.PVMaxDate(lDataDo.Date)))
                lDbCmd.WhereItems.Add("S.Nazwa = @NazwaSkladnika")
                lDbCmd.WhereItems.Add("SDR.Nazwa = @NazwaSkladnika")
                lDbCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@NazwaSkladnika", lObjSkladnik.Nazwa))

                lDbCmd.WhereItems.Add("(SR.Typ = " & CSkladnikRozliczenia.ETyp.ZMiernika & " OR SR.Typ = " & CSkladnikRozliczenia.ETyp.ZPodzielnika & ")")
                Dim lObjGlobalChanges As New CGlobalChanges()
                lDt = New DataTable
                ' The query runs through CGlobalChanges against the data identified by
                ' Ewidencja.Symbol and the start year. If that call fails, the earlier-year part
                ' is dropped and only the first sum is returned.
                Dim lRetTmp = lObjGlobalChanges.GlobalFillDataTable(Db.Ewidencja.Symbol, lDbCmd, lDt, lDataOd.Date.Year)
                If lRetTmp.BResult Then
                    If lDt.Rows.Count > 0 Then
                        lDr = lDt.Rows(0)
                        If Not IsDBNull(lDr("Ilosc")) Then
                            lRet += lDr("Ilosc")
                        End If
                    End If
                End If
            End If
            Return lRet
        End Get
    End Property

    ''' <summary>
    ''' Sums the net value of one component charged to one payer on this record, over documents
    ''' whose own DataOd and DataDo both lie inside the range. A document only partly inside is left
    ''' out entirely, and 0 is returned when nothing matches.
    ''' </summary>
    Friend ReadOnly Property GetWrNaliczeniaSkladnika(lObjPlatnik As CPozycjaSlownika, lObjSkladnik As CSkladnik, lDataOd As Date, lDataDo As Date) As Decimal
        Get
            Dim lRet As Decimal = 0
            Dim lDt As DataTable
            Dim lDr As DataRow
            Dim lDbCmd As New CSqlCommand
            lDbCmd.Command = "SELECT SUM(tbPozycjeDokumentowCzynszowych.WrNetto) AS WrNetto"
            lDbCmd.From = "FROM tbDokumentyCzynszowe " &
                          "INNER JOIN tbPozycjeDokumentowCzynszowych ON tbDokumentyCzynszowe.Id = tbPozycjeDokumentowCzynszowych.IdDokumentuCzynszowego"
            lDbCmd.WhereItems.Add("tbDokumentyCzynszowe.IdLokalu = " & Me.Id)
            lDbCmd.WhereItems.Add("tbDokumentyCzynszowe.IdPlatnika = " & lObjPlatnik.Id)
            lDbCmd.WhereItems.Add("tbDokumentyCzynszowe.DataOd >= @DataOd")
            lDbCmd.WhereItems.Add("tbDokumentyCzynszowe.DataDo <= @DataDo")
            lDbCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", mdlPvFunctions.PVMinDate(lDataOd.Date)))
            lDbCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", mdlPvFunctions.PVMaxDate(lDataDo.Date)))
            lDbCmd.WhereItems.Add("tbPozycjeDokumentowCzynszowych.IdSkladnika = " & lObjSkladnik.Id)
            lDt = Db.GetDataTable(lDbCmd)
            If lDt.Rows.Count > 0 Then
                lDr = lDt.Rows(0)
                If Not IsDBNull(lDr("WrNetto")) Then
                    lRet = lDr("WrNetto")
                End If
            End If
            Return lRet
        End Get
    End Property

    ''' <summary>
    ''' Uses the same selection as GetWrNaliczeniaSkladnika but sums Ilosc. Unlike the default
    ''' property, it does not filter on Zaliczka and uses the document period rather than
    ''' DataDokumentu.
    ''' </summary>
    Friend ReadOnly Property GetIloscNaliczeniaSkladnika(lObjPlatnik As CPozycjaSlownika, lObjSkladnik As CSkladnik, lDataOd As Date, lDataDo As Date) As Decimal
        Get
            Dim lRet As Decimal = 0
            Dim lDt As DataTable
            Dim lDr As DataRow
            Dim lDbCmd As New CSqlCommand
            lDbCmd.Command = "SELECT SUM(tbPozycjeDokumentowCzynszowych.Ilosc) AS Ilosc"
            lDbCmd.From = "FROM tbDokumentyCzynszowe " &
                          "INNER JOIN tbPozycjeDokumentowCzynszowych ON tbDokumentyCzynszowe.Id = tbPozycjeDokumentowCzynszowych.IdDokumentuCzynszowego"
            lDbCmd.WhereItems.Add("tbDokumentyCzynszowe.IdLokalu = " & Me.Id)
            lDbCmd.WhereItems.Add("tbDokumentyCzynszowe.IdPlatnika = " & lObjPlatnik.Id)
            lDbCmd.WhereItems.Add("tbDokumentyCzynszowe.DataOd >= @DataOd")
            lDbCmd.WhereItems.Add("tbDokumentyCzynszowe.DataDo <= @DataDo")
            lDbCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", mdlPvFunctions.PVMinDate(lDataOd.Date)))
            lDbCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", mdlPvFunctions.PVMaxDate(lDataDo.Date)))
            lDbCmd.WhereItems.Add("tbPozycjeDokumentowCzynszowych.IdSkladnika = " & lObjSkladnik.Id)
            lDt = Db.GetDataTable(lDbCmd)
            If lDt.Rows.Count > 0 Then
                lDr = lDt.Rows(0)
                If Not IsDBNull(lDr("Ilosc")) Then
                    lRet = lDr("Ilosc")
                End If
            End If
            Return lRet
        End Get
    End Property

    ''' <summary>
    ''' Counts meters with Aktywny = Yes, filling Mierniki first if needed; the count is returned as
    ''' a Decimal.
    ''' </summary>
    Friend ReadOnly Property IloscMiernikow() As Decimal
        Get
            Dim lRet As Decimal = 0
            Dim lObjMiernikLokalu As CMiernikLokalu = Nothing
            For Each lObjMiernikLokalu In Mierniki
                If lObjMiernikLokalu.Aktywny = CApp.YesNo.Yes Then
                    lRet += 1
                End If
            Next lObjMiernikLokalu
            Return lRet
        End Get
    End Property


    Friend Property IloscIzb() As Short
        Get
            IloscIzb = mvarIloscIzb
        End Get
        Set(ByVal Value As Short)
            mvarIloscIzb = Value
        End Set
    End Property

    Friend Property Udzial() As Decimal
        Get
            Udzial = mvarUdzial
        End Get
        Set(ByVal Value As Decimal)
            mvarUdzial = Value
        End Set
    End Property

    Friend Property Cecha() As String
        Get
            Cecha = mvarCecha
        End Get
        Set(ByVal Value As String)
            mvarCecha = Value
        End Set
    End Property

    Friend Property Opis() As String
        Get
            Opis = mvarOpis
        End Get
        Set(ByVal Value As String)
            mvarOpis = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads lazily: the first read fills the list with FillCollection(False), and later reads
    ''' reuse it. The setter points the new list's Parent at this record. Osoby, Skladniki, Mierniki
    ''' and DokumentyZewnetrzne follow the same pattern.
    ''' </summary>
    Friend Property Platnicy() As CPlatnicyLokalu
        Get
            If Not mvarPlatnicy.Filled Then
                mvarPlatnicy.FillCollection(False)
            End If
            Platnicy = mvarPlatnicy
        End Get
        Set(ByVal Value As CPlatnicyLokalu)
            mvarPlatnicy = Value
            mvarPlatnicy.Parent = Me
        End Set
    End Property
    Friend Property Osoby() As COsobyLokalu
        Get
            If Not mvarOsoby.Filled Then
                mvarOsoby.FillCollection(False)
            End If
            Osoby = mvarOsoby
        End Get
        Set(ByVal Value As COsobyLokalu)
            mvarOsoby = Value
            mvarOsoby.Parent = Me
        End Set
    End Property
    Friend Property Skladniki() As CSkladnikiLokalu
        Get
            If Not mvarSkladniki.Filled Then
                mvarSkladniki.FillCollection(False)
            End If
            Skladniki = mvarSkladniki
        End Get
        Set(ByVal Value As CSkladnikiLokalu)
            mvarSkladniki = Value
            mvarSkladniki.Parent = Me
        End Set
    End Property
    ''' <summary>
    ''' Returns every item whose document type Id matches the argument. Akt is not checked here, and
    ''' each item must have a document type set.
    ''' </summary>
    Friend ReadOnly Property GetAktywneSkladnikiDlaTypuDokumentuCzynszowego(lTypDokumentuCzynszowego As CTypDokumentuCzynszowego) As CDbItemsCollection
        Get
            Dim lRet As New CDbItemsCollection
            Dim lObjSkladnikDlaLokalu As CSkladnikDlaLokalu
            For Each lObjSkladnikDlaLokalu In Skladniki
                If lObjSkladnikDlaLokalu.TypDokumentuCzynszowego.Id = lTypDokumentuCzynszowego.Id Then
                    lRet.Add(lObjSkladnikDlaLokalu)
                End If
            Next lObjSkladnikDlaLokalu
            Return lRet
        End Get
    End Property

    ''' <summary>
    ''' Lists each distinct document type used by items with Akt = Yes, once per type Id through
    ''' ItemById, in first-seen order.
    ''' </summary>
    Friend ReadOnly Property GetAktywneTypyDokumentowSkladnikow() As CDbItemsCollection
        Get
            Dim lRet As New CDbItemsCollection
            Dim lObjSkladnikDlaLokalu As CSkladnikDlaLokalu
            For Each lObjSkladnikDlaLokalu In Skladniki
                If lObjSkladnikDlaLokalu.Akt = CApp.YesNo.Yes Then
                    If IsNothing(lRet.ItemById(lObjSkladnikDlaLokalu.TypDokumentuCzynszowego.Id)) Then lRet.Add(lObjSkladnikDlaLokalu.TypDokumentuCzynszowego)
                End If
            Next lObjSkladnikDlaLokalu
            Return lRet
        End Get
    End Property

    Friend Property Mierniki() As CMiernikiLokalu
        Get
            If Not mvarMierniki.Filled Then
                mvarMierniki.FillCollection(False)
            End If
            Mierniki = mvarMierniki
        End Get
        Set(ByVal Value As CMiernikiLokalu)
            mvarMierniki = Value
            mvarMierniki.Parent = Me
        End Set
    End Property

    Friend Property DokumentyZewnetrzne() As CDokumentyZewnetrzneLokalu
        Get
            If Not mvarDokumentyZewnetrzne.Filled Then
                mvarDokumentyZewnetrzne.FillCollection(False)
            End If
            DokumentyZewnetrzne = mvarDokumentyZewnetrzne
        End Get
        Set(ByVal Value As CDokumentyZewnetrzneLokalu)
            mvarDokumentyZewnetrzne = Value
            mvarDokumentyZewnetrzne.Parent = Me
        End Set
    End Property
    ''' <summary>
    ''' Returns the first payer entry whose DataOd..DataDo range contains lData, both ends
    ''' inclusive, or Nothing. When ranges overlap, collection order decides, and lData is compared
    ''' with its time part.
    ''' </summary>
    Friend ReadOnly Property Platnik(lData As Date) As CPlatnikLokalu
        Get
            Dim lObjPlatnikLokalu As CPlatnikLokalu = Nothing
            For Each lObjPlatnikLokalu In Platnicy
                If lObjPlatnikLokalu.DataOd <= lData And lObjPlatnikLokalu.DataDo >= lData Then
                    Return lObjPlatnikLokalu
                End If
            Next lObjPlatnikLokalu
            Return Nothing
        End Get
    End Property

    Friend Property TypDokumentuCzynszowego() As CTypDokumentuCzynszowego
        Get
            TypDokumentuCzynszowego = mvarTypDokumentuCzynszowego
        End Get
        Set(ByVal Value As CTypDokumentuCzynszowego)
            mvarTypDokumentuCzynszowego = Value
        End Set
    End Property

    Friend Property NaliczajOplaty() As CApp.YesNo
        Get
            NaliczajOplaty = mvarNaliczajOplaty
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarNaliczajOplaty = Value
        End Set
    End Property

    ''' <summary>
    ''' Falls back to Netto when the record has no default document type; otherwise that type's
    ''' VatOd applies.
    ''' </summary>
    Friend ReadOnly Property VatOd As CApp.eVatOd
        Get
            If IsNothing(Me.TypDokumentuCzynszowego) Then
                Return CApp.eVatOd.Netto
            Else
                Return Me.TypDokumentuCzynszowego.VatOd
            End If
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Formats as Nazwa, Ulica / NrLokalu with spaces around the slash, unlike AdresAsString;
    ''' without a Parent the street is left out. A Parent that is not a CBudynek makes CType throw.
    ''' </summary>
    Public Overrides Function ToText() As String
        If Not IsNothing(Parent) Then
            Return Me.TypLokalu.Nazwa & ", " & CType(Parent, CBudynek).Ulica & " / " & Me.NrLokalu
        Else
            Return Me.TypLokalu.Nazwa & ", " & Me.NrLokalu
        End If
    End Function
    ''' <summary>
    ''' Without a Parent, each read returns a different new CBudynek. Values set on it are not kept,
    ''' and account lookups through it run against an empty building.
    ''' </summary>
    Friend ReadOnly Property Budynek() As CBudynek
        Get
            If Not IsNothing(Parent) Then
                Return CType(Parent, CBudynek)
            Else
                Return New CBudynek
            End If

        End Get
    End Property

    ''' <summary>
    ''' Creates one prorated document per payer whose range overlaps the period and skips entries
    ''' whose DataOd is after DataDo. Each document commits in its own transaction, so a failure
    ''' stops the loop but documents already saved stay. With no matching payer the fresh CRet is
    ''' returned.
    ''' </summary>
    Friend Function AddDokumentyCzynszoweDlaPlatnikowLokaluWOkresie(lObjOkres As COkres, lOkresFa As CApp.YesNo, lDataDokumentu As Date, lDataZdarzenia As Date, lStrTresc As String, lObjTekst As CTekst, lDataOkrOd As Date, lDataOkrDo As Date, Optional lObjZestawy As CDbItemsCollection = Nothing, Optional lTerminPlatnosci As Date = Nothing, Optional lTypDokumentuCzynszowego As CTypDokumentuCzynszowego = Nothing) As CRet
        Dim lRet As New CRet

        Dim lObjPlatnik As CPlatnikLokalu
        Dim lDataOdTmp, lDataDoTmp As Date
        For Each lObjPlatnik In Platnicy
            If lObjPlatnik.DataOd <= lDataOkrDo And lObjPlatnik.DataDo >= lDataOkrOd And lObjPlatnik.DataOd <= lObjPlatnik.DataDo Then
                ' The payer's part of the period comes from MinDataWOkresie and MaxDataWOkresie,
                ' given the period bounds.
                lDataOdTmp = lObjPlatnik.MinDataWOkresie(lDataOkrOd, lDataOkrDo)
                lDataDoTmp = lObjPlatnik.MaxDataWOkresie(lDataOkrOd, lDataOkrDo)
                lRet = Me.AddDokumentCzynszowyZaOkres(lObjOkres, lOkresFa, lDataOdTmp, lDataDoTmp, lObjPlatnik, lDataDokumentu, lDataZdarzenia, lStrTresc, lObjTekst, lDataOkrOd, lDataOkrDo, lObjZestawy, lTerminPlatnosci, lTypDokumentuCzynszowego)
                If Not lRet.BResult Then Exit For
            End If
        Next lObjPlatnik
        Return lRet
    End Function

    ''' <summary>
    ''' Builds and saves one document for a payer's part of the period, scaling every price by that
    ''' part's share of the period's days. Any failed check throws, and the Catch turns it into a
    ''' failed CRet carrying the message.
    ''' </summary>
    Private Function AddDokumentCzynszowyZaOkres(lObjOkres As COkres, lOkresFa As CApp.YesNo, lDataOd As Date, lDataDo As Date, lObjPlatnikLokalu As CPlatnikLokalu, lDataDokumentu As Date, lDataZdarzenia As Date, lStrTresc As String, lObjTekst As CTekst, lDataOkrOd As Date, lDataOkrDo As Date, Optional lObjZestawy As CDbItemsCollection = Nothing, Optional lTerminPlatnosci As Date = Nothing, Optional lTypDokumentuCzynszowego As CTypDokumentuCzynszowego = Nothing) As CRet
        Dim lRet As New CRet
        Dim lObjDokumentCzynszowy As New CDokumentCzynszowy(Db)
        Dim lObjPozycjaDokumentuCzynszowego As CPozycjaDokumentuCzynszowego
        Dim lObjSkladnikDlaLokalu As CSkladnikDlaLokalu
        Dim lIloscDniDokumentu As Integer = 0
        Dim lIloscDniZdarzenia As Integer = 0
        Dim lProcentZdarzenia As Decimal = 0
        Try
            ' A period with Id 0 is refused the same way as a closed one.
            If lObjOkres.Id = 0 Or lObjOkres.Status = COkres.StatusOkresu.Zamkniety Then
                Throw New Exception("Okres księgowy " & lObjOkres.ToText & " jest zamknięty!")
            End If

            ' The check is for a payer on lDataDokumentu, while the document below is built from
            ' lObjPlatnikLokalu. A part covered by a payer therefore still fails if no payer
            ' covers the document date.
            If IsNothing(Me.Platnik(lDataDokumentu)) Then
                Throw New Exception("Nie można ustalić płatnika!")
            End If
            ' An explicit document type overrides the record's default. Whichever type is used
            ' must have a SposobZaplaty, and the default must exist when no type is passed.
            If Not IsNothing(lTypDokumentuCzynszowego) Then
                If IsNothing(lTypDokumentuCzynszowego.SposobZaplaty) Then
                    Throw New Exception("Nie można ustalić sposobu zapłaty dla dokumentów " & lTypDokumentuCzynszowego.Nazwa & "!")
                End If
            Else
                If IsNothing(Me.TypDokumentuCzynszowego) Then
                    Throw New Exception("Nie ustalono rodzaju dokumentu!")
                End If
                If IsNothing(Me.TypDokumentuCzynszowego.SposobZaplaty) Then
                    Throw New Exception("Nie można ustalić sposobu zapłaty dla dokumentów " & Me.TypDokumentuCzynszowego.Nazwa & "!")
                End If
            End If

            ' Both counts include their end days. A 30-day period with a payer part of 10 days
            ' gives 10 / 30 = 0.3333..., so a CenaNetto of 90 becomes 30 on the document.
            ' Quantities are not scaled.
            lIloscDniDokumentu = DateDiff(DateInterval.Day, lDataOkrOd, lDataOkrDo) + 1
            lIloscDniZdarzenia = DateDiff(DateInterval.Day, lDataOd, lDataDo) + 1
            lProcentZdarzenia = CDec(lIloscDniZdarzenia) / CDec(lIloscDniDokumentu)
            ' Lookups are filled again from Db by Id so the document holds its own instances
            ' instead of sharing the record's.
            lObjDokumentCzynszowy.Okres = New COkres(Db)
            lObjDokumentCzynszowy.Okres.Fill(lObjOkres.Id)
            If Not IsNothing(lTypDokumentuCzynszowego) Then
                lObjDokumentCzynszowy.TypDokumentu = New CTypDokumentuCzynszowego(Db)
                lObjDokumentCzynszowy.TypDokumentu.Fill(lTypDokumentuCzynszowego.Id)
            Else
                lObjDokumentCzynszowy.TypDokumentu = New CTypDokumentuCzynszowego(Db)
                lObjDokumentCzynszowy.TypDokumentu.Fill(Me.TypDokumentuCzynszowego.Id)
            End If
            lObjDokumentCzynszowy.Lokal = Me
            lObjDokumentCzynszowy.Platnik = New CPozycjaSlownika(Db)
            lObjDokumentCzynszowy.Platnik.Fill(lObjPlatnikLokalu.Platnik.Id)
            lObjDokumentCzynszowy.Wlasciciel = New CPozycjaSlownika(Db)
            lObjDokumentCzynszowy.Wlasciciel.Fill(lObjPlatnikLokalu.Wlasciciel.Id)
            If Not IsNothing(lObjPlatnikLokalu.Odbiorca) Then
                lObjDokumentCzynszowy.Odbiorca = New CPozycjaSlownika(Db)
                lObjDokumentCzynszowy.Odbiorca.Fill(lObjPlatnikLokalu.Odbiorca.Id)
            End If
            lObjDokumentCzynszowy.DataDokumentu = lDataDokumentu
            lObjDokumentCzynszowy.DataZdarzenia = lDataZdarzenia
            ' An explicit due date wins. Otherwise the due date is DataDokumentu plus the
            ' DniTerminuPlatnosci of the type in use, for example 14 days after the document date.
            If lTerminPlatnosci <> CApp.EmptyDate Then
                lObjDokumentCzynszowy.TerminPlatnosci = lTerminPlatnosci
            Else
                If Not IsNothing(lTypDokumentuCzynszowego) Then
                    lObjDokumentCzynszowy.TerminPlatnosci = lDataDokumentu.AddDays(lTypDokumentuCzynszowego.DniTerminuPlatnosci)
                Else
                    lObjDokumentCzynszowy.TerminPlatnosci = lDataDokumentu.AddDays(Me.TypDokumentuCzynszowego.DniTerminuPlatnosci)
                End If
            End If
            lObjDokumentCzynszowy.Tresc = lStrTresc
            lObjDokumentCzynszowy.OkresFa = lOkresFa
            lObjDokumentCzynszowy.DataOd = lDataOd
            lObjDokumentCzynszowy.DataDo = lDataDo
            If Not IsNothing(lTypDokumentuCzynszowego) Then
                lObjDokumentCzynszowy.SposobZaplaty = New CSposobZaplaty(Db)
                lObjDokumentCzynszowy.SposobZaplaty.Fill(lTypDokumentuCzynszowego.SposobZaplaty.Id)
            Else
                lObjDokumentCzynszowy.SposobZaplaty = New CSposobZaplaty(Db)
                lObjDokumentCzynszowy.SposobZaplaty.Fill(Me.TypDokumentuCzynszowego.SposobZaplaty.Id)
            End If

            ' A text with Id 0 or below counts as no text.
            If Not IsNothing(lObjTekst) Then
                If lObjTekst.Id > 0 Then
                    lObjDokumentCzynszowy.Tekst = lObjTekst
                Else
                    lObjDokumentCzynszowy.Tekst = Nothing
                End If
            Else
                lObjDokumentCzynszowy.Tekst = Nothing
            End If
            ' An item becomes a position only if all three hold: it has Akt = Yes, its component's
            ' set is in lObjZestawy or no sets were given, and its document type matches the
            ' argument or none was given. With no type argument, items of every type land on one
            ' document of the default type.
            For Each lObjSkladnikDlaLokalu In Skladniki
                If lObjSkladnikDlaLokalu.Akt = CApp.YesNo.Yes Then
                    If IsNothing(lObjZestawy) OrElse Not IsNothing(lObjZestawy.ItemById(lObjSkladnikDlaLokalu.Skladnik.ZestawSkladnikow.Id)) Then
                        If IsNothing(lTypDokumentuCzynszowego) OrElse lTypDokumentuCzynszowego.Id = lObjSkladnikDlaLokalu.TypDokumentuCzynszowego.Id Then
                            lObjPozycjaDokumentuCzynszowego = Nothing
                            lObjPozycjaDokumentuCzynszowego = New CPozycjaDokumentuCzynszowego(lObjDokumentCzynszowy)
                            lObjPozycjaDokumentuCzynszowego.Skladnik = New CSkladnik(Db)
                            lObjPozycjaDokumentuCzynszowego.Skladnik.Fill(lObjSkladnikDlaLokalu.Skladnik.Id)
                            lObjPozycjaDokumentuCzynszowego.Ilosc = lObjSkladnikDlaLokalu.Ilosc
                            lObjPozycjaDokumentuCzynszowego.Jm = New CJm(Db)
                            lObjPozycjaDokumentuCzynszowego.Jm.Fill(lObjSkladnikDlaLokalu.Jm.Id)
                            lObjPozycjaDokumentuCzynszowego.StawkaVat = New CStawkaVat(Db)
                            lObjPozycjaDokumentuCzynszowego.StawkaVat.Fill(lObjSkladnikDlaLokalu.StawkaVat.Id)
                            lObjPozycjaDokumentuCzynszowego.CenaNetto = lObjSkladnikDlaLokalu.CenaNetto * lProcentZdarzenia
                            lObjPozycjaDokumentuCzynszowego.CenaBrutto = lObjSkladnikDlaLokalu.CenaBrutto * lProcentZdarzenia
                            lObjDokumentCzynszowy.Pozycje.Add(lObjPozycjaDokumentuCzynszowego)
                        End If
                    End If
                End If
            Next lObjSkladnikDlaLokalu
            ' With no positions nothing is saved, and the result is success carrying the message
            ' Brak składników, which callers receive as success.
            If lObjDokumentCzynszowy.Pozycje.Count > 0 Then
                lObjDokumentCzynszowy.BeginTrans()
                lRet = lObjDokumentCzynszowy.Save()
                If lRet.BResult Then
                    lObjDokumentCzynszowy.CommitTrans()
                Else
                    lObjDokumentCzynszowy.RollbackTrans()
                End If
            Else
                lRet = New CRet(True, "Brak składników.")
            End If
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        End Try
        lObjDokumentCzynszowy = Nothing
        Return lRet
    End Function

    ''' <summary>
    ''' Works like AddDokumentCzynszowyZaOkres but for the whole period and without proration. The
    ''' payer is the one covering lDataDokumentu, prices are copied unchanged, and DataOd and DataDo
    ''' are the period bounds.
    ''' </summary>
    Friend Function AddDokumentCzynszowy(lObjOkres As COkres, lOkresFa As CApp.YesNo, lDataDokumentu As Date, lDataZdarzenia As Date, lStrTresc As String, lObjTekst As CTekst, lDataOkrOd As Date, lDataOkrDo As Date, Optional lObjZestawy As CDbItemsCollection = Nothing, Optional lTerminPlatnosci As Date = Nothing, Optional lTypDokumentuCzynszowego As CTypDokumentuCzynszowego = Nothing) As CRet
        Dim lRet As New CRet
        Dim lObjDokumentCzynszowy As New CDokumentCzynszowy(Db)
        Dim lObjPozycjaDokumentuCzynszowego As CPozycjaDokumentuCzynszowego
        Dim lObjSkladnikDlaLokalu As CSkladnikDlaLokalu
        Try
            If lObjOkres.Id = 0 Or lObjOkres.Status = COkres.StatusOkresu.Zamkniety Then
                Throw New Exception("Okres księgowy " & lObjOkres.ToText & " jest zamknięty!")
            End If

            If IsNothing(Me.Platnik(lDataDokumentu)) Then
                Throw New Exception("Nie można ustalić płatnika lokalu!")
            End If
            If Not IsNothing(lTypDokumentuCzynszowego) Then
                If IsNothing(lTypDokumentuCzynszowego.SposobZaplaty) Then
                    Throw New Exception("Nie można ustalić sposobu zapłaty dla dokumentów " & lTypDokumentuCzynszowego.Nazwa & "!")
                End If
            Else
                If IsNothing(Me.TypDokumentuCzynszowego) Then
                    Throw New Exception("Nie ustalono rodzaju dokumentu!")
                End If
                If IsNothing(Me.TypDokumentuCzynszowego.SposobZaplaty) Then
                    Throw New Exception("Nie można ustalić sposobu zapłaty dla dokumentów " & Me.TypDokumentuCzynszowego.Nazwa & "!")
                End If
            End If
            lObjDokumentCzynszowy.Okres = New COkres(Db)
            lObjDokumentCzynszowy.Okres.Fill(lObjOkres.Id)
            If Not IsNothing(lTypDokumentuCzynszowego) Then
                lObjDokumentCzynszowy.TypDokumentu = New CTypDokumentuCzynszowego(Db)
                lObjDokumentCzynszowy.TypDokumentu.Fill(lTypDokumentuCzynszowego.Id)
            Else
                lObjDokumentCzynszowy.TypDokumentu = New CTypDokumentuCzynszowego(Db)
                lObjDokumentCzynszowy.TypDokumentu.Fill(Me.TypDokumentuCzynszowego.Id)
            End If
            lObjDokumentCzynszowy.Lokal = Me
            lObjDokumentCzynszowy.Platnik = New CPozycjaSlownika(Db)
            ' Platnik(lDataDokumentu) is looked up again for each use. It was checked above, so
            ' while Platnicy is unchanged every call finds the same entry.
            lObjDokumentCzynszowy.Platnik.Fill(Me.Platnik(lDataDokumentu).Platnik.Id)
            lObjDokumentCzynszowy.Wlasciciel = New CPozycjaSlownika(Db)
            lObjDokumentCzynszowy.Wlasciciel.Fill(Me.Platnik(lDataDokumentu).Wlasciciel.Id)
            If Not IsNothing(Me.Platnik(lDataDokumentu).Odbiorca) Then
                lObjDokumentCzynszowy.Odbiorca = New CPozycjaSlownika(Db)
                lObjDokumentCzynszowy.Odbiorca.Fill(Me.Platnik(lDataDokumentu).Odbiorca.Id)
            End If
            lObjDokumentCzynszowy.DataDokumentu = lDataDokumentu
            lObjDokumentCzynszowy.DataZdarzenia = lDataZdarzenia
            If lTerminPlatnosci <> CApp.EmptyDate Then
                lObjDokumentCzynszowy.TerminPlatnosci = lTerminPlatnosci
            Else
                If Not IsNothing(lTypDokumentuCzynszowego) Then
                    lObjDokumentCzynszowy.TerminPlatnosci = lDataDokumentu.AddDays(lTypDokumentuCzynszowego.DniTerminuPlatnosci)
                Else
                    lObjDokumentCzynszowy.TerminPlatnosci = lDataDokumentu.AddDays(Me.TypDokumentuCzynszowego.DniTerminuPlatnosci)
                End If
            End If
            lObjDokumentCzynszowy.Tresc = lStrTresc
            lObjDokumentCzynszowy.OkresFa = lOkresFa
            lObjDokumentCzynszowy.DataOd = lDataOkrOd
            lObjDokumentCzynszowy.DataDo = lDataOkrDo
            If Not IsNothing(lTypDokumentuCzynszowego) Then
                lObjDokumentCzynszowy.SposobZaplaty = New CSposobZaplaty(Db)
                lObjDokumentCzynszowy.SposobZaplaty.Fill(lTypDokumentuCzynszowego.SposobZaplaty.Id)
            Else
                lObjDokumentCzynszowy.SposobZaplaty = New CSposobZaplaty(Db)
                lObjDokumentCzynszowy.SposobZaplaty.Fill(Me.TypDokumentuCzynszowego.SposobZaplaty.Id)
            End If

            If Not IsNothing(lObjTekst) Then
                If lObjTekst.Id > 0 Then
                    lObjDokumentCzynszowy.Tekst = lObjTekst
                Else
                    lObjDokumentCzynszowy.Tekst = Nothing
                End If
            Else
                lObjDokumentCzynszowy.Tekst = Nothing
            End If
            For Each lObjSkladnikDlaLokalu In Skladniki
                If lObjSkladnikDlaLokalu.Akt = CApp.YesNo.Yes Then
                    If IsNothing(lObjZestawy) OrElse Not IsNothing(lObjZestawy.ItemById(lObjSkladnikDlaLokalu.Skladnik.ZestawSkladnikow.Id)) Then
                        If IsNothing(lTypDokumentuCzynszowego) OrElse lTypDokumentuCzynszowego.Id = lObjSkladnikDlaLokalu.TypDokumentuCzynszowego.Id Then
                            lObjPozycjaDokumentuCzynszowego = Nothing
                            lObjPozycjaDokumentuCzynszowego = New CPozycjaDokumentuCzynszowego(lObjDokumentCzynszowy)
                            lObjPozycjaDokumentuCzynszowego.Skladnik = New CSkladnik(Db)
                            lObjPozycjaDokumentuCzynszowego.Skladnik.Fill(lObjSkladnikDlaLokalu.Skladnik.Id)
                            lObjPozycjaDokumentuCzynszowego.Ilosc = lObjSkladnikDlaLokalu.Ilosc
                            lObjPozycjaDokumentuCzynszowego.Jm = New CJm(Db)
                            lObjPozycjaDokumentuCzynszowego.Jm.Fill(lObjSkladnikDlaLokalu.Jm.Id)
                            lObjPozycjaDokumentuCzynszowego.StawkaVat = New CStawkaVat(Db)
                            lObjPozycjaDokumentuCzynszowego.StawkaVat.Fill(lObjSkladnikDlaLokalu.StawkaVat.Id)
                            lObjPozycjaDokumentuCzynszowego.CenaNetto = lObjSkladnikDlaLokalu.CenaNetto
                            lObjPozycjaDokumentuCzynszowego.CenaBrutto = lObjSkladnikDlaLokalu.CenaBrutto
                            lObjDokumentCzynszowy.Pozycje.Add(lObjPozycjaDokumentuCzynszowego)
                        End If
                    End If
                End If
            Next lObjSkladnikDlaLokalu
            If lObjDokumentCzynszowy.Pozycje.Count > 0 Then
                lObjDokumentCzynszowy.BeginTrans()
                lRet = lObjDokumentCzynszowy.Save()
                If lRet.BResult Then
                    lObjDokumentCzynszowy.CommitTrans()
                Else
                    lObjDokumentCzynszowy.RollbackTrans()
                End If
            Else
                lRet = New CRet(True, "Brak składników.")
            End If
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        End Try
        lObjDokumentCzynszowy = Nothing
        Return lRet
    End Function

    ''' <summary>
    ''' Takes the flag from the payer covering lData; with no payer the result is No.
    ''' </summary>
    Public ReadOnly Property InneKontoWn(lData As Date) As CApp.YesNo
        Get
            Dim lRet As CApp.YesNo
            Dim lObjPlatnikLokalu As CPlatnikLokalu = Nothing
            lObjPlatnikLokalu = Platnik(lData)
            If Not IsNothing(lObjPlatnikLokalu) Then
                lRet = lObjPlatnikLokalu.InneKontoWn
            Else
                lRet = CApp.YesNo.No
            End If
            Return lRet
        End Get
    End Property

    ''' <summary>
    ''' Returns the payer's own account whether or not its InneKontoWn flag is set, and Nothing when
    ''' no payer covers lData.
    ''' </summary>
    Public Function GetInneKontoWn(lData As Date) As CKonto
        Dim lRet As CKonto = Nothing
        Dim lObjPlatnikLokalu As CPlatnikLokalu = Nothing
        lObjPlatnikLokalu = Platnik(lData)
        If Not IsNothing(lObjPlatnikLokalu) Then
            Return lObjPlatnikLokalu.GetKontoWn
        Else
            Return lRet
        End If
    End Function
    ''' <summary>
    ''' Returns the single account from GetInneKontoWn when there is one. Otherwise the list is
    ''' derived from the building's DekretySkladnikow, or is an empty Collection when no payer
    ''' covers lData.
    ''' </summary>
    Friend Function GetKontaWn(lData As Date) As Collection
        Dim lRet As New Collection
        Dim lColKontaWn As New Collection
        Dim lObjKontoWn As CKonto = Nothing
        lObjKontoWn = GetInneKontoWn(lData)

        If Not IsNothing(lObjKontoWn) Then
            lRet.Add(lObjKontoWn)
        Else
            Dim lObjPlatnikLokalu As CPlatnikLokalu = Nothing
            lObjPlatnikLokalu = Platnik(lData)
            If Not IsNothing(lObjPlatnikLokalu) Then
                lColKontaWn = Budynek.DekretySkladnikow.GetKontaWn()
                For Each lObjKontoWn In lColKontaWn
                    ' Accounts marked Slownikowe but not SlownikowePozycja get the payer's NrKonta
                    ' appended, so 201- and 15 give 201-15; all others are used as they are.
                    If lObjKontoWn.Slownikowe And Not lObjKontoWn.SlownikowePozycja Then
                        lRet.Add(New CKonto(lObjKontoWn.NrKonta & lObjPlatnikLokalu.Platnik.NrKonta, ""))
                    Else
                        lRet.Add(New CKonto(lObjKontoWn.NrKonta, ""))
                    End If
                Next lObjKontoWn
            End If
        End If
        Return lRet
    End Function

    ''' <summary>
    ''' Every off-book Wn account from the building gets the payer's NrKonta appended, with no check
    ''' on the account kind; no payer gives an empty Collection.
    ''' </summary>
    Friend Function GetKontaPozaWn(lData As Date) As Collection
        Dim lRet As New Collection
        Dim lColKontaPozaksiegoweWn As New Collection
        Dim lObjKontoPozaksiegowe As CKontoPozaksiegowe = Nothing
        Dim lObjPlatnikLokalu As CPlatnikLokalu = Nothing
        lObjPlatnikLokalu = Platnik(lData)
        If Not IsNothing(lObjPlatnikLokalu) Then
            lColKontaPozaksiegoweWn = Budynek.DekretySkladnikow.GetKontaPozaksiegoweWn()
            For Each lObjKontoPozaksiegowe In lColKontaPozaksiegoweWn
                lRet.Add(New CKontoPozaksiegowe(lObjKontoPozaksiegowe.NrKonta & lObjPlatnikLokalu.Platnik.NrKonta, ""))
            Next lObjKontoPozaksiegowe
        End If
        Return lRet
    End Function


    ''' <summary>
    ''' Looks up the payer entry for lObjPlatnik on lData. If that entry has InneKontoWn = Yes its
    ''' own account is used; otherwise the building's account for the component is used.
    ''' </summary>
    Friend Function GetKontoWn(lObjSkladnik As CSkladnik, lObjPlatnik As CPozycjaSlownika, lData As Date) As CKonto
        Dim lRet As CKonto = Nothing
        Dim lObjKonto As CKonto = Nothing
        Dim lObjPlatnikLokalu As CPlatnikLokalu = Nothing
        Dim lObjKontoWn As CKonto = Nothing
        lObjPlatnikLokalu = Platnicy.GetPlatnikLokalu(lObjPlatnik, lData)
        If Not IsNothing(lObjPlatnikLokalu) AndAlso lObjPlatnikLokalu.InneKontoWn = CApp.YesNo.Yes Then
            lObjKonto = lObjPlatnikLokalu.GetKontoWn
        Else
            lObjKonto = Budynek.GetKontoWn(lObjSkladnik)
        End If

        If Not IsNothing(lObjKonto) Then
            ' PozycjaSlownika and Zwykle accounts are returned as found. A Slownikowe account is
            ' resolved per payer through CKonto(Id, payer Id) and returned only if that gives an
            ' Id above 0. Any other type, or no account, yields Nothing.
            Select Case lObjKonto.TypKonta
                Case CBaseKonto.eTypKonta.PozycjaSlownika
                    lRet = lObjKonto
                Case CBaseKonto.eTypKonta.Slownikowe
                    lObjKonto = New CKonto(lObjKonto.Id, lObjPlatnik.Id)
                    If lObjKonto.Id > 0 Then
                        lRet = lObjKonto
                    End If
                Case CBaseKonto.eTypKonta.Zwykle
                    lRet = lObjKonto
            End Select
        End If
        Return lRet
    End Function

    ''' <summary>
    ''' Searches Skladniki in order by component Id; the first match wins, and Nothing means the
    ''' component is not assigned.
    ''' </summary>
    Public Function GetSkladnikDlaLokalu(lObjSkladnik As CSkladnik) As CSkladnikDlaLokalu
        Dim lObjSkladnikDlaLokalu As CSkladnikDlaLokalu = Nothing
        For Each lObjSkladnikDlaLokalu In Skladniki
            If lObjSkladnikDlaLokalu.Skladnik.Id = lObjSkladnik.Id Then
                Return lObjSkladnikDlaLokalu
            End If
        Next lObjSkladnikDlaLokalu
        Return Nothing
    End Function

    ''' <summary>
    ''' An account set on the record's item takes precedence. Only without one does the building's
    ''' account apply, with the same TypKonta handling as GetKontoWn.
    ''' </summary>
    Friend Function GetKontoMaNetto(lObjSkladnik As CSkladnik, lObjPlatnik As CPozycjaSlownika, lData As Date) As CKonto
        Dim lRet As CKonto = Nothing
        Dim lObjKonto As CKonto = Nothing
        Dim lObjSkladnikDlaLokalu As CSkladnikDlaLokalu = Nothing

        lObjSkladnikDlaLokalu = GetSkladnikDlaLokalu(lObjSkladnik)
        If Not IsNothing(lObjSkladnikDlaLokalu) Then
            If Not IsNothing(lObjSkladnikDlaLokalu.KontoMaNetto) Then
                lRet = lObjSkladnikDlaLokalu.KontoMaNetto
            End If
        End If
        If IsNothing(lRet) Then
            lObjKonto = Budynek.GetKontoMaNetto(lObjSkladnik)
            If Not IsNothing(lObjKonto) Then
                Select Case lObjKonto.TypKonta
                    Case CBaseKonto.eTypKonta.PozycjaSlownika
                        lRet = lObjKonto
                    Case CBaseKonto.eTypKonta.Slownikowe
                        lObjKonto = New CKonto(lObjKonto.Id, lObjPlatnik.Id)
                        If lObjKonto.Id > 0 Then
                            lRet = lObjKonto
                        End If
                    Case CBaseKonto.eTypKonta.Zwykle
                        lRet = lObjKonto
                End Select
            End If
        End If
        Return lRet
    End Function

    ''' <summary>
    ''' Only an item with both its own KontoMaNetto and a CechaZapisu gives a result. There is no
    ''' fallback to the building, so Nothing is a common result.
    ''' </summary>
    Friend Function GetCechaZapisuKontaMaNetto(lObjSkladnik As CSkladnik) As CCechaZapisu
        Dim lRet As CCechaZapisu = Nothing
        Dim lObjKonto As CKonto = Nothing
        Dim lObjSkladnikDlaLokalu As CSkladnikDlaLokalu = Nothing

        lObjSkladnikDlaLokalu = GetSkladnikDlaLokalu(lObjSkladnik)
        If Not IsNothing(lObjSkladnikDlaLokalu) Then
            If Not IsNothing(lObjSkladnikDlaLokalu.KontoMaNetto) And Not IsNothing(lObjSkladnikDlaLokalu.CechaZapisu) Then
                lRet = lObjSkladnikDlaLokalu.CechaZapisu
            End If
        End If
        Return lRet
    End Function

    ''' <summary>
    ''' These four lookups go straight to Budynek; without a Parent they query a new empty CBudynek.
    ''' </summary>
    Friend Function GetKontoMaVat(lObjSkladnik As CSkladnik, lObjStawkaVat As CStawkaVat) As CKonto
        Return Budynek.GetKontoMaVat(lObjSkladnik, lObjStawkaVat)
    End Function

    Friend Function GetKontoPozaksiegoweWn(lObjSkladnik As CSkladnik) As CKontoPozaksiegowe
        Return Budynek.GetKontoPozaksiegoweWn(lObjSkladnik)
    End Function

    Friend Function GetKontoPozaksiegoweNetto(lObjSkladnik As CSkladnik) As CKontoPozaksiegowe
        Return Budynek.GetKontoPozaksiegoweNetto(lObjSkladnik)
    End Function

    Friend Function GetKontoPozaksiegoweVat(lObjSkladnik As CSkladnik) As CKontoPozaksiegowe
        Return Budynek.GetKontoPozaksiegoweVat(lObjSkladnik)
    End Function
End Class
