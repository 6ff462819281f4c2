' Builds the human-readable Polish labels, lazily loaded child collections and XML naming data for
' one financial statement. Every label and XML value is derived from a few selectors:
' TypSprawozdania, Waluta and KodSprWersjaSchemy, plus one type property per statement part. The
' schema version "1-2" or "1-3" picks which set of namespace URIs, schema locations and embedded
' schema file names is used. XmlNamespaceURI and XmlElementName override base members, so the base
' serializer reads the target namespace and root element name from here. Each child collection
' field must be assigned through its setter before its getter is first read.
Namespace SFKrs_1_0
Partial Public Class CSFKrsSprawozdanie
    Inherits SFKrsBase.CSFKrsBaseObject
    ''' <summary>
    ''' Backing field for WprPozycjeUzytkownika. It is filled on first read by the property getter,
    ''' not when it is assigned.
    ''' </summary>
    Private mvarWprPozycjeUzytkownika As CSFKrsWprPozycjeUzytkownika

    ''' <summary>
    ''' Full statement title, chosen by unit size and then by currency unit. For example,
    ''' SprFinJednostkaMala with Tysiace gives the small-unit title "w tysiącach złotych".
    ''' </summary>
    Public ReadOnly Property TypSprawozdaniaAsString As String
        Get
            ' The inner Select Case has no Case Else. A known type with an unmatched currency unit
            ' drops out of both selects and reaches the empty-string return below.
            Select Case Me.TypSprawozdania
                Case eTypSprawozdania.SprFinJednostkaInna
                    Select Case Me.Waluta
                        Case eWaluta.Tysiace : Return "Sprawozdanie finansowe jednostki innej w tysiącach złotych"
                        Case eWaluta.Zlote : Return "Sprawozdanie finansowe jednostki innej w złotych"
                    End Select
                Case eTypSprawozdania.SprFinJednostkaMala
                    Select Case Me.Waluta
                        Case eWaluta.Tysiace : Return "Sprawozdanie finansowe jednostki małej w tysiącach złotych"
                        Case eWaluta.Zlote : Return "Sprawozdanie finansowe jednostki małej w złotych"
                    End Select
                Case eTypSprawozdania.SprFinJednostkaMikro
                    Select Case Me.Waluta
                        Case eWaluta.Tysiace : Return "Sprawozdanie finansowe jednostki mikro w tysiącach złotych"
                        Case eWaluta.Zlote : Return "Sprawozdanie finansowe jednostki mikro w złotych"
                    End Select
            End Select
            ' Reached for Brak, for any other unmatched type, or for an unmatched currency unit.
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' Balance sheet label. Brak returns a fixed text with no currency suffix. Every other value
    ''' goes through the currency step below.
    ''' </summary>
    Public ReadOnly Property TypBilansuAsString As String
        Get
            Dim lStr As String = ""
            Select Case Me.TypBilansu
                ' The early return is what keeps " w złotych" or " w tysiącach" off the "brak"
                ' text.
                Case eTypSprawozdania.Brak : Return "Bilans - brak"
                Case eTypSprawozdania.SprFinJednostkaInna : lStr = "Bilans dla jednostki innej"
                Case eTypSprawozdania.SprFinJednostkaMala : lStr = "Bilans dla jednostki małej"
                Case eTypSprawozdania.SprFinJednostkaMikro : lStr = "Bilans dla jednostki mikro"
            End Select
            ' Runs even when no type case matched. In that case the result is only the unit suffix
            ' with its leading space.
            Select Case Me.Waluta
                Case eWaluta.Zlote : lStr = lStr & " w złotych"
                Case eWaluta.Tysiace : lStr = lStr & " w tysiącach"
            End Select
            Return lStr
        End Get
    End Property
    ''' <summary>
    ''' Text for the profit and loss variant. It is reused inside TypRZiSAsString, so changing it
    ''' also changes that label.
    ''' </summary>
    Public ReadOnly Property WariantRZiSAsString As String
        Get
            Select Case Me.WariantRZiS
                Case eWariantRZiS.Brak : Return "Brak"
                Case eWariantRZiS.Kalkulacyjny : Return "wariant kalkulacyjny"
                Case eWariantRZiS.Porownawczy : Return "wariant porównawczy"
                Case eWariantRZiS.Uniwersalny : Return "wariant uniwersalny"
            End Select
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' Profit and loss label built in three parts: unit size, the variant in parentheses, then the
    ''' currency unit.
    ''' </summary>
    Public ReadOnly Property TypRZiSAsString As String
        Get
            Dim lStr As String = ""
            Select Case Me.TypRZiS
                Case eTypSprawozdania.Brak : Return "Rachunek zysków i strat - brak"
                ' Worked example: SprFinJednostkaMala, Porownawczy and Zlote give "Rachunek zysków
                ' i strat dla jednostki małej (wariant porównawczy) w złotych".
                Case eTypSprawozdania.SprFinJednostkaInna : lStr = "Rachunek zysków i strat dla jednostki innej " & _
                        "(" & Me.WariantRZiSAsString & ")"
                Case eTypSprawozdania.SprFinJednostkaMala : lStr = "Rachunek zysków i strat dla jednostki małej " & _
                        "(" & Me.WariantRZiSAsString & ")"
                Case eTypSprawozdania.SprFinJednostkaMikro : lStr = "Rachunek zysków i strat dla jednostki mikro " & _
                        "(" & Me.WariantRZiSAsString & ")"
            End Select

            ' Same currency suffix step as in the balance sheet label. It is skipped only by the
            ' Brak early return.
            Select Case Me.Waluta
                Case eWaluta.Zlote : lStr = lStr & " w złotych"
                Case eWaluta.Tysiace : lStr = lStr & " w tysiącach"
            End Select
            Return lStr
        End Get
    End Property
    ''' <summary>
    ''' Cash flow label. It selects on the cash flow method enum rather than on the statement type,
    ''' and gets the shared currency suffix.
    ''' </summary>
    Public ReadOnly Property TypRPAsString As String
        Get
            Dim lStr As String = ""
            Select Case Me.TypRP
                ' Brak returns before the suffix is added, like the other "brak" labels.
                Case eMetodaRachunkuPrzeplywow.Brak : Return "Rachunek przepływów - brak"
                Case eMetodaRachunkuPrzeplywow.Posrednia : lStr = "Rachunek przepływów (metoda pośrednia)"
                Case eMetodaRachunkuPrzeplywow.Bezposrednia : lStr = "Rachunek przepływów (metoda bezpośrednia)"
            End Select

            Select Case Me.Waluta
                Case eWaluta.Zlote : lStr = lStr & " w złotych"
                Case eWaluta.Tysiace : lStr = lStr & " w tysiącach"
            End Select
            Return lStr
        End Get
    End Property
    ''' <summary>
    ''' Label for the equity changes statement. Only JednostkaInna has a descriptive text.
    ''' </summary>
    Public ReadOnly Property TypZZWAsString As String
        Get
            Dim lStr As String = ""
            Select Case Me.TypZZW
                ' Any value other than Brak or JednostkaInna leaves the text empty, so only the
                ' currency suffix is returned.
                Case eTypZZW.Brak : Return "Zestawienie zmian w kapitale (funduszu) własnym - brak"
                Case eTypZZW.JednostkaInna : lStr = "Zestawienie zmian w kapitale (funduszu) własnym - jednostka inna"
            End Select

            Select Case Me.Waluta
                Case eWaluta.Zlote : lStr = lStr & " w złotych"
                Case eWaluta.Tysiace : lStr = lStr & " w tysiącach"
            End Select
            Return lStr
        End Get
    End Property
    ''' <summary>
    ''' Label for the additional information section. It ends with the number of entries in
    ''' parentheses and, unlike the other labels, never adds a currency suffix.
    ''' </summary>
    Public ReadOnly Property TypInfoDodAsString As String
        Get
            Dim lStr As String = ""
            Select Case Me.TypInfoDod
                Case eTypSprawozdania.Brak : Return "Informacja dodatkowa - brak"
                ' Reading DodatkoweInformacje here goes through its getter. Building this label
                ' can therefore fill that collection as a side effect, and it needs the field to
                ' be assigned.
                Case eTypSprawozdania.SprFinJednostkaInna : Return "Dodatkowe informacje i objaśnienia dla jednostki innej" & _
                                " (" & Me.DodatkoweInformacje.Count & ")"
                Case eTypSprawozdania.SprFinJednostkaMala : Return "Dodatkowe informacje i objaśnienia dla jednostki małej" & _
                                " (" & Me.DodatkoweInformacje.Count & ")"
                Case eTypSprawozdania.SprFinJednostkaMikro : Return "Informacje uzupełniające do bilansu dla jednostki mikro" & _
                                " (" & Me.DodatkoweInformacje.Count & ")"
            End Select
            ' Returns lStr, which is still "", only when TypInfoDod matches no case.
            Return lStr
        End Get
    End Property
    ''' <summary>
    ''' Label for the income tax information. It has the same shape as the equity changes label: a
    ''' fixed text for JednostkaInna, then the currency suffix.
    ''' </summary>
    Public ReadOnly Property TypIDPDAsString As String
        Get
            Dim lStr As String = ""
            Select Case Me.TypIDPD
                ' Brak returns without a suffix. An unmatched value returns just the suffix.
                Case eTypIDPD.Brak : Return "Informacja dodatkowa dotycząca podatku dochodowego - brak"
                Case eTypIDPD.JednostkaInna : lStr = "Informacja dodatkowa dotycząca podatku dochodowego"
            End Select

            Select Case Me.Waluta
                Case eWaluta.Zlote : lStr = lStr & " w złotych"
                Case eWaluta.Tysiace : lStr = lStr & " w tysiącach"
            End Select
            Return lStr
        End Get
    End Property

    ''' <summary>
    ''' These fields back the Friend collection properties below. Each getter dereferences its
    ''' field, so a field still Nothing fails on first read.
    ''' </summary>
    Private mvarPozycjeBilansu As CSFKrsPozycjeBilansu 'local copy
    Private mvarPozycjeRZiS As CSFKrsPozycjeRZiS 'local copy
    Private mvarPozycjeZZW As CSFKrsPozycjeZZW 'local copy
    Private mvarPozycjeRP As CSFKrsPozycjeRP 'local copy
    Private mvarPozycjeIDPD As CSFKrsPozycjeIDPD 'local copy
    Private mvarDodatkoweInformacje As CSFKrsDodatkoweInformacje 'local copy

    ''' <summary>
    ''' The reporting period comes from the WprP3 fields. DataOd and DataDo are read-only views over
    ''' those values.
    ''' </summary>
    Public ReadOnly Property DataOd As Date
        Get
            Return WprP3_DataOd
        End Get
    End Property

    Public ReadOnly Property DataDo As Date
        Get
            Return WprP3_DataDo
        End Get
    End Property

    ''' <summary>
    ''' Lazy-loading pattern used by every collection property here. The getter fills the collection
    ''' once, when Filled is false, by calling FillCollection(False). The setter links the
    ''' collection back to this statement through Parent.
    ''' </summary>
    Friend Property WprPozycjeUzytkownika() As CSFKrsWprPozycjeUzytkownika
        Get
            ' Reads Filled on the field directly. The setter must have stored a non-Nothing
            ' collection before any read.
            If Not mvarWprPozycjeUzytkownika.Filled Then mvarWprPozycjeUzytkownika.FillCollection(False)
            Return mvarWprPozycjeUzytkownika
        End Get
        Set(ByVal value As CSFKrsWprPozycjeUzytkownika)
            ' Parent is set before storing, so the collection can reach this statement when it
            ' fills itself later. Assigning Nothing skips the link and clears the field.
            If value IsNot Nothing Then value.Parent = Me
            mvarWprPozycjeUzytkownika = value
        End Set
    End Property
    ''' <summary>
    ''' Same fill-on-read and Parent-link rules as WprPozycjeUzytkownika, applied to the balance
    ''' sheet items.
    ''' </summary>
    Friend Property PozycjeBilansu() As CSFKrsPozycjeBilansu
        Get
            If Not mvarPozycjeBilansu.Filled Then mvarPozycjeBilansu.FillCollection(False)
            Return mvarPozycjeBilansu
        End Get
        Set(ByVal value As CSFKrsPozycjeBilansu)
            If value IsNot Nothing Then value.Parent = Me
            mvarPozycjeBilansu = value
        End Set
    End Property
    ''' <summary>
    ''' Same pattern for the profit and loss items.
    ''' </summary>
    Friend Property PozycjeRZiS() As CSFKrsPozycjeRZiS
        Get
            If Not mvarPozycjeRZiS.Filled Then mvarPozycjeRZiS.FillCollection(False)
            Return mvarPozycjeRZiS
        End Get
        Set(ByVal value As CSFKrsPozycjeRZiS)
            If value IsNot Nothing Then value.Parent = Me
            mvarPozycjeRZiS = value
        End Set
    End Property
    ''' <summary>
    ''' Same pattern for the equity changes items.
    ''' </summary>
    Friend Property PozycjeZZW() As CSFKrsPozycjeZZW
        Get
            If Not mvarPozycjeZZW.Filled Then mvarPozycjeZZW.FillCollection(False)
            Return mvarPozycjeZZW
        End Get
        Set(ByVal value As CSFKrsPozycjeZZW)
            If value IsNot Nothing Then value.Parent = Me
            mvarPozycjeZZW = value
        End Set
    End Property
    ''' <summary>
    ''' Same pattern for the cash flow items.
    ''' </summary>
    Friend Property PozycjeRP() As CSFKrsPozycjeRP
        Get
            If Not mvarPozycjeRP.Filled Then mvarPozycjeRP.FillCollection(False)
            Return mvarPozycjeRP
        End Get
        Set(ByVal value As CSFKrsPozycjeRP)
            If value IsNot Nothing Then value.Parent = Me
            mvarPozycjeRP = value
        End Set
    End Property
    ''' <summary>
    ''' Same pattern for the income tax information items.
    ''' </summary>
    Friend Property PozycjeIDPD() As CSFKrsPozycjeIDPD
        Get
            If Not mvarPozycjeIDPD.Filled Then mvarPozycjeIDPD.FillCollection(False)
            Return mvarPozycjeIDPD
        End Get
        Set(ByVal value As CSFKrsPozycjeIDPD)
            If value IsNot Nothing Then value.Parent = Me
            mvarPozycjeIDPD = value
        End Set
    End Property
    ''' <summary>
    ''' Same pattern. TypInfoDodAsString also reads this property to get its Count.
    ''' </summary>
    Friend Property DodatkoweInformacje() As CSFKrsDodatkoweInformacje
        Get
            If Not mvarDodatkoweInformacje.Filled Then mvarDodatkoweInformacje.FillCollection(False)
            Return mvarDodatkoweInformacje
        End Get
        Set(ByVal value As CSFKrsDodatkoweInformacje)
            If value IsNot Nothing Then value.Parent = Me
            mvarDodatkoweInformacje = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the embedded schema file name from the statement type and the currency unit. For
    ''' example, JednostkaInna with Zlote gives "JednostkaInnaWZlotych(1)_v1-2.xsd". The suffix is
    ''' "_v1-3" when KodSprWersjaSchemy is "1-3" and "_v1-2" otherwise. An unmatched type or unit leaves its
    ''' part out of the name.
    ''' </summary>
    Public Function GetResourceXsdFileName() As String
        Dim lStr As String = ""
        Select Case TypSprawozdania
            Case eTypSprawozdania.SprFinJednostkaInna : lStr = lStr & "JednostkaInna"
            Case eTypSprawozdania.SprFinJednostkaMala : lStr = lStr & "JednostkaMala"
            Case eTypSprawozdania.SprFinJednostkaMikro : lStr = lStr & "JednostkaMikro"
        End Select

        Select Case Me.Waluta
            Case eWaluta.Zlote : lStr = lStr & "WZlotych"
            Case eWaluta.Tysiace : lStr = lStr & "WTysiacach"
        End Select

        ' Only the exact string "1-3" selects the newer suffix. Any other value, including an
        ' empty one, gets the "1-2" suffix.
        lStr = lStr & If(Me.KodSprWersjaSchemy = "1-3", "(1)_v1-3.xsd", "(1)_v1-2.xsd")
        Return lStr
    End Function

    ''' <summary>
    ''' When non-empty, this value replaces the computed target namespace in XmlGetNameSpaceURITns.
    ''' It is private, so only this class can set it.
    ''' </summary>
    Private Property XmlNamespaceTNS As String
        Get
            Return mvarXmlNamespaceTNS
        End Get
        Set(value As String)
            mvarXmlNamespaceTNS = value
        End Set
    End Property

    ''' <summary>
    ''' Maps the statement type to a namespace prefix that XmlGetNameSpaceURI understands.
    ''' </summary>
    Public Function XMLGetNamespaceTypSpr() As String
        Select Case TypSprawozdania
            Case eTypSprawozdania.SprFinJednostkaInna : Return "jin"
            Case eTypSprawozdania.SprFinJednostkaMala : Return "jma"
            Case eTypSprawozdania.SprFinJednostkaMikro : Return "jmi"
            ' Neither fallback prefix is matched by XmlGetNameSpaceURI. An unmatched type
            ' therefore resolves to its placeholder URI.
            Case Else : Return "NoNsBilans"
        End Select
    End Function

    ''' <summary>
    ''' Same mapping as XMLGetNamespaceTypSpr, but driven by TypBilansu. The balance sheet can thus
    ''' be written under a different unit prefix than the statement as a whole.
    ''' </summary>
    Public Function XMLGetNamespaceBilans() As String
        Select Case TypBilansu
            Case eTypSprawozdania.SprFinJednostkaInna : Return "jin"
            Case eTypSprawozdania.SprFinJednostkaMala : Return "jma"
            Case eTypSprawozdania.SprFinJednostkaMikro : Return "jmi"
            Case Else : Return "NoNsBilans"
        End Select
    End Function
    ''' <summary>
    ''' Prefix for the profit and loss part, taken from TypRZiS. Brak or an unmatched value gives a
    ''' fallback that no URI lookup matches.
    ''' </summary>
    Public Function XMLGetNamespaceRZiS() As String
        Select Case TypRZiS
            Case eTypSprawozdania.SprFinJednostkaInna : Return "jin"
            Case eTypSprawozdania.SprFinJednostkaMala : Return "jma"
            Case eTypSprawozdania.SprFinJednostkaMikro : Return "jmi"
            Case Else : Return "NoNsRZiS"
        End Select
    End Function
    ''' <summary>
    ''' Only JednostkaInna has an equity changes prefix. Every other value gets the fallback.
    ''' </summary>
    Public Function XMLGetNamespaceZZW() As String
        Select Case TypZZW
            Case eTypZZW.JednostkaInna : Return "jin"
            Case Else : Return "NoNsZZW"
        End Select
    End Function
    ''' <summary>
    ''' The cash flow part always uses the "jin" prefix, whatever the statement type or method.
    ''' </summary>
    Public Function XMLGetNamespaceRP() As String
        Return "jin"
    End Function

    ''' <summary>
    ''' Resolves a namespace prefix to its URI for the current schema version. Prefixes come from
    ''' the XMLGetNamespace functions or are given directly, such as "xsi" or "etd".
    ''' </summary>
    Public Function XmlGetNameSpaceURI(ByVal lNameSpace As String) As String
        ' The version picks the URI set. Between "1-2" and "1-3" only the three unit structure
        ' URIs differ; "xsi", "etd", "dtsf" and "kpkd" map to the same URIs in both.
        Select Case Me.KodSprWersjaSchemy
            Case "1-2"
                Select Case lNameSpace

                    Case "jin" : Return "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2018/07/09/JednostkaInnaStruktury"
                    Case "jma" : Return "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2018/07/09/JednostkaMalaStruktury"
                    Case "jmi" : Return "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2018/07/09/JednostkaMikroStruktury"
                    ' Standard XML Schema instance namespace, needed for the xsi:schemaLocation
                    ' attribute.
                    Case "xsi" : Return "http://www.w3.org/2001/XMLSchema-instance"
                    Case "etd" : Return "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2016/01/25/eD/DefinicjeTypy/"
                    Case "dtsf" : Return "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2018/07/09/DefinicjeTypySprawozdaniaFinansowe/" 'dtsf
                    Case "kpkd" : Return "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2018/02/01/eD/KodyPKD/"
                    ' An empty Case Else exits the inner select without returning, so control
                    ' reaches the placeholder return at the end.
                    Case Else
                End Select

            ' For example, version "1-3" with prefix "jma" returns the small-unit structures URI
            ' of the newer set.
            Case "1-3"
                Select Case lNameSpace
                    Case "jin" : Return "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2025/01/01/JednostkaInnaStruktury"
                    Case "jma" : Return "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2025/01/01/JednostkaMalaStruktury"
                    Case "jmi" : Return "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2025/01/01/JednostkaMikroStruktury"
                    Case "xsi" : Return "http://www.w3.org/2001/XMLSchema-instance"
                    Case "etd" : Return "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2016/01/25/eD/DefinicjeTypy/"
                    Case "dtsf" : Return "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2018/07/09/DefinicjeTypySprawozdaniaFinansowe/" 'dtsf
                    Case "kpkd" : Return "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2018/02/01/eD/KodyPKD/"
                    Case Else
                End Select
        End Select
        ' Returned for an unknown prefix or for a version other than "1-2" or "1-3". It is a fixed
        ' marker, not a real schema namespace.
        Return "http://NoName-CSprawozdanie-XmlGetNameSpaceURIJednostka"
    End Function

    ''' <summary>
    ''' Target namespace of the statement, chosen by schema version, then statement type, then
    ''' currency unit. Each of the six type and unit pairs has its own URI per version.
    ''' </summary>
    Public Function XmlGetNameSpaceURITns() As String
        Dim lStr As String = "",
            lNameSpaceTNS As String = Me.XmlNamespaceTNS
        ' An override set through XmlNamespaceTNS wins over every computed value.
        If lNameSpaceTNS <> "" Then Return lNameSpaceTNS
        ' An unknown version, type or currency unit leaves lStr empty, so the method returns ""
        ' rather than a placeholder.
        Select Case Me.KodSprWersjaSchemy
            Case "1-2"
                Select Case Me.TypSprawozdania
                    Case eTypSprawozdania.SprFinJednostkaInna

                        Select Case Me.Waluta
                            Case eWaluta.Zlote : lStr = "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2018/07/09/JednostkaInnaWZlotych"
                            Case eWaluta.Tysiace : lStr = "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2018/07/09/JednostkaInnaWTysiacach"
                        End Select

                    Case eTypSprawozdania.SprFinJednostkaMala

                        Select Case Me.Waluta
                            Case eWaluta.Zlote : lStr = "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2018/07/09/JednostkaMalaWZlotych"
                            Case eWaluta.Tysiace : lStr = "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2018/07/09/JednostkaMalaWTysiacach"
                        End Select

                    Case eTypSprawozdania.SprFinJednostkaMikro

                        Select Case Me.Waluta
                            Case eWaluta.Zlote : lStr = "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2018/07/09/JednostkaMikroWZlotych"
                            Case eWaluta.Tysiace : lStr = "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2018/07/09/JednostkaMikroWTysiacach"
                        End Select

                End Select

            Case "1-3"
                Select Case Me.TypSprawozdania
                    Case eTypSprawozdania.SprFinJednostkaInna

                        Select Case Me.Waluta
                            Case eWaluta.Zlote : lStr = "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2025/01/01/JednostkaInnaWZlotych"
                            Case eWaluta.Tysiace : lStr = "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2025/01/01/JednostkaInnaWTysiacach"
                        End Select

                    Case eTypSprawozdania.SprFinJednostkaMala

                        Select Case Me.Waluta
                            Case eWaluta.Zlote : lStr = "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2025/01/01/JednostkaMalaWZlotych"
                            Case eWaluta.Tysiace : lStr = "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2025/01/01/JednostkaMalaWTysiacach"
                        End Select

                    Case eTypSprawozdania.SprFinJednostkaMikro

                        Select Case Me.Waluta
                            Case eWaluta.Zlote : lStr = "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2025/01/01/JednostkaMikroWZlotych"
                            Case eWaluta.Tysiace : lStr = "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2025/01/01/JednostkaMikroWTysiacach"
                        End Select

                End Select
        End Select
        ' XmlNamespaceURI returns this value, so an empty result here means an empty target
        ' namespace.
        Return lStr
    End Function

    ''' <summary>
    ''' Builds the xsi:schemaLocation value as one namespace URI, a single space, then the location
    ''' of the matching schema. The namespace halves are the same strings XmlGetNameSpaceURITns
    ''' computes when no override is set.
    ''' </summary>
    Public Function XmlGetNameSpacexsiSchemaLocation() As String
        Dim lStr As String = ""
        ' Only one branch can run and lStr starts empty. So "lStr = lStr & ..." in the branches
        ' below has the same effect as a plain assignment.
        Select Case Me.KodSprWersjaSchemy
            Case "1-2"
                Select Case Me.TypSprawozdania
                    Case eTypSprawozdania.SprFinJednostkaInna

                        Select Case Me.Waluta
                            Case eWaluta.Zlote : lStr = "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2018/07/09/JednostkaInnaWZlotych https://www.gov.pl/attachment/419a55e1-ed6f-4e81-bfde-4968c066d912" 'Sprawozdanie finansowe jednostki innej w złotych
                            ' For "1-2" the location half points at a published attachment. For
                            ' "1-3" it points at a file whose name matches what
                            ' GetResourceXsdFileName builds for the same type and unit.
                            Case eWaluta.Tysiace : lStr = lStr & "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2018/07/09/JednostkaInnaWTysiacach https://www.gov.pl/attachment/1170b1ee-5b78-42b3-8e09-a82adc39bd7d" ' Sprawozdanie finansowe jednostki innej w tysiącach złotych
                        End Select

                    Case eTypSprawozdania.SprFinJednostkaMala

                        Select Case Me.Waluta
                            Case eWaluta.Zlote : lStr = lStr & "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2018/07/09/JednostkaMalaWZlotych https://www.gov.pl/attachment/e9bdabee-64d1-4628-9673-14ae948ad2f6"  ' Sprawozdanie finansowe jednostki małej w złotych
                            Case eWaluta.Tysiace : lStr = lStr & "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2018/07/09/JednostkaMalaWTysiacach https://www.gov.pl/attachment/6447927d-9103-4945-ae9e-142f90937fdf"  ' Sprawozdanie finansowe jednostki małej w tysiącach złotych
                        End Select

                    Case eTypSprawozdania.SprFinJednostkaMikro

                        Select Case Me.Waluta
                            Case eWaluta.Zlote : lStr = lStr & "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2018/07/09/JednostkaMikroWZlotych https://www.gov.pl/attachment/0411ed25-ba82-4233-a92f-f380f5d0605b"  ' Sprawozdanie finansowe jednostki mikro w złotych
                            Case eWaluta.Tysiace : lStr = lStr & "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2018/07/09/JednostkaMikroWTysiacach https://www.gov.pl/attachment/2031819d-d733-4811-8a7a-95c87592ca84"  ' Sprawozdanie finansowe jednostki mikro w tysiącach złotych
                        End Select
                End Select

            Case "1-3"
                Select Case Me.TypSprawozdania
                    Case eTypSprawozdania.SprFinJednostkaInna

                        Select Case Me.Waluta
                            Case eWaluta.Zlote : lStr = "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2025/01/01/JednostkaInnaWZlotych https://www.gov.pl/static/finanse/SF/DefinicjeTypySprawozdaniaFinansowe/2024/10/24/JednostkaInnaWZlotych(1)_v1-3.xsd"
                            Case eWaluta.Tysiace : lStr = lStr & "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2025/01/01/JednostkaInnaWTysiacach https://www.gov.pl/static/finanse/SF/DefinicjeTypySprawozdaniaFinansowe/2024/10/24/JednostkaInnaWTysiacach(1)_v1-3.xsd"
                        End Select

                    Case eTypSprawozdania.SprFinJednostkaMala

                        Select Case Me.Waluta
                            Case eWaluta.Zlote : lStr = lStr & "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2025/01/01/JednostkaMalaWZlotych https://www.gov.pl/static/finanse/SF/DefinicjeTypySprawozdaniaFinansowe/2024/10/24/JednostkaMalaWZlotych(1)_v1-3.xsd"
                            Case eWaluta.Tysiace : lStr = lStr & "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2025/01/01/JednostkaMalaWTysiacach https://www.gov.pl/static/finanse/SF/DefinicjeTypySprawozdaniaFinansowe/2024/10/24/JednostkaMalaWTysiacach(1)_v1-3.xsd"
                        End Select

                    Case eTypSprawozdania.SprFinJednostkaMikro

                        Select Case Me.Waluta
                            Case eWaluta.Zlote : lStr = lStr & "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2025/01/01/JednostkaMikroWZlotych https://www.gov.pl/static/finanse/SF/DefinicjeTypySprawozdaniaFinansowe/2024/10/24/JednostkaMikroWZlotych(1)_v1-3.xsd"
                            Case eWaluta.Tysiace : lStr = lStr & "http://www.mf.gov.pl/schematy/SF/DefinicjeTypySprawozdaniaFinansowe/2025/01/01/JednostkaMikroWTysiacach https://www.gov.pl/static/finanse/SF/DefinicjeTypySprawozdaniaFinansowe/2024/10/24/JednostkaMikroWTysiacach(1)_v1-3.xsd"
                        End Select
                End Select
        End Select
        ' "" for any version, type or currency unit not matched above.
        Return lStr
    End Function

    ''' <summary>
    ''' Base-class hook for the element's namespace URI. It inherits the override and empty-string
    ''' behavior of XmlGetNameSpaceURITns.
    ''' </summary>
    Public Overrides Function XmlNamespaceURI() As String
        Return XmlGetNameSpaceURITns()
    End Function

    ''' <summary>
    ''' Root element name: unit size plus "WTys" only for Tysiace. Zlote adds nothing, unlike the
    ''' file name and URIs, which use "WZlotych". For example, Mikro with Tysiace gives
    ''' "JednostkaMikroWTys", and Inna with Zlote gives "JednostkaInna".
    ''' </summary>
    Protected Overrides Function XmlElementName() As String
        Dim lStr As String = ""
        Select Case Me.TypSprawozdania
            Case eTypSprawozdania.SprFinJednostkaInna : lStr = lStr & "JednostkaInna"
            Case eTypSprawozdania.SprFinJednostkaMala : lStr = lStr & "JednostkaMala"
            Case eTypSprawozdania.SprFinJednostkaMikro : lStr = lStr & "JednostkaMikro"
        End Select

        ' With no Case for Zlote or other values, only the thousands unit changes the element
        ' name.
        Select Case Me.Waluta
            Case eWaluta.Tysiace : lStr = lStr & "WTys"
        End Select

        Return lStr
    End Function

    ''' <summary>
    ''' Fixed prefix for this element. The namespace URI paired with it comes from XmlNamespaceURI,
    ''' so the prefix never changes with type, unit or version.
    ''' </summary>
    Protected Overrides Function XmlElementNamespace() As String
        Return "tns"
    End Function

End Class
End Namespace
