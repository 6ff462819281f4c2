' Defines the abstract base for stored forms typed as VAT-7 or CIT 8. Each form persists its
' symbol, type, subtype and a month range in tbFormularze, and owns a tree of tabs, sections and
' fields reached through the lazily loaded Zakladki collection. Almost every field helper walks
' that tree tab by tab, section by section and field by field, matching on the field Symbol, to
' read, write, format for XML or feed report formulas. FillFormControls copies field values into
' the controls of the attached Form, and FillPolaFromForm copies them back; both find controls by
' a recursive name search, so the Form property must be set first. Derived classes supply field
' setup, calculation and report hooks, and they can use the protected queries that sum VAT
' register positions over the OkresOd to OkresDo range.
Imports System.Xml
Imports torlerel.PVXML

Public MustInherit Class CBaseFormularz
    Inherits CBaseDbObjectItem

    ''' <summary>
    ''' The numbers 0, 1, 3 and 12 are written to the TypOkresu column as they stand. Because they
    ''' are not consecutive, any new member needs an explicit value that collides with none of them.
    ''' </summary>
    Public Enum eTypOkresu
        Base = 0
        Miesiac = 1
        Kwartal = 3
        Rok = 12
    End Enum

    ''' <summary>
    ''' Passed through GetPoleXmlValue, where only date fields receive it. Every other field type
    ''' ignores the requested format.
    ''' </summary>
    Public Enum eXmlFormat
        XmlNone
        XmlText
        XmlDecimal
        XmlDecimal_0
        XmlDecimal_2
        XmlDecimal_4
        XmlInt
        XmlDateyyyy_MM_dd
        XmlDateTime
    End Enum

    ''' <summary>
    ''' Vat7 = 1 and Cit8 = 1000 are persisted in the Typ column. TypAsString maps only these two
    ''' values; Base maps to an empty string.
    ''' </summary>
    Public Enum eTyp
        Base = 0
        Vat7 = 1
        Cit8 = 1000
    End Enum

    ''' <summary>
    ''' Only Vat_7_17 has an explicit value. The members after it take consecutive values:
    ''' Vat_7_K_11 = 2, Vat_7_18 = 3, and so on up to Vat_7_K_17 = 14. Cit_8_21 then jumps to 1000.
    ''' The SubTyp column stores these numbers, so inserting a member inside the VAT block would
    ''' renumber every later member and mismatch rows already saved. New VAT members belong after
    ''' Vat_7_K_17.
    ''' </summary>
    Public Enum eSubTyp
        Base = 0

        'Vat-7
        Vat_7_17 = 1 'Do 2016
        Vat_7_K_11

        Vat_7_18 'Do 2016
        Vat_7_K_12

        Vat_7_19 'Od 2016
        Vat_7_K_13

        Vat_7_20 'Od 2019
        Vat_7_K_14

        Vat_7_21 'Od 2020, usunieta czesc oszczednosciowa
        Vat_7_K_15

        Vat_7_22 'Od 2022
        Vat_7_K_16

        Vat_7_23  'Od 2025
        Vat_7_K_17

        'CIT-8
        Cit_8_21 = 1000
    End Enum

    Protected mvarSymbol As String = ""
    ''' <summary>
    ''' TypOkresu, Typ and SubTyp stay Base (0) until FillObjectFromDb or a derived class assigns
    ''' them. SubTypAsString then returns an empty string and SubTypAsInt returns 0.
    ''' </summary>
    Protected mvarTypOkresu As eTypOkresu = eTypOkresu.Base
    Protected mvarTyp As eTyp = eTyp.Base
    Protected mvarSubTyp As eSubTyp = eSubTyp.Base
    Protected mvarReportName As String = "" ' Nazwa domyslnego raportu formularza
    ''' <summary>
    ''' Holds both ends of the form's period. FillObjectFromDb replaces both COkres objects.
    ''' SetSqlParams reads RokMiesiac from both ends and Id from OkresDo, so both must be set before
    ''' an insert or update.
    ''' </summary>
    Private mvarOkresOdDo As New COkresOdDo
    ''' <summary>
    ''' Created here with Me, then recreated by the Db constructor and again after every database
    ''' load. Each time it starts unfilled, and the Zakladki property fills it on first use.
    ''' </summary>
    Protected mvarZakladki As New CZakladkiFormularza(Me)
    Protected mvarForm As Form = Nothing ' Formularz do wyswietlania pol, jesli NULL to nie wyswietla formularza
    ''' <summary>
    ''' FillFormControls sets this to True for the whole of its loop and back to False at the end.
    ''' Control handlers can read it to tell programmatic filling apart from user edits.
    ''' </summary>
    Public BFill As Boolean = False         'Zmienna okresla czy formularz jest w trakcie wypelniania - True bez wywolania obliczen
    ''' <summary>
    ''' Raised through OnErrorEvent. SetPoleValue raises it once for each field whose new value
    ''' fails to convert.
    ''' </summary>
    Public Event ErrorEvent(ByVal lObjRet As CRet)

    ''' <summary>
    ''' Field descriptions keyed by field name, filled through AddOpisPola. A default
    ''' NameValueCollection compares keys without regard to case.
    ''' </summary>
    Private mvarOpisyPol As New System.Collections.Specialized.NameValueCollection

    ''' <summary>
    ''' These four members are not called anywhere in this class. When they run depends entirely on
    ''' the callers of the derived form.
    ''' </summary>
    Friend MustOverride Function ReportObject() As CBaseReport
    Friend MustOverride Function PreparePola() As CRet

    Friend MustOverride Function Oblicz() As CRet
    Friend MustOverride Function Przelicz() As CRet

    ''' <summary>
    ''' Calls the overridable FillCollOpisyPol from the base constructor. In .NET the derived
    ''' override therefore runs before the derived class's own field initializers and constructor
    ''' body. It can rely on mvarOpisyPol, which is ready because base field initializers run first,
    ''' but not on derived fields.
    ''' </summary>
    Friend Sub New()
        Call FillCollOpisyPol()
    End Sub

    ''' <summary>
    ''' Assigns mvarDb after the parameterless constructor has run. It then rebuilds the tab
    ''' collection, because the one made by the field initializer was created before the database
    ''' was known.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        mvarDb = lObjDb
        mvarZakladki = New CZakladkiFormularza(Me)
    End Sub

    ''' <summary>
    ''' Maps each VAT-7 and VAT-7K subtype to its display label. Base and Cit_8_21 match no case and
    ''' return an empty string.
    ''' </summary>
    Public Function SubTypAsString() As String
        Dim cRet As String = ""

        Select Case mvarSubTyp
            Case eSubTyp.Vat_7_17 : cRet = "VAT-7 (17)"
            Case eSubTyp.Vat_7_18 : cRet = "VAT-7 (18)"
            Case eSubTyp.Vat_7_19 : cRet = "VAT-7 (19)"
            Case eSubTyp.Vat_7_20 : cRet = "VAT-7 (20)"
            Case eSubTyp.Vat_7_21 : cRet = "VAT-7 (21)"
            Case eSubTyp.Vat_7_22 : cRet = "VAT-7 (22)"
            Case eSubTyp.Vat_7_23 : cRet = "VAT-7 (23)"

            Case eSubTyp.Vat_7_K_11 : cRet = "VAT-7K (11)"
            Case eSubTyp.Vat_7_K_12 : cRet = "VAT-7K (12)"
            Case eSubTyp.Vat_7_K_13 : cRet = "VAT-7K (13)"
            Case eSubTyp.Vat_7_K_14 : cRet = "VAT-7K (14)"
            Case eSubTyp.Vat_7_K_15 : cRet = "VAT-7K (15)"
            Case eSubTyp.Vat_7_K_16 : cRet = "VAT-7K (16)"
            Case eSubTyp.Vat_7_K_17 : cRet = "VAT-7K (17)"
        End Select
        Return cRet
    End Function

    ''' <summary>
    ''' Only the four newest subtypes produce a number. For example, Vat_7_K_16 returns 16, while
    ''' Vat_7_21 or any older or CIT subtype returns 0.
    ''' </summary>
    Public Function SubTypAsInt() As Integer
        Select Case mvarSubTyp
            Case eSubTyp.Vat_7_22 : Return 22
            Case eSubTyp.Vat_7_23 : Return 23
            Case eSubTyp.Vat_7_K_16 : Return 16
            Case eSubTyp.Vat_7_K_17 : Return 17
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Always builds a new CReportFormularz bound to this form. It does not go through the abstract
    ''' ReportObject.
    ''' </summary>
    Public Function GetDefaultReportObject() As CBaseReport
        Dim cRet As CBaseReport = Nothing
        cRet = New CReportFormularz(Me)
        Return cRet
    End Function

    ''' <summary>
    ''' The base version returns Nothing. Overrides can supply a StringCollection instead.
    ''' </summary>
    Public Overridable Function GetDefaultReportWhereItemsPola() As System.Collections.Specialized.StringCollection
        Dim cRet As System.Collections.Specialized.StringCollection = Nothing
        Return cRet
    End Function

    ''' <summary>
    ''' Writes the document from GetAsXmlDocument to the given path and reports the outcome as a
    ''' CRet. The result does not depend on AllowExportAsXmlFile; the export is refused only when
    ''' the document comes back as Nothing.
    ''' </summary>
    Public Function ExportAsXmlFile(ByVal lStrFileNameAndPath As String) As CRet
        Dim cRet As New CRet

        If cRet.BResult = True Then
            ' GetAsXmlDocument is called outside the Try, so an exception it throws reaches the
            ' caller unchanged. Only a failure of Save, such as an invalid path or denied access,
            ' is turned into a failed CRet carrying the exception message.
            Dim cObjXmlDoc As XmlDocument = GetAsXmlDocument()
            Try
                If IsNothing(cObjXmlDoc) Then Return New CRet(False, "Ten formularz nie oferuje funkcji eksportu!")
                cObjXmlDoc.Save(lStrFileNameAndPath)
            Catch ex As Exception
                cRet = New CRet(False, ex.Message)
            End Try
        End If

        Return cRet
    End Function

    ''' <summary>
    ''' Hook called by SetPoleValue, only for Wybor1 fields and only after the new value has been
    ''' stored. The base version does nothing.
    ''' </summary>
    Public Overridable Sub OnChkBoxCheckedChanged(ByVal lStrSymbol As String, ByVal lValue As CApp.YesNo)
        'Nadpisac i uzupelnic odpowiednimi akcjami
    End Sub

    ''' <summary>
    ''' Hook run from the constructor. Overrides are expected to register descriptions here through
    ''' AddOpisPola.
    ''' </summary>
    Protected Overridable Sub FillCollOpisyPol()
        'Nadpisac i uzupelnic odpowiednimi akcjami
    End Sub

    ''' <summary>
    ''' Truncates the description to 255 characters, so a 300-character text keeps its first 255.
    ''' Adding an existing key appends a second value instead of replacing the first, and
    ''' GetOpisPola then returns both joined by a comma. Any exception is swallowed silently.
    ''' </summary>
    Protected Sub AddOpisPola(ByVal lStrFieldName As String, ByVal lStrOpis As String)
        Try
            mvarOpisyPol.Add(lStrFieldName, Left(lStrOpis, 255))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The NameValueCollection indexer returns Nothing for an absent key rather than throwing. An
    ''' unknown field name therefore yields Nothing, and the empty-string fallback is reached only
    ''' when an exception occurs.
    ''' </summary>
    Public Function GetOpisPola(ByVal lStrFieldName As String) As String
        Try
            Return mvarOpisyPol(lStrFieldName)
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' The base version reports False. Derived forms that build an XML document override it.
    ''' </summary>
    Public Overridable Function AllowExportAsXmlFile() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The base version returns Nothing, which makes ExportAsXmlFile return the "no export" failure
    ''' message.
    ''' </summary>
    Protected Overridable Function GetAsXmlDocument() As XmlDocument
        Return Nothing
    End Function

    Protected Overridable Function GetAsXmlElement() As XmlElement
        Return Nothing
    End Function

    ''' <summary>
    ''' The base version leaves the ByRef element untouched and returns a failed CRet naming the
    ''' missing override.
    ''' </summary>
    Public Overridable Function GetAsPVXmlElement(ByRef lObjRetXmlElement As CBaseXmlElement) As CRet
        'Nadpisac i uzupelnic odpowiednimi akcjami
        Return New CRet(False, "Brak nadpisanej funkcji GetAsPVXmlElement!")
    End Function

    Protected Overrides Function TableName() As String
        Return "tbFormularze"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CBaseFormularz"
    End Function

    ''' <summary>
    ''' Prefixes the inherited Nazwa with a fixed label.
    ''' </summary>
    Public Overrides Function FriendName() As String
        Return "Formularz: " & Nazwa
    End Function

    ''' <summary>
    ''' Appends seven column names after the base class's columns. Each one has a same-named
    ''' parameter in SetSqlParams, so adding a column means adding both.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("Symbol")
        lTbFields.Add("TypOkresu")
        lTbFields.Add("Typ")
        lTbFields.Add("SubTyp")
        lTbFields.Add("RokMiesiacOd")
        lTbFields.Add("RokMiesiacDo")
        lTbFields.Add("IdOkresu")
    End Sub

    ''' <summary>
    ''' Row values are converted implicitly into the string and enum fields. A DBNull in any of
    ''' these columns fails that conversion.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        mvarSymbol = lObjRow("Symbol")
        mvarTypOkresu = lObjRow("TypOkresu")
        mvarTyp = lObjRow("Typ")
        mvarSubTyp = lObjRow("SubTyp")
        ' Only the stored RokMiesiac values are restored, each into a fresh COkres created with
        ' this object's Db. The IdOkresu column is not read back here.
        mvarOkresOdDo.OkresOd = New COkres(Db)
        mvarOkresOdDo.OkresOd.FillRokMiesiac(lObjRow("RokMiesiacOd"))
        mvarOkresOdDo.OkresDo = New COkres(Db)
        mvarOkresOdDo.OkresDo.FillRokMiesiac(lObjRow("RokMiesiacDo"))

        ' A new, unfilled collection makes the next Zakladki access load the tabs of the record
        ' just read. Without it, tabs left over from an earlier state would be kept.
        mvarZakladki = New CZakladkiFormularza(Me)
    End Sub

    ''' <summary>
    ''' Adds parameters only for insert and update. Other command types get only what the base class
    ''' adds.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Symbol", mvarSymbol))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypOkresu", mvarTypOkresu))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Typ", mvarTyp))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@SubTyp", mvarSubTyp))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@RokMiesiacOd", mvarOkresOdDo.OkresOd.RokMiesiac))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@RokMiesiacDo", mvarOkresOdDo.OkresDo.RokMiesiac))
                ' IdOkresu is taken from the end period, OkresDo, not from OkresOd.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdOkresu", mvarOkresOdDo.OkresDo.Id))
        End Select
    End Sub

    ''' <summary>
    ''' For insert and update this does nothing. For delete it empties the tab collection and saves
    ''' it, returning the result of that Save.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        Dim cRet As New CRet

        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate

            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
                If cRet.BResult = True Then
                    ' Reading Zakladki first fills the collection if needed, so Clear acts on the
                    ' tabs that are actually stored.
                    Zakladki.Clear()
                    cRet = Zakladki.Save()
                End If
        End Select

        Return cRet
    End Function


    ''' <summary>
    ''' After an insert or update, saves the tab collection with this form as its parent. The result
    ''' of that Save becomes the result of the update.
    ''' </summary>
    Protected Overrides Function AfterUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        Dim cRet As New CRet

        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                'Jesli sa jeszcze puste zakladki to je tworzymy LUB jesli sa jakies zmiany
                If cRet.BResult = True Then
                    ' Reading Zakladki can trigger a lazy fill. A form with no tabs and no pending
                    ' deletions skips the Save entirely.
                    If (Zakladki.Count > 0 Or Zakladki.DeletedItems.Count > 0) Then
                        ' Parent is set again to this form just before Save, so the tabs are saved
                        ' against the instance that was just written.
                        Zakladki.Parent = Me
                        cRet = Zakladki.Save()
                    End If
                End If
        End Select

        Return cRet
    End Function

    ''' <summary>
    ''' Lets derived classes raise ErrorEvent, which they cannot raise directly.
    ''' </summary>
    Protected Sub OnErrorEvent(lObjRet As CRet)
        RaiseEvent ErrorEvent(lObjRet)
    End Sub

    Public ReadOnly Property Typ() As eTyp
        Get
            Return mvarTyp
        End Get
    End Property

    ''' <summary>
    ''' Shared, so it works without an instance. Base and any unmapped value return an empty string.
    ''' </summary>
    Public Shared Function TypAsString(lTyp As eTyp) As String
        Dim cRet As String = ""

        Select Case lTyp
            Case eTyp.Vat7 : cRet = "VAT-7"
            Case eTyp.Cit8 : cRet = "CIT 8"
        End Select

        Return cRet
    End Function

    'Odczytuje sume wartości sprzedaży krajowej z Rejestrow sprzedaży
    Protected Function GetWrSprzDokumentyVat(ByRef lDecWrNetto As Decimal, ByRef lDecWrVat As Decimal, ByVal lTypPtu As CStawkaVat.eTypPtu, ByVal lTypPod As CTypVat.eTypPod, ByVal lProcentVat01 As Decimal, Optional ByVal lProcentVat02 As Decimal = -1, Optional ByVal lObjCollWhereItems As System.Collections.Specialized.StringCollection = Nothing) As CRet
        Dim cRet As New CRet
        Dim cTable As DataTable = Nothing
        Dim cCmd As CSqlCommand = Nothing

        ' Both outputs are zeroed first, so the failure path still leaves them at 0.
        lDecWrNetto = 0
        lDecWrVat = 0

        'Odczyt podstawki opodatkowania E6
        cCmd = New CSqlCommand
        ' An aggregate without GROUP BY returns one row even when nothing matches, and ISNULL
        ' turns an empty SUM into 0. A period with no positions therefore yields a row of zeros
        ' rather than the else branch.
        cCmd.Command = "SELECT" & _
                            " ISNULL(SUM(tbPozycjeDokumentowVat.WrNetto), 0) AS WrNetto," & _
                            " ISNULL(SUM(tbPozycjeDokumentowVat.WrVat), 0) AS WrVat "
        cCmd.From = "FROM " & _
                            " tbPozycjeDokumentowVat" & _
                            " INNER JOIN tbDokumentyVat ON tbPozycjeDokumentowVat.IdDokumentuVat = tbDokumentyVat.Id" & _
                            " INNER JOIN tbOkresy ON tbPozycjeDokumentowVat.IdOkresu = tbOkresy.Id" & _
                            " INNER JOIN tbStawkiVat ON tbPozycjeDokumentowVat.IdStawkiVat = tbStawkiVat.Id" & _
                            " INNER JOIN tbTypyVat ON tbPozycjeDokumentowVat.IdTypuVat = tbTypyVat.Id" & _
                            " INNER JOIN tbRejestryVat ON tbDokumentyVat.IdRejestruVat = tbRejestryVat.Id"
        'Separator
        cCmd.WhereItems.Add("tbRejestryVat.Rodzaj = " & CInt(CRejestrVat.eRodzajVat.Sprzedaz))
        ' The range is inclusive at both ends and compares the numeric RokMiesiac values of
        ' OkresOd and OkresDo as they are at call time.
        cCmd.WhereItems.Add("tbOkresy.RokMiesiac >= " & OkresOd.RokMiesiac & " AND tbOkresy.RokMiesiac <= " & OkresDo.RokMiesiac)
        cCmd.WhereItems.Add("tbTypyVat.TypPod = " & lTypPod)
        ' eTypPtu.Any disables the TypPtu filter and sums every PTU type.
        If lTypPtu <> CStawkaVat.eTypPtu.Any Then
            cCmd.WhereItems.Add("tbStawkiVat.TypPtu = " & lTypPtu)
        End If

        ' A negative first rate disables rate filtering. Otherwise the second rate either
        ' duplicates the first for a single rate or adds an OR alternative when it is non-negative
        ' and different.
        If lProcentVat01 >= 0 Then
            If lProcentVat02 = lProcentVat01 Then
                cCmd.WhereItems.Add("tbStawkiVat.Stawka = " & lProcentVat01)
            ElseIf lProcentVat02 <> lProcentVat01 And lProcentVat02 >= 0 Then
                cCmd.WhereItems.Add("(tbStawkiVat.Stawka = " & lProcentVat01 & " OR " & "tbStawkiVat.Stawka = " & lProcentVat02 & ")")
            End If
        End If

        ' Extra conditions from the caller are added to WhereItems as written, as raw SQL text.
        If IsNothing(lObjCollWhereItems) = False Then
            For Each cWhereItem As String In lObjCollWhereItems
                cCmd.WhereItems.Add(cWhereItem)
            Next

        End If

        ' The query runs through ObjApp.Db, not through this object's own Db.
        cTable = ObjApp.Db.GetDataTable(cCmd)
        If cTable.Rows.Count > 0 Then
            lDecWrNetto = CDec(cTable.Rows(0).Item("WrNetto"))
            lDecWrVat = CDec(cTable.Rows(0).Item("WrVat"))
        Else
            ' The message text is the same whatever filters were applied.
            cRet = New CRet(False, "SprzKrajowaZw - brak wartości")
        End If

        Return cRet
    End Function

    'Odczytuje sume wartości zakupu z Rejestrow zakupu
    Protected Function GetWrZakDokumentyVat(ByRef lDecWrNetto As Decimal, ByRef lDecWrVat As Decimal, ByVal lTypPtu As CStawkaVat.eTypPtu, ByVal lTypPod As CTypVat.eTypPod, ByVal lProcentVat01 As Decimal, Optional ByVal lProcentVat02 As Decimal = -1) As CRet
        Dim cRet As New CRet
        Dim cTable As DataTable = Nothing
        Dim cCmd As CSqlCommand = Nothing
        Dim cRow As DataRow = Nothing

        lDecWrNetto = 0
        lDecWrVat = 0

        'Odczyt podstawki opodatkowania E6
        cCmd = New CSqlCommand
        cCmd.Command = "SELECT" & _
                            " ISNULL(SUM(tbPozycjeDokumentowVat.WrNettoDoOdliczenia), 0) AS WrNetto," & _
                            " ISNULL(SUM(tbPozycjeDokumentowVat.WrVatDoOdliczenia), 0) AS WrVat"
        cCmd.From = "FROM " & _
                            " tbPozycjeDokumentowVat" & _
                            " INNER JOIN tbDokumentyVat ON tbPozycjeDokumentowVat.IdDokumentuVat = tbDokumentyVat.Id" & _
                            " INNER JOIN tbOkresy ON tbPozycjeDokumentowVat.IdOkresu = tbOkresy.Id" & _
                            " INNER JOIN tbStawkiVat ON tbPozycjeDokumentowVat.IdStawkiVat = tbStawkiVat.Id" & _
                            " INNER JOIN tbTypyVat ON tbPozycjeDokumentowVat.IdTypuVat = tbTypyVat.Id" & _
                            " INNER JOIN tbRejestryVat ON tbDokumentyVat.IdRejestruVat = tbRejestryVat.Id"
        'Separator
        cCmd.WhereItems.Add("tbRejestryVat.Rodzaj = " & CInt(CRejestrVat.eRodzajVat.Zakup))
        cCmd.WhereItems.Add("tbOkresy.RokMiesiac >= " & OkresOd.RokMiesiac & " AND tbOkresy.RokMiesiac <= " & OkresDo.RokMiesiac)
        cCmd.WhereItems.Add("tbTypyVat.TypPod = " & lTypPod)
        If lTypPtu <> CStawkaVat.eTypPtu.Any Then
            cCmd.WhereItems.Add("tbStawkiVat.TypPtu = " & lTypPtu)
        End If

        If lProcentVat01 >= 0 Then
            If lProcentVat02 = lProcentVat01 Then
                cCmd.WhereItems.Add("tbStawkiVat.Stawka = " & lProcentVat01)
            ElseIf lProcentVat02 <> lProcentVat01 And lProcentVat02 >= 0 Then
                cCmd.WhereItems.Add("(tbStawkiVat.Stawka = " & lProcentVat01 & " OR " & "tbStawkiVat.Stawka = " & lProcentVat02 & ")")
            End If
        End If

        cTable = ObjApp.Db.GetDataTable(cCmd)
        If cTable.Rows.Count > 0 Then
            ' Because the outputs were zeroed above, += here gives the same result as plain
            ' assignment.
            lDecWrNetto += CDec(cTable.Rows(0).Item("WrNetto"))
            lDecWrVat += CDec(cTable.Rows(0).Item("WrVat"))
        Else
            cRet = New CRet(False, "Zakupy - brak wartości")
        End If

        Return cRet
    End Function

    ''' <summary>
    ''' Same pattern applied to the Inne register kind. It sums WrNetto and WrVat like the sales
    ''' query, but accepts no extra conditions.
    ''' </summary>
    Protected Function GetWrInneDokumentyVat(ByRef lDecWrNetto As Decimal, ByRef lDecWrVat As Decimal, ByVal lTypPtu As CStawkaVat.eTypPtu, ByVal lTypPod As CTypVat.eTypPod, ByVal lProcentVat01 As Decimal, Optional ByVal lProcentVat02 As Decimal = -1) As CRet
        Dim cRet As New CRet
        Dim cTable As DataTable = Nothing
        Dim cCmd As CSqlCommand = Nothing
        Dim cRow As DataRow = Nothing

        lDecWrNetto = 0
        lDecWrVat = 0

        'Odczyt podstawki opodatkowania E6
        cCmd = New CSqlCommand
        cCmd.Command = "SELECT" & _
                            " ISNULL(SUM(tbPozycjeDokumentowVat.WrNetto), 0) AS WrNetto," & _
                            " ISNULL(SUM(tbPozycjeDokumentowVat.WrVat), 0) AS WrVat"
        cCmd.From = "FROM " & _
                            " tbPozycjeDokumentowVat" & _
                            " INNER JOIN tbDokumentyVat ON tbPozycjeDokumentowVat.IdDokumentuVat = tbDokumentyVat.Id" & _
                            " INNER JOIN tbOkresy ON tbPozycjeDokumentowVat.IdOkresu = tbOkresy.Id" & _
                            " INNER JOIN tbStawkiVat ON tbPozycjeDokumentowVat.IdStawkiVat = tbStawkiVat.Id" & _
                            " INNER JOIN tbTypyVat ON tbPozycjeDokumentowVat.IdTypuVat = tbTypyVat.Id" & _
                            " INNER JOIN tbRejestryVat ON tbDokumentyVat.IdRejestruVat = tbRejestryVat.Id"
        'Separator
        cCmd.WhereItems.Add("tbRejestryVat.Rodzaj = " & CInt(CRejestrVat.eRodzajVat.Inne))
        cCmd.WhereItems.Add("tbOkresy.RokMiesiac >= " & OkresOd.RokMiesiac & " AND tbOkresy.RokMiesiac <= " & OkresDo.RokMiesiac)
        cCmd.WhereItems.Add("tbTypyVat.TypPod = " & lTypPod)
        If lTypPtu <> CStawkaVat.eTypPtu.Any Then
            cCmd.WhereItems.Add("tbStawkiVat.TypPtu = " & lTypPtu)
        End If

        If lProcentVat01 >= 0 Then
            If lProcentVat02 = lProcentVat01 Then
                cCmd.WhereItems.Add("tbStawkiVat.Stawka = " & lProcentVat01)
            ElseIf lProcentVat02 <> lProcentVat01 And lProcentVat02 >= 0 Then
                cCmd.WhereItems.Add("(tbStawkiVat.Stawka = " & lProcentVat01 & " OR " & "tbStawkiVat.Stawka = " & lProcentVat02 & ")")
            End If
        End If

        cTable = ObjApp.Db.GetDataTable(cCmd)
        If cTable.Rows.Count > 0 Then
            lDecWrNetto += CDec(cTable.Rows(0).Item("WrNetto"))
            lDecWrVat += CDec(cTable.Rows(0).Item("WrVat"))
        Else
            cRet = New CRet(False, "Inne - brak wartości")
        End If

        Return cRet
    End Function

    ''' <summary>
    ''' Returns Yes if any rent document or any sales document with Mpp set to Yes falls in the
    ''' form's month range, and No otherwise. TOP 1 limits each query to existence only.
    ''' </summary>
    Protected Function BylMpp() As CApp.YesNo
        Dim cCmd As CSqlCommand = Nothing
        Dim cTable As DataTable = Nothing

        'Sprawdzenie czy byly sprzedaze i czynsze z mpp w dokumentach i zaksięgowane
        'Czynsze
        cCmd = New CSqlCommand
        cCmd.Command = "SELECT" & _
                            " TOP 1 tbDokumentyCzynszowe.Id"
        cCmd.From = "FROM" & _
                            " tbDokumentyCzynszowe INNER JOIN" & _
                            " tbOkresy ON tbDokumentyCzynszowe.IdOkresu = tbOkresy.Id"
        'Separator
        cCmd.WhereItems.Add("Mpp = " & CInt(CApp.YesNo.Yes))
        cCmd.WhereItems.Add("tbOkresy.RokMiesiac >= " & OkresOd.RokMiesiac & " AND tbOkresy.RokMiesiac <= " & OkresDo.RokMiesiac)

        cTable = ObjApp.Db.GetDataTable(cCmd)
        ' A Nothing table is treated like an empty one, so a failed query counts as "not found".
        If IsNothing(cTable) = False AndAlso cTable.Rows.Count > 0 Then
            Return CApp.YesNo.Yes
        Else
            'Sprzedaz
            cCmd = New CSqlCommand
            cCmd.Command = "SELECT" & _
                                " TOP 1 tbDokumentySprzedazy.Id"
            cCmd.From = "FROM" & _
                                " tbDokumentySprzedazy INNER JOIN" & _
                                " tbOkresy ON tbDokumentySprzedazy.IdOkresu = tbOkresy.Id"
            'Separator
            cCmd.WhereItems.Add("Mpp = " & CInt(CApp.YesNo.Yes))
            cCmd.WhereItems.Add("tbOkresy.RokMiesiac >= " & OkresOd.RokMiesiac & " AND tbOkresy.RokMiesiac <= " & OkresDo.RokMiesiac)

            cTable = ObjApp.Db.GetDataTable(cCmd)
            If IsNothing(cTable) = False AndAlso cTable.Rows.Count > 0 Then
                Return CApp.YesNo.Yes
            Else
                Return CApp.YesNo.No
            End If
        End If
    End Function

    ''' <summary>
    ''' Exposes mvarReportName, which derived classes set.
    ''' </summary>
    Friend ReadOnly Property ReportName() As String
        Get
            Return mvarReportName
        End Get
    End Property

    ''' <summary>
    ''' Must be set before FillPolaFromForm, FillFormControls or FillChkControls, because GetControl
    ''' begins its search by reading this control's Name.
    ''' </summary>
    Friend Property Form() As Form
        Get
            Return mvarForm
        End Get
        Set(ByVal value As Form)
            mvarForm = value
        End Set
    End Property

    ''' <summary>
    ''' Fills the collection on first access and whenever Filled is False, so every tree walk in
    ''' this class works on loaded tabs.
    ''' </summary>
    Friend ReadOnly Property Zakladki() As CZakladkiFormularza
        Get
            If mvarZakladki.Filled = False Then
                mvarZakladki.FillCollection(False)
            End If
            Return mvarZakladki
        End Get
    End Property

    Friend Property TypOkresu() As eTypOkresu
        Get
            Return mvarTypOkresu
        End Get
        Set(ByVal value As eTypOkresu)
            mvarTypOkresu = value
        End Set
    End Property

    ''' <summary>
    ''' OkresOd and OkresDo replace the COkres objects held in mvarOkresOdDo. The VAT queries and
    ''' BylMpp read their RokMiesiac values at the moment they run.
    ''' </summary>
    Friend Property OkresOd() As COkres
        Get
            Return mvarOkresOdDo.OkresOd
        End Get
        Set(ByVal value As COkres)
            mvarOkresOdDo.OkresOd = value
        End Set
    End Property

    Friend Property OkresDo() As COkres
        Get
            Return mvarOkresOdDo.OkresDo
        End Get
        Set(ByVal value As COkres)
            mvarOkresOdDo.OkresDo = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the first field with a matching Symbol, in tab, section, field order, or Nothing if
    ''' none matches.
    ''' </summary>
    Friend Function GetPole(ByVal lStrSymbol As String) As CBasePoleFormularza
        Dim cZakladka As CZakladkaFormularza = Nothing
        Dim cSekcja As CSekcjaFormularza = Nothing
        Dim cPole As CBasePoleFormularza = Nothing

        For Each cZakladka In Zakladki
            For Each cSekcja In cZakladka.Sekcje
                For Each cPole In cSekcja.Pola
                    If cPole.Symbol = lStrSymbol Then
                        Return cPole
                    End If
                Next
            Next
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Keeps scanning after a match, so with duplicate symbols the last matching field wins. An
    ''' unknown symbol returns an empty string. Only Date fields receive lXmlFormat; every other
    ''' type uses its own XmlValue.
    ''' </summary>
    Public Function GetPoleXmlValue(ByVal lStrSymbol As String, Optional ByVal lXmlFormat As eXmlFormat = eXmlFormat.XmlNone) As String
        Dim cRet As String = ""
        Dim cZakladka As CZakladkaFormularza = Nothing
        Dim cSekcja As CSekcjaFormularza = Nothing
        Dim cPole As CBasePoleFormularza = Nothing

        For Each cZakladka In Zakladki
            For Each cSekcja In cZakladka.Sekcje
                For Each cPole In cSekcja.Pola
                    If cPole.Symbol = lStrSymbol Then
                        'switch case - na podstawie cPole.Typ wrzuca wartosc do zmiennej zwracanej
                        Select Case cPole.Typ
                            Case CBasePoleFormularza.eTyp.Date : cRet = CType(cPole, CPoleFormularzaDate).XmlValue(lXmlFormat)
                            Case CBasePoleFormularza.eTyp.Decimal : cRet = CType(cPole, CPoleFormularzaDec).XmlValue()
                            Case CBasePoleFormularza.eTyp.Integer : cRet = CType(cPole, CPoleFormularzaInt).XmlValue()
                            Case CBasePoleFormularza.eTyp.IntText : cRet = CType(cPole, CPoleFormularzaIntText).XmlValue()
                            Case CBasePoleFormularza.eTyp.Label : cRet = CType(cPole, CPoleFormularzaLabel).XmlValue()
                            Case CBasePoleFormularza.eTyp.Text : cRet = CType(cPole, CPoleFormularzaText).XmlValue()
                            Case CBasePoleFormularza.eTyp.TextLabel : cRet = CType(cPole, CPoleFormularzaTextLabel).XmlValue()
                            Case CBasePoleFormularza.eTyp.YesNo : cRet = CType(cPole, CPoleFormularzaYesNo).XmlValue()
                            Case CBasePoleFormularza.eTyp.Wybor1 : cRet = CType(cPole, CPoleFormularzaWybor1).XmlValue()
                            Case CBasePoleFormularza.eTyp.YesNoRb : cRet = CType(cPole, CPoleFormularzaYesNoRb).XmlValue()
                        End Select
                    End If
                Next
            Next
        Next

        Return cRet
    End Function

    ''' <summary>
    ''' Same walk as GetPoleXmlValue: the last match wins and an unknown symbol gives an empty
    ''' string. Each typed Value is converted implicitly to a string.
    ''' </summary>
    Friend Function GetPoleValue(ByVal lStrSymbol As String) As String
        Dim cZakladka As CZakladkaFormularza = Nothing
        Dim cSekcja As CSekcjaFormularza = Nothing
        Dim cPole As CBasePoleFormularza = Nothing
        Dim cRet As String = ""

        For Each cZakladka In Zakladki
            For Each cSekcja In cZakladka.Sekcje
                For Each cPole In cSekcja.Pola
                    If cPole.Symbol = lStrSymbol Then
                        'switch case - na podstawie cPole.Typ wrzuca wartosc do zmiennej zwracanej
                        Select Case cPole.Typ
                            Case CBasePoleFormularza.eTyp.Date : cRet = CType(cPole, CPoleFormularzaDate).Value
                            Case CBasePoleFormularza.eTyp.Decimal : cRet = CType(cPole, CPoleFormularzaDec).Value
                            Case CBasePoleFormularza.eTyp.Integer : cRet = CType(cPole, CPoleFormularzaInt).Value
                            Case CBasePoleFormularza.eTyp.IntText : cRet = CType(cPole, CPoleFormularzaIntText).Value
                            Case CBasePoleFormularza.eTyp.Label : cRet = CType(cPole, CPoleFormularzaLabel).Value
                            Case CBasePoleFormularza.eTyp.Text : cRet = CType(cPole, CPoleFormularzaText).Value
                            Case CBasePoleFormularza.eTyp.TextLabel : cRet = CType(cPole, CPoleFormularzaTextLabel).Value
                            Case CBasePoleFormularza.eTyp.YesNo : cRet = CType(cPole, CPoleFormularzaYesNo).Value
                            Case CBasePoleFormularza.eTyp.Wybor1 : cRet = CType(cPole, CPoleFormularzaWybor1).Value
                            Case CBasePoleFormularza.eTyp.YesNoRb : cRet = CType(cPole, CPoleFormularzaYesNoRb).Value
                        End Select
                    End If
                Next
            Next
        Next

        Return cRet
    End Function

    ''' <summary>
    ''' Returns at the first matching Decimal or Integer field. A match of any other type is skipped
    ''' and the search continues, and if nothing qualifies the result is 0.
    ''' </summary>
    Friend Function GetPoleValueInt(ByVal lStrSymbol As String) As Integer
        Dim cZakladka As CZakladkaFormularza = Nothing
        Dim cSekcja As CSekcjaFormularza = Nothing
        Dim cPole As CBasePoleFormularza = Nothing
        Dim cRet As Integer = 0

        For Each cZakladka In Zakladki
            For Each cSekcja In cZakladka.Sekcje
                For Each cPole In cSekcja.Pola
                    If cPole.Symbol = lStrSymbol Then
                        Select Case cPole.Typ
                            Case CBasePoleFormularza.eTyp.Decimal
                                ' The decimal goes through PVToDecimal with 0 decimals before
                                ' Convert.ToInt32.
                                Return System.Convert.ToInt32(PVToDecimal(CType(cPole, CPoleFormularzaDec).Value, 0))
                            Case CBasePoleFormularza.eTyp.Integer : Return CType(cPole, CPoleFormularzaInt).Value
                        End Select
                    End If
                Next
            Next
        Next

        Return cRet
    End Function

    ''' <summary>
    ''' Like GetPoleValueInt, but it returns PVToDecimal with 2 decimals for Decimal and Integer
    ''' fields, and 0 when no such field matches.
    ''' </summary>
    Friend Function GetPoleValueDec(ByVal lStrSymbol As String) As Decimal
        Dim cZakladka As CZakladkaFormularza = Nothing
        Dim cSekcja As CSekcjaFormularza = Nothing
        Dim cPole As CBasePoleFormularza = Nothing
        Dim cRet As Decimal = 0

        For Each cZakladka In Zakladki
            For Each cSekcja In cZakladka.Sekcje
                For Each cPole In cSekcja.Pola
                    If cPole.Symbol = lStrSymbol Then
                        'switch case - na podstawie cPole.Typ wrzuca wartosc do zmiennej zwracanej
                        Select Case cPole.Typ
                            Case CBasePoleFormularza.eTyp.Decimal : Return PVToDecimal(CType(cPole, CPoleFormularzaDec).Value, 2)
                            Case CBasePoleFormularza.eTyp.Integer : Return PVToDecimal(CType(cPole, CPoleFormularzaInt).Value, 2)
                        End Select
                    End If
                Next
            Next
        Next

        Return cRet
    End Function

    ''' <summary>
    ''' Stores a string value into every field with the given symbol, converting it by field type.
    ''' Matching does not stop at the first field, so duplicate symbols all receive the value. A
    ''' conversion error sets a failed CRet and raises ErrorEvent, but the loop continues, so the
    ''' returned CRet reflects the last failure. Label fields can be written here even though the
    ''' form helpers skip them.
    ''' </summary>
    Friend Function SetPoleValue(ByVal lStrSymbol As String, ByVal lStrValue As String) As CRet
        Dim cZakladka As CZakladkaFormularza = Nothing
        Dim cSekcja As CSekcjaFormularza = Nothing
        Dim cPole As CBasePoleFormularza = Nothing
        Dim cRet As New CRet

        For Each cZakladka In Zakladki
            For Each cSekcja In cZakladka.Sekcje
                For Each cPole In cSekcja.Pola
                    If cPole.Symbol = lStrSymbol Then
                        'switch case - na podstawie cPole.Typ wrzuca wartosc do zmiennej zwracanej
                        Try
                            Select Case cPole.Typ
                                Case CBasePoleFormularza.eTyp.Date : CType(cPole, CPoleFormularzaDate).Value = CType(lStrValue, DateTime)
                                ' Spaces are removed before conversion, so "1 250,50" is parsed as
                                ' "1250,50" under the current culture.
                                Case CBasePoleFormularza.eTyp.Decimal : CType(cPole, CPoleFormularzaDec).Value = CType(lStrValue.Replace(" ", ""), Decimal)
                                Case CBasePoleFormularza.eTyp.Integer : CType(cPole, CPoleFormularzaInt).Value = CType(lStrValue, Integer)
                                Case CBasePoleFormularza.eTyp.IntText : CType(cPole, CPoleFormularzaIntText).Value = CType(lStrValue, Integer)
                                Case CBasePoleFormularza.eTyp.Label : CType(cPole, CPoleFormularzaLabel).Value = lStrValue
                                Case CBasePoleFormularza.eTyp.Text : CType(cPole, CPoleFormularzaText).Value = lStrValue
                                Case CBasePoleFormularza.eTyp.TextLabel : CType(cPole, CPoleFormularzaTextLabel).Value = lStrValue
                                Case CBasePoleFormularza.eTyp.YesNo : CType(cPole, CPoleFormularzaYesNo).Value = CType(lStrValue, CApp.YesNo)
                                ' Among the checkbox types, only Wybor1 calls
                                ' OnChkBoxCheckedChanged, and it does so after the value has been
                                ' stored.
                                Case CBasePoleFormularza.eTyp.Wybor1 : CType(cPole, CPoleFormularzaWybor1).Value = CType(lStrValue, CApp.YesNo) : OnChkBoxCheckedChanged(cPole.Symbol, CType(lStrValue, CApp.YesNo))
                                Case CBasePoleFormularza.eTyp.YesNoRb : CType(cPole, CPoleFormularzaYesNoRb).Value = CType(lStrValue, CApp.YesNo)
                            End Select
                        Catch ex As Exception
                            ' The message names the field's symbol. Processing continues with the
                            ' remaining fields.
                            cRet = New CRet(False, "Pole: " & cPole.Symbol & " ma nieprawidłową wartość!")
                            OnErrorEvent(cRet)
                        End Try
                    End If
                Next
            Next
        Next

        Return cRet
    End Function

    ''' <summary>
    ''' Asks every non-Label field to create its formula field in the report. The returned CRet is
    ''' never changed, so it does not reflect any field's outcome.
    ''' </summary>
    Friend Function CreateFormulaFields(ByVal lObjReport As CBaseReportFormularz) As CRet
        Dim cRet As New CRet
        Dim cZakladka As CZakladkaFormularza = Nothing
        Dim cSekcja As CSekcjaFormularza = Nothing
        Dim cPole As CBasePoleFormularza = Nothing

        For Each cZakladka In Zakladki
            For Each cSekcja In cZakladka.Sekcje
                For Each cPole In cSekcja.Pola
                    Select Case cPole.Typ
                        Case CBasePoleFormularza.eTyp.Label 'Nie robi nic
                        Case Else : cPole.CreateFormulaField(lObjReport)
                    End Select
                Next
            Next
        Next

        Return cRet
    End Function

    ''' <summary>
    ''' Reads each non-Label field's value from the control on the Form whose Name equals the field
    ''' Symbol. A control of a different type than the field expects throws an InvalidCastException,
    ''' which is not caught here.
    ''' </summary>
    Friend Function FillPolaFromForm() As CRet
        Dim cRet As New CRet
        Dim cControl As Control = Nothing
        Dim cZakladka As CZakladkaFormularza = Nothing
        Dim cSekcja As CSekcjaFormularza = Nothing
        Dim cPole As CBasePoleFormularza = Nothing

        For Each cZakladka In Zakladki
            For Each cSekcja In cZakladka.Sekcje
                For Each cPole In cSekcja.Pola
                    Select Case cPole.Typ
                        Case CBasePoleFormularza.eTyp.Label 'Nie robi nic
                        Case Else
                            cControl = GetControl(cPole.Symbol, mvarForm)
                            If IsNothing(cControl) = False Then
                                Select Case cPole.Typ
                                    ' Only the date part of the picker value is kept; the time
                                    ' part is dropped.
                                    Case CBasePoleFormularza.eTyp.Date : CType(cPole, CPoleFormularzaDate).Value = CType(cControl, DateTimePicker).Value.Date
                                    ' Spaces are removed from the text, so "12 500" becomes
                                    ' "12500". The field's Value property then receives the
                                    ' string.
                                    Case CBasePoleFormularza.eTyp.Decimal : CType(cPole, CPoleFormularzaDec).Value = CType(cControl, TextBox).Text.Replace(" ", "")
                                    Case CBasePoleFormularza.eTyp.Integer : CType(cPole, CPoleFormularzaInt).Value = CType(cControl, TextBox).Text.Replace(" ", "")
                                    Case CBasePoleFormularza.eTyp.IntText : CType(cPole, CPoleFormularzaIntText).Value = CType(cControl, TextBox).Text.Replace(" ", "")
                                    Case CBasePoleFormularza.eTyp.Text : CType(cPole, CPoleFormularzaText).Value = CType(cControl, TextBox).Text
                                    Case CBasePoleFormularza.eTyp.TextLabel : CType(cPole, CPoleFormularzaTextLabel).Value = CType(cControl, Label).Text
                                    ' Checked maps to Yes, and unchecked maps to No.
                                    Case CBasePoleFormularza.eTyp.YesNo : If CType(cControl, CheckBox).Checked = True Then CType(cPole, CPoleFormularzaYesNo).Value = CApp.YesNo.Yes Else CType(cPole, CPoleFormularzaYesNo).Value = CApp.YesNo.No
                                    Case CBasePoleFormularza.eTyp.Wybor1 : If CType(cControl, CheckBox).Checked = True Then CType(cPole, CPoleFormularzaWybor1).Value = CApp.YesNo.Yes Else CType(cPole, CPoleFormularzaWybor1).Value = CApp.YesNo.No
                                    Case CBasePoleFormularza.eTyp.YesNoRb : If CType(cControl, RadioButton).Checked = True Then CType(cPole, CPoleFormularzaYesNoRb).Value = CApp.YesNo.Yes Else CType(cPole, CPoleFormularzaYesNoRb).Value = CApp.YesNo.No
                                    Case Else
                                End Select
                            Else
                                ' A missing control marks the result as failed, but the loop goes
                                ' on. Only the last missing symbol appears in the returned
                                ' message.
                                cRet = New CRet(False, "Brak pola o symbolu: " & cPole.Symbol)
                            End If
                    End Select
                Next
            Next
        Next

        Return cRet
    End Function

    ''' <summary>
    ''' Writes each non-Label field's value into its control on the Form. This is the reverse of
    ''' FillPolaFromForm and returns the same missing-control result.
    ''' </summary>
    Friend Function FillFormControls() As CRet
        Dim cRet As New CRet
        Dim cControl As Control = Nothing
        Dim cZakladka As CZakladkaFormularza = Nothing
        Dim cSekcja As CSekcjaFormularza = Nothing
        Dim cPole As CBasePoleFormularza = Nothing

        ' Marks the form as being filled, so handlers reacting to the control changes below can
        ' skip recalculation.
        BFill = True

        For Each cZakladka In Zakladki
            For Each cSekcja In cZakladka.Sekcje
                For Each cPole In cSekcja.Pola
                    Select Case cPole.Typ
                        Case CBasePoleFormularza.eTyp.Label 'Nie robi nic
                        Case Else
                            cControl = GetControl(cPole.Symbol, mvarForm)
                            If IsNothing(cControl) = False Then
                                Select Case cPole.Typ
                                    Case CBasePoleFormularza.eTyp.Date : CType(cControl, DateTimePicker).Value = CType(cPole, CPoleFormularzaDate).Value
                                    ' Numeric fields are formatted with the field's FormatString
                                    ' and trimmed before being shown.
                                    Case CBasePoleFormularza.eTyp.Decimal : CType(cControl, TextBox).Text = Trim(Format(CType(cPole, CPoleFormularzaDec).Value, cPole.FormatString))
                                    Case CBasePoleFormularza.eTyp.Integer : CType(cControl, TextBox).Text = Trim(Format(CType(cPole, CPoleFormularzaInt).Value, cPole.FormatString))
                                    Case CBasePoleFormularza.eTyp.IntText : CType(cControl, TextBox).Text = Trim(Format(CType(cPole, CPoleFormularzaIntText).Value, cPole.FormatString))
                                    Case CBasePoleFormularza.eTyp.Text : CType(cControl, TextBox).Text = CType(cPole, CPoleFormularzaText).Value
                                    Case CBasePoleFormularza.eTyp.TextLabel : CType(cControl, Label).Text = CType(cPole, CPoleFormularzaTextLabel).Value
                                    ' IIf returns Object, which is converted back to Boolean for
                                    ' Checked.
                                    Case CBasePoleFormularza.eTyp.YesNo : CType(cControl, CheckBox).Checked = IIf(CType(cPole, CPoleFormularzaYesNo).Value = CApp.YesNo.Yes, True, False)
                                    Case CBasePoleFormularza.eTyp.Wybor1 : CType(cControl, CheckBox).Checked = IIf(CType(cPole, CPoleFormularzaWybor1).Value = CApp.YesNo.Yes, True, False)
                                    Case CBasePoleFormularza.eTyp.YesNoRb : CType(cControl, RadioButton).Checked = IIf(CType(cPole, CPoleFormularzaYesNoRb).Value = CApp.YesNo.Yes, True, False)
                                    Case Else
                                End Select
                            Else
                                cRet = New CRet(False, "Brak pola o symbolu: " & cPole.Symbol)
                            End If
                    End Select
                Next
            Next
        Next
        ' Cleared once every control has been written.
        BFill = False

        Return cRet
    End Function

    ''' <summary>
    ''' Depth-first search that checks the given control itself before its children, in Controls
    ''' order. It returns the first control whose Name matches, or Nothing if none does.
    ''' </summary>
    Private Function GetControl(ByVal lStrSymbol As String, ByVal lObjParentControl As Control) As Control
        Dim cObjControl As Control = Nothing
        Dim cObjInControl As Control = Nothing

        If lObjParentControl.Name = lStrSymbol Then
            Return lObjParentControl
        Else
            For Each cObjInControl In lObjParentControl.Controls
                cObjControl = GetControl(lStrSymbol, cObjInControl)
                If IsNothing(cObjControl) = False Then
                    Return cObjControl
                End If
            Next
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' For a YesNo or Wybor1 field that has a ChkGroup, clears the other checked boxes in the same
    ''' group. A box is cleared only when its stored field value is already No, so the field values
    ''' must be updated, for example through SetPoleValue, before this runs.
    ''' </summary>
    Friend Function FillChkControls(ByVal lStrControlName As String) As CRet
        Dim cRet As New CRet
        Dim cControl As Control = Nothing
        Dim cZakladka As CZakladkaFormularza = Nothing
        Dim cSekcja As CSekcjaFormularza = Nothing
        Dim cPole As CBasePoleFormularza = Nothing
        Dim cSelPole As CBasePoleFormularza = Nothing

        cSelPole = GetPole(lStrControlName)
        ' Does nothing when the symbol is unknown, when the field is another type, or when
        ' ChkGroup is empty.
        If IsNothing(cSelPole) = False AndAlso (cSelPole.Typ = CBasePoleFormularza.eTyp.YesNo Or cSelPole.Typ = CBasePoleFormularza.eTyp.Wybor1) Then
            If cSelPole.ChkGroup <> "" Then
                For Each cZakladka In Zakladki
                    For Each cSekcja In cZakladka.Sekcje
                        For Each cPole In cSekcja.Pola
                            ' Skips the selected field itself and fields of other types or other
                            ' groups.
                            If (cPole.Typ = CBasePoleFormularza.eTyp.YesNo Or cPole.Typ = CBasePoleFormularza.eTyp.Wybor1) And cPole.ChkGroup = cSelPole.ChkGroup And cPole.Symbol <> cSelPole.Symbol Then
                                cControl = GetControl(cPole.Symbol, mvarForm)
                                If IsNothing(cControl) = False Then
                                    If TypeOf cPole Is CPoleFormularzaYesNo Then
                                        ' Unchecks the box only when it is checked and its field
                                        ' holds No. A box whose field holds Yes stays as it is.
                                        If CType(cControl, CheckBox).Checked = True And CType(cPole, CPoleFormularzaYesNo).Value = CApp.YesNo.No Then CType(cControl, CheckBox).Checked = False
                                    ElseIf TypeOf cPole Is CPoleFormularzaWybor1 Then
                                        If CType(cControl, CheckBox).Checked = True And CType(cPole, CPoleFormularzaWybor1).Value = CApp.YesNo.No Then CType(cControl, CheckBox).Checked = False
                                    End If
                                Else
                                    cRet = New CRet(False, "Brak pola o symbolu: " & cPole.Symbol)
                                End If
                            End If
                        Next
                    Next
                Next
            End If
        End If

        Return cRet
    End Function

End Class
