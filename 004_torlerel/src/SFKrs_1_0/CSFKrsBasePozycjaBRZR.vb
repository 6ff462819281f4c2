' Represents one line item of a financial statement that is stored in table tbSFKrsPozycjeBRZR.
' Items form a tree: PozycjaNad points to the item above, and the items below are loaded lazily
' into Pozycje. The owning report is kept in Parent and cast to CSFKrsSprawozdanie wherever
' report-level data is needed, such as symbol lookup, currency and the XML namespace. The amounts
' KwotaRB and KwotaRP are recomputed on each read according to TypKwoty: a stored value, a sum
' over the children, or a formula over other items of the same statement kind. Saving writes this
' row first and then its children, while deleting clears and saves the children first. XML export
' writes both amounts with a dot as the decimal separator.
Namespace SFKrs_1_0
    Public MustInherit Class CSFKrsBasePozycjaBRZR
        Inherits SFKrsBase.CSFKrsBaseObject
        Public XSDType As String = "TCośtamCośtam"
        ''' <summary>
        ''' Nesting depth of formula evaluation on this instance. ObliczKwoteFormuly raises it on
        ''' entry and GetKwotaFormula lowers it in its Finally block, so a failed or throwing
        ''' evaluation still leaves the depth balanced.
        ''' </summary>
        Private lCount As Integer = 0
        ''' <summary>
        ''' Nothing marks a root item. Poziom, IndexValue and the IdPozycjiNad column are all
        ''' derived from this chain.
        ''' </summary>
        Public PozycjaNad As CSFKrsBasePozycjaBRZR
        Public Nazwa As String = ""

        ''' <summary>
        ''' Statement kind of this item. It chooses the subclass used to load PozycjaNad, the
        ''' collection class Pozycje creates and the report collection that formula symbols are
        ''' searched in. In the shown code it is set only from the Typ column in FillObjectFromDb.
        ''' </summary>
        Protected mvarTyp As eTyp
        Public TypPozycji As eTypPozycji = eTypPozycji.Stala
        Public TypAktywaPasywa As eTypAktywaPasywa = eTypAktywaPasywa.Brak
        Public Symbol As String = ""
        Public Formula As String = ""
        Private mvarKwotaRB As Decimal = 0
        Private mvarKwotaRP As Decimal = 0
        ''' <summary>
        ''' Decides how the KwotaRB and KwotaRP getters get their value; see those getters.
        ''' </summary>
        Public TypKwoty As eTypKwoty = eTypKwoty.Kwota


        Public Rozwin As Boolean = False

        ''' <summary>
        ''' These four amounts, TypIDPD and the Art, Ust, Pkt and Lit strings are only persisted and
        ''' loaded here; no calculation in this class reads them.
        ''' </summary>
        Public KwotaRBD1 As Decimal = 0
        Public KwotaRBD2 As Decimal = 0
        Public KwotaRPD1 As Decimal = 0
        Public KwotaRPD2 As Decimal = 0
        Public TypIDPD As eTypIDPD = eTypIDPD.Brak

        Public Art As String = ""
        Public Ust As String = ""
        Public Pkt As String = ""
        Public Lit As String = ""

        Protected mvarPozycje As CSFKrsBasePozycjeBRZR


        Public Shared ShowFormulaErrors As Boolean = True
        Public Enum eTypIDPD
            Brak = 0
            Stala = 1
            PozUzPodstPr = 2
            PozUzBezPodstPr = 3
            Pozostale = 4
        End Enum

        ''' <summary>
        ''' Only Suma, Formula and KwotaNieSumuj change behaviour here. Suma sums the children,
        ''' Formula evaluates Formula, and KwotaNieSumuj keeps an item out of its parent's sum.
        ''' Every other value returns the stored amount.
        ''' </summary>
        Public Enum eTypKwoty
            Inna = 0
            Kwota = 1
            Suma = 2
            Formula = 3
            KwotaNieSumuj = 4
            BrakKwoty = 5
        End Enum

        Public Enum eTypAktywaPasywa
            Brak = 0
            Aktywa = 1
            Pasywa = 2
        End Enum
        Public Enum eTypPozycji
            Stala = 1
            Opcjonalna = 2
        End Enum
        ''' <summary>
        ''' Each value maps to one item subclass, one child collection class and one of the report's
        ''' collections in the Select Case blocks below. A value outside this list matches none of
        ''' them.
        ''' </summary>
        Public Enum eTyp
            Bilans = 1
            RZiS = 2
            ZZW = 3
            RP = 4
            IDPD = 5
        End Enum

        ''' <summary>
        ''' Raised when a formula cannot be evaluated, just before the message box is shown and 0 is
        ''' returned.
        ''' </summary>
        Public Event PVBlad()

        Friend Sub New()
            MyBase.New()
        End Sub
        ''' <summary>
        ''' Used for items that are read from the database. Parent and PozycjaNad are then resolved
        ''' in FillObjectFromDb.
        ''' </summary>
        Public Sub New(lObjDb As CDb)
            Me.New()
            Db = lObjDb
        End Sub
        ''' <summary>
        ''' Used for items created under an existing report and parent item, so that no database
        ''' lookup is needed for either.
        ''' </summary>
        Friend Sub New(lObjParent As CBaseDbObject, lObjPozycjaNad As CSFKrsBasePozycjaBRZR)
            MyBase.New()
            Parent = lObjParent
            PozycjaNad = lObjPozycjaNad

        End Sub
        Protected Overrides Function TableName() As String
            TableName = "tbSFKrsPozycjeBRZR"

        End Function
        Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
            MyBase.SetSqlFields(lTbFields)
            lTbFields.Add("IdSprawozdania")
            lTbFields.Add("IdPozycjiNad")
            lTbFields.Add("Nazwa")
            lTbFields.Add("IndexValue")
            lTbFields.Add("Poziom")
            lTbFields.Add("Typ")
            lTbFields.Add("TypPozycji")
            lTbFields.Add("TypAktywaPasywa")
            lTbFields.Add("Sort")
            lTbFields.Add("Symbol")
            lTbFields.Add("Formula")
            lTbFields.Add("KwotaRB")
            lTbFields.Add("KwotaRP")
            lTbFields.Add("TypKwoty")
            lTbFields.Add("Rozwin")
            lTbFields.Add("KwotaRPD1")
            lTbFields.Add("KwotaRPD2")
            lTbFields.Add("KwotaRBD1")
            lTbFields.Add("KwotaRBD2")
            lTbFields.Add("TypIDPD")
            lTbFields.Add("Art")
            lTbFields.Add("Ust")
            lTbFields.Add("Pkt")
            lTbFields.Add("Lit")

        End Sub
        ''' <summary>
        ''' Parameters are added only for insert and update. Other command types get only what the
        ''' base class adds.
        ''' </summary>
        Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
            MyBase.SetSqlParams(lObjCmd, lCommandType)
            Select Case lCommandType
                Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                    ' Parent must already hold the report, with its Id, when this row is written.
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdSprawozdania", Parent.Id))
                    If Not IsNothing(PozycjaNad) Then
                        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdPozycjiNad", PozycjaNad.Id))
                    Else
                        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdPozycjiNad", DBNull.Value))
                    End If
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Nazwa", Nazwa))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IndexValue", IndexValue))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Poziom", Poziom))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Typ", Typ))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypPozycji", TypPozycji))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypAktywaPasywa", TypAktywaPasywa))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Sort", sort))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Formula", Formula))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Symbol", Symbol))
                    ' Both amounts are read through their getters, so Suma and Formula items store
                    ' the value computed at save time. A formula error at this point also raises
                    ' PVBlad and shows its message box during the save.
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KwotaRB", KwotaRB))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KwotaRP", KwotaRP))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypKwoty", TypKwoty))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Rozwin", Rozwin))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KwotaRPD1", KwotaRPD1))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KwotaRPD2", KwotaRPD2))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KwotaRBD1", KwotaRBD1))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KwotaRBD2", KwotaRBD2))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypIDPD", TypIDPD))

                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Art", Art))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Ust", Ust))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Pkt", Pkt))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Lit", Lit))
            End Select

        End Sub
        ''' <summary>
        ''' Builds this object from a row. Typ is read first because the choice of subclass for
        ''' PozycjaNad depends on it.
        ''' </summary>
        Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
            MyBase.FillObjectFromDb(lObjRow)
            mvarTyp = lObjRow.Item("Typ")

            ' An item loaded on its own gets a freshly loaded report as its Parent.
            If IsNothing(Parent) Then
                Parent = New CSFKrsSprawozdanie(Db)
                Parent.Fill(lObjRow.Item("IdSprawozdania"))
            End If

            ' The parent item is loaded as a new object from the database, and its own Fill
            ' repeats this step. Reading one row therefore walks up the chain to the root.
            If Not IsDBNull(lObjRow.Item("IdPozycjiNad")) Then

                Select Case mvarTyp

                    Case eTyp.Bilans
                        PozycjaNad = New CSFKrsPozycjaBilansu(Db)
                        PozycjaNad.Fill(lObjRow.Item("IdPozycjiNad"))
                    Case eTyp.RZiS
                        PozycjaNad = New CSFKrsPozycjaRZiS(Db)
                        PozycjaNad.Fill(lObjRow.Item("IdPozycjiNad"))
                    Case eTyp.RP
                        PozycjaNad = New CSFKrsPozycjaRP(Db)
                        PozycjaNad.Fill(lObjRow.Item("IdPozycjiNad"))
                    Case eTyp.ZZW
                        PozycjaNad = New CSFKrsPozycjaZZW(Db)
                        PozycjaNad.Fill(lObjRow.Item("IdPozycjiNad"))
                    Case eTyp.IDPD
                        PozycjaNad = New CSFKrsPozycjaIDPD(Db)
                        PozycjaNad.Fill(lObjRow.Item("IdPozycjiNad"))
                End Select
            Else
                PozycjaNad = Nothing
            End If
            ' These columns are converted straight to the field types, so they are expected to
            ' hold non-NULL values.
            Nazwa = lObjRow.Item("Nazwa")
            TypPozycji = lObjRow.Item("TypPozycji")
            TypAktywaPasywa = lObjRow.Item("TypAktywaPasywa")
            Symbol = lObjRow.Item("Symbol")
            Formula = lObjRow.Item("Formula")
            KwotaRB = lObjRow.Item("KwotaRB")
            KwotaRP = lObjRow.Item("KwotaRP")
            TypKwoty = lObjRow.Item("TypKwoty")
            Rozwin = lObjRow.Item("Rozwin")
            KwotaRPD1 = lObjRow.Item("KwotaRPD1")
            KwotaRPD2 = lObjRow.Item("KwotaRPD2")
            KwotaRBD1 = lObjRow.Item("KwotaRBD1")
            KwotaRBD2 = lObjRow.Item("KwotaRBD2")
            TypIDPD = lObjRow.Item("TypIDPD")
            Art = lObjRow.Item("Art")
            Ust = lObjRow.Item("Ust")
            Pkt = lObjRow.Item("Pkt")
            Lit = lObjRow.Item("Lit")

        End Sub

        ''' <summary>
        ''' On delete, the children are first loaded through Pozycje, then cleared, and the
        ''' collection is saved before this row goes. The collection's CRet replaces this result, so
        ''' a failure there is what the caller sees.
        ''' </summary>
        Protected Overrides Function BeforeUpdate(e As CBaseDbObject.SqlCommandType) As CRet
            BeforeUpdate = New CRet

            Select Case e
                Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
                    If BeforeUpdate.BResult = True Then
                        Pozycje.Clear()
                        BeforeUpdate = Pozycje.Save()
                    End If
                Case Else
            End Select
        End Function

        ''' <summary>
        ''' Children are saved after this row's insert or update, so the Id they store as
        ''' IdPozycjiNad already exists.
        ''' </summary>
        Protected Overrides Function AfterUpdate(e As CBaseDbObject.SqlCommandType) As CRet
            AfterUpdate = New CRet
            Select Case e
                Case CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate, CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
                    If AfterUpdate.BResult Then
                        ' The save is skipped when there are neither children nor deleted
                        ' children, so untouched collections cause no database work.
                        If Pozycje.Count > 0 Or Pozycje.DeletedItems.Count > 0 Then
                            ' The collection receives this item's report before saving, so its
                            ' items write the right IdSprawozdania.
                            Pozycje.Parent = Parent
                            AfterUpdate = Pozycje.Save()
                        End If
                    End If
            End Select
        End Function

        ''' <summary>
        ''' Sort key that keeps the tree order, built from each ancestor's Index padded to five
        ''' digits. For example, a root with Index 3 gives "00003", and its child with Index 12
        ''' gives "0000300012".
        ''' </summary>
        Friend ReadOnly Property IndexValue() As String
            Get

                IndexValue = ""
                If IsNothing(PozycjaNad) Then
                    IndexValue = CStr(Index).PadLeft(5, "0")
                Else
                    IndexValue = PozycjaNad.IndexValue + CStr(Index).PadLeft(5, "0")
                End If
            End Get

        End Property

        Public ReadOnly Property Typ() As eTyp
            Get
                Return mvarTyp
            End Get

        End Property

        ''' <summary>
        ''' Stored in the Sort column and always equal to Index.
        ''' </summary>
        Public ReadOnly Property sort() As Integer
            Get
                Return Index
            End Get
        End Property
        ''' <summary>
        ''' For Suma, the getter adds up the KwotaRB of all children except KwotaNieSumuj items,
        ''' recursing into children that are sums themselves. For Formula, it evaluates Formula. For
        ''' any other type, it returns the stored value.
        ''' </summary>
        Public Overridable Property KwotaRB() As Decimal
            Get
                Select Case TypKwoty
                    Case eTypKwoty.Suma
                        ' The sum overwrites the stored field, so a value set earlier on a Suma
                        ' item is lost on the next read.
                        mvarKwotaRB = 0
                        Dim lObjPozycja As CSFKrsBasePozycjaBRZR
                        For Each lObjPozycja In Pozycje
                            If lObjPozycja.TypKwoty <> eTypKwoty.KwotaNieSumuj Then
                                mvarKwotaRB += lObjPozycja.KwotaRB
                            End If

                        Next

                    Case eTypKwoty.Formula
                        Return GetKwotaFormula("KwotaRB")
                    Case Else
                        Return mvarKwotaRB
                End Select

                ' Only the Suma branch reaches this line.
                Return mvarKwotaRB
            End Get
            Set(ByVal Value As Decimal)
                mvarKwotaRB = Value
            End Set

        End Property
        ''' <summary>
        ''' Same rules as KwotaRB, applied to KwotaRP and to the children's KwotaRP.
        ''' </summary>
        Public Overridable Property KwotaRP() As Decimal
            Get
                Select Case TypKwoty
                    Case eTypKwoty.Suma
                        mvarKwotaRP = 0
                        Dim lObjPozycja As CSFKrsBasePozycjaBRZR
                        For Each lObjPozycja In Pozycje
                            If lObjPozycja.TypKwoty <> eTypKwoty.KwotaNieSumuj Then
                                mvarKwotaRP += lObjPozycja.KwotaRP
                            End If

                        Next
                    Case eTypKwoty.Formula
                        Return GetKwotaFormula("KwotaRP")
                    Case Else
                        Return mvarKwotaRP
                End Select

                Return mvarKwotaRP
            End Get
            Set(ByVal Value As Decimal)
                mvarKwotaRP = Value

            End Set

        End Property

        ''' <summary>
        ''' Wraps ObliczKwoteFormuly for the getters. On failure, it raises PVBlad, shows lObjRet(0)
        ''' in a message box and returns 0 instead of throwing.
        ''' </summary>
        Private Function GetKwotaFormula(lStrKwota As String) As Decimal

            ' The counter belongs to this instance and counts the calls still in progress here.
            ' ObliczKwoteFormuly refuses to run when more than 100 calls are nested.
            Dim lDecWynik As Decimal

            lDecWynik = 0
            Dim lObjRet As CRet
            Try
                lObjRet = ObliczKwoteFormuly(lStrKwota, lDecWynik)
            Finally
                lCount -= 1
            End Try
            If lObjRet.BResult = True Then
                GetKwotaFormula = lDecWynik
            Else
                RaiseEvent PVBlad()

                MsgBox(lObjRet(0))
                GetKwotaFormula = 0
            End If

        End Function
        ''' <summary>
        ''' Builds an arithmetic string from Formula by replacing each symbol with the referenced
        ''' item's amount, then lets CFormulaTools.Calculate evaluate it into lDecWynik. Because the
        ''' referenced item's getter may itself evaluate a formula, calls can nest.
        ''' </summary>
        Protected Function ObliczKwoteFormuly(lStrKwota As String, ByRef lDecWynik As Decimal) As CRet
            Dim lObjPozycja As CSFKrsBasePozycjaBRZR = Nothing
            Dim lObjFormulaTools As New CFormulaTools
            ObliczKwoteFormuly = New CRet
            Dim lStrArr() As String
            Dim lIndex As Integer
            Dim lStrTemp As String = ""
            Dim lStrCalculation As String = ""
            Dim lStrFormulaTemp As String = ""
            Dim lStrTempKwota As String = ""
            Dim lDecTempKwota As Decimal
            lDecTempKwota = 0
            ' The depth limit stops formulas that lead back to this item. A chain A to B to A
            ' re-enters A, and the failure appears once A has 101 calls in progress.
            lCount += 1
            If lCount > 100 Then
                ObliczKwoteFormuly = New CRet(False, "Rekurencyjne wywołanie formuły!")
                ObliczKwoteFormuly.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Rekurencyjne wywołanie formuły!"))
                Exit Function
            End If

            ' After spacing is added by FormulaAddSpaces, the string is split on single spaces.
            ' Empty pieces therefore add nothing.
            lStrFormulaTemp = lObjFormulaTools.FormulaAddSpaces(Formula)
            lStrArr = Split(lStrFormulaTemp, " ")

            For lIndex = lStrArr.GetLowerBound(0) To lStrArr.GetUpperBound(0)
                lStrTemp = Trim(lStrArr(lIndex))
                ' Numbers, parentheses and the four operators are copied unchanged. Any other
                ' token is treated as an item symbol.
                If Not IsNumeric(lStrTemp) And lStrTemp <> "" Then
                    If lStrTemp <> "(" AndAlso lStrTemp <> ")" AndAlso lStrTemp <> "*" AndAlso lStrTemp <> "/" AndAlso lStrTemp <> "+" AndAlso lStrTemp <> "-" Then
                        If Left(lStrTemp, 1) = """" And Right(lStrTemp, 1) = """" Then
                            'Na podstawie symbolu!
                            lStrTemp = Mid(lStrTemp, 2, Len(lStrTemp) - 2)
                        End If

                        ' Symbols are resolved only within the report collection of this item's
                        ' own statement kind.
                        Select Case Typ
                            Case eTyp.Bilans
                                lObjPozycja = DirectCast(Parent, CSFKrsSprawozdanie).PozycjeBilansu.GetPozycjaBySymbol(lStrTemp)
                            Case eTyp.RZiS
                                lObjPozycja = DirectCast(Parent, CSFKrsSprawozdanie).PozycjeRZiS.GetPozycjaBySymbol(lStrTemp)
                            Case eTyp.ZZW
                                lObjPozycja = DirectCast(Parent, CSFKrsSprawozdanie).PozycjeZZW.GetPozycjaBySymbol(lStrTemp)
                            Case eTyp.RP
                                lObjPozycja = DirectCast(Parent, CSFKrsSprawozdanie).PozycjeRP.GetPozycjaBySymbol(lStrTemp)
                            Case eTyp.IDPD
                                lObjPozycja = DirectCast(Parent, CSFKrsSprawozdanie).PozycjeIDPD.GetPozycjaBySymbol(lStrTemp)
                        End Select
                        If Not IsNothing(lObjPozycja) Then
                            ' The referenced value is written with exactly four decimals; for
                            ' example 12.5 becomes 12.5000. The calculation string is concatenated
                            ' without spaces.
                            lDecTempKwota = lObjPozycja.KwotaX(lStrKwota)
                            lStrTempKwota = Format(PVToDecimal(lDecTempKwota, 4), "0.0000")
                        Else
                            ' The first unknown symbol stops the scan, and Calculate is not
                            ' called.
                            ObliczKwoteFormuly = New CRet(False, "Nie odnaleziono: " & lStrTemp & ".")
                            Exit For

                        End If
                    Else
                        lStrTempKwota = lStrTemp
                    End If
                    lStrCalculation = lStrCalculation & lStrTempKwota
                Else
                    lStrCalculation = lStrCalculation & lStrTemp
                End If
            Next


            ' The calculation is evaluated only if every symbol was found and the depth limit was
            ' not hit.
            If ObliczKwoteFormuly.BResult = True Then
                ObliczKwoteFormuly = lObjFormulaTools.Calculate(lStrCalculation, lDecWynik)
            End If

        End Function

        ''' <summary>
        ''' Depth in the tree: 0 for a root, 1 for its children, and so on. It is computed by
        ''' walking PozycjaNad up to the root on each read.
        ''' </summary>
        Friend ReadOnly Property Poziom() As Integer

            Get
                If IsNothing(PozycjaNad) Then
                    Return 0
                Else
                    Return PozycjaNad.Poziom + 1
                End If
            End Get

        End Property

        ''' <summary>
        ''' Creates the child collection on first use, with the class chosen by mvarTyp and this
        ''' item as its owner. It fills the collection from the database if it is not yet filled, so
        ''' the first read may query the database.
        ''' </summary>
        Friend ReadOnly Property Pozycje() As CSFKrsBasePozycjeBRZR
            Get
                If IsNothing(mvarPozycje) Then
                    Select Case mvarTyp
                        Case eTyp.Bilans
                            mvarPozycje = New CSFKrsPozycjeBilansu(DirectCast(Parent, CSFKrsSprawozdanie), Me)
                        Case eTyp.RZiS
                            mvarPozycje = New CSFKrsPozycjeRZiS(DirectCast(Parent, CSFKrsSprawozdanie), Me)
                        Case eTyp.RP
                            mvarPozycje = New CSFKrsPozycjeRP(DirectCast(Parent, CSFKrsSprawozdanie), Me)
                        Case eTyp.ZZW
                            mvarPozycje = New CSFKrsPozycjeZZW(DirectCast(Parent, CSFKrsSprawozdanie), Me)
                        Case eTyp.IDPD
                            mvarPozycje = New CSFKrsPozycjeIDPD(DirectCast(Parent, CSFKrsSprawozdanie), Me)
                    End Select
                End If
                ' mvarPozycje is expected to exist here, which requires mvarTyp to be one of the
                ' eTyp values.
                If mvarPozycje.Filled = False Then mvarPozycje.FillCollection(False)

                Return mvarPozycje
            End Get
        End Property
