''' <summary>
''' Copies one kind of record from a source ewidencja database into a destination one. Subclasses
''' supply the source query, the empty destination object and the field mapping. Import is a
''' template method: after BeforeImport it reads every source row, and for each row it builds an
''' object, fills it, runs BeforeAddItem, saves it and runs AfterAddItem. All importers share the
''' old-to-new id collection passed to the constructor, so one importer can translate ids of records
''' that another has already copied. OpenSrcDb must be called before Import, because Import refuses
''' a source connection that is not open.
''' </summary>
Public MustInherit Class CBaseEwImport
    '
    Public Enum eTyp
        Base = 0
        PlanKont = 1
        Slowniki = 2
        PozycjeSlownika = 3
        RachunkiBankowe = 4
        RaportyRozliczen = 5
        PozycjeRaportowRozliczen = 6
        SekcjeSprFinPoza = 7
    End Enum
    '
    Protected mvarSrcDb As CDb
    Protected mvarDstDb As CDb
    ''' <summary>
    ''' Map from source ids to destination ids, keyed by class name. It is passed in rather than
    ''' created here, so several importers fill and read one collection.
    ''' </summary>
    Protected mvarOldNewItems As COldNewItemsCollection
    ''' <summary>
    ''' Each subclass constructor sets this. A class that leaves it at Base is reported by
    ''' TypAsString as the plain "Import" label.
    ''' </summary>
    Protected mvarTyp As eTyp = eTyp.Base
    '
    Protected MustOverride Function SrcSqlCommand() As CSqlCommand
    ''' <summary>
    ''' Copies one source row onto the fresh object. A failed result means the row is not saved, and
    ''' it also stops the whole import.
    ''' </summary>
    Protected MustOverride Function FillDbObject(ByVal lObjItem As CBaseDbObject, ByVal lObjSrcRow As DataRow) As CRet
    Protected MustOverride Function GetNewDbObject() As CBaseDbObject
    '
    Sub New(ByVal lObjDstDb As CDb, ByVal lObjSrcDb As CDb, ByVal lObjOldNewItems As COldNewItemsCollection)
        MyBase.New()
        '
        Me.mvarSrcDb = lObjSrcDb
        Me.mvarDstDb = lObjDstDb
        Me.mvarOldNewItems = lObjOldNewItems
    End Sub
    '
    Friend Function TypAsString() As String
        Dim ltxt As String = ""
        ' PozycjeRaportowRozliczen and Base have no case of their own, so they fall through to the
        ' generic label.
        Select Case mvarTyp
            Case eTyp.PlanKont
                ltxt = "Import planu kont"
            Case eTyp.PozycjeSlownika
                ltxt = "Import pozycji słowników"
            Case eTyp.RachunkiBankowe
                ltxt = "Import rachunków bankowych"
            Case eTyp.RaportyRozliczen
                ltxt = "Import raportów rozliczeń"
            Case eTyp.Slowniki
                ltxt = "Import słowników"
            Case eTyp.SekcjeSprFinPoza
                ltxt = "Import sekcji sprawozdania finansowego"
            Case Else
                ltxt = "Import"
        End Select
        '
        TypAsString = ltxt
    End Function
    ''' <summary>
    ''' The four hooks below default to a new CRet, which Import treats as success. A subclass
    ''' therefore overrides only the steps it needs.
    ''' </summary>
    Protected Overridable Function BeforeImport() As CRet
        BeforeImport = New CRet
    End Function
    Protected Overridable Function AfterImport() As CRet
        AfterImport = New CRet
    End Function
    Protected Overridable Function BeforeAddItem(ByVal lObjItem As CBaseDbObject, ByVal lObjSrcRow As DataRow) As CRet
        BeforeAddItem = New CRet
    End Function
    Protected Overridable Function AfterAddItem(ByVal lObjItem As CBaseDbObject, ByVal lObjSrcRow As DataRow) As CRet
        AfterAddItem = New CRet
    End Function
    Friend Function OpenSrcDb(ByVal lObjEwidencja As CEwidencja, ByVal lObjOkresEwidencji As COkresEwidencji) As CRet
        Dim lRet As New CRet
        '
        lRet = mvarSrcDb.OtworzEwidencjeForDbAdmin(lObjEwidencja, lObjOkresEwidencji)
        '
        Return lRet
    End Function
    ''' <summary>
    ''' Closes the source connection and returns a new CRet whatever happened.
    ''' </summary>
    Friend Function CloseSrcDb() As CRet
        mvarSrcDb.CloseSqlConnection()
        '
        CloseSrcDb = New CRet
    End Function
    Friend Function Import() As CRet
        Dim lRet As New CRet
        '
        If mvarSrcDb.Cnn.State <> ConnectionState.Open Then
            ' Returned before BeforeImport runs, so neither the hooks nor the source query touch a
            ' connection that OpenSrcDb has not opened.
            Return New CRet(False, "Nie otworzono połączenia ze źródłową ewidencją!")
        End If
        '
        lRet = BeforeImport()
        If lRet.BResult = True Then
            'pobranie pozycji do konwersji
            Dim LDTSrcRows As DataTable = mvarSrcDb.GetDataTable(SrcSqlCommand)
            Dim lDRSrcRow As DataRow
            Dim lObjItem As CBaseDbObject
            'iterowanie
            For Each lDRSrcRow In LDTSrcRows.Rows
                'nowy obiekt
                lObjItem = Nothing
                ' A new destination object is created for each row, so values from the previous
                ' row are never carried over.
                lObjItem = GetNewDbObject()
                '
                lRet = Me.FillDbObject(lObjItem, lDRSrcRow)
                '
                If lRet.BResult = True Then
                    'before add
                    lRet = BeforeAddItem(lObjItem, lDRSrcRow)
                    If lRet.BResult = True Then
                        'add
                        lRet = lObjItem.Save
                        If lRet.BResult = True Then
                            'after add
                            lRet = AfterAddItem(lObjItem, lDRSrcRow)
                        End If
                    End If
                End If
                '
                If lRet.BResult = False Then
                    ' The first failing step ends the loop, and AfterImport is then skipped. Rows
                    ' saved before the failure stay saved, because nothing here undoes them.
                    Exit For
                End If
            Next
        End If
        '
        If lRet.BResult = True Then
            ' Runs only when every row succeeded. That includes a source that returned no rows at
            ' all.
            lRet = AfterImport()
        End If

        Return lRet
    End Function
    '
    Friend ReadOnly Property Typ() As eTyp
        Get
            Return mvarTyp
        End Get
    End Property
    '
End Class
