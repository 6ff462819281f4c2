''' <summary>
''' Holds one settlement record stored in tbRozliczenia and recalculates how its cost components are
''' split across per-Lokal documents. Its three child collections, Skladniki, TypyMiernikow and
''' Dokumenty, are built with this object as parent, filled from the database on first property
''' access, and saved after the parent row in that order. For an unsaved record, FillSkladniki
''' derives components and meter types from TypRozliczenia, and the DataOd and DataDo setters copy
''' dates down to them. PrzeliczSkladnik writes quantity, price and difference quantity for one
''' component into the matching position of each document, and AktualizujZaliczki turns those
''' results into monthly amounts stored per Lokal.
''' </summary>
Public Class CRozliczenie
    Inherits CBaseDbObjectItem

    ''' <summary>
    ''' Starts as a blank CTypRozliczenia. FillObjectFromDb replaces it with one filled from
    ''' IdTypuRozliczenia, and its Id is what SetSqlParams writes back. FillSkladniki does nothing
    ''' while this Id is 0.
    ''' </summary>
    Private mvarTypRozliczenia As New CTypRozliczenia
    ''' <summary>
    ''' Field initializers run before every constructor body, so ObjApp.CurrentUser and its
    ''' configured Okres must already exist whenever an instance is created, even one that Fill
    ''' later overwrites.
    ''' </summary>
    Private mvarOkres As New COkres(ObjApp.CurrentUser.Config.Okres.Id)
    ''' <summary>
    ''' DataRozliczenia, DataOd, DataDo and TerminPlatnosci default to the application's system date
    ''' rather than the machine clock; FillObjectFromDb overwrites them from the row.
    ''' </summary>
    Private mvarDataRozliczenia As Date = ObjApp.DataSystemowa
    Private mvarDataOd As Date = ObjApp.DataSystemowa
    Private mvarDataDo As Date = ObjApp.DataSystemowa
    Private mvarTerminPlatnosci As Date = ObjApp.DataSystemowa
    ''' <summary>
    ''' Unlike the private dates above, DataZdarzenia defaults to the machine's current date. It is
    ''' a public field, so callers assign it directly and nothing is copied to children.
    ''' </summary>
    Public DataZdarzenia As Date = Now.Date
    ''' <summary>
    ''' Public flag saved as the OkresFa column; in this class only FillObjectFromDb and
    ''' SetSqlParams touch it.
    ''' </summary>
    Public OkresFa As CApp.YesNo = CApp.YesNo.No
    ''' <summary>
    ''' Declared WithEvents so the PVFilling handler follows whichever collection instance is
    ''' assigned. Reassigning the field in a constructor or in FillObjectFromDb detaches the old
    ''' instance and attaches the new one.
    ''' </summary>
    Private WithEvents mvarDokumenty As New CDokumentyRozliczenia(Me)
    Private mvarSkladniki As New CSkladnikiRozliczenia(Me)
    Private mvarTypyMiernikow As New CTypyMiernikowRozliczenia(Me)

    ''' <summary>
    ''' Raised with the current row and the total row count whenever the Dokumenty collection
    ''' reports filling progress, so a caller can show progress without holding the collection
    ''' itself.
    ''' </summary>
    Public Event FillingCollDokumenty(lRow As Integer, lRows As Integer)


    ''' <summary>
    ''' Leaves Db and Parent unset and relies on the field initializers for default values and child
    ''' collections.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' The child collections are rebuilt after Db is assigned, replacing the ones the field
    ''' initializers made while Db was still unset.
    ''' </summary>
    Public Sub New(lObjDb As CDb)
        MyBase.new()
        Db = lObjDb
        mvarDokumenty = New CDokumentyRozliczenia(Me)
        mvarSkladniki = New CSkladnikiRozliczenia(Me)
        mvarTypyMiernikow = New CTypyMiernikowRozliczenia(Me)
    End Sub
    ''' <summary>
    ''' Sets only Parent; the child collections built by the field initializers are kept.
    ''' </summary>
    Friend Sub New(lObjParent As CBaseDbObject)
        MyBase.New()
        Parent = lObjParent
    End Sub
    ''' <summary>
    ''' Ids of zero or below skip Fill, which leaves the default field values in place.
    ''' </summary>
    Friend Sub New(lInt32Id As Int32)
        MyBase.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    ''' <summary>
    ''' Parent is assigned before Fill runs, so any loading triggered by Fill already sees the
    ''' parent.
    ''' </summary>
    Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
        MyBase.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overloads Overrides Function TableName() As String
        Return "tbRozliczenia"
    End Function
    Public Overloads Overrides Function FriendName() As String
        Return "Rozliczenie"
    End Function

    ''' <summary>
    ''' Rolls back the identity here and then on the documents. Reading Dokumenty first loads the
    ''' collection from the database if it has not been filled.
    ''' </summary>
    Public Overloads Overrides Sub RollbackId()
        MyBase.RollbackId()
        Me.Dokumenty.RollbackId()
    End Sub
    ''' <summary>
    ''' The eight columns added here match, name for name, the eight @-prefixed parameters that
    ''' SetSqlParams adds for insert and update.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdTypuRozliczenia")
        lTbFields.Add("IdOkresu")
        lTbFields.Add("DataRozliczenia")
        lTbFields.Add("DataOd")
        lTbFields.Add("DataDo")
        lTbFields.Add("TerminPlatnosci")
        lTbFields.Add("OkresFa")
        lTbFields.Add("DataZdarzenia")
    End Sub
    ''' <summary>
    ''' Builds new CTypRozliczenia and COkres objects against this object's Db and fills them from
    ''' the stored ids. The other columns are assigned by implicit conversion from the row's Object
    ''' values, so a DBNull in any of them raises an InvalidCastException.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarTypRozliczenia = New CTypRozliczenia(Db)
        mvarTypRozliczenia.Fill(lObjRow("IdTypuRozliczenia"))
        mvarOkres = New COkres(Db)
        mvarOkres.Fill(lObjRow("IdOkresu"))
        mvarDataRozliczenia = lObjRow("DataRozliczenia")
        mvarDataOd = lObjRow("DataOd")
        mvarDataDo = lObjRow("DataDo")
        mvarTerminPlatnosci = lObjRow("TerminPlatnosci")
        OkresFa = lObjRow("OkresFa")
        DataZdarzenia = lObjRow("DataZdarzenia")
        ' The three collections are replaced by new instances, so children of an earlier record
        ' are dropped. Each loads again on its next property access when its Filled flag is false.
        mvarSkladniki = New CSkladnikiRozliczenia(Me)
        mvarTypyMiernikow = New CTypyMiernikowRozliczenia(Me)
        mvarDokumenty = New CDokumentyRozliczenia(Me)
    End Sub

    ''' <summary>
    ''' Parameters are added only for insert and update; a delete gets only what the base class
    ''' adds. The type and period are passed by their Id rather than as objects.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, _
            lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuRozliczenia", mvarTypRozliczenia.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdOkresu", mvarOkres.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataRozliczenia", mvarDataRozliczenia))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataOd", mvarDataOd))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataDo", mvarDataDo))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TerminPlatnosci", mvarTerminPlatnosci))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@OkresFa", OkresFa))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataZdarzenia", DataZdarzenia))
        End Select
    End Sub

    ''' <summary>
    ''' Nothing extra happens on update. On delete, Skladniki and then TypyMiernikow are cleared and
    ''' saved before the parent row goes. Each step runs only if the base call and the previous step
    ''' returned BResult True, and the first failing result is returned. Dokumenty are not cleared
    ''' here.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
        Dim lRet = MyBase.BeforeUpdate(e)
        Select Case e
            Case SqlCommandType.SqlCommandTypeUpdate
            Case SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult Then
                    Me.Skladniki.Clear()
                    lRet = Me.Skladniki.Save()
                End If
                If lRet.BResult Then
                    Me.TypyMiernikow.Clear()
                    lRet = Me.TypyMiernikow.Save()
                End If
        End Select
        Return lRet
    End Function
    ''' <summary>
    ''' After an insert or update, the child collections are saved in the order Skladniki,
    ''' TypyMiernikow, Dokumenty, each only if the previous result succeeded. A collection is saved
    ''' when it holds items or pending DeletedItems. Reading the properties here may still load the
    ''' collections from the database. Parent is set to Me before each Save.
    ''' </summary>
    Protected Overrides Function AfterUpdate(e As SqlCommandType) As CRet
        Dim lRet As CRet = MyBase.AfterUpdate(e)
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult Then
                    If Skladniki.Count > 0 Or Skladniki.DeletedItems.Count > 0 Then
                        Skladniki.Parent = Me
                        lRet = Skladniki.Save()
                    End If
                End If
                If lRet.BResult Then
                    If TypyMiernikow.Count > 0 Or TypyMiernikow.DeletedItems.Count > 0 Then
                        TypyMiernikow.Parent = Me
                        lRet = TypyMiernikow.Save()
                    End If
                End If
                If lRet.BResult Then
                    If Dokumenty.Count > 0 Or Dokumenty.DeletedItems.Count > 0 Then
                        Dokumenty.Parent = Me
                        lRet = Dokumenty.Save()
                    End If
                End If
        End Select
        Return lRet
    End Function

    Private Sub mvarDokumenty_PVFilling(lRow As Integer, lRows As Integer) Handles mvarDokumenty.PVFilling
        RaiseEvent FillingCollDokumenty(lRow, lRows)
    End Sub

    ''' <summary>
    ''' Answers from the database, not from the in-memory Dokumenty, so unsaved readings are not
    ''' seen. TOP (1) stops at the first reading found through any stored document of this
    ''' settlement. It uses the application-wide ObjApp.Db rather than this object's Db.
    ''' </summary>
    Public Function SaWskazaniaMiernikow() As Boolean
        Dim lObjDt As DataTable
        lObjDt = ObjApp.Db.GetDataTableBySql("SELECT TOP (1) WM.Id " _
                                        & "FROM tbDokumentyRozliczen AS DR " _
                                        & "INNER JOIN tbWskazaniaMiernikow AS WM ON DR.Id = WM.IdDokumentuRozliczenia " _
                                        & "WHERE DR.IdRozliczenia = " & Id)
        Return lObjDt.Rows.Count > 0
    End Function
    ''' <summary>
    ''' Same database check without the readings join: true when at least one stored document
    ''' references this settlement's Id.
    ''' </summary>
    Public Function SaDokumenty() As Boolean
        Dim lObjDt As DataTable
        lObjDt = ObjApp.Db.GetDataTableBySql("SELECT TOP (1) DR.Id " _
                                        & "FROM tbDokumentyRozliczen AS DR " _
                                        & "WHERE DR.IdRozliczenia = " & Id)
        Return lObjDt.Rows.Count > 0
    End Function
    ''' <summary>
    ''' Walks the in-memory documents, loading them if needed, and skips those with Ksiegi No. For
    ''' the rest, it looks up the next referenced DokumentCzynszowy; a missing one, or one with
    ''' Ksiegi No, ends the loop with True. An empty collection gives False.
    ''' </summary>
    Public Function SaDokumentyCzynszoweNieZaksiegowane() As Boolean
        Dim lRet As Boolean = False, lObjDokumentCzynszowy As CDokumentCzynszowy = Nothing
        For Each lObjDokumentRozliczenia As CDokumentRozliczenia In Me.Dokumenty
            If lObjDokumentRozliczenia.Ksiegi = CApp.YesNo.Yes Then
                lObjDokumentCzynszowy = lObjDokumentRozliczenia.GlobalRefItemFriend.GetNextRefDok(CGlobalRefItem.ERefType.DokumentCzynszowy)
                If IsNothing(lObjDokumentCzynszowy) OrElse lObjDokumentCzynszowy.Ksiegi = CApp.YesNo.No Then
                    lRet = True
                    Exit For
                End If
            End If
        Next
        Return lRet
    End Function

    ''' <summary>
    ''' Writes one semicolon-separated line per meter reading of every document: the quoted label
    ''' built from TypLokalu.Nazwa, Ulica and NrLokalu, the quoted meter number, then the previous
    ''' and current readings with four decimals. For example, 12.5 becomes 12.5000 with the current
    ''' culture's decimal separator. Any failure is returned as CRet(False, message) instead of
    ''' being thrown.
    ''' </summary>
    Public Function SaveWskazaniaToFilePV2(lStrFileNameAndPath As String) As CRet
        Dim lRet As New CRet
        Dim lObjStreamWriter As IO.StreamWriter = Nothing
        Try
            Dim lObjFileStream As IO.FileStream
            ' File.Create creates or truncates the file and is closed at once, so the AppendText
            ' that follows starts on an empty file instead of adding to old contents.
            lObjFileStream = IO.File.Create(lStrFileNameAndPath)
            lObjFileStream.Close()
            lObjStreamWriter = IO.File.AppendText(lStrFileNameAndPath)
            For Each lObjDokument As CDokumentRozliczenia In Dokumenty
                For Each lObjWskazanie As CWskazanieMiernika In lObjDokument.WskazaniaMiernikow
                    lObjStreamWriter.Write("""" & lObjDokument.Lokal.TypLokalu.Nazwa & ", " & lObjDokument.Lokal.Budynek.Ulica & "/" & lObjDokument.Lokal.NrLokalu & """" _
                                        & ";" _
                                        & """" & lObjWskazanie.Miernik.NrMiernika & """" _
                                        & ";" _
                                        & Format$(lObjWskazanie.StanPoprzedni, "0.0000") _
                                        & ";" _
                                        & Format$(lObjWskazanie.StanAktualny, "0.0000") _
                                         & vbNewLine)
                Next
            Next
            ' On success the writer is flushed and closed; the Catch closes it as well after a
            ' failed write.
            lObjStreamWriter.Flush()
            lObjStreamWriter.Close()
        Catch ex As Exception
            If lObjStreamWriter IsNot Nothing Then lObjStreamWriter.Close()
            lRet = New CRet(False, ex.Message)
        End Try
        Return lRet
    End Function

    ''' <summary>
    ''' Recalculates one component across the in-memory documents in four phases: refresh advances
    ''' on each document, optionally compute the ObInfEnCieplna area share, distribute quantity and
    ''' price by the component's Typ, then optionally derive ObInfEnCieplnaIlosc. Nothing is saved
    ''' here. Any exception, such as one from a division when the component's IloscDni is 0, is
    ''' caught and returned as a CRet.
    ''' </summary>
    Friend Function PrzeliczSkladnik(lObjSkladnikRozliczenia As CSkladnikRozliczenia) As CRet
        Dim lRet As New CRet
        ' Updated before each phase, so the error message built in the Catch names the step that
        ' failed.
        Dim lStrAction As String = "Przeliczanie skladnika"
        Try

            Dim lObjDokumentRozliczenia As CDokumentRozliczenia
            Dim lObjPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia
            Dim lSumaIlosc As Decimal = 0
            Dim lSumaStaly As Decimal = 0
            Dim lKlucz As Decimal = 0
            Dim lKluczRoznic As Decimal = 0
            ' lCenaNormalna is reused. In the ZMiernika and ZPodzielnika branches it first holds
            ' the average daily quantity; ZPodzielnika then overwrites it with the unit price, and
            ' the Skladnik branch uses it for the unit price only.
            Dim lCenaNormalna As Decimal = 0

            Dim lSumaWrNettoPozycji As Decimal = 0
            Dim lWrNettoRoznic As Decimal = 0
            Dim lSumaKluczRoznic As Decimal = 0
            Dim lSumaDniMiernikow As Decimal = 0
            Dim lDlaLokaluPoprzeliczeniu As Decimal = 0
            ' UpdateZaliczki runs for every document before any distribution, whatever the
            ' component's Typ.
            For Each lObjDokumentRozliczenia In Dokumenty
                lObjDokumentRozliczenia.UpdateZaliczki(lObjSkladnikRozliczenia)
            Next

            ' When ObInfEnCieplna is Yes, each document's position receives a share of the
            ' component's ObInfEnCieplnaIloscObliczeniowa in proportion to its Lokal's area. The
            ' component then receives the total area and the summed position quantities.
            If lObjSkladnikRozliczenia.ObInfEnCieplna = CApp.YesNo.Yes Then
                lStrAction = "Wyliczanie informacji dot. obowiązku informacyjnego, powierzchnia"
                Dim lPowierzchnia As Decimal = 0
                Dim lPowierzchniaTmp As Decimal = 0
                Dim lWskazania As Decimal = 0
                Dim lSumaObliczeniowaObInfEnCieplnaIloscObliczeniowa As Decimal = 0
                Dim lLokaleWDokumentach As New Collection
                For Each lObjDokumentRozliczenia In Dokumenty
                    Try
                        ' The Collection is keyed by Lokal Id, so a second document for the same
                        ' Lokal makes Add throw, and the empty Catch skips its area. For example,
                        ' two documents for a Lokal of 50 and one for a Lokal of 30 give
                        ' lPowierzchnia 80, not 130.
                        lLokaleWDokumentach.Add(lObjDokumentRozliczenia.Lokal, lObjDokumentRozliczenia.Lokal.Id)
                        ' ObjApp.Config.PowierzchniaLokalu chooses which area column is totalled;
                        ' any other setting adds nothing.
                        Select Case ObjApp.Config.PowierzchniaLokalu
                            Case CGlobalConfig.EPowierzchniaLokalu.Powierzchnia
                                lPowierzchnia += lObjDokumentRozliczenia.Lokal.Powierzchnia
                            Case CGlobalConfig.EPowierzchniaLokalu.PowierzchniaDod
                                lPowierzchnia += lObjDokumentRozliczenia.Lokal.PowierzchniaDod
                            Case CGlobalConfig.EPowierzchniaLokalu.PowierzchniaDod2
                                lPowierzchnia += lObjDokumentRozliczenia.Lokal.PowierzchniaDod2
                        End Select
                    Catch ex As Exception
                    End Try
                Next

                ' Every document, including repeated ones for the same Lokal, gets its Lokal's
                ' area divided by the distinct-Lokal total. For example, area 50 of 80 with
                ' ObInfEnCieplnaIloscObliczeniowa 1000 gives 625. A total area of 0 sets the
                ' quantity to 0 instead of dividing.
                For Each lObjDokumentRozliczenia In Dokumenty
                    lStrAction = "Wyliczanie informacji dot. obowiązku informacyjnego, ilość obliczeniowa dla lokalu"
                    Select Case ObjApp.Config.PowierzchniaLokalu
                        Case CGlobalConfig.EPowierzchniaLokalu.Powierzchnia
                            lPowierzchniaTmp = lObjDokumentRozliczenia.Lokal.Powierzchnia
                        Case CGlobalConfig.EPowierzchniaLokalu.PowierzchniaDod
                            lPowierzchniaTmp = lObjDokumentRozliczenia.Lokal.PowierzchniaDod
                        Case CGlobalConfig.EPowierzchniaLokalu.PowierzchniaDod2
                            lPowierzchniaTmp = lObjDokumentRozliczenia.Lokal.PowierzchniaDod2
                    End Select

                    lObjPozycjaDokumentuRozliczenia = Nothing
                    ' Documents without a position for this component are left out of the sums and
                    ' keep their values.
                    lObjPozycjaDokumentuRozliczenia = lObjDokumentRozliczenia.Pozycje.ItemBySkladnik(lObjSkladnikRozliczenia.Skladnik)
                    If Not IsNothing(lObjPozycjaDokumentuRozliczenia) Then

                        If lPowierzchnia <> 0 Then
                            lDlaLokaluPoprzeliczeniu = lPowierzchniaTmp / lPowierzchnia
                            lObjPozycjaDokumentuRozliczenia.ObInfEnCieplnaIloscObliczeniowa = _
                            lObjSkladnikRozliczenia.ObInfEnCieplnaIloscObliczeniowa * lDlaLokaluPoprzeliczeniu
                        Else
                            lObjPozycjaDokumentuRozliczenia.ObInfEnCieplnaIloscObliczeniowa = 0
                        End If

                        ' For ZMiernika, ZPodzielnika and Skladnik, the position's current Ilosc
                        ' is added to the sum. This phase runs before the Typ-specific
                        ' distribution below, so the sum uses the quantities held before this call
                        ' recalculates them. DodPoz positions add nothing and have their
                        ' previous-period data cleared.
                        If lObjSkladnikRozliczenia.Typ = CSkladnikRozliczenia.ETyp.ZMiernika _
                            Or lObjSkladnikRozliczenia.Typ = CSkladnikRozliczenia.ETyp.ZPodzielnika _
                            Or lObjSkladnikRozliczenia.Typ = CSkladnikRozliczenia.ETyp.Skladnik Then

                            lSumaObliczeniowaObInfEnCieplnaIloscObliczeniowa += lObjPozycjaDokumentuRozliczenia.Ilosc
                            lObjPozycjaDokumentuRozliczenia.FillObInfEnCieplnaPopOkrIlosc()
                        Else
                            lSumaObliczeniowaObInfEnCieplnaIloscObliczeniowa += 0
                            lObjPozycjaDokumentuRozliczenia.ObInfEnCieplnaPopOkrDane = CApp.YesNo.No
                            lObjPozycjaDokumentuRozliczenia.ObInfEnCieplnaPopOkrIlosc = 0
                        End If

                    Else
                        'danegoskladnika nie ma w pozycjach dokumentu rozliczenia 
                    End If
                Next

                ' The component keeps the distinct-Lokal area total and the quantity summed in the
                ' loop above.
                lObjSkladnikRozliczenia.ObInfEnCieplnaPowierzchnia = lPowierzchnia
                lObjSkladnikRozliczenia.ObInfEnCieplnaIloscOdczyt = lSumaObliczeniowaObInfEnCieplnaIloscObliczeniowa

            End If

            ' Distributes by component Typ. An unrecognised Typ throws, and the Catch reports it.
            Select Case lObjSkladnikRozliczenia.Typ

                Case CSkladnikRozliczenia.ETyp.ZMiernika
                    ' Meter-based. Positions of documents with a reading for this component keep
                    ' their metered Ilosc, and the rest receive an estimate. With
                    ' SrednieBezMiernikow Yes, the estimate is the average daily quantity of
                    ' metered documents times the position's days.
                    If lObjSkladnikRozliczenia.SrednieBezMiernikow = CApp.YesNo.Yes Then
                        lStrAction = "Wyliczanie średniej ilości zużycia"
                        lCenaNormalna = GetSredniaIloscNaDzienDlaMiernikow(lObjSkladnikRozliczenia.Skladnik)
                    End If

                    lStrAction = "Przypisywanie ilości zużycia dla lokali nieopomiarowanych"
                    ' Positions with LiczAuto No are skipped entirely: their quantity, price and
                    ' VAT stay as entered, and their value is left out of lSumaWrNettoPozycji.
                    For Each lObjDokumentRozliczenia In Dokumenty
                        lObjPozycjaDokumentuRozliczenia = Nothing
                        lObjPozycjaDokumentuRozliczenia = lObjDokumentRozliczenia.Pozycje.ItemBySkladnik(lObjSkladnikRozliczenia.Skladnik)
                        If Not IsNothing(lObjPozycjaDokumentuRozliczenia) Then
                            If lObjPozycjaDokumentuRozliczenia.LiczAuto = CApp.YesNo.No Then
                            Else
                                lObjPozycjaDokumentuRozliczenia.StawkaVat = lObjSkladnikRozliczenia.StawkaVat
                                lObjPozycjaDokumentuRozliczenia.Jm = lObjSkladnikRozliczenia.Jm
                                ' Exist is checked per component, so a document with readings only
                                ' for other components still gets an estimate for this one.
                                If Not lObjDokumentRozliczenia.WskazaniaMiernikow.Exist(lObjSkladnikRozliczenia.Skladnik) Then

                                    If lObjSkladnikRozliczenia.SrednieBezMiernikow = CApp.YesNo.Yes Then
                                        'średnia ilość na dzień x liczba dni
                                        'srednia cena jest przypisywana podczas tworzenia
                                        lObjPozycjaDokumentuRozliczenia.Ilosc = lCenaNormalna * lObjPozycjaDokumentuRozliczenia.IloscDni

                                    Else
                                        ' lKluczRoznic is the share of the component's days
                                        ' covered by this position, e.g. 182 of 364 gives 0.5. The
                                        ' Jm type of JmBezMiernikow chooses the multiplier; for
                                        ' M2, IloscBezMiernikow 0.5 times area 60 times 0.5 gives
                                        ' 15. Udzial is read as a percentage, so 2.5 becomes
                                        ' 0.025. Types not listed here, including M2Dod2, fall to
                                        ' Case Else with no Lokal multiplier.
                                        lKluczRoznic = lObjPozycjaDokumentuRozliczenia.IloscDni / lObjSkladnikRozliczenia.IloscDni
                                        If Not IsNothing(lObjSkladnikRozliczenia.JmBezMiernikow) Then
                                            Select Case lObjSkladnikRozliczenia.JmBezMiernikow.Typ
                                                Case CJm.eJmTyp.Lokal
                                                    lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * lKluczRoznic
                                                Case CJm.eJmTyp.M2
                                                    lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * lObjDokumentRozliczenia.Lokal.Powierzchnia * lKluczRoznic
                                                Case CJm.eJmTyp.M2Dod
                                                    lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * lObjDokumentRozliczenia.Lokal.PowierzchniaDod * lKluczRoznic
                                                Case CJm.eJmTyp.Osoba
                                                    lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * lObjDokumentRozliczenia.Lokal.IloscOsob * lKluczRoznic
                                                Case CJm.eJmTyp.Udzial
                                                    lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * (lObjDokumentRozliczenia.Lokal.Udzial / 100) * lKluczRoznic
                                                Case Else
                                                    lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * lKluczRoznic
                                            End Select
                                        Else
                                            lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * lKluczRoznic
                                        End If
                                    End If
                                End If
                                ' Every auto position, metered or estimated, takes the component's
                                ' CenaNetto. Its WrNetto is then read, so lSumaWrNettoPozycji is
                                ' the total value billed before differences.
                                lObjPozycjaDokumentuRozliczenia.CenaNetto = lObjSkladnikRozliczenia.CenaNetto
                                lSumaWrNettoPozycji += lObjPozycjaDokumentuRozliczenia.WrNetto
                            End If
                        End If
                    Next
                    lStrAction = "Rozliczanie różnic"
                    ' The difference is the component's cost total minus what the auto positions
                    ' bill; for example, 10000 minus 9400 leaves 600 to spread as extra quantity.
                    lWrNettoRoznic = lObjSkladnikRozliczenia.WrNettoKosztow - lSumaWrNettoPozycji
                    ' Differences are spread only when RozliczRoznice is Yes and the difference is
                    ' nonzero. Otherwise, the Else branch sets IloscRoznic to 0 on every auto
                    ' position.
                    If lObjSkladnikRozliczenia.RozliczRoznice = CApp.YesNo.Yes And lWrNettoRoznic <> 0 Then
                        lStrAction = "Obliczanie klucza podziałowego "
                        ' This first pass sums the key over eligible positions. A position
                        ' qualifies when it is auto, when its document has a reading for this
                        ' component or RozliczBezMiernikow is Yes, and when NiedoboryBezMiernikow
                        ' is No or the document has no such reading. With NiedoboryBezMiernikow
                        ' Yes and RozliczBezMiernikow No, no document qualifies, and the second
                        ' pass sets every auto position's IloscRoznic to 0.
                        For Each lObjDokumentRozliczenia In Dokumenty
                            lObjPozycjaDokumentuRozliczenia = Nothing
                            lObjPozycjaDokumentuRozliczenia = lObjDokumentRozliczenia.Pozycje.ItemBySkladnik(lObjSkladnikRozliczenia.Skladnik)
                            If Not IsNothing(lObjPozycjaDokumentuRozliczenia) Then
                                If lObjPozycjaDokumentuRozliczenia.LiczAuto = CApp.YesNo.No Then
                                Else
                                    If lObjSkladnikRozliczenia.RozliczBezMiernikow = CApp.YesNo.Yes _
                                    OrElse lObjDokumentRozliczenia.WskazaniaMiernikow.Exist(lObjSkladnikRozliczenia.Skladnik) Then
                                        If lObjSkladnikRozliczenia.NiedoboryBezMiernikow = CApp.YesNo.No _
                                        Or (lObjSkladnikRozliczenia.NiedoboryBezMiernikow = CApp.YesNo.Yes _
                                            And Not lObjDokumentRozliczenia.WskazaniaMiernikow.Exist(lObjSkladnikRozliczenia.Skladnik)) Then
                                            ' In this pass the key is weighted by the day share,
                                            ' except for WielkoscZuzycia, which adds the
                                            ' position's Ilosc unweighted, and Case Else, which
                                            ' counts 1.
                                            lKluczRoznic = lObjPozycjaDokumentuRozliczenia.IloscDni / lObjSkladnikRozliczenia.IloscDni
                                            lKlucz = 0
                                            Select Case lObjSkladnikRozliczenia.KluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.Lokal
                                                    lKlucz = 1 * lKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.Osoba
                                                    lKlucz = lObjDokumentRozliczenia.Lokal.IloscOsob * lKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.Powierzchnia
                                                    lKlucz = lObjDokumentRozliczenia.Lokal.Powierzchnia * lKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.PowierzchniaDodatkowa
                                                    lKlucz = lObjDokumentRozliczenia.Lokal.PowierzchniaDod * lKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.Udzial
                                                    lKlucz = lObjDokumentRozliczenia.Lokal.Udzial * lKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.WielkoscZuzycia
                                                    lKlucz += lObjPozycjaDokumentuRozliczenia.Ilosc
                                                Case CSkladnikRozliczenia.EKluczRoznic.PowierzchniaDod2
                                                    lKlucz = lObjDokumentRozliczenia.Lokal.PowierzchniaDod2 * lKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.Pow_PowDod
                                                    lKlucz = (lObjDokumentRozliczenia.Lokal.Powierzchnia + lObjDokumentRozliczenia.Lokal.PowierzchniaDod) * lKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.Pow_PowDod2
                                                    lKlucz = (lObjDokumentRozliczenia.Lokal.Powierzchnia + lObjDokumentRozliczenia.Lokal.PowierzchniaDod2) * lKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.Pow_PowDod_PowDod2
                                                    lKlucz = (lObjDokumentRozliczenia.Lokal.Powierzchnia + lObjDokumentRozliczenia.Lokal.PowierzchniaDod + lObjDokumentRozliczenia.Lokal.PowierzchniaDod2) * lKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.PowDod_PowDod2
                                                    lKlucz = (lObjDokumentRozliczenia.Lokal.PowierzchniaDod + lObjDokumentRozliczenia.Lokal.PowierzchniaDod2) * lKluczRoznic
                                                Case Else
                                                    lKlucz = 1
                                            End Select
                                            lSumaKluczRoznic += lKlucz
                                            lSumaDniMiernikow += lObjPozycjaDokumentuRozliczenia.IloscDni
                                        End If
                                    End If
                                End If
                            End If
                        Next
                        ' The second pass gives each eligible position its fraction of
                        ' lSumaKluczRoznic. The numerator here is not weighted by days; the day
                        ' share is applied afterwards for every key except WielkoscZuzycia. A zero
                        ' lSumaKluczRoznic with an eligible position raises an exception.
                        For Each lObjDokumentRozliczenia In Dokumenty
                            lObjPozycjaDokumentuRozliczenia = Nothing
                            lObjPozycjaDokumentuRozliczenia = lObjDokumentRozliczenia.Pozycje.ItemBySkladnik(lObjSkladnikRozliczenia.Skladnik)
                            If Not IsNothing(lObjPozycjaDokumentuRozliczenia) Then
                                If lObjPozycjaDokumentuRozliczenia.LiczAuto = CApp.YesNo.No Then
                                Else
                                    If lObjSkladnikRozliczenia.RozliczBezMiernikow = CApp.YesNo.Yes _
                                    OrElse lObjDokumentRozliczenia.WskazaniaMiernikow.Exist(lObjSkladnikRozliczenia.Skladnik) Then
                                        If lObjSkladnikRozliczenia.NiedoboryBezMiernikow = CApp.YesNo.No _
                                        Or (lObjSkladnikRozliczenia.NiedoboryBezMiernikow = CApp.YesNo.Yes _
                                            And Not lObjDokumentRozliczenia.WskazaniaMiernikow.Exist(lObjSkladnikRozliczenia.Skladnik)) Then

                                            lKlucz = 0
                                            Select Case lObjSkladnikRozliczenia.KluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.Lokal
                                                    lKlucz = 1 / lSumaKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.Osoba
                                                    lKlucz = lObjDokumentRozliczenia.Lokal.IloscOsob / lSumaKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.Powierzchnia
                                                    lKlucz = lObjDokumentRozliczenia.Lokal.Powierzchnia / lSumaKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.PowierzchniaDodatkowa
                                                    lKlucz = lObjDokumentRozliczenia.Lokal.PowierzchniaDod / lSumaKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.Udzial
                                                    lKlucz = lObjDokumentRozliczenia.Lokal.Udzial / lSumaKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.WielkoscZuzycia
                                                    lKlucz = lObjPozycjaDokumentuRozliczenia.Ilosc / lSumaKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.PowierzchniaDod2
                                                    lKlucz = lObjDokumentRozliczenia.Lokal.PowierzchniaDod2 / lSumaKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.Pow_PowDod
                                                    lKlucz = (lObjDokumentRozliczenia.Lokal.Powierzchnia + lObjDokumentRozliczenia.Lokal.PowierzchniaDod) / lSumaKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.Pow_PowDod2
                                                    lKlucz = (lObjDokumentRozliczenia.Lokal.Powierzchnia + lObjDokumentRozliczenia.Lokal.PowierzchniaDod2) / lSumaKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.Pow_PowDod_PowDod2
                                                    lKlucz = (lObjDokumentRozliczenia.Lokal.Powierzchnia + lObjDokumentRozliczenia.Lokal.PowierzchniaDod + lObjDokumentRozliczenia.Lokal.PowierzchniaDod2) / lSumaKluczRoznic
                                                Case CSkladnikRozliczenia.EKluczRoznic.PowDod_PowDod2
                                                    lKlucz = (lObjDokumentRozliczenia.Lokal.PowierzchniaDod + lObjDokumentRozliczenia.Lokal.PowierzchniaDod2) / lSumaKluczRoznic
                                                Case Else
                                                    lKlucz = 1 / lSumaKluczRoznic
                                            End Select
                                            ' A worked example with the Lokal key: a full-year
                                            ' position (share 1) and a half-year one (0.5) give
                                            ' lSumaKluczRoznic 1.5. Each gets 1/1.5, then times
                                            ' its day share, so 0.6667 and 0.3333 of the
                                            ' difference. With 600 to spread and CenaNetto 5,
                                            ' IloscRoznic is 80 and 40, worth 400 and 200.
                                            lKluczRoznic = lObjPozycjaDokumentuRozliczenia.IloscDni / lObjSkladnikRozliczenia.IloscDni
                                            ' A negative day share is clamped to 0, so such a
                                            ' position gets no difference quantity.
                                            If lKluczRoznic < 0 Then lKluczRoznic = 0
                                            ' A CenaNetto of 0 gives no way to turn value into
                                            ' quantity, so IloscRoznic is set to 0 and the
                                            ' difference is not spread.
                                            If lObjSkladnikRozliczenia.CenaNetto <> 0 Then


                                                ' For WielkoscZuzycia, a position holding 30 of 120
                                                ' units gets 0.25. With 600 to spread at CenaNetto
                                                ' 5, that gives IloscRoznic 30, and no day share is
                                                ' applied.
                                                Select Case lObjSkladnikRozliczenia.KluczRoznic
                                                    Case CSkladnikRozliczenia.EKluczRoznic.WielkoscZuzycia
                                                        '---Poprawa ilosci roznic tylko w przypadku liczenia
                                                        'wskazania wg stanow liczników
                                                        'wtedy mamy rozne wrnetto i stala cena i dlatego
                                                        'ilosci sie nie zgadzaja
                                                        lObjPozycjaDokumentuRozliczenia.IloscRoznic = lWrNettoRoznic * lKlucz / lObjSkladnikRozliczenia.CenaNetto
                                                    Case Else
                                                        lObjPozycjaDokumentuRozliczenia.IloscRoznic = lWrNettoRoznic * lKlucz * lKluczRoznic / lObjSkladnikRozliczenia.CenaNetto
                                                End Select

                                            Else
                                                lObjPozycjaDokumentuRozliczenia.IloscRoznic = 0
                                            End If
                                        Else
                                            lObjPozycjaDokumentuRozliczenia.IloscRoznic = 0
                                        End If
                                    Else
                                        lObjPozycjaDokumentuRozliczenia.IloscRoznic = 0
                                    End If
                                End If
                            End If
                        Next
                    Else
                        lStrAction = "Przypisywanie zerowej ilości różnic."
                        For Each lObjDokumentRozliczenia In Dokumenty
                            lObjPozycjaDokumentuRozliczenia = Nothing
                            lObjPozycjaDokumentuRozliczenia = lObjDokumentRozliczenia.Pozycje.ItemBySkladnik(lObjSkladnikRozliczenia.Skladnik)
                            If Not IsNothing(lObjPozycjaDokumentuRozliczenia) Then
                                If lObjPozycjaDokumentuRozliczenia.LiczAuto = CApp.YesNo.No Then
                                Else
                                    lObjPozycjaDokumentuRozliczenia.IloscRoznic = 0
                                End If
                            End If
                        Next
                    End If
                ' Divider-based. Documents with no meter readings at all receive an estimated
                ' Ilosc in the same way as ZMiernika. A unit price is then derived so the summed
                ' quantities carry the whole cost. Unlike ZMiernika, the test is the document's
                ' total reading count, not a reading for this component.
                Case CSkladnikRozliczenia.ETyp.ZPodzielnika
                    If lObjSkladnikRozliczenia.SrednieBezMiernikow = CApp.YesNo.Yes Then
                        lStrAction = "Wyliczanie średniej ilości zużycia"
                        lCenaNormalna = GetSredniaIloscNaDzienDlaMiernikow(lObjSkladnikRozliczenia.Skladnik)
                    End If

                    For Each lObjDokumentRozliczenia In Dokumenty
                        lObjPozycjaDokumentuRozliczenia = lObjDokumentRozliczenia.Pozycje.ItemBySkladnik(lObjSkladnikRozliczenia.Skladnik)
                        If Not IsNothing(lObjPozycjaDokumentuRozliczenia) Then
                            ' LiczAuto is not checked in this loop. Manual positions of unmetered
                            ' documents also get the estimate, and every matching position counts
                            ' toward lSumaIlosc, the price divisor.
                            lObjPozycjaDokumentuRozliczenia.StawkaVat = lObjSkladnikRozliczenia.StawkaVat
                            If lObjDokumentRozliczenia.WskazaniaMiernikow.Count = 0 Then
                                If lObjSkladnikRozliczenia.SrednieBezMiernikow = CApp.YesNo.Yes Then
                                    'średnia ilość na dzień x liczba dni
                                    'srednia cena jest przypisywana podczas tworzenia
                                    lObjPozycjaDokumentuRozliczenia.Ilosc = lCenaNormalna * lObjPozycjaDokumentuRozliczenia.IloscDni
                                Else
                                    lKluczRoznic = lObjPozycjaDokumentuRozliczenia.IloscDni / lObjSkladnikRozliczenia.IloscDni
                                    If Not IsNothing(lObjSkladnikRozliczenia.JmBezMiernikow) Then
                                        ' This table also covers the combined-area Jm types;
                                        ' Udzial is again read as a percentage.
                                        Select Case lObjSkladnikRozliczenia.JmBezMiernikow.Typ
                                            Case CJm.eJmTyp.Lokal
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * lKluczRoznic
                                            Case CJm.eJmTyp.M2
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * lObjDokumentRozliczenia.Lokal.Powierzchnia * lKluczRoznic
                                            Case CJm.eJmTyp.Osoba
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * lObjDokumentRozliczenia.Lokal.IloscOsob * lKluczRoznic
                                            Case CJm.eJmTyp.Udzial
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * (lObjDokumentRozliczenia.Lokal.Udzial / 100) * lKluczRoznic
                                            Case CJm.eJmTyp.M2Dod
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * lObjDokumentRozliczenia.Lokal.PowierzchniaDod * lKluczRoznic
                                            Case CJm.eJmTyp.M2Dod2
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * lObjDokumentRozliczenia.Lokal.PowierzchniaDod2 * lKluczRoznic
                                            Case CJm.eJmTyp.M2_M2Dod
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * (lObjDokumentRozliczenia.Lokal.Powierzchnia + lObjDokumentRozliczenia.Lokal.PowierzchniaDod) * lKluczRoznic
                                            Case CJm.eJmTyp.M2_M2Dod2
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * (lObjDokumentRozliczenia.Lokal.Powierzchnia + lObjDokumentRozliczenia.Lokal.PowierzchniaDod2) * lKluczRoznic
                                            Case CJm.eJmTyp.M2_M2Dod_M2Dod2
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * (lObjDokumentRozliczenia.Lokal.Powierzchnia + lObjDokumentRozliczenia.Lokal.PowierzchniaDod + lObjDokumentRozliczenia.Lokal.PowierzchniaDod2) * lKluczRoznic
                                            Case CJm.eJmTyp.M2Dod_M2Dod2
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * (lObjDokumentRozliczenia.Lokal.PowierzchniaDod + lObjDokumentRozliczenia.Lokal.PowierzchniaDod2) * lKluczRoznic
                                            Case Else
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * lKluczRoznic
                                        End Select
                                    Else
                                        lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscBezMiernikow * lKluczRoznic
                                    End If

                                End If
                            End If
                            lSumaIlosc += lObjPozycjaDokumentuRozliczenia.Ilosc
                        End If
                    Next

                    lStrAction = "Przypisywanie ilości i ceny lokalom"
                    ' The unit price is the cost total over the summed quantity, rounded to two
                    ' decimals by formatting and converting back. For example, 1000 over 300 gives
                    ' 3.3333, stored as 3.33, so 300 units bill 999 and IloscRoznic stays 0. A
                    ' zero sum gives price 0.
                    If lSumaIlosc <> 0 Then
                        lCenaNormalna = mdlPvFunctions.PVToDecimal(Format$(lObjSkladnikRozliczenia.WrNettoKosztow / lSumaIlosc, "0.00"), 2)
                    Else
                        lCenaNormalna = 0
                    End If

                    ' The derived price is also stored on the component, overwriting any CenaNetto
                    ' it had.
                    lObjSkladnikRozliczenia.CenaNetto = lCenaNormalna
                    For Each lObjDokumentRozliczenia In Dokumenty
                        lObjPozycjaDokumentuRozliczenia = lObjDokumentRozliczenia.Pozycje.ItemBySkladnik(lObjSkladnikRozliczenia.Skladnik)
                        If Not IsNothing(lObjPozycjaDokumentuRozliczenia) Then
                            If lObjPozycjaDokumentuRozliczenia.LiczAuto = CApp.YesNo.No Then
                            Else
                                lObjPozycjaDokumentuRozliczenia.Jm = lObjSkladnikRozliczenia.Jm
                                lObjPozycjaDokumentuRozliczenia.StawkaVat = lObjSkladnikRozliczenia.StawkaVat
                                lObjPozycjaDokumentuRozliczenia.CenaNetto = lCenaNormalna
                                lObjPozycjaDokumentuRozliczenia.IloscRoznic = 0
                            End If
                        End If
                    Next


                ' Key-based distribution of WrNettoKosztow. A first pass totals each position's
                ' key into lSumaStaly; a second pass recomputes that key for each auto position
                ' and turns its share into a price and quantity.
                Case CSkladnikRozliczenia.ETyp.Skladnik
                    Dim lDataOd As Date
                    Dim lDataDo As Date
                    For Each lObjDokumentRozliczenia In Dokumenty
                        lObjDokumentRozliczenia.UpdateZaliczki(lObjSkladnikRozliczenia)
                    Next

                    lStrAction = "Obliczenie sumy klucza podziałowego dla składnika " & lObjSkladnikRozliczenia.Skladnik.Nazwa
                    lSumaStaly = 0

                    ' Components with InnaDataOdDo Yes use their own period for the keys that
                    ' query the Lokal; otherwise the settlement's DataOd and DataDo are used.
                    If lObjSkladnikRozliczenia.InnaDataOdDo = CApp.YesNo.Yes Then
                        lDataOd = lObjSkladnikRozliczenia.DataOd
                        lDataDo = lObjSkladnikRozliczenia.DataDo
                    Else
                        lDataOd = Me.DataOd
                        lDataDo = Me.DataDo
                    End If

                    ' All matching positions count toward lSumaStaly, LiczAuto No included. The
                    ' area, person, Udzial and per-Lokal keys are weighted by the day share.
                    ' OsobaSrednia, WielkoscZuzycia, IloscNaliczeniaSkladnika and
                    ' WartoscNaliczeniaSkladnika instead query the Lokal over lDataOd to lDataDo.
                    For Each lObjDokumentRozliczenia In Dokumenty
                        lObjPozycjaDokumentuRozliczenia = lObjDokumentRozliczenia.Pozycje.ItemBySkladnik(lObjSkladnikRozliczenia.Skladnik)
                        If Not IsNothing(lObjPozycjaDokumentuRozliczenia) Then

                            lKlucz = 0
                            ' The day share is computed before the Select, so a component IloscDni
                            ' of 0 raises an exception even for keys that do not use it.
                            lKluczRoznic = lObjPozycjaDokumentuRozliczenia.IloscDni / lObjSkladnikRozliczenia.IloscDni
                            Select Case lObjSkladnikRozliczenia.KluczKosztow
                                Case CSkladnikRozliczenia.EKluczKosztow.Lokal
                                    lKlucz = 1 * lKluczRoznic
                                Case CSkladnikRozliczenia.EKluczKosztow.Osoba
                                    lKlucz = lObjDokumentRozliczenia.Lokal.IloscOsob * lKluczRoznic
                                Case CSkladnikRozliczenia.EKluczKosztow.OsobaSrednia
                                    lKlucz = lObjDokumentRozliczenia.Lokal.GetIloscOsobOdDoSred(lObjDokumentRozliczenia.PlatnikLokalu.Platnik, lObjSkladnikRozliczenia.Skladnik, lDataOd, lDataDo)
                                Case CSkladnikRozliczenia.EKluczKosztow.Powierzchnia
                                    lKlucz = lObjDokumentRozliczenia.Lokal.Powierzchnia * lKluczRoznic
                                Case CSkladnikRozliczenia.EKluczKosztow.Udzial
                                    lKlucz = lObjDokumentRozliczenia.Lokal.Udzial * lKluczRoznic
                                Case CSkladnikRozliczenia.EKluczKosztow.PowierzchniaDodatkowa
                                    lKlucz = lObjDokumentRozliczenia.Lokal.PowierzchniaDod * lKluczRoznic
                                Case CSkladnikRozliczenia.EKluczKosztow.WielkoscZuzycia
                                    'pobranie wielkosci zuzycia z miernikow danego lokalu w danym okresie

                                    lKlucz = lObjDokumentRozliczenia.Lokal.GetIloscZuzyciaWgMiernikow _
                                        (lObjDokumentRozliczenia.PlatnikLokalu.Platnik, lObjSkladnikRozliczenia.Skladnik, _
                                         lDataOd, lDataDo, Me.Id)
                                Case CSkladnikRozliczenia.EKluczKosztow.IloscNaliczeniaSkladnika
                                    lKlucz = lObjDokumentRozliczenia.Lokal.GetIloscNaliczeniaSkladnika _
                                            (lObjDokumentRozliczenia.PlatnikLokalu.Platnik, lObjSkladnikRozliczenia.Skladnik, _
                                             lDataOd, lDataDo)
                                Case CSkladnikRozliczenia.EKluczKosztow.WartoscNaliczeniaSkladnika
                                    lKlucz = lObjDokumentRozliczenia.Lokal.GetWrNaliczeniaSkladnika _
                                            (lObjDokumentRozliczenia.PlatnikLokalu.Platnik, lObjSkladnikRozliczenia.Skladnik, _
                                             lDataOd, lDataDo)
                                Case CSkladnikRozliczenia.EKluczKosztow.PowierzchniaDod2
                                    lKlucz = lObjDokumentRozliczenia.Lokal.PowierzchniaDod2 * lKluczRoznic
                                Case CSkladnikRozliczenia.EKluczKosztow.Pow_PowDod
                                    lKlucz = (lObjDokumentRozliczenia.Lokal.Powierzchnia + lObjDokumentRozliczenia.Lokal.PowierzchniaDod) * lKluczRoznic
                                Case CSkladnikRozliczenia.EKluczKosztow.Pow_PowDod2
                                    lKlucz = (lObjDokumentRozliczenia.Lokal.Powierzchnia + lObjDokumentRozliczenia.Lokal.PowierzchniaDod2) * lKluczRoznic
                                Case CSkladnikRozliczenia.EKluczKosztow.Pow_PowDod_PowDod2
                                    lKlucz = (lObjDokumentRozliczenia.Lokal.Powierzchnia + lObjDokumentRozliczenia.Lokal.PowierzchniaDod + lObjDokumentRozliczenia.Lokal.PowierzchniaDod2) * lKluczRoznic
                                Case CSkladnikRozliczenia.EKluczKosztow.PowDod_PowDod2
                                    lKlucz = (lObjDokumentRozliczenia.Lokal.PowierzchniaDod + lObjDokumentRozliczenia.Lokal.PowierzchniaDod2) * lKluczRoznic
                                ' IloscMiernikowWLokalu takes the Lokal's meter count, and
                                ' IloscZuzyciaWRozliczeniu asks the document for its meter
                                ' consumption with Nothing as the argument; neither is weighted by
                                ' days.
                                Case CSkladnikRozliczenia.EKluczKosztow.IloscMiernikowWLokalu
                                    lKlucz = lObjDokumentRozliczenia.Lokal.IloscMiernikow
                                Case CSkladnikRozliczenia.EKluczKosztow.IloscZuzyciaWRozliczeniu
                                    lKlucz = lObjDokumentRozliczenia.GetIloscZuzyciaMiernikow(Nothing)
                                Case Else
                                    lKlucz = 1 * lKluczRoznic
                            End Select
                            If lKlucz <> 0 Then lSumaStaly += lKlucz
                        End If
                    Next

                    ' With StalaCena No, the unit price is the cost over the key total, e.g. 12000
                    ' over 400 gives 30, and it is written to the component. With StalaCena Yes,
                    ' the component's own CenaNetto stands and lCenaNormalna stays 0.
                    If lObjSkladnikRozliczenia.StalaCena = CApp.YesNo.No Then
                        If lSumaStaly <> 0 Then
                            lCenaNormalna = lObjSkladnikRozliczenia.WrNettoKosztow / lSumaStaly
                        Else
                            lCenaNormalna = 0
                        End If
                        lObjSkladnikRozliczenia.CenaNetto = lCenaNormalna

                    End If

                    ' lSumaIlosc is reused here as the current position's own key, not a sum. When
                    ' lSumaStaly is 0, it is 0.
                    For Each lObjDokumentRozliczenia In Dokumenty
                        lStrAction = "Przypisywanie ilości i ceny lokalowi " & lObjDokumentRozliczenia.Lokal.ToText() _
                            & " dla składnika " & lObjSkladnikRozliczenia.Skladnik.Nazwa
                        lObjPozycjaDokumentuRozliczenia = lObjDokumentRozliczenia.Pozycje.ItemBySkladnik(lObjSkladnikRozliczenia.Skladnik)
                        If Not IsNothing(lObjPozycjaDokumentuRozliczenia) Then
                            If lObjPozycjaDokumentuRozliczenia.LiczAuto = CApp.YesNo.No Then
                            Else
                                lObjPozycjaDokumentuRozliczenia.StawkaVat = lObjSkladnikRozliczenia.StawkaVat
                                If lSumaStaly <> 0 Then
                                    lKluczRoznic = lObjPozycjaDokumentuRozliczenia.IloscDni / lObjSkladnikRozliczenia.IloscDni
                                    Select Case lObjSkladnikRozliczenia.KluczKosztow
                                        Case CSkladnikRozliczenia.EKluczKosztow.Lokal
                                            lSumaIlosc = 1 * lKluczRoznic
                                        Case CSkladnikRozliczenia.EKluczKosztow.Osoba
                                            lSumaIlosc = lObjDokumentRozliczenia.Lokal.IloscOsob * lKluczRoznic
                                        Case CSkladnikRozliczenia.EKluczKosztow.OsobaSrednia
                                            lSumaIlosc = lObjDokumentRozliczenia.Lokal.GetIloscOsobOdDoSred(lObjDokumentRozliczenia.PlatnikLokalu.Platnik, lObjSkladnikRozliczenia.Skladnik, lDataOd, lDataDo)
                                        Case CSkladnikRozliczenia.EKluczKosztow.Powierzchnia
                                            lSumaIlosc = lObjDokumentRozliczenia.Lokal.Powierzchnia * lKluczRoznic
                                        Case CSkladnikRozliczenia.EKluczKosztow.Udzial
                                            lSumaIlosc = lObjDokumentRozliczenia.Lokal.Udzial * lKluczRoznic
                                        Case CSkladnikRozliczenia.EKluczKosztow.PowierzchniaDodatkowa
                                            lSumaIlosc = lObjDokumentRozliczenia.Lokal.PowierzchniaDod * lKluczRoznic
                                        Case CSkladnikRozliczenia.EKluczKosztow.WielkoscZuzycia
                                            'pobranie wielkosci zuzycia z miernikow danego lokalu w danym okresie
                                            lSumaIlosc = lObjDokumentRozliczenia.Lokal.GetIloscZuzyciaWgMiernikow _
                                                (lObjDokumentRozliczenia.PlatnikLokalu.Platnik, lObjSkladnikRozliczenia.Skladnik, _
                                                 lDataOd, lDataDo, Me.Id)
                                        Case CSkladnikRozliczenia.EKluczKosztow.IloscNaliczeniaSkladnika
                                            lSumaIlosc = lObjDokumentRozliczenia.Lokal.GetIloscNaliczeniaSkladnika _
                                                    (lObjDokumentRozliczenia.PlatnikLokalu.Platnik, lObjSkladnikRozliczenia.Skladnik, _
                                                     lDataOd, lDataDo)
                                        Case CSkladnikRozliczenia.EKluczKosztow.WartoscNaliczeniaSkladnika
                                            lSumaIlosc = lObjDokumentRozliczenia.Lokal.GetWrNaliczeniaSkladnika _
                                                    (lObjDokumentRozliczenia.PlatnikLokalu.Platnik, lObjSkladnikRozliczenia.Skladnik, _
                                                         lDataOd, lDataDo)
                                        Case CSkladnikRozliczenia.EKluczKosztow.PowierzchniaDod2
                                            lSumaIlosc = lObjDokumentRozliczenia.Lokal.PowierzchniaDod2 * lKluczRoznic
                                        Case CSkladnikRozliczenia.EKluczKosztow.Pow_PowDod
                                            lSumaIlosc = (lObjDokumentRozliczenia.Lokal.Powierzchnia + lObjDokumentRozliczenia.Lokal.PowierzchniaDod) * lKluczRoznic
                                        Case CSkladnikRozliczenia.EKluczKosztow.Pow_PowDod2
                                            lSumaIlosc = (lObjDokumentRozliczenia.Lokal.Powierzchnia + lObjDokumentRozliczenia.Lokal.PowierzchniaDod2) * lKluczRoznic
                                        Case CSkladnikRozliczenia.EKluczKosztow.Pow_PowDod_PowDod2
                                            lSumaIlosc = (lObjDokumentRozliczenia.Lokal.Powierzchnia + lObjDokumentRozliczenia.Lokal.PowierzchniaDod + lObjDokumentRozliczenia.Lokal.PowierzchniaDod2) * lKluczRoznic
                                        Case CSkladnikRozliczenia.EKluczKosztow.PowDod_PowDod2
                                            lSumaIlosc = (lObjDokumentRozliczenia.Lokal.PowierzchniaDod + lObjDokumentRozliczenia.Lokal.PowierzchniaDod2) * lKluczRoznic
                                        Case CSkladnikRozliczenia.EKluczKosztow.IloscMiernikowWLokalu
                                            lSumaIlosc = lObjDokumentRozliczenia.Lokal.IloscMiernikow
                                        Case CSkladnikRozliczenia.EKluczKosztow.IloscZuzyciaWRozliczeniu
                                            lSumaIlosc = lObjDokumentRozliczenia.GetIloscZuzyciaMiernikow(Nothing)
                                        Case Else
                                            lSumaIlosc = 1 * lKluczRoznic
                                    End Select
                                Else
                                    lSumaIlosc = 0
                                End If

                                ' When the Ids differ, the position gets a new CJm built from the
                                ' component's Jm Id, rather than the shared object the other
                                ' branches assign.
                                If lObjPozycjaDokumentuRozliczenia.Jm.Id <> lObjSkladnikRozliczenia.Jm.Id Then
                                    lObjPozycjaDokumentuRozliczenia.Jm = New CJm(lObjSkladnikRozliczenia.Jm.Id)
                                End If
                                ' There are three outcomes, continuing the 12000 over 400 example
                                ' with a key of 60. With LiczCene No and StalaCena No, the price
                                ' is the cost share, 60/400 × 12000 = 1800, with Ilosc 1. With
                                ' StalaCena Yes, the fixed price stays and Ilosc = 1800 /
                                ' CenaNetto, so 25 gives 72. Otherwise, the price is 30 and Ilosc
                                ' is 60.
                                If lObjSkladnikRozliczenia.LiczCene = CApp.YesNo.No And lSumaStaly <> 0 And lObjSkladnikRozliczenia.StalaCena = CApp.YesNo.No Then
                                    lObjPozycjaDokumentuRozliczenia.CenaNetto = (lSumaIlosc / lSumaStaly) * lObjSkladnikRozliczenia.WrNettoKosztow
                                    lObjPozycjaDokumentuRozliczenia.Ilosc = 1
                                    lObjPozycjaDokumentuRozliczenia.IloscRoznic = 0
                                ElseIf lObjSkladnikRozliczenia.StalaCena = CApp.YesNo.Yes And lSumaStaly <> 0 Then
                                    lObjPozycjaDokumentuRozliczenia.CenaNetto = lObjSkladnikRozliczenia.CenaNetto
                                    lObjPozycjaDokumentuRozliczenia.Ilosc = ((lSumaIlosc / lSumaStaly) * lObjSkladnikRozliczenia.WrNettoKosztow) / lObjSkladnikRozliczenia.CenaNetto
                                    lObjPozycjaDokumentuRozliczenia.IloscRoznic = 0
                                Else
                                    lObjPozycjaDokumentuRozliczenia.CenaNetto = lCenaNormalna
                                    lObjPozycjaDokumentuRozliczenia.Ilosc = lSumaIlosc
                                    lObjPozycjaDokumentuRozliczenia.IloscRoznic = 0
                                End If
                            End If
                        End If
                    Next

                ' Additional positions are set directly from the component, without distributing a
                ' cost total. Wskazana copies IloscPozDod, and WyliczZJm reads a Lokal attribute
                ' chosen by the position's Jm type, which was just set from the component. Other
                ' DodPozTypIlosc values leave Ilosc as it was.
                Case CSkladnikRozliczenia.ETyp.DodPoz
                    lStrAction = "Przeliczanie dodatkowej pozycji."
                    Dim lDodCena As Decimal
                    For Each lObjDokumentRozliczenia In Dokumenty
                        lObjPozycjaDokumentuRozliczenia = lObjDokumentRozliczenia.Pozycje.ItemBySkladnik(lObjSkladnikRozliczenia.Skladnik)
                        If Not IsNothing(lObjPozycjaDokumentuRozliczenia) Then
                            If lObjPozycjaDokumentuRozliczenia.LiczAuto = CApp.YesNo.No Then
                            Else
                                lObjPozycjaDokumentuRozliczenia.Jm = lObjSkladnikRozliczenia.Jm
                                lObjPozycjaDokumentuRozliczenia.StawkaVat = lObjSkladnikRozliczenia.StawkaVat
                                Select Case lObjSkladnikRozliczenia.DodPozTypIlosc
                                    Case CSkladnikRozliczenia.EDodPozTypIlosc.Wskazana
                                        lObjPozycjaDokumentuRozliczenia.Ilosc = lObjSkladnikRozliczenia.IloscPozDod
                                    Case CSkladnikRozliczenia.EDodPozTypIlosc.WyliczZJm
                                        ' IloscMiernikow counts the document's readings, Miesiac
                                        ' takes the document's month count, and unlisted Jm types
                                        ' give 1. Udzial is used as stored here, not divided by
                                        ' 100.
                                        Select Case lObjPozycjaDokumentuRozliczenia.Jm.Typ
                                            Case CJm.eJmTyp.M2
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjDokumentRozliczenia.Lokal.Powierzchnia
                                            Case CJm.eJmTyp.M2Dod
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjDokumentRozliczenia.Lokal.PowierzchniaDod
                                            Case CJm.eJmTyp.M2Dod2
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjDokumentRozliczenia.Lokal.PowierzchniaDod2
                                            Case CJm.eJmTyp.M2_M2Dod
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjDokumentRozliczenia.Lokal.Powierzchnia + lObjDokumentRozliczenia.Lokal.PowierzchniaDod
                                            Case CJm.eJmTyp.M2_M2Dod2
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjDokumentRozliczenia.Lokal.Powierzchnia + lObjDokumentRozliczenia.Lokal.PowierzchniaDod2
                                            Case CJm.eJmTyp.M2Dod_M2Dod2
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjDokumentRozliczenia.Lokal.PowierzchniaDod + lObjDokumentRozliczenia.Lokal.PowierzchniaDod2
                                            Case CJm.eJmTyp.M2_M2Dod_M2Dod2
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjDokumentRozliczenia.Lokal.Powierzchnia + lObjDokumentRozliczenia.Lokal.PowierzchniaDod + lObjDokumentRozliczenia.Lokal.PowierzchniaDod2
                                            Case CJm.eJmTyp.Osoba
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjDokumentRozliczenia.Lokal.IloscOsob
                                            Case CJm.eJmTyp.Udzial
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjDokumentRozliczenia.Lokal.Udzial
                                            Case CJm.eJmTyp.IloscMiernikow
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjDokumentRozliczenia.WskazaniaMiernikow.Count
                                            Case CJm.eJmTyp.Miesiac
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = lObjDokumentRozliczenia.IloscMiesiecy
                                            Case Else
                                                lObjPozycjaDokumentuRozliczenia.Ilosc = 1
                                        End Select
                                End Select

                                ' The price is the component's CenaNetto for Wskazana, or what
                                ' SumCenaDodatkowychOplatTypowMiernikow returns for the document's
                                ' readings for TypMiernika. Other values leave CenaNetto
                                ' untouched.
                                Select Case lObjSkladnikRozliczenia.DodPozTypCena
                                    Case CSkladnikRozliczenia.EDodPozTypCena.Wskazana
                                        lObjPozycjaDokumentuRozliczenia.CenaNetto = lObjSkladnikRozliczenia.CenaNetto
                                    Case CSkladnikRozliczenia.EDodPozTypCena.TypMiernika
                                        lDodCena = lObjDokumentRozliczenia.WskazaniaMiernikow.SumCenaDodatkowychOplatTypowMiernikow()
                                        lObjPozycjaDokumentuRozliczenia.CenaNetto = lDodCena
                                End Select

                            End If
                        End If

                    Next

                Case Else
                    Throw New Exception("Nieznany typ skladnika.")
            End Select

            'Obliczanie ilości w innej jednostce miary niż dostarczone ciepło
            If lObjSkladnikRozliczenia.ObInfEnCieplna = CApp.YesNo.Yes Then

                ' This runs after the distribution, so it uses this call's WrNetto and Ilosc. A
                ' missing ObInfEnCieplnaIloscDostJm raises the exception on the first document,
                ' but with no documents nothing is raised. Documents without a position for the
                ' component are skipped.
                Dim lObjPozycjaDokumentu As CPozycjaDokumentuRozliczenia
                lStrAction = "Obliczanie ilości w innej jednostce miary niż dostarczone ciepło "
                For Each lObjDokumentRozliczenia In Me.Dokumenty
                    lObjPozycjaDokumentu = lObjDokumentRozliczenia.Pozycje.ItemBySkladnik(lObjSkladnikRozliczenia.Skladnik)
                    If IsNothing(lObjSkladnikRozliczenia.ObInfEnCieplnaIloscDostJm) Then
                        Throw New Exception("W obowiązku informacyjnym dla składnika " & lObjSkladnikRozliczenia.Skladnik.Nazwa _
                                       & " nie wybranow jednostki miary!")
                    Else
                        If IsNothing(lObjPozycjaDokumentu) Then
                        Else
                            ' When the position's unit differs from the delivered unit, the
                            ' delivered quantity is split by value share: 500 delivered with
                            ' WrNetto 1200 of a 24000 cost gives 25. A cost of 0 or less gives 0.
                            ' When the units match, Ilosc is copied.
                            If lObjPozycjaDokumentu.Jm.Id <> lObjSkladnikRozliczenia.ObInfEnCieplnaIloscDostJm.Id Then
                                If lObjSkladnikRozliczenia.ObInfEnCieplnaWrKoszt > 0 Then
                                    lObjPozycjaDokumentu.ObInfEnCieplnaIlosc = (lObjSkladnikRozliczenia.ObInfEnCieplnaIloscDost _
                                                          * lObjPozycjaDokumentu.WrNetto) _
                                                          / lObjSkladnikRozliczenia.ObInfEnCieplnaWrKoszt
                                Else
                                    lObjPozycjaDokumentu.ObInfEnCieplnaIlosc = 0
                                End If
                            Else
                                lObjPozycjaDokumentu.ObInfEnCieplnaIlosc = lObjPozycjaDokumentu.Ilosc
                            End If
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            ' The message joins the last lStrAction, the component's Skladnik.Nazwa and the
            ' exception text. Nothing is reverted, so positions already changed before the failure
            ' keep their new values.
            lRet = New CRet(False, lStrAction _
                                  & " Składnik:" & lObjSkladnikRozliczenia.Skladnik.Nazwa _
                                  & ". Dodatkowe informacje:" & ex.Message)
        End Try
        Return lRet
    End Function
    ''' <summary>
    ''' Computes the average daily quantity over documents that hold at least one meter reading of
    ''' any kind, summing Ilosc and IloscDni of their positions for this Skladnik, matched by Id.
    ''' For example, 90 units over 30 days and 60 over 30 days give 150/60 = 2.5 per day. With no
    ''' qualifying days it returns 0, so estimates based on it become 0.
    ''' </summary>
    Private Function GetSredniaIloscNaDzienDlaMiernikow(lObjSkladnik As CSkladnik) As Decimal
        Dim lRet As Decimal = 0
        Dim lSrednia As Decimal = 0
        Dim lSumaIlosc As Decimal = 0
        Dim lSumaDni As Decimal = 0
        For Each lObjDokument As CDokumentRozliczenia In Me.Dokumenty
            If lObjDokument.WskazaniaMiernikow.Count > 0 Then
                'mozna liczbe zużycia rozliczyc wedle miernikow 
                For Each lObjPozycja As CPozycjaDokumentuRozliczenia In lObjDokument.Pozycje
                    If lObjPozycja.Skladnik.Id = lObjSkladnik.Id Then
                        lSumaDni += lObjPozycja.IloscDni
                        lSumaIlosc += lObjPozycja.Ilosc
                    End If
                Next
            Else
                'nie mozna bo nie maja miernikow
                'srednia ilosc jest przypisywana przy tworzeniu pozycji
            End If
        Next
        If lSumaDni > 0 Then lRet = lSumaIlosc / lSumaDni

        Return lRet
    End Function
    ''' <summary>
    ''' True as soon as one component has RozliczRoznice Yes. Reading Skladniki may load it from the
    ''' database, and an empty collection gives False.
    ''' </summary>
    Friend ReadOnly Property RozliczajRoznice() As Boolean
        Get
            Dim lRet As Boolean = False
            For Each lObjSkladnik As CSkladnikRozliczenia In Me.Skladniki
                If lObjSkladnik.RozliczRoznice = CApp.YesNo.Yes Then
                    lRet = True
                    Exit For
                End If
            Next
            Return lRet
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds children only for an unsaved settlement that has a type; a type Id of 0 or a saved
    ''' record returns with nothing changed. For a new record, existing meter types and components
    ''' are cleared first, so calling it again after changing TypRozliczenia starts from empty
    ''' lists.
    ''' </summary>
    Friend Sub FillSkladniki()
        If Me.TypRozliczenia.Id = 0 Then Exit Sub
        If Me.Id <> 0 Then
            Exit Sub
        Else
            Me.TypyMiernikow.Clear()
            Me.Skladniki.Clear()
        End If
        Dim lObjSkladnik As CSkladnikRozliczenia, lObjTypMiernika As CTypMiernikaRozliczenia
        Dim lObjSkladnikTypuMiernika As CSkladnikTypuMiernikaRozliczenia
        ' Sources are processed in a fixed order: meter types for WgMiernikow, WgPodzielnikow and
        ' All; then type components for WgSkladnikow and All; then DodPozycje for every type.
        ' Because each add is guarded by Exist, a Skladnik found in several sources is added once
        ' with the settings of the first source that lists it.
        If Me.TypRozliczenia.Typ = CTypRozliczenia.ETypRozliczenia.WgMiernikow _
            Or Me.TypRozliczenia.Typ = CTypRozliczenia.ETypRozliczenia.WgPodzielnikow _
            Or Me.TypRozliczenia.Typ = CTypRozliczenia.ETypRozliczenia.All Then
            For Each lObjTypMiernikaTypuRozliczenia As CTypMiernikaTypuRozliczenia In Me.TypRozliczenia.TypyMiernikow
                ' An existing meter type is not added twice, but the loop below still runs for its
                ' components, so any of them missing from Skladniki are added.
                If Not Me.TypyMiernikow.Exist(lObjTypMiernikaTypuRozliczenia.TypMiernika) Then
                    lObjTypMiernika = New CTypMiernikaRozliczenia(Me)
                    lObjTypMiernika.TypMiernika = lObjTypMiernikaTypuRozliczenia.TypMiernika
                    lObjTypMiernika.InnaDataOdDo = CApp.YesNo.No
                    lObjTypMiernika.DataOd = Me.DataOd
                    lObjTypMiernika.DataDo = Me.DataDo
                    lObjSkladnikTypuMiernika = Nothing
                    ' Each component of the meter type also gets a
                    ' CSkladnikTypuMiernikaRozliczenia under the new meter-type entry.
                    For Each lObjSkladnikMiernikaSkladnika As CSkladnikTypuMiernika In lObjTypMiernikaTypuRozliczenia.TypMiernika.Skladniki
                        lObjSkladnikTypuMiernika = New CSkladnikTypuMiernikaRozliczenia(lObjTypMiernika)
                        lObjSkladnikTypuMiernika.Skladnik = lObjSkladnikMiernikaSkladnika.Skladnik
                        lObjTypMiernika.Skladniki.Add(lObjSkladnikTypuMiernika)
                    Next
                    Me.TypyMiernikow.Add(lObjTypMiernika)
                End If
                For Each lObjSkladnikTypuMiernikaTypuRozliczenia As CSkladnikTypuMiernika In lObjTypMiernikaTypuRozliczenia.TypMiernika.Skladniki
                    If Not Me.Skladniki.Exist(lObjSkladnikTypuMiernikaTypuRozliczenia.Skladnik) Then
                        lObjSkladnik = New CSkladnikRozliczenia
                        ' Zuzycie maps to ZMiernika and Udzial to ZPodzielnika; any other
                        ' RodzajPomiaru leaves Typ at whatever a new CSkladnikRozliczenia starts
                        ' with.
                        Select Case lObjTypMiernikaTypuRozliczenia.TypMiernika.RodzajPomiaru
                            Case CTypMiernika.eRodzajPomiaru.Zuzycie
                                lObjSkladnik.Typ = CSkladnikRozliczenia.ETyp.ZMiernika
                            Case CTypMiernika.eRodzajPomiaru.Udzial
                                lObjSkladnik.Typ = CSkladnikRozliczenia.ETyp.ZPodzielnika
                        End Select
                        lObjSkladnik.Skladnik = lObjSkladnikTypuMiernikaTypuRozliczenia.Skladnik
                        lObjSkladnik.InnaDataOdDo = CApp.YesNo.No
                        lObjSkladnik.DataOd = Me.DataOd
                        lObjSkladnik.DataDo = Me.DataDo
                        lObjSkladnik.Jm = lObjTypMiernikaTypuRozliczenia.TypMiernika.Jm
                        lObjSkladnik.StawkaVat = lObjSkladnikTypuMiernikaTypuRozliczenia.Skladnik.StawkaVat
                        ' New meter-based components estimate unmetered use in the M2 Jm and key
                        ' differences by consumption. ObInfEnCieplna is switched on only when both
                        ' the settlement type and the Skladnik have it.
                        lObjSkladnik.JmBezMiernikow = ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.M2)
                        lObjSkladnik.KluczRoznic = CSkladnikRozliczenia.EKluczRoznic.WielkoscZuzycia
                        If Me.TypRozliczenia.ObInfEnCieplna = CApp.YesNo.Yes And lObjSkladnik.Skladnik.ObInfEnCieplna = CApp.YesNo.Yes Then
                            lObjSkladnik.ObInfEnCieplna = CApp.YesNo.Yes
                        End If
                        Me.Skladniki.Add(lObjSkladnik)
                    End If
                Next
            Next
        End If
        If Me.TypRozliczenia.Typ = CTypRozliczenia.ETypRozliczenia.WgSkladnikow _
             Or Me.TypRozliczenia.Typ = CTypRozliczenia.ETypRozliczenia.All Then
            For Each lObjSkladnikTypuRozliczenia As CSkladnikTypuRozliczenia In Me.TypRozliczenia.Skladniki
                If Not Me.Skladniki.Exist(lObjSkladnikTypuRozliczenia.Skladnik) Then
                    lObjSkladnik = New CSkladnikRozliczenia
                    lObjSkladnik.Typ = CSkladnikRozliczenia.ETyp.Skladnik
                    lObjSkladnik.Skladnik = lObjSkladnikTypuRozliczenia.Skladnik
                    lObjSkladnik.InnaDataOdDo = CApp.YesNo.No
                    lObjSkladnik.DataOd = Me.DataOd
                    lObjSkladnik.DataDo = Me.DataDo
                    lObjSkladnik.Jm = lObjSkladnikTypuRozliczenia.Skladnik.Jm
                    lObjSkladnik.StawkaVat = lObjSkladnikTypuRozliczenia.Skladnik.StawkaVat
                    lObjSkladnik.JmBezMiernikow = ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.M2)
                    ' The cost key follows the Skladnik's own Jm type through
                    ' GetKluczKosztowDlaTypJm; KluczRoznic is not set here.
                    lObjSkladnik.KluczKosztow = CSkladnikRozliczenia.GetKluczKosztowDlaTypJm(lObjSkladnikTypuRozliczenia.Skladnik.Jm.Typ)
                    If Me.TypRozliczenia.ObInfEnCieplna = CApp.YesNo.Yes And lObjSkladnik.Skladnik.ObInfEnCieplna = CApp.YesNo.Yes Then
                        lObjSkladnik.ObInfEnCieplna = CApp.YesNo.Yes
                    End If
                    Me.Skladniki.Add(lObjSkladnik)
                End If
            Next
        End If
        ' Additional positions are added for every settlement type with Zaliczki set to No; no key
        ' or difference settings are assigned.
        For Each lObjDodPoz As CDodPozycjaTypuRozliczenia In Me.TypRozliczenia.DodPozycje
            If Not Me.Skladniki.Exist(lObjDodPoz.Skladnik) Then
                lObjSkladnik = New CSkladnikRozliczenia
                lObjSkladnik.Typ = CSkladnikRozliczenia.ETyp.DodPoz
                lObjSkladnik.Skladnik = lObjDodPoz.Skladnik
                lObjSkladnik.InnaDataOdDo = CApp.YesNo.No
                lObjSkladnik.DataOd = Me.DataOd
                lObjSkladnik.DataDo = Me.DataDo
                lObjSkladnik.Jm = lObjDodPoz.Skladnik.Jm
                lObjSkladnik.StawkaVat = lObjDodPoz.Skladnik.StawkaVat
                lObjSkladnik.JmBezMiernikow = ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.M2)
                lObjSkladnik.Zaliczki = CApp.YesNo.No
                Me.Skladniki.Add(lObjSkladnik)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes each position's billed quantity back to the Lokal as a monthly amount. A new CLokal
    ''' is built from the document's Lokal Id, and only positions whose Skladnik that Lokal has are
    ''' handled. For example, with 12 months, Ilosc 1200 plus IloscRoznic 60 gives 105 per month
    ''' with Akt Yes. A total of 0 or less sets Akt No and leaves the stored Ilosc.
    ''' </summary>
    Friend Function AktualizujZaliczki() As CRet
        Dim lObjDokument As CDokumentRozliczenia = Nothing
        Dim lObjPozycjaDokumentu As CPozycjaDokumentuRozliczenia = Nothing
        Dim lObjLokal As CLokal = Nothing
        Dim lRet As New CRet
        Dim lObjSkladnikDlaLokalu As CSkladnikDlaLokalu = Nothing
        Dim lIloscMiesiecy As Decimal
        Dim lSuma As Decimal = 0
        lIloscMiesiecy = 1
        For Each lObjDokument In Me.Dokumenty
            lObjLokal = New CLokal(lObjDokument.Lokal.Id)

            For Each lObjPozycjaDokumentu In lObjDokument.Pozycje
                If lObjLokal.Skladniki.ExistSkladnik(lObjPozycjaDokumentu.Skladnik) = True Then
                    ' DateDiff counts month boundaries crossed, so a position inside one calendar
                    ' month gives 0 + 1 = 1 and one spanning twelve calendar months gives 11 + 1 =
                    ' 12. A result of 0 is replaced by 1 before dividing.
                    lIloscMiesiecy = DateDiff(DateInterval.Month, lObjPozycjaDokumentu.DataOd, lObjPozycjaDokumentu.DataDo) + 1
                    lObjSkladnikDlaLokalu = lObjLokal.Skladniki.GetSkladnikDlaLokalu(lObjPozycjaDokumentu.Skladnik)
                    lSuma = lObjPozycjaDokumentu.Ilosc + lObjPozycjaDokumentu.IloscRoznic
                    If lSuma <= 0 Then
                        lObjSkladnikDlaLokalu.Akt = CApp.YesNo.No
                    Else
                        lObjSkladnikDlaLokalu.Ilosc = (lSuma / IIf(lIloscMiesiecy = 0, 1, lIloscMiesiecy))
                        lObjSkladnikDlaLokalu.Akt = CApp.YesNo.Yes
                    End If
                    ' Each record is saved in its own transaction. On the first failure, that
                    ' record is rolled back and both loops stop; records committed earlier stay
                    ' saved, and the failing CRet is returned.
                    lObjSkladnikDlaLokalu.BeginTrans()
                    lRet = lObjSkladnikDlaLokalu.Save()
                    If lRet.BResult Then
                        lObjSkladnikDlaLokalu.CommitTrans()
                    Else
                        lObjSkladnikDlaLokalu.RollbackTrans()
                        Exit For
                    End If
                End If
            Next
            If Not lRet.BResult Then Exit For
        Next
        Return lRet
    End Function

    ''' <summary>
    ''' Counts stored documents of this settlement with Ksiegi Yes, so it reflects the database, not
    ''' unsaved changes in Dokumenty. The enum is concatenated into the SQL as its number, and one
    ''' or more rows give Yes.
    ''' </summary>
    Friend ReadOnly Property Ksiegi() As CApp.YesNo
        Get
            Dim lRows As Integer = 0
            lRows = ObjApp.Db.ExecuteScalar("SELECT COUNT(*) AS Ilosc FROM tbDokumentyRozliczen " _
                                            & "WHERE IdRozliczenia = " & Me.Id _
                                            & " AND (Ksiegi = " & CApp.YesNo.Yes & ")")
            If lRows > 0 Then
                Return CApp.YesNo.Yes
            Else
                Return CApp.YesNo.No
            End If
        End Get
    End Property

    ''' <summary>
    ''' Setting a type only swaps the reference; components and meter types built from an earlier
    ''' type stay until FillSkladniki runs again.
    ''' </summary>
    Friend Property TypRozliczenia() As CTypRozliczenia
        Get
            Return Me.mvarTypRozliczenia
        End Get
        Set(value As CTypRozliczenia)
            Me.mvarTypRozliczenia = value
        End Set
    End Property
    Friend Property Okres() As COkres
        Get
            Return Me.mvarOkres
        End Get
        Set(value As COkres)
            Me.mvarOkres = value
        End Set
    End Property
    Friend Property DataRozliczenia() As Date
        Get
            Return mvarDataRozliczenia
        End Get
        Set(value As Date)
            mvarDataRozliczenia = value
        End Set
    End Property
    ''' <summary>
    ''' While the record is unsaved, a new DataOd is copied to every meter type and component,
    ''' including those with InnaDataOdDo Yes; after saving, children keep their own dates. Reading
    ''' the collections here may load them first.
    ''' </summary>
    Friend Property DataOd() As Date
        Get
            Return Me.mvarDataOd
        End Get
        Set(lData As Date)
            Me.mvarDataOd = lData
            If Me.Id = 0 Then
                For Each lObjTypMiernika As CTypMiernikaRozliczenia In Me.TypyMiernikow
                    lObjTypMiernika.DataOd = Me.mvarDataOd
                Next
                For Each lObjSkladnik As CSkladnikRozliczenia In Me.Skladniki
                    lObjSkladnik.DataOd = Me.mvarDataOd
                Next
            End If
        End Set
    End Property
    ''' <summary>
    ''' Works like DataOd: the new date reaches the children only while Id is 0.
    ''' </summary>
    Friend Property DataDo() As Date
        Get
            Return Me.mvarDataDo
        End Get
        Set(lData As Date)
            Me.mvarDataDo = lData
            If Me.Id = 0 Then
                For Each lObjTypMiernika As CTypMiernikaRozliczenia In Me.TypyMiernikow
                    lObjTypMiernika.DataDo = Me.mvarDataDo
                Next
                For Each lObjSkladnik As CSkladnikRozliczenia In Me.Skladniki
                    lObjSkladnik.DataDo = Me.mvarDataDo
                Next
            End If
        End Set
    End Property
    Friend Property TerminPlatnosci() As Date
        Get
            Return Me.mvarTerminPlatnosci
        End Get
        Set(lData As Date)
            Me.mvarTerminPlatnosci = lData
        End Set
    End Property
    ''' <summary>
    ''' Fills the collection on first access while Filled is false, so reading this property can
    ''' query the database; TypyMiernikow and Dokumenty follow the same pattern.
    ''' </summary>
    Friend ReadOnly Property Skladniki() As CSkladnikiRozliczenia
        Get
            If Not Me.mvarSkladniki.Filled Then Me.mvarSkladniki.FillCollection(False)
            Return Me.mvarSkladniki
        End Get
    End Property


    Friend ReadOnly Property TypyMiernikow() As CTypyMiernikowRozliczenia
        Get
            If Not Me.mvarTypyMiernikow.Filled Then Me.mvarTypyMiernikow.FillCollection(False)
            Return Me.mvarTypyMiernikow
        End Get
    End Property
    Friend ReadOnly Property Dokumenty() As CDokumentyRozliczenia
        Get
            If Not Me.mvarDokumenty.Filled Then Me.mvarDokumenty.FillCollection(False)
            Return Me.mvarDokumenty
        End Get
    End Property
    ''' <summary>
    ''' Reads the field directly, so checking whether documents are loaded does not trigger the load
    ''' that the Dokumenty property would.
    ''' </summary>
    Friend ReadOnly Property DokumentyFilled() As Boolean
        Get
            Return mvarDokumenty.Filled
        End Get
    End Property
    ''' <summary>
    ''' Uses the inherited Nazwa as the display text.
    ''' </summary>
    Public Overrides Function ToText() As String
        Return Nazwa
    End Function

    Friend Function Zaksieguj() As CRet
        Dim lRet As New CRet(False)

        Return lRet

    End Function

End Class