#Disable Warning IDE1006 ' Naming Styles
        ''' <summary>
        ''' Maps an amount name to its getter for use in formulas. Any name other than KwotaRB or
        ''' KwotaRP yields 0.
        ''' </summary>
        Private Function KwotaX(lStrKwota As String) As Decimal
#Enable Warning IDE1006 ' Naming Styles
            KwotaX = Nothing

            Select Case lStrKwota
                Case "KwotaRB"
                    Return KwotaRB
                Case "KwotaRP"
                    Return KwotaRP
                Case Else

            End Select

        End Function

        ''' <summary>
        ''' Formats an amount for XML according to the report's currency unit: two decimals for
        ''' Zlote and whole numbers for Tysiace. Any comma is then turned into a dot, so a culture
        ''' with a decimal comma still yields "1234.50" rather than "1234,50".
        ''' </summary>
        Public Function KwotaAsXmlValue(lStrKwota As String) As String
            Dim lStrFormat As String = ""
            Select Case DirectCast(Parent, CSFKrsSprawozdanie).Waluta
                Case CSFKrsSprawozdanie.eWaluta.Zlote
                    lStrFormat = "0.00"
                Case CSFKrsSprawozdanie.eWaluta.Tysiace
                    lStrFormat = "0"
            End Select
            Select Case lStrKwota
                Case "KwotaRB"
                    Return Format(KwotaRB, lStrFormat).Replace(",", ".")
                Case "KwotaRP"
                    Return Format(KwotaRP, lStrFormat).Replace(",", ".")
                Case Else
                    KwotaAsXmlValue = ""
            End Select

        End Function
        ''' <summary>
        ''' The item's element is named by its Symbol, so Symbol must be a valid XML element name.
        ''' </summary>
        Protected Overrides Function XmlElementName() As String
            Return Symbol

        End Function
        ''' <summary>
        ''' Appends KwotaA, holding KwotaRB, and then KwotaB, holding KwotaRP, to the given parent
        ''' element in the namespace the report returns for the dtsf prefix.
        ''' </summary>
        Protected Sub XmlAppendKwoty(ByRef lObjXmlDocument As Xml.XmlDocument, ByRef lObjXmlParentElement As Xml.XmlElement)
            Dim lObjElement As Xml.XmlElement
            lObjElement = lObjXmlDocument.CreateElement("dtsf:KwotaA", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
            lObjElement.InnerText = KwotaAsXmlValue("KwotaRB")
            lObjXmlParentElement.AppendChild(lObjElement)
            lObjElement = lObjXmlDocument.CreateElement("dtsf:KwotaB", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
            lObjElement.InnerText = KwotaAsXmlValue("KwotaRP")
            lObjXmlParentElement.AppendChild(lObjElement)

        End Sub
    End Class
End Namespace
